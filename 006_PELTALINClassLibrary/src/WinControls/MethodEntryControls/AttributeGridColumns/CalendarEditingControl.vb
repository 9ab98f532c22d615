' Provides a DateTimePicker that a DataGridView hosts as the editor for date cells. The grid sets
' the row index and its own reference, applies the cell style and reads the value back as a short
' date string. When the picker's value changes, the control sets its changed flag and marks the
' grid's current cell dirty, so the grid knows to commit the edit. The grid must set
' EditingControlDataGridView before any value change happens.
Namespace WinControls.MethodEntryControls.AttributeGridColumns

    Class CalendarEditingControl
        Inherits DateTimePicker
        Implements IDataGridViewEditingControl
        Private _dataGridViewControl As DataGridView
        ''' <summary>
        ''' Set by OnValueChanged; the grid reads and resets it through EditingControlValueChanged.
        ''' </summary>
        Private _valueIsChanged As Boolean = False
        Private _rowIndexNum As Integer

        Public Sub New()
            Me.Format = DateTimePickerFormat.Short
        End Sub

        Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                ' Returns the date in the current culture's short date format, which matches the
                ' Short picker format.
                Return Me.Value.ToShortDateString()
            End Get
            Set(ByVal value As Object)
                ' Only strings are parsed, and any other value leaves the picker unchanged; a
                ' string that is not a date makes DateTime.Parse throw.
                If TypeOf value Is String Then
                    Me.Value = DateTime.Parse(DirectCast(value, String))
                End If
            End Set
        End Property

        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Return Me.Value.ToShortDateString()
        End Function

        Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Me.Font = dataGridViewCellStyle.Font
            Me.CalendarForeColor = dataGridViewCellStyle.ForeColor
            CalendarMonthBackground = dataGridViewCellStyle.BackColor
        End Sub

        Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
            Get
                Return _rowIndexNum
            End Get
            Set(ByVal value As Integer)
                _rowIndexNum = value
            End Set
        End Property

        Public Function EditingControlWantsInputKey(ByVal key As System.Windows.Forms.Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            ' Masking with KeyCode drops modifiers, so Shift+Left is treated as Left. The listed
            ' navigation keys stay in the picker, and every other key goes to the grid.
            Select Case key And Keys.KeyCode
                Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, _
                     Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                    Return True
                Case Else
                    Return False
            End Select
        End Function

        ''' <summary>
        ''' The picker needs no preparation, so selectAll is ignored.
        ''' </summary>
        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        End Sub

        ''' <summary>
        ''' False: the picker keeps its size and position when its value changes.
        ''' </summary>
        Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Return False
            End Get
        End Property

        Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
            Get
                Return _dataGridViewControl
            End Get
            Set(ByVal value As DataGridView)
                _dataGridViewControl = value
            End Set
        End Property

        Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
            Get
                Return _valueIsChanged
            End Get
            Set(ByVal value As Boolean)
                _valueIsChanged = value
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return Me.Cursor
            End Get
        End Property

        Protected Overrides Sub OnValueChanged(ByVal eventargs As System.EventArgs)
            ' Notify the DataGridView that the contents of the cell have changed.
            _valueIsChanged = True
            ' Needs the grid reference to be already set; marking the cell dirty tells the grid to
            ' push the new value back to the cell.
            Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
            MyBase.OnValueChanged(eventargs)
        End Sub

    End Class

End Namespace
