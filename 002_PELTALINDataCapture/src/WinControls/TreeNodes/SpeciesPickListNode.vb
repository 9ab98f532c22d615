' Shows one species pick list row as a leaf node in the project navigation tree. The constructor
' stores the row and its key, then sets the node text from the pick list name. A row with a null
' name gets a fixed placeholder text. Refresh, expand and check reuse the same text routine and
' clear any child nodes, logging exceptions instead of rethrowing them.
Option Strict On

Imports System.Windows.Forms
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.ErrorModule

Namespace WinControls.TreeNodes

    Public Class SpeciesPickListNode
        Inherits ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode

#Region "Properties"

        Private _DataRow As SpeciesPickListRow
        Private _PELTALINDataSet As PELTALINDataSet

#End Region

#Region " Constructors "

        ''' <summary>
        ''' The pick list row must belong to a PELTALINDataSet or the cast throws. Failures are
        ''' logged, not rethrown, so the node can end up with no text.
        ''' </summary>
        Public Sub New(ByVal SpeciesPickListRow As SpeciesPickListRow, ByRef ProjNavTreeView As ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView)
            MyBase.New(SpeciesPickListRow, ProjNavTreeView)

            Try
                _DataRow = SpeciesPickListRow
                ' The inherited _PKGuid is what GetPrimaryKeyGuid returns while a row is attached.
                _PKGuid = _DataRow.SpeciesPickList_GUID
                _PELTALINDataSet = CType(_DataRow.Table.DataSet, PELTALINDataSet)

                'Set the node text
                SetNodeText()

            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try

        End Sub

#End Region

#Region "    Methods"

        Public Overrides Sub RefreshNode(Optional ByVal refreshIfNotExpanded As Boolean = False)
            Try
                'Set the node text
                Me.SetNodeText()

                ' Pick list nodes are leaves here, so any children are removed after the text is
                ' set.
                If Me.Nodes.Count > 0 Then
                    Me.Nodes.Clear()
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Overrides Sub ExpandNode()
            Try
                ' The text is set only when blank; RefreshNode is the path that always reapplies
                ' it.
                If Me.Text.Trim = String.Empty Then
                    'Set the node text
                    Me.SetNodeText()
                End If

                'Remove any other nodes
                If Me.Nodes.Count > 0 Then
                    Me.Nodes.Clear()
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Overrides Sub CheckNode()
            Try
                If Me.Text.Trim = String.Empty Then
                    'Set the node text
                    Me.SetNodeText()
                End If

                'Remove any other nodes
                If Me.Nodes.Count > 0 Then
                    Me.Nodes.Clear()
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Overrides Function GetPrimaryKeyGuid() As Guid
            Try
                ' Guid.Empty signals that no row is attached; otherwise the key stored at
                ' construction is returned.
                If _DataRow Is Nothing Then
                    Return Guid.Empty

                Else
                    Return Me._PKGuid

                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)

            End Try

        End Function

        Public Overrides Function GetElementRow() As DataRow

            Return _DataRow

        End Function

        Private Sub SetNodeText()
            Try
                ' The null test goes by column name, so a null name never reaches the typed
                ' SpeciesPickList_Name property. The text is reassigned only when it differs from
                ' the name.
                If Not _DataRow.IsNull("SpeciesPickList_Name") Then
                    'Set the node text
                    If Me.Text <> _DataRow.SpeciesPickList_Name Then
                        Me.Text = _DataRow.SpeciesPickList_Name
                    End If
                Else
                    ' A null name always gets this placeholder, assigned without comparing it to
                    ' the current text.
                    Me.Text = "UnNamed"
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

    End Class

End Namespace
