' Handles editing, validation and saving for the plot description protocol entry control, which
' works on a sample attribute table and a method attribute table held by _PDInfoTableAdapter. The
' Visited checkbox is kept in step with the current sample row in both directions: binding-source
' events update the checkbox, and its own events write the value back to the row. Toolbar handlers
' pass Save, Cancel and Delete on to the overrides below or to the base builder control. Saving
' first checks the access level, then calls HasErrors, which runs EndEdit over nested entry
' controls and both binding sources before it reads the tables' errors. It then marks a single
' sample row as visited, writes through the adapter and sets a new save point.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.Utilities.MiscUtilities
Namespace WinControls.DataEntry
Partial Public Class DataEntry_PlotDescriptionProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Puts the binding's error text on the error icon of the bound control, so a value that fails
    ''' to parse or format is flagged beside its field.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub _PDInfoSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _PDInfoSampleBindingSource.ListChanged

        ' The current item can be Nothing or not a row when the list is empty, so the checkbox is
        ' only synced from a real row. A DBNull value for Visited shows as the indeterminate
        ' state.
        ' Mono raises ListChanged before the position is set, when Current throws.
        If _PDInfoSampleBindingSource.Position >= 0 AndAlso TypeOf _PDInfoSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(DirectCast(_PDInfoSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                ' The column value is converted late-bound to Boolean here, so any non-null value
                ' the column holds must convert to True or False.
                Me.chkVisited.Checked = DirectCast(_PDInfoSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Does the same sync as ListChanged, but on CurrentItemChanged, which fires when the current
    ''' row changes or its values change; it does not check Position first.
    ''' </summary>
    Private Sub _PDInfoSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _PDInfoSampleBindingSource.CurrentItemChanged

        If TypeOf _PDInfoSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(DirectCast(_PDInfoSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = DirectCast(_PDInfoSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Focusing the toolbar takes focus away from the control being edited, so its Validating and
    ''' Validated handlers run before Save_Changes reads the data. The Finally block restores the
    ''' cursor even if saving throws.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnbSave.Activate
        Dim defaultCursor As Windows.Forms.Cursor
        Try
            defaultCursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Save_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = defaultCursor
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same focus-then-act sequence as Save, but hands the work to the base
    ''' Cancel_Changes.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnbCancel.Activate
        Dim defaultCursor As Windows.Forms.Cursor
        Try
            defaultCursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            MyBase.Cancel_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = defaultCursor
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same focus-then-act sequence, then runs Delete_Records, which affects only the
    ''' method attribute table.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnbDelete.Activate
        Dim defaultCursor As Windows.Forms.Cursor
        Try
            defaultCursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Delete_Records()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = defaultCursor
        End Try
    End Sub

    ''' <summary>
    ''' Walks the tree depth first and ends edits on every DataEntryControl at any nesting level;
    ''' the children of a control are visited before the control itself is tested.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Windows.Forms.Control)
        Dim tempControl As System.Windows.Forms.Control
        For Each tempControl In iControl.Controls
            EndEdits(tempControl)
            If TypeOf tempControl Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                EndDataEntryEdits(tempControl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Order matters: nested entry controls commit first, then the sample and method binding
    ''' sources, so the rows hold current values before HasErrors, HasChanges or a save read them.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            EndEdits(Me)
            _PDInfoSampleBindingSource.EndEdit()
            _PDInfoMethodBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each control's failure is logged on its own, so one bad control does not stop EndEdits from
    ''' reaching the rest.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Turning collection on with an empty sample table adds one row filled with column defaults,
    ''' so the Visited checkbox has a row to bind to. Turning it off does nothing here.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            If btnBeginCollection.Checked Then
                If ( _
                  _PDInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                ) Then
                    '  create sample attribute row with all default values.
                    _PDInfoTableAdapter.SampleAttributeDataTable.Rows.Add(_PDInfoTableAdapter.SampleAttributeDataTable.NewRow())
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reflects a begin-collection signal from the adapter by checking the toolbar button; if it is
    ''' already checked it is left alone.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
        Try
            If Not btnBeginCollection.Checked Then
                btnBeginCollection.Checked = True
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' After a cancel, clears the collection toggle when no sample row is left, for example once
    ''' the default row added by btnBeginCollection has been discarded.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If btnBeginCollection.Checked And _PDInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Only the Visited column maps to a control. Each row's column error for Visited is set on
    ''' chkVisited, so with several rows the last row's error is the one shown.
    ''' </summary>
    Private Sub ShowErrors()
        Try
            Dim dt As DataTable = _PDInfoTableAdapter.SampleAttributeDataTable
            For Each row As DataRowView In _PDInfoSampleBindingSource
                For Each col As DataColumn In row.Row.Table.Columns
                    Select Case col.ColumnName
                        Case "Visited"
                            ErrorProvider.SetError(Me.chkVisited, row.Row.GetColumnError(col))
                    End Select
                Next col
            Next row
            dt = Nothing
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#Region " Visited"

    ''' <summary>
    ''' The label shows all three states. EndEdit then commits the current row edit at once, so a
    ''' click counts as a change without leaving the control.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles chkVisited.CheckStateChanged
        Try
            Select Case Me.chkVisited.CheckState
                Case CheckState.Checked
                    Me.chkVisited.Text = "Yes"
                Case CheckState.Indeterminate
                    Me.chkVisited.Text = "Null"
                Case CheckState.Unchecked
                    chkVisited.Text = "No"
            End Select
            _PDInfoSampleBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Entering the checkbox while the list is empty adds a new row so there is a record for
    ''' Visited. If the list has rows but no current item, nothing is added.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As System.Object, ByVal e As EventArgs) Handles chkVisited.Enter
        Try
            If Not _PDInfoSampleBindingSource Is Nothing Then
                If _PDInfoSampleBindingSource.Current Is Nothing Then
                    If _PDInfoSampleBindingSource.Count = 0 Then _PDInfoSampleBindingSource.AddNew()
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the checkbox straight to the row instead of relying on the binding: Indeterminate
    ''' stores DBNull, and checked or unchecked stores a Boolean. e.Cancel is never set, so focus is
    ''' never held here. ShowErrors then refreshes the icon.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles chkVisited.Validating
        If Not _PDInfoSampleBindingSource.Current Is Nothing Then
            If Me.chkVisited.CheckState = CheckState.Indeterminate Then
                DirectCast(_PDInfoSampleBindingSource.Current, DataRowView)("Visited") = DBNull.Value
            Else
                DirectCast(_PDInfoSampleBindingSource.Current, DataRowView)("Visited") = Me.chkVisited.Checked
            End If
        End If
        ShowErrors()
    End Sub

    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles chkVisited.Validated
        _PDInfoSampleBindingSource.EndEdit()
    End Sub

#End Region

#Region "Housekeeping"
    ''' <summary>
    ''' Returns the protocol row, not a sample or method attribute row.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As DataRow
        Get
            Try
                Return _ProtocolRow
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Deletes only the first method attribute row. Sample attribute rows are not touched.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            If Not _PDInfoTableAdapter.MethodAttributeDataTable.Rows Is Nothing AndAlso _PDInfoTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                _PDInfoTableAdapter.MethodAttributeDataTable.Rows(0).Delete()
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    Public Overrides Function Save_Changes() As Boolean
        Try
            ' Any access level at or above Reader is refused before validation or writing.
            If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            If HasErrors() Then
                MessageBox.Show("The form has errors." + System.Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                Dim DateModified As DateTime = DateTime.UtcNow
                ' A save marks the sample as visited: with exactly one sample row that is not
                ' deleted, a null or False Visited becomes True. For example, a row with Visited
                ' DBNull is saved as True. With zero rows or several rows, nothing is changed.
                If _PDInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 1 Then
                    If _PDInfoTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                        If IsDBNull(_PDInfoTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(_PDInfoTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) Then
                            _PDInfoTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                        End If
                    End If

                End If


                ' The UTC timestamp is taken once and passed in with the auditing flag. On success
                ' the base save point moves, so later HasChanges calls compare against this state.
                ' On failure the user sees the same message as for validation errors.
                If _PDInfoTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, DateModified) Then
                    MyBase.SetNewSavePoint()
                    Return True
                Else
                    MessageBox.Show("The form has errors." + System.Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Thin wrappers over the base Start and Pause that log exceptions instead of passing them to
    ''' the caller.
    ''' </summary>
    Public Sub StartTape()
        Try
            MyBase.Start()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Public Sub PauseTape()
        Try
            MyBase.Pause()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Public entry point that lets a host commit pending edits through the EndEdit override.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Commits edits and asks the adapter to show its errors, then reports True if either attribute
    ''' table has row errors.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            EndEdit()
            Me._PDInfoTableAdapter.ShowErrors()
            If Me._PDInfoTableAdapter.SampleAttributeDataTable.HasErrors _
                Or Me._PDInfoTableAdapter.MethodAttributeDataTable.HasErrors _
              Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function


    ''' <summary>
    ''' Commits pending edits first, so values typed but not yet committed count as changes in the
    ''' base comparison.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            EndEdit()
            If Not MyBase.HasChanges Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Rolls back through the base class without showing its confirmation dialog.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            MyBase.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes from the last index down to 0. Deleting an Added row removes it from the collection,
    ''' which would shift later indices in a forward loop; with 3 rows the order is 2, 1, 0.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            Dim rec_idx As Integer
            rec_idx = table.Rows.Count
            While rec_idx > 0
                rec_idx -= 1
                table.Rows(rec_idx).Delete()
            End While
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' No is the default button in the confirmation. On Yes, both tables are cleared and saved, and
    ''' the toggle and checkbox are reset whether or not the save succeeds. The save point is set
    ''' again only when the save succeeded.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnClearMethod.Activate
        If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

            Try
                Dim defaultCursor As Cursor = System.Windows.Forms.Cursor.Current
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                tbrDetail.Focus()

                If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then
                    ClearTable(_PDInfoTableAdapter.MethodAttributeDataTable)
                    ClearTable(_PDInfoTableAdapter.SampleAttributeDataTable)
                    Dim saved As Boolean = Save_Changes()
                    btnBeginCollection.Checked = False
                    ' Setting Unchecked raises CheckStateChanged, which sets the label to "No" and
                    ' calls EndEdit on the sample binding source.
                    chkVisited.CheckState = CheckState.Unchecked

                    If saved Then MyBase.SetNewSavePoint()
                End If
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End If
    End Sub

#End Region

    Private Sub pnlPDData_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlPDData.Paint

    End Sub
End Class
End Namespace
