Imports PELTALIN.ErrorModule
Imports PELTALIN.DataModule
Imports System.ComponentModel
Imports System.Windows.Forms
Namespace WinControls.MethodEntryControls.AttributeGridColumns
    ''' <summary>
    ''' Combo cell that stores a string and shows the lookup's display text for it.
    ''' </summary>
    Public Class DataGridViewPickCell
        Inherits System.Windows.Forms.DataGridViewComboBoxCell

        Public Sub New()

            Try
                ' Do the base constructor stuff
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try

        End Sub
        ''' <summary>
        ''' The grid reuses one editing control across cells, so every property is reset here from
        ''' the owning column before each edit.
        ''' </summary>
        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)

            ' Set up the base class first
            Try
                MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            Catch ex As NullReferenceException ' Mono's base takes the editing control for a ComboBox; .NET's leaves any other alone
            End Try

            Try
                ' Get the control that is holding the cell currently being edited
                ' Note that the ctl variable references an existing object, so we are modifying
                ' the object used by the grid, not a new object
                Dim ctl As DataGridViewPickEditingControl
                ctl = DirectCast(DataGridView.EditingControl, DataGridViewPickEditingControl)

                ' Figure out which column this cell belongs to
                ' Then use this code to set the various properties used by the 
                ' sub control, so that it matches this column as closely as possible
                If TypeOf OwningColumn Is DataGridViewPickColumn Then

                    ' The sub control has to exist before any of its properties are assigned.
                    ctl.CreateSubControl()
                    ctl.SubControl().DataSource = DirectCast(OwningColumn, DataGridViewPickColumn).ColumnDataSource
                    ctl.SubControl().DisplayMember = DirectCast(OwningColumn, DataGridViewPickColumn).ColumnDisplayMember
                    ctl.SubControl().ValueMember = DirectCast(OwningColumn, DataGridViewPickColumn).ColumnValueMember
                    ctl.SubControl().SetAttributeGUID = DirectCast(OwningColumn, DataGridViewPickColumn).ColumnMethodAttribute_GUID
                    ctl.SubControl().SetAttributeTable = DirectCast(OwningColumn, DataGridViewPickColumn).ColumnMethodAttribute_Table

                    ' The cell keeps its own copy of the lookup because GetFormattedValue reads it
                    ' to find the display text.
                    Me.DataSource = DirectCast(OwningColumn, DataGridViewPickColumn).ColumnDataSource
                    Me.DisplayMember = DirectCast(OwningColumn, DataGridViewPickColumn).ColumnDisplayMember
                    Me.ValueMember = DirectCast(OwningColumn, DataGridViewPickColumn).ColumnValueMember

                    ' A shared row has index -1 and no value of its own. That case, like a null
                    ' value, starts the pick control with an empty selection.
                    If Me.RowIndex >= 0 AndAlso Me.Value IsNot Nothing Then
                        ctl.SubControl().SelectedValue = Me.Value.ToString
                    Else
                        ctl.SubControl().SelectedValue = ""
                    End If
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub
        Public Overrides ReadOnly Property EditType() As Type

            Get
                Try
                    Return GetType(DataGridViewPickEditingControl)
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property
        Public Overrides ReadOnly Property ValueType() As Type

            Get
                Try
                    ' Return the type of the value that DataGridViewPickCell contains.
                    Return GetType(String)
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Every path returns Nothing, so new rows start with no value.
        ''' </summary>
        Public Overrides ReadOnly Property DefaultNewRowValue() As Object

            Get
                Try
                    If TypeOf Me.OwningColumn Is DataGridViewPickColumn Then
                        Return Nothing
                    End If
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property
        Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As TypeConverter, ByVal formattedValueTypeConverter As TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
            Try
                ' Null shows as an empty string and skips the lookup.
                If value Is Nothing Then Return ""
                ' The cell's DataSource must be a DataView, or the cast fails and the failure is
                ' logged. Any filter it already has is kept and ANDed in, so only rows the list
                ' would show can match.
                Dim tempDataView As DataView
                Dim rowFilter As String
                'now get DataSource of ComboCell (NOT the DataGridView - 
                'otherwise, the Combo FORMATTING when UPDATING the 
                'DataGridView CHANGES the underlying DATA in the grid !!)
                If DirectCast(Me.DataSource, DataView).RowFilter = "" Then
                    ' Quotes are doubled for the filter syntax. Example: ValueMember Code and
                    ' value O'Neil give Code = 'O''Neil'.
                    rowFilter = ValueMember & " = '" & value.ToString.Replace("'", "''") & "'"
                Else
                    rowFilter = "(" & DirectCast(Me.DataSource, DataView).RowFilter & ") AND " & ValueMember & " = '" & value.ToString.Replace("'", "''") & "'"
                End If
                ' A separate view on the same table leaves the filter on the shared DataSource
                ' untouched.
                tempDataView = New DataView(DirectCast(Me.DataSource, DataView).Table, rowFilter, "", DataViewRowState.CurrentRows)
                ' Only a single exact match gives display text. No match, or duplicates, fall back
                ' to the stored value as text.
                If tempDataView.Count = 1 Then
                    Return tempDataView(0).Item(DisplayMember).ToString
                Else
                    Return value.ToString
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, ByVal formattedValueTypeConverter As System.ComponentModel.TypeConverter, ByVal valueTypeConverter As System.ComponentModel.TypeConverter) As Object
            ' An empty string is stored as DBNull, anything else is returned without change.
            If TypeOf formattedValue Is String AndAlso CStr(formattedValue).Length = 0 Then
                ' DBNull keeps a cleared cell null in the underlying data instead of saving an
                ' empty string.
                Return DBNull.Value
            Else
                Return formattedValue
            End If
        End Function

    End Class
End Namespace
