' Presents a grid as a combo-like control with DataSource, DisplayMember and ValueMember
' properties held in fields. The current choice is read from the grid's selected rows.
' SelectedValue returns the raw cell in the ValueMember column and SelectedText returns the
' DisplayMember cell as a string. Each of them returns a result only when exactly one row is
' selected. The grid's SelectionChanged is routed to an overridable method.
Namespace WinControls.MethodEntryControls.AttributeControls
Public Class DataGridViewComboBox

    Public Sub New()
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.

    End Sub
    Private _dataSource As Object

    Private _displayMember As String
    Private _valueMember As String
    Private _value As Object
#Region "Events"

    'Selection Change Event
    Public Delegate Sub SelectionChangedDelegate(ByVal sender As Object, ByVal e As EventArgs)
    Public Event SelectionChanged As SelectionChangedDelegate
    ''' <summary>
    ''' Derived classes can override this to react when the grid's selection changes.
    ''' </summary>
    Protected Overridable Overloads Sub onSelectionChanged(ByVal e As EventArgs)
    End Sub
    Private Sub dtgControlGrid_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtgControlGrid.SelectionChanged
        onSelectionChanged(e)
    End Sub
#End Region

    Public Property DataSource() As Object
        Get
            Return _dataSource
        End Get
        Set(ByVal value As Object)
            _dataSource = value
        End Set
    End Property

    Public Property DisplayMember() As String
        Get
            Return _displayMember
        End Get
        Set(ByVal value As String)
            _displayMember = value
        End Set
    End Property

    Public Property ValueMember() As String
        Get
            Return _valueMember
        End Get
        Set(ByVal value As String)
            _valueMember = value
        End Set
    End Property

    Public Property SelectedValue() As Object
        Get
            If dtgControlGrid.SelectedRows.Count = 1 Then
                ' The lookup uses the stored column name, so ValueMember must name a column in the
                ' grid.
                Return dtgControlGrid.SelectedRows(0).Cells(_valueMember).Value
            Else
                ' No selection or more than one selected row gives Nothing.
                Return Nothing
            End If
        End Get
        Set(ByVal value As Object)
        End Set
    End Property

    Public Property SelectedText() As String
        Get
            If dtgControlGrid.SelectedRows.Count = 1 Then
                ' Convert.ToString turns a Nothing cell value into an empty string, so an empty
                ' cell does not raise an error.
                Return Convert.ToString(dtgControlGrid.SelectedRows(0).Cells(_displayMember).Value)
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As String)
        End Set
    End Property

End Class
End Namespace
