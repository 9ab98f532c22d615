' Tree node that carries a user-info object given at construction and exposes it through a
' read-only property, so code handling the tree can reach the user behind a node.
Imports System.Guid
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace ExtendedTreeNodes

    Public Class UserTreeNode
        Inherits Windows.Forms.TreeNode
        Private _SqlUserInfoObject As IUserInfoObject
        ''' <summary>
        ''' Only stores the object; setting the node's Text is left to the caller.
        ''' </summary>
        Public Sub New(ByVal SqlUserInfoObj As IUserInfoObject)
            Try
                _SqlUserInfoObject = SqlUserInfoObj
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)

            End Try
        End Sub
        Public ReadOnly Property SqlUserInfoObject() As IUserInfoObject
            Get
                Try
                    Return _SqlUserInfoObject
                Catch ex As Exception
                    LogExceptionInFormNew(ex, False)

                Finally

                End Try

            End Get
        End Property


    End Class
End Namespace
