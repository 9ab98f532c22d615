''' <summary>
''' The database roles, on the scale of PELTALIN.Utilities.UserAccessLevel (a lower number is more
''' access): a Reader, or any level above it, may not save.
''' </summary>
Public Enum PELTALINUserRole
    Reader = PELTALIN.Utilities.UserAccessLevel.Reader
End Enum
