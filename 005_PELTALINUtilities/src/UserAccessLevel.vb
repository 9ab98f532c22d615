''' <summary>
''' Administrator is 0; no member has the value 2.
''' </summary>
Public Enum UserAccessLevel
    Administrator
    Manager = 1
    Reader = 3
    None = 4
End Enum
