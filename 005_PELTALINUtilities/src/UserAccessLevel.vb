''' <summary>
''' Administrator is 0; no member has the value 2.
''' </summary>
Public Enum UserAccessLevel
    Administrator
    Manager = 1
    Reader = 3
    None = 4
    ' The names the database checks return, on the same scale: a lower number is more access,
    ' and a level below 3 may write (1 db_owner/db_manager, 2 db_writer, 3 db_reader).
    sysAdmin = 0
    System = 0
    dbOwner = 1
    Admin = 1
    dbWriter = 2
    User = 2
    dbReader = 3
    [ReadOnly] = 3
    Analyst = 3
    unauthorized = 4
    NotSet = 4
End Enum
