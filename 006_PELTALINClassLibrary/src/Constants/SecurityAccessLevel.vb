Namespace Constants
''' <summary>
''' The access level on the program's scale (a lower number is more access); a level below Reader
''' may write.
''' </summary>
Public Enum SecurityAccessLevel
    Reader = 3
End Enum
End Namespace
