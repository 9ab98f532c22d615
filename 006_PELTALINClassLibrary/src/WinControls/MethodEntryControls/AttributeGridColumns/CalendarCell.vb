Namespace WinControls.MethodEntryControls.AttributeGridColumns

    ''' <summary>
    ''' Text box cell that holds DateTime values, shows them in short date format ("d") and is
    ''' edited with CalendarEditingControl.
    ''' </summary>
    Public Class CalendarCell
        Inherits DataGridViewTextBoxCell

        Public Sub New()
            Me.Style.Format = "d"
        End Sub

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, _
            ByVal initialFormattedValue As Object, _
            ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            ' Set the value of the editing control to the current cell value.
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            Dim ctl As CalendarEditingControl = CType(DataGridView.EditingControl, CalendarEditingControl)
            ' Use the default row value when Value property is null.
            Dim s As String = Me.Value.ToString()
            If TypeOf Me.Value Is DateTime Then
                ctl.Value = CType(Me.Value, DateTime)
            Else
                ' When the value is not a date, the picker starts at
                ' the current date and time.
                ctl.Value = DateTime.Now
            End If
        End Sub

        Public Overrides ReadOnly Property EditType() As Type
            Get
                ' Return the type of the editing contol that CalendarCell uses.
                Return GetType(CalendarEditingControl)
            End Get
        End Property

        Public Overrides ReadOnly Property ValueType() As Type
            Get
                ' Return the type of the value that CalendarCell contains.
                Return GetType(DateTime)
            End Get
        End Property

        Public Overrides ReadOnly Property DefaultNewRowValue() As Object
            Get
                ' New rows start with an empty string rather than a date, so the cell is blank
                ' until edited.
                Return ""
            End Get
        End Property
    End Class

End Namespace
