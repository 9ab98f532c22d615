' Provides a UserControl that a DataGridView hosts as a cell editor, with a
' ComboGridAttributeControl filling it. A CreateSubControl overload must run before values are
' read or written; each overload disposes any earlier combo and docks a new one. Only the
' parameterless overload hooks SelectionChanged to OnValueChanged, which flags the change and
' marks the grid's current cell dirty. Values pass between the grid and the combo as the
' SelectedValue string. When the grid removes the editor, its parent becomes Nothing and the
' combo's dropdown is closed.
Imports PELTALIN.ErrorModule

Namespace WinControls.MethodEntryControls.AttributeGridColumns

    Class DataGridViewPickEditingControl
        Inherits UserControl
        Implements IDataGridViewEditingControl
        Private dataGridViewControl As DataGridView
        Private valueIsChanged As Boolean = False
        Private rowIndexNum As Integer
        ''' <summary>
        ''' Stays Nothing until a CreateSubControl overload runs, and EditingControlFormattedValue
        ''' and ParentChanged rely on it being set.
        ''' </summary>
        Private _EditingControl As Global.PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.ComboGridAttributeControl

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Returns the combo's SelectedValue, or "" when there is no combo, no selection or an
        ''' error, which is logged.
        ''' </summary>
        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Try
                If _EditingControl IsNot Nothing Then
                    Dim myReturnValue As String = _EditingControl.SelectedValue
                    If myReturnValue IsNot Nothing Then
                        Return myReturnValue
                    End If
                End If
            Catch ex As Exception
                ex.LogExceptionInFunction()
            End Try
            Return ""
        End Function

        Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As System.Windows.Forms.DataGridViewCellStyle) Implements System.Windows.Forms.IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Try
                Me.Font = dataGridViewCellStyle.Font
                Me.ForeColor = dataGridViewCellStyle.ForeColor
                Me.BackColor = dataGridViewCellStyle.BackColor
            Catch ex As Exception
                ex.LogExceptionInFunction()
            End Try
        End Sub

        Public Function EditingControlWantsInputKey(ByVal key As System.Windows.Forms.Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            Try
                ' The whole key value is compared, so a key with a modifier, e.g. Shift+Down, goes
                ' to the combo. Plain arrows, Enter, Escape and Tab are left to the grid for moving
                ' between cells, committing and cancelling. Keys.Return and Keys.Enter are the same value.
                If key = Keys.Down Or key = Keys.Up Or key = Keys.Left Or key = Keys.Right Or key = Keys.Return Or key = Keys.Enter Or key = Keys.Escape Or key = Keys.Tab Then
                    Return False
                Else
                    Return True
                End If
            Catch ex As Exception
                ex.LogExceptionInFunction()
            End Try
        End Function

        ''' <summary>
        ''' Nothing is prepared, so selectAll has no effect.
        ''' </summary>
        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
            Try
            Catch ex As Exception
                ex.LogExceptionInFunction()
            End Try
        End Sub

        ''' <summary>
        ''' Takes only a sender, matching how it is attached to SelectionChanged below; it flags the
        ''' change and marks the grid's current cell dirty.
        ''' </summary>
        Protected Sub OnValueChanged(ByVal sender As Object)
            Try
                valueIsChanged = True
                Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
            Catch ex As Exception
                ex.LogExceptionInFunction()
            End Try
        End Sub

        Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                Try
                    Return _EditingControl.SelectedValue
                Catch ex As Exception
                    ex.LogExceptionInFunction()
                End Try
            End Get
            Set(ByVal value As Object)
                Try
                    ' Only Double values are taken: CStr converts them in the current culture, so
                    ' 2.5 becomes "2.5". Values of any other type are ignored.
                    If TypeOf value Is Double Then
                        _EditingControl.SelectedValue = CStr(value)
                    End If
                Catch ex As Exception
                    ex.LogExceptionInFunction()
                End Try
            End Set
        End Property

        Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
            Get
                Try
                    Return Me.rowIndexNum
                Catch ex As Exception
                    ex.LogExceptionInFunction()
                End Try
            End Get
            Set(ByVal value As Integer)
                Try
                    Me.rowIndexNum = value
                Catch ex As Exception
                    ex.LogExceptionInFunction()
                End Try
            End Set
        End Property

        ''' <summary>
        ''' False: the editor keeps its size and position when the value changes.
        ''' </summary>
        Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Try
                    Return False
                Catch ex As Exception
                    ex.LogExceptionInFunction()
                End Try
            End Get
        End Property

        Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
            Get
                Try
                    Return dataGridViewControl
                Catch ex As Exception
                    ex.LogExceptionInFunction()
                End Try
            End Get
            Set(ByVal value As DataGridView)
                Try
                    dataGridViewControl = value
                Catch ex As Exception
                    ex.LogExceptionInFunction()
                End Try
            End Set
        End Property

        ''' <summary>
        ''' Set by OnValueChanged; the grid reads and resets it.
        ''' </summary>
        Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
            Get
                Try
                    Return valueIsChanged
                Catch ex As Exception
                    ex.LogExceptionInFunction()
                End Try
            End Get
            Set(ByVal value As Boolean)
                Try
                    valueIsChanged = value
                Catch ex As Exception
                    ex.LogExceptionInFunction()
                End Try
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Try
                    Return MyBase.Cursor
                Catch ex As Exception
                    ex.LogExceptionInFunction()
                End Try
            End Get
        End Property

        Public Sub CreateSubControl(ByVal mybindingsource As BindingSource, ByVal myfieldname As String, ByVal myattribute_guid As Guid, ByVal myattribute_table As DataTable)
            Try
                ' Any previous combo is disposed before a new one replaces it.
                If _EditingControl IsNot Nothing Then
                    _EditingControl.Dispose()
                End If
                Dim tmpComboBox As _
                   New Global.PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.ComboGridAttributeControl _
                   (mybindingsource, myfieldname, "", myattribute_guid, myattribute_table)
                Me.Controls.Add(tmpComboBox)
                ' Docking to fill makes the combo cover the whole cell area the grid gives this
                ' control.
                tmpComboBox.Dock = Windows.Forms.DockStyle.Fill
                _EditingControl = tmpComboBox
            Catch ex As Exception
                ex.LogExceptionInFunction()
            End Try
        End Sub

        ''' <summary>
        ''' Builds the combo without binding arguments and, unlike the other overload, wires change
        ''' notifications to the grid.
        ''' </summary>
        Public Sub CreateSubControl()
            Try
                If _EditingControl IsNot Nothing Then
                    _EditingControl.Dispose()
                End If
                Dim tmpComboBox As _
                   New Global.PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.ComboGridAttributeControl
                Me.Controls.Add(tmpComboBox)
                tmpComboBox.Dock = Windows.Forms.DockStyle.Fill
                _EditingControl = tmpComboBox
                ' Selection changes now reach OnValueChanged, so the grid sees the cell as dirty.
                AddHandler _EditingControl.SelectionChanged, AddressOf OnValueChanged
            Catch ex As Exception
                ex.LogExceptionInFunction()
            End Try
        End Sub

        ''' <summary>
        ''' Gives callers direct access to the combo, for example to fill or configure it.
        ''' </summary>
        Public Function SubControl() As Global.PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.ComboGridAttributeControl
            Return _EditingControl
        End Function

        Public Sub DataGridViewPickEditingControl_ParentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ParentChanged
            If Me.Parent Is Nothing Then
                ' Closes the dropdown when the grid takes the editor out, so the list does not
                ' stay open after editing ends.
                _EditingControl.CloseDropDown()
            End If
        End Sub

    End Class

End Namespace
