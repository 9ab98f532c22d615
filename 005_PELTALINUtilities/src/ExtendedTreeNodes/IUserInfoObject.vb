Namespace ExtendedTreeNodes

    ''' <summary>
    ''' The user record a UserTreeNode carries. Nothing reads its members yet, so it has none.
    ''' </summary>
    Public Interface IUserInfoObject
    End Interface
End Namespace
