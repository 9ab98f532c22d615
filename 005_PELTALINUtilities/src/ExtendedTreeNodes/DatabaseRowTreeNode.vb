Namespace ExtendedTreeNodes
    ''' <summary>
    ''' A tree node that carries the table name and primary-key Guid of a database row, so code
    ''' handling the node can find the row it shows, and that can be compared with other nodes of
    ''' this type for sorting.
    ''' </summary>
    Public Class DatabaseRowTreeNode
        Inherits System.Windows.Forms.TreeNode
        Implements IComparable(Of DatabaseRowTreeNode)

        Private _TableName As String
        Private _PrimaryKeyGuid As System.Guid
        Private _isDeleteNode As Boolean = False

#Region " Constructors "
        ''' <summary>
        ''' Builds a placeholder node showing "..." with an empty key and no table name, and records
        ''' whether it is a delete node.
        ''' </summary>
        Public Sub New(ByVal IsDeleteNode As Boolean)
            Try
                Me.Text = "..."
                _PrimaryKeyGuid = System.Guid.Empty
                _isDeleteNode = IsDeleteNode
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' The same icon index is used for the normal and the selected image, so the icon does not
        ''' change when the node is selected.
        ''' </summary>
        Public Sub New(ByVal Text As String, ByVal TableName As String, ByVal PrimaryKeyGuid As System.Guid, ByVal IconImageIndex As TreeViewIconIndex)
            Try
                Me.Text = Text
                _TableName = TableName
                _PrimaryKeyGuid = PrimaryKeyGuid
                Me.ImageIndex = IconImageIndex
                Me.SelectedImageIndex = IconImageIndex
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try
        End Sub

#End Region

#Region " Basic Properties "
        ''' <summary>
        ''' Values are numbered from 0 in declaration order, starting with Program = 0. They are
        ''' used directly as image list indices, so this order must match the order of images in the
        ''' tree view's image list.
        ''' </summary>
        Public Enum TreeViewIconIndex
            Program
            Project
            Protocol
            Protocol_Development
            Method
            Method_Development
            MethodAttribute
            SampleAttribute
        End Enum

        Public Property TableName() As String
            Get
                Try
                    Return _TableName
                Catch ex As Exception
                    ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As String)
                Try
                    _TableName = value
                Catch ex As Exception
                    ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property

        Public Property PrimaryKeyGUID() As System.Guid
            Get
                Try
                    Return _PrimaryKeyGuid
                Catch ex As Exception
                    ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As System.Guid)
                Try
                    _PrimaryKeyGuid = value
                Catch ex As Exception
                    ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property

        Public Property IsDeleteNode() As Boolean
            Get
                Try
                    Return _isDeleteNode
                Catch ex As Exception
                    ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Try
                    _isDeleteNode = value
                Catch ex As Exception
                    ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property
#End Region

#Region " Sorting Functionality "
        ''' <summary>
        ''' Returns 0 when both the key and the table name match. Otherwise nodes are ordered by
        ''' Text using a culture-sensitive comparison, so "Alpha" sorts before "Beta", and two
        ''' different rows with the same text also return 0. If other is Nothing, the access throws
        ''' and is logged, and the function returns the Integer default of 0.
        ''' </summary>
        Public Function CompareTo(ByVal other As DatabaseRowTreeNode) As Integer Implements IComparable(Of DatabaseRowTreeNode).CompareTo
            Try
                If (other.PrimaryKeyGUID.Equals(Me.PrimaryKeyGUID) And (other.TableName = Me.TableName)) Then
                    Return 0
                Else
                    Return String.Compare(Me.Text, other.Text)
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Function

#End Region

    End Class

End Namespace
