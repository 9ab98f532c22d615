Namespace WinControls
    ''' <summary>
    ''' Orders the nodes of a navigation tree by their label, ignoring case: project units and macro
    ''' plots by name, sample events by their "yyyy/MM/dd" date (or status name).
    ''' </summary>
    Public Class NodeSorter
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Return String.Compare(CType(x, TreeNode).Text, CType(y, TreeNode).Text, StringComparison.CurrentCultureIgnoreCase)
        End Function
    End Class
End Namespace
