Imports System.Windows.Forms
Namespace ListViewTools
    ''' <summary>
    ''' Orders ListView items by the text of one sub-item column, compared as text or as numbers and
    ''' optionally reversed, through the non-generic IComparer form.
    ''' </summary>
    Public Class ListViewColumnComparer

        Implements IComparer

        Private _columnIndex As Integer = 0
        Private _numeric As Boolean = False
        Private _descending As Boolean = False
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim itemX As ListViewItem
            Dim itemY As ListViewItem
            ' Descending order comes from swapping the two items before comparing, not from
            ' negating the result.
            If (Me.Descending = True) Then
                itemX = CType(y, ListViewItem)
                itemY = CType(x, ListViewItem)
            Else
                itemX = CType(x, ListViewItem)
                itemY = CType(y, ListViewItem)
            End If
            ' Val reads the leading number and stops at the first character it cannot parse, so
            ' "12 kg" gives 12. Text without a leading number gives 0 and sorts with zero values.
            If Me.Numeric Then
                Dim itemXVal As Double = Val(itemX.SubItems(Me.Column).Text)
                Dim itemYVal As Double = Val(itemY.SubItems(Me.Column).Text)
                Return itemXVal.CompareTo(itemYVal)
            Else
                ' Text mode compares character by character, so "10" sorts before "9". Column must
                ' be a valid sub-item index for every item, or SubItems throws.
                Return String.Compare(itemX.SubItems(Me.Column).Text, itemY.SubItems(Me.Column).Text)
            End If
        End Function

        ''' <summary>
        ''' Descending starts as False and must be set after construction to reverse the order.
        ''' </summary>
        Sub New(ByVal ColumnIndex As Integer, ByVal isNumeric As Boolean)
            Me.Column = ColumnIndex
            Me.Numeric = isNumeric
        End Sub

        Public Property Column() As Integer
            Get
                Return _columnIndex
            End Get
            Set(ByVal value As Integer)
                _columnIndex = value
            End Set
        End Property

        Public Property Numeric() As Boolean
            Get
                Return _numeric
            End Get
            Set(ByVal value As Boolean)
                _numeric = value
            End Set
        End Property

        Public Property Descending() As Boolean
            Get
                Return _descending
            End Get
            Set(ByVal value As Boolean)
                _descending = value
            End Set
        End Property
    End Class
End Namespace
