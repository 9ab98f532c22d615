' Two abstract TreeNode bases for nodes that stand for a data row: one for the import navigation
' tree, one for the project navigation tree. Each keeps its owning tree view and a primary-key
' GUID and leaves refresh, expand, check and row lookup to subclasses. ChildType asks the owning
' tree which element kind sits one level below the node. The import variant also carries a label,
' padding, radio-button and three check flags, and routes Text into Label.
Imports PELTALIN.ErrorModule.ExceptionHandling


Namespace WinControls.TreeViewControls

    Public MustInherit Class DataRowImportTreeNode
        Inherits TreeNode

        Protected _ProjNavTreeView As ProjectNavigationImportTreeView

        Protected _PKGuid As Guid

        Public MustOverride Sub RefreshNode(Optional ByVal refreshIfNotExpanded As Boolean = False)
        Public MustOverride Sub ExpandNode()
        Public MustOverride Sub CheckNode()
        Public MustOverride Function GetPrimaryKeyGuid() As Guid
        Public MustOverride Function GetElementRow() As Data.DataRow

        Public Property Label() As String = String.Empty
        Public Property LeftPadding() As Integer = 0
        Public Property RadioButtons() As Boolean = True

        Public Property Check1() As Boolean = False
        Public Property Check2() As Boolean = False
        Public Property Check3() As Boolean = False

        Public MustOverride Function EntityExists() As Boolean


        ''' <summary>
        ''' Overloads hides TreeNode.Text only when the node is used through this type; a TreeNode
        ''' reference reaches the base property, which this setter keeps empty.
        ''' </summary>
        Public Overloads Property Text() As String
            Get
                Return Label
            End Get
            Set(ByVal value As String)
                Label = value
                ' The value lives only in Label, and the TreeNode's own text is cleared every time
                ' Text is set.
                MyBase.Text = String.Empty
            End Set
        End Property

        Sub New(ByVal NodeRow As Data.DataRow, ByRef ProjNavTreeView As ProjectNavigationImportTreeView)
            _ProjNavTreeView = ProjNavTreeView
        End Sub

        ''' <summary>
        ''' A root node (Level 0) asks for element index 1. Without an owning tree view, or when the
        ''' lookup throws (the error is logged), the result is the enum's default value.
        ''' </summary>
        Public Function ChildType() As ProjectNavigationImportTreeView.PELTALINInputElement
            Try
                If Not _ProjNavTreeView Is Nothing Then Return _ProjNavTreeView.GetPELTALINElementAtIndex(Level + 1)
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

    End Class


    Public MustInherit Class DataRowTreeNode
        Inherits TreeNode

        Protected _ProjNavTreeView As ProjectNavigationTreeView

        Protected _PKGuid As Guid

        Public MustOverride Sub RefreshNode(Optional ByVal refreshIfNotExpanded As Boolean = False)
        Public MustOverride Sub ExpandNode()
        Public MustOverride Sub CheckNode()
        Public MustOverride Function GetPrimaryKeyGuid() As Guid
        Public MustOverride Function GetElementRow() As Data.DataRow

        Sub New(ByVal NodeRow As Data.DataRow, ByRef ProjNavTreeView As ProjectNavigationTreeView)
            _ProjNavTreeView = ProjNavTreeView
        End Sub

        ''' <summary>
        ''' Same lookup as the import node, against a ProjectNavigationTreeView and its
        ''' PELTALINElement enum.
        ''' </summary>
        Public Function ChildType() As ProjectNavigationTreeView.PELTALINElement
            Try
                If Not _ProjNavTreeView Is Nothing Then Return _ProjNavTreeView.GetPELTALINElementAtIndex(Level + 1)
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

    End Class


End Namespace
