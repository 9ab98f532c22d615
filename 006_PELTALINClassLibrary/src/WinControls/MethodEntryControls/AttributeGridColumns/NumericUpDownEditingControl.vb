' Hosts a NumericUpDown as the in-cell editor of a DataGridView. The grid assigns the control its
' owning grid and row index, reads the edited value back as a string, and clears the changed flag
' once it has taken the value. Whenever the number changes, the grid is told that the current cell
' is dirty. Every member catches its own exceptions and passes them to LogExceptionInFunction with
' False, so a failing getter returns its type's default value instead of throwing.
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.MethodEntryControls.AttributeGridColumns


    Friend Class NumericUpDownEditingControl
        Inherits NumericUpDown
        Implements IDataGridViewEditingControl

#Region "PRIVATE VARIABLES"
        ''' <summary>
        ''' Owning grid, set through EditingControlDataGridView; OnValueChanged needs it to be set
        ''' before any value change.
        ''' </summary>
        Private dataGridViewControl As DataGridView
        ''' <summary>
        ''' Set by OnValueChanged and read or cleared by the grid through
        ''' EditingControlValueChanged.
        ''' </summary>
        Private valueIsChanged As Boolean = False
        ''' <summary>
        ''' Row index stored for the grid; nothing in this class reads it.
        ''' </summary>
        Private rowIndexNum As Integer
#End Region

#Region "PUBLIC SUBROUTINES"
        ''' <summary>
        ''' Returns the same string as the EditingControlFormattedValue getter, so a value of 3.50
        ''' gives "3.50"; the context argument is ignored.
        ''' </summary>
        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object _
                Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Try
                Return Me.Value.ToString
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) _
                Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Try
                Me.Font = dataGridViewCellStyle.Font
                Me.ForeColor = dataGridViewCellStyle.ForeColor
                Me.BackColor = dataGridViewCellStyle.BackColor
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean _
                Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            Try
                ' Masking with Keys.KeyCode strips modifier bits, so Shift+Up still matches
                ' Keys.Up.
                Select Case key And Keys.KeyCode
                    ' Up and Down step the number inside the control instead of moving the grid to
                    ' another row; all other keys, such as Enter or Left, go to the grid.
                    Case Keys.Up, Keys.Down
                        Return True
                    Case Else
                        Return False
                End Select
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        Public ReadOnly Property EditingPanelCursor() As Cursor _
                Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Try
                    Return MyBase.Cursor
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Nothing is prepared, so selectAll is ignored and the text is not selected when editing
        ''' starts.
        ''' </summary>
        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) _
                Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
            Try
                ' No preparation needs to be done.
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Marks the edit as changed and then notifies the grid before the base class raises
        ''' ValueChanged.
        ''' </summary>
        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            Try
                ' Notify the DataGridView that the contents of the cell have changed.
                valueIsChanged = True
                ' Passing True tells the grid that the current cell has uncommitted changes.
                Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
                MyBase.OnValueChanged(eventargs)
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

#Region "DECLARATIONS FOR IDataGridViewEditingControl"
        Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                Try
                    Return Me.Value.ToString
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As Object)
                Try
                    ' Only a boxed Decimal is applied. A string or any other type is ignored
                    ' without an error, so the control keeps its current value.
                    If TypeOf value Is Decimal Then
                        ' A Decimal of 2.5 becomes the string "2.5" and is then parsed back to
                        ' 2.5. A value outside Minimum or Maximum makes NumericUpDown throw, and
                        ' the catch logs it.
                        Me.Value = Decimal.Parse(CType(value, String))
                    End If
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property

        Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
            Get
                Try
                    Return rowIndexNum
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As Integer)
                Try
                    rowIndexNum = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property

        Public ReadOnly Property RepositionEditingControlOnValueChange _
                () As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Try
                    ' False tells the grid not to move or resize this control when its value
                    ' changes.
                    Return False
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property

        Public Property EditingControlDataGridView() As DataGridView Implements _
                IDataGridViewEditingControl.EditingControlDataGridView
            Get
                Try
                    Return dataGridViewControl
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As DataGridView)
                Try
                    dataGridViewControl = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property

        ''' <summary>
        ''' The grid reads this to see whether the cell needs committing and sets it back to False
        ''' once the edit is done.
        ''' </summary>
        Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
            Get
                Try
                    Return valueIsChanged
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get

            Set(ByVal value As Boolean)
                Try
                    valueIsChanged = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set

        End Property

#End Region
    End Class
End Namespace
