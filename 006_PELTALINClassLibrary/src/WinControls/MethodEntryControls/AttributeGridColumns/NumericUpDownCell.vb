Imports PELTALIN.ErrorModule
Imports PELTALIN.DataModule
Imports System.Windows.Forms
Namespace WinControls.MethodEntryControls.AttributeGridColumns
    ''' <summary>
    ''' Text box cell that edits through a numeric up-down control and holds a Decimal.
    ''' </summary>
    Public Class NumericUpDownCell
        Inherits System.Windows.Forms.DataGridViewTextBoxCell

        Public Sub New()

            Try
                ' Do the base constructor stuff
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try

        End Sub
        ''' <summary>
        ''' The editing control is reused across cells, so limits, step and decimal places are
        ''' reapplied from this column on every edit.
        ''' </summary>
        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)

            ' Set up the base class first
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)

            Try
                ' Get the control that is holding the cell currently being edited
                ' Note that the ctl variable references an existing object, so we are modifying
                ' the object used by the grid, not a new object
                Dim ctl As NumericUpDownEditingControl
                ctl = DirectCast(DataGridView.EditingControl, NumericUpDownEditingControl)

                ' Figure out which column this cell belongs to
                ' Then use this code to set the various properties used by the 
                ' NumericUpDown, so that it matches this column as closely as possible
                If TypeOf OwningColumn Is NumericUpDownColumn Then
                    ctl.DecimalPlaces = DirectCast(OwningColumn, NumericUpDownColumn).ColumnDecimalPlaces

                    ' Limits go in before Value so the value is judged against this column's
                    ' range, not the range left over from the previous cell.
                    ctl.Maximum = DirectCast(OwningColumn, NumericUpDownColumn).ColumnMaximum
                    ctl.Minimum = DirectCast(OwningColumn, NumericUpDownColumn).ColumnMinimum
                    ctl.Increment = DirectCast(OwningColumn, NumericUpDownColumn).ColumnIncrement

                    ' Text that is not a number, such as the empty text of a DBNull, starts the
                    ' control at 0.
                    Dim strText As String = Convert.ToString(Me.Value)
                    Dim nValue As Decimal = New Decimal
                    If Decimal.TryParse(strText, nValue) Then
                        ctl.Value = CDec(Me.Value)
                    Else
                        ctl.Value = New Decimal
                    End If
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub
        Public Overrides ReadOnly Property EditType() As Type

            Get
                Try
                    Return GetType(NumericUpDownEditingControl)
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property
        Public Overrides ReadOnly Property ValueType() As Type

            Get
                Try
                    ' Return the type of the value that NumericUpDownCell contains.
                    Return GetType(Decimal)
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Every path returns Nothing, so a new row's cell starts empty instead of at 0.
        ''' </summary>
        Public Overrides ReadOnly Property DefaultNewRowValue() As Object

            Get
                Try
                    If TypeOf Me.OwningColumn Is NumericUpDownColumn Then
                        Return Nothing
                    End If
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property
    End Class
End Namespace
