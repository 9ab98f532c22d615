' Manages editing, validation and saving for a protocol entry control that holds a sample's
' Visited flag and its method attributes in two data tables owned by a table adapter. The
' three-state Visited checkbox is kept in step with the sample binding source by hand: list and
' current-item changes copy the row value into the box, and validation writes it back, with
' Indeterminate standing for DBNull. Toolbar handlers move focus to the toolbar before acting, so
' the focused editor validates and commits first. Saving and error checks both end edits on nested
' DataEntryControl children and on both binding sources, so the table row states and column errors
' match the screen. Clearing the method deletes every row of both tables, saves, and then resets
' the collection toggle and the checkbox.
Imports PELTALIN.DataAccessModule
Imports System.ComponentModel
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ClassLibrary.WinControls
Imports TD.SandBar
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Namespace WinControls.DataEntry

    Partial Public Class DataEntry_PlotDescriptionMetricProtocolEntryControl
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Dataset Fields "

#End Region

#Region " BindingSource and DataTable Event Handlers "

        ''' <summary>
        ''' Puts each binding's error text on its bound control; an empty ErrorText removes the
        ''' error icon, so a successful binding clears an earlier error.
        ''' </summary>
        Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As BindingCompleteEventArgs)
            Try
                ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
            Catch expt As Exception
                ExceptionHandling.LogExceptionInHandler(expt, False)
            End Try
        End Sub

        ''' <summary>
        ''' The Visited column is copied by hand because Checked cannot show DBNull: a null value
        ''' shows as Indeterminate, and any other value is converted to Boolean. When Current is
        ''' Nothing or not a DataRowView, as with an empty list, the box keeps its last state.
        ''' </summary>
        Private Sub _PDInfoMetricSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _PDInfoMetricSampleBindingSource.ListChanged
            If TypeOf _PDInfoMetricSampleBindingSource.Current Is DataRowView Then
                If IsDBNull(DirectCast(_PDInfoMetricSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                    chkVisited.CheckState = CheckState.Indeterminate
                Else
                    chkVisited.Checked = DirectCast(_PDInfoMetricSampleBindingSource.Current, DataRowView).Item("Visited")
                End If
            End If
        End Sub

        ''' <summary>
        ''' Same mapping as the ListChanged handler, run when the current item changes, so moving to
        ''' another row refreshes the box.
        ''' </summary>
        Private Sub _PDInfoMetricSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _PDInfoMetricSampleBindingSource.CurrentItemChanged
            If TypeOf _PDInfoMetricSampleBindingSource.Current Is DataRowView Then
                If IsDBNull(DirectCast(_PDInfoMetricSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                    chkVisited.CheckState = CheckState.Indeterminate
                Else
                    chkVisited.Checked = DirectCast(_PDInfoMetricSampleBindingSource.Current, DataRowView).Item("Visited")
                End If
            End If
        End Sub
#End Region

#Region " Toolbar "
        ''' <summary>
        ''' Moving focus to the toolbar makes the active editor lose focus, so its Validating and
        ''' Validated handlers (for example, the Visited write-back) run before Save_Changes reads
        ''' the tables. The earlier cursor is restored in Finally even when the save throws.
        ''' </summary>
        Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
            Dim curcursor As Cursor
            Try
                curcursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor
                tbrDetail.Focus()
                Save_Changes()
            Catch expt As Exception
                ExceptionHandling.LogExceptionInHandler(expt, False)
            Finally
                Cursor.Current = curcursor
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same pattern as save: focus leaves the editor before Cancel_Changes runs, and
        ''' the cursor is restored afterwards.
        ''' </summary>
        Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
            Dim curcursor As Cursor
            Try
                curcursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor
                tbrDetail.Focus()
                Cancel_Changes()
            Catch expt As Exception
                ExceptionHandling.LogExceptionInHandler(expt, False)
            Finally
                Cursor.Current = curcursor
            End Try
        End Sub

        ''' <summary>
        ''' Delete_Records only marks a row deleted; nothing reaches the database until a later
        ''' save.
        ''' </summary>
        Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
            Dim curcursor As Cursor
            Try
                curcursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor
                tbrDetail.Focus()
                Delete_Records()
            Catch expt As Exception
                ExceptionHandling.LogExceptionInHandler(expt, False)
            Finally
                Cursor.Current = curcursor
            End Try
        End Sub

        ''' <summary>
        ''' Walks the whole control tree depth first and recurses into each child before checking
        ''' it, so DataEntryControl instances at any depth are ended. The control passed in is not
        ''' itself tested.
        ''' </summary>
        Private Sub EndEdits(ByVal iControl As Control)
            For Each ctlChild As Control In iControl.Controls
                EndEdits(ctlChild)
                ' If this control is an DataEntryControl then call its endit subroutine
                If TypeOf ctlChild Is DataEntryControl Then
                    EndDataEntryEdits(ctlChild)
                End If
            Next ctlChild
        End Sub
        ''' <summary>
        ''' Calls EndEdit on all of the bound controls in the form
        ''' </summary>
        ''' <remarks>this method makes sure that edits have been committed to the
        ''' current add or edit row in the DataSet or Datatable.  After calling this 
        ''' method a check of the row state can be used to determine or there
        ''' are current changes to commit.</remarks>
        Protected Overrides Sub EndEdit()
            ' Order matters: nested controls push their values into the binding sources first,
            ' then each source commits its pending row, so RowState and HasErrors show every
            ' change on screen.
            Try
                EndEdits(Me)
                _PDInfoMetricSampleBindingSource.EndEdit()
                _PDInfoMetricMethodBindingSource.EndEdit()
            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try

        End Sub

        ''' <summary>
        ''' The Try lets one failing control log its error while the recursive walk goes on to the
        ''' rest.
        ''' </summary>
        Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
            Try
                DataEntryControl.EndEdit()
            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try
        End Sub

        ''' <summary>
        ''' When the toggle is switched on and the sample table has no rows, a blank row is added so
        ''' the Visited box has a row to write into. Switching the toggle off changes no data here.
        ''' </summary>
        Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
            Try
                If btnBeginCollection.Checked Then
                    If _PDInfoMetricTableAdapter.SampleAttributeDataTable.Rows.Count() = 0 Then
                        _PDInfoMetricTableAdapter.SampleAttributeDataTable.Rows.Add(_PDInfoMetricTableAdapter.SampleAttributeDataTable.NewRow)
                    End If
                End If
            Catch expt As Exception
                ExceptionHandling.LogExceptionInHandler(expt, False)
            End Try
        End Sub

        ''' <summary>
        ''' Turns the toggle on when told that collection has begun; if it is already checked,
        ''' nothing is assigned.
        ''' </summary>
        Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
            Try
                If Not btnBeginCollection.Checked Then
                    btnBeginCollection.Checked = True
                End If
            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try

        End Sub

        ''' <summary>
        ''' After a cancel, an empty sample table means there is no collection to show, so the
        ''' toggle is turned off. The non-short-circuit And evaluates both conditions.
        ''' </summary>
        Private Sub OnCancelChanges(ByVal sender As Object)
            Try
                If btnBeginCollection.Checked And _PDInfoMetricTableAdapter.SampleAttributeDataTable.Rows.Count() = 0 Then
                    btnBeginCollection.Checked = False
                End If
            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try
        End Sub
#End Region

#Region " Tape Measure Functions "

        ''' <summary>
        ''' Every row in the sample binding source writes its Visited column error to the same
        ''' checkbox. The last row therefore wins, and an empty error string clears the icon.
        ''' </summary>
        Private Sub ShowErrors()
            Try
                With _PDInfoMetricTableAdapter.SampleAttributeDataTable
                    For Each bindingSourceRow As DataRowView In _PDInfoMetricSampleBindingSource
                        ' loop through columns and set error text for bound editors
                        For Each column As DataColumn In bindingSourceRow.Row.Table.Columns
                            Select Case column.ColumnName
                                Case "Visited"
                                    ErrorProvider.SetError(chkVisited, bindingSourceRow.Row.GetColumnError(column))
                            End Select
                        Next
                    Next
                End With
            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try
        End Sub

        ''' <summary>
        ''' The caption follows all three states (Yes, Null, No). EndEdit commits any pending edit
        ''' on the current sample row; the row value itself is written in Validating.
        ''' </summary>
        Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
            Try

                Select Case chkVisited.CheckState
                    Case CheckState.Checked
                        chkVisited.Text = "Yes"
                    Case CheckState.Indeterminate
                        chkVisited.Text = "Null"
                    Case CheckState.Unchecked
                        chkVisited.Text = "No"
                End Select
                _PDInfoMetricSampleBindingSource.EndEdit()
            Catch expt As Exception
                ExceptionHandling.LogExceptionInHandler(expt, False)
            End Try
        End Sub

        ''' <summary>
        ''' When the user enters the box and there is no sample row at all (Count 0 and Current
        ''' Nothing), AddNew creates one so Validating has a row to write the Visited value into.
        ''' </summary>
        Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
            Try
                If Not _PDInfoMetricSampleBindingSource Is Nothing AndAlso _PDInfoMetricSampleBindingSource.Current Is Nothing AndAlso _PDInfoMetricSampleBindingSource.Count = 0 Then
                    _PDInfoMetricSampleBindingSource.AddNew()
                End If
            Catch expt As Exception
                ExceptionHandling.LogExceptionInHandler(expt, False)
            End Try
        End Sub

        Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
            If Not _PDInfoMetricSampleBindingSource.Current Is Nothing Then
                ' Indeterminate becomes DBNull and the other states become True or False. CObj
                ' gives both branches of If the type Object, so DBNull and Boolean can share one
                ' expression.
                DirectCast(_PDInfoMetricSampleBindingSource.Current, DataRowView).Item("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
            End If
            ' e.Cancel is never set, so focus always leaves the box; errors are only shown, not
            ' enforced here.
            ShowErrors()
        End Sub

        Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
            ' Commits the value written in Validating, so a save started right after focus leaves
            ' sees it.
            _PDInfoMetricSampleBindingSource.EndEdit()
        End Sub

#End Region

#Region " Public Methods "

        ''' <summary>
        ''' Returns the protocol row, not a sample or method row.
        ''' </summary>
        Public Overrides ReadOnly Property CurrentEditRow() As DataRow
            Get
                Try
                    Return _ProtocolRow
                Catch expt As Exception
                    ExceptionHandling.LogExceptionInFunction(expt, False)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Only the first method attribute row is deleted, and the sample table is left as it is.
        ''' Returns Nothing, which as a Boolean is False, whether or not a row was deleted.
        ''' </summary>
        Public Overrides Function Delete_Records() As Boolean
            Try
                If _PDInfoMetricTableAdapter.MethodAttributeDataTable.Rows IsNot Nothing AndAlso _PDInfoMetricTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then _PDInfoMetricTableAdapter.MethodAttributeDataTable.Rows(0).Delete()
            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try

            Return Nothing
        End Function

        Public Overrides Function Save_Changes() As Boolean
            Try
                ' Any access level at or above Reader is refused, so saving needs a value below
                ' Reader.
                If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
                    MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

                ' HasErrors ends all edits first, so errors from values just typed are counted.
                If HasErrors() Then
                    ' show message to user that save cannot complete
                    MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
                ' One UTC timestamp is taken and passed to the update, so every row written in
                ' this save shares the same time.
                Dim utcdate As Date = DateTime.UtcNow
                ' Saving marks a single sample as visited. Example: one row whose Visited is
                ' DBNull or False becomes True before the update. With two rows, or when the only
                ' row is marked Deleted, nothing is changed.
                If _PDInfoMetricTableAdapter.SampleAttributeDataTable.Rows.Count() = 1 AndAlso _PDInfoMetricTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso (IsDBNull(_PDInfoMetricTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(_PDInfoMetricTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"))) Then
                    _PDInfoMetricTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                End If
                ' SetNewSavePoint runs only after a successful update, so a later cancel rolls
                ' back to this saved state. A failed update shows the same message as form errors.
                If _PDInfoMetricTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, utcdate) Then
                    SetNewSavePoint()
                    Return True
                Else
                    ' show message to user that save cannot complete
                    MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Catch expt As Exception
                ' After a logged exception the function returns its default, False, and no save
                ' point is set.
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try
        End Function


        Public Sub StartTape()
            Try
                ' Thin wrapper so callers can start the base control without reaching MyBase;
                ' exceptions are logged, not raised.
                MyBase.Start()
            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try
        End Sub

        Public Sub PauseTape()
            Try
                ' Pauses the base control, with the same logging as StartTape.
                MyBase.Pause()

            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try
        End Sub

        Public Sub EndMethodEdit()
            Try
                ' Public entry to the full EndEdit, so callers outside the control can commit
                ' pending values before checking state.
                EndEdit()
            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try
        End Sub

        Public Function HasErrors() As Boolean
            Try
                ' Edits are ended before the adapter shows errors, so column errors reflect the
                ' latest values. Non-short-circuit Or checks both tables, and an exception leads
                ' to a return of False.
                EndEdit()
                _PDInfoMetricTableAdapter.ShowErrors()
                If _PDInfoMetricTableAdapter.SampleAttributeDataTable.HasErrors Or _PDInfoMetricTableAdapter.MethodAttributeDataTable.HasErrors Then
                    Return True
                Else
                    Return False
                End If
            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try
        End Function

        Public Overrides Function HasChanges() As Boolean
            Try
                ' Ending edits first makes pending editor values count as changes; the result is
                ' then taken from the base class.
                EndEdit()
                If MyBase.HasChanges = False Then
                    Return False
                Else
                    Return True
                End If
            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try
        End Function

        Public Sub UndoEdits()
            Try
                ' Rolls back without asking the user, for callers that have already confirmed.
                Cancel_Changes_Without_Dialog()
            Catch expt As Exception
                ExceptionHandling.LogExceptionInFunction(expt, False)
            End Try
        End Sub

#End Region

#Region " Methods "
        Private Sub ClearTable(ByVal table As DataTable)
            Try
                ' Deletes from the last index down, because Added rows are removed from the
                ' collection when deleted and would shift later indexes. Example: with 3 rows, i
                ' goes 2, 1, 0. An empty table skips the loop.
                Dim i As Integer = table.Rows.Count()
                While i > 0
                    i = i - 1
                    table.Rows(i).Delete()
                End While
            Catch expt As Exception
                ExceptionHandling.LogExceptionInHandler(expt, False)
            End Try
        End Sub

        Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
            ' The Reader check comes before the prompt, so read-only users are never asked to
            ' confirm.
            If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            Try
                Dim curcursor As Cursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor
                tbrDetail.Focus()
                ' DefaultButton2 makes No the default answer, so pressing Enter keeps the data.
                If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Delete All Data?") = MsgBoxResult.Yes Then
                    ClearTable(_PDInfoMetricTableAdapter.MethodAttributeDataTable)
                    ClearTable(_PDInfoMetricTableAdapter.SampleAttributeDataTable)
                    ' The UI is reset only after a successful save, so a failed save leaves the
                    ' toggle and checkbox matching the unsaved tables.
                    If Save_Changes() Then
                        btnBeginCollection.Checked = False
                        chkVisited.CheckState = CheckState.Unchecked
                        SetNewSavePoint()
                    End If
                End If
            Catch expt As Exception
                ExceptionHandling.LogExceptionInHandler(expt, False)
            End Try
        End Sub
#End Region

        Private Sub pnlPDData_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlPDData.Paint

        End Sub

        Private Sub gbxComments_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxComments.Enter

        End Sub
    End Class

End Namespace
