' Handles editing, validating and saving for a protocol entry control that holds fire-behavior
' metric sample and method attribute tables behind a table adapter. The Visited check box stays in
' step with the current sample row through the binding-source event handlers, and writes its three
' states back to that row on validation. The detail toolbar handlers show a wait cursor and move
' focus to the toolbar before saving, cancelling or deleting. Saving runs in order: an access
' check, HasErrors (which first pushes pending edits through EndEdit), then an update of both
' tables through the adapter, then a new save point. Begin Collection state follows whether the
' sample attribute table has any rows.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports System.ComponentModel

Namespace WinControls.DataEntry
Partial Public Class DataEntry_FireBehaviorMetricProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Private members"
#End Region

#Region " BindingSource Events "
#Region " BindingComplete Event "
    ''' <summary>
    ''' Shows each binding's error text on its bound control through the ErrorProvider. It has no
    ''' Handles clause, so it runs only if attached with AddHandler.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            Me.ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
#End Region
#Region " Handles .ListChanged to set check state of visited "
    ''' <summary>
    ''' Refreshes the tri-state box whenever rows are added, removed or reset. A DBNull Visited
    ''' value shows as Indeterminate. When the list is empty, Current is not a DataRowView, so the
    ''' box is left as it was.
    ''' </summary>
    Private Sub _FBInfoMetricSampleBindingSource_ListChanged( _
            ByVal sender As Object, _
            ByVal e As System.ComponentModel.ListChangedEventArgs) _
            Handles _FBInfoMetricSampleBindingSource.ListChanged
        If TypeOf (Me._FBInfoMetricSampleBindingSource.Current) Is DataRowView Then
            'Set the check box
            Dim curRowView As DataRowView = TryCast(Me._FBInfoMetricSampleBindingSource.Current, DataRowView)
            If IsDBNull(curRowView("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(curRowView("Visited"), Boolean)
            End If
        End If
    End Sub
#End Region
#Region " Handles _FBInfoMetricSampleBindingSource.CurrentItemChanged to set check state of visited "
    ''' <summary>
    ''' Does the same work as the ListChanged handler, but on navigation to another row or on a
    ''' property change of the current row. Setting Checked here raises
    ''' chkVisited_CheckStateChanged, which relabels the box and calls EndEdit on the sample binding
    ''' source.
    ''' </summary>
    Private Sub _FBInfoMetricSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles _FBInfoMetricSampleBindingSource.CurrentItemChanged
        If TypeOf (Me._FBInfoMetricSampleBindingSource.Current) Is DataRowView Then
            Dim curRowView As DataRowView = TryCast(Me._FBInfoMetricSampleBindingSource.Current, DataRowView)
            If IsDBNull(curRowView("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(curRowView("Visited"), Boolean)
            End If
        End If

    End Sub
#End Region

#End Region

#Region " DetailToolBar item Events "
    ''' <summary>
    ''' Cursor.Current is put back in Finally, so the wait cursor ends even when Save_Changes
    ''' throws. Moving focus can raise Validating on the control that had focus, so chkVisited can
    ''' write Visited into the row before the save reads it.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbSave.Activate
        Dim oldCursor As Windows.Forms.Cursor
        Try
            oldCursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'have to get focus off the toolbar before committing transaction
            Me.tbrDetail.Focus()
            Save_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = oldCursor
        End Try
    End Sub

    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbCancel.Activate
        Dim oldCursor As Windows.Forms.Cursor
        Try
            oldCursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'have to get focus off the toolbar before committing transaction
            Me.tbrDetail.Focus()
            ' Uses the base-class cancel path, whereas UndoEdits calls the variant without a
            ' dialog.
            MyBase.Cancel_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = oldCursor
        End Try
    End Sub

    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbDelete.Activate
        Dim oldCursor As Windows.Forms.Cursor
        Try
            oldCursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'have to get focus off the toolbar before committing transaction
            Me.tbrDetail.Focus()
            ' Goes through the overridden Delete_Records in this class, inside the same cursor and
            ' focus handling as save and cancel.
            Me.Delete_Records()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = oldCursor
        End Try
    End Sub

#End Region

#Region " Overridden BuilderControl Methods "
#Region " End Edit Private Methods "

#Region " End Edits "
    ''' <summary>
    ''' Ends edits for all the controls (including this one) on this.
    ''' </summary>
    ''' <param name="iControl"></param>
    ''' <remarks>
    ''' Ends edits for DataEntryControls and all the table binding sources on this.
    ''' </remarks>
    Private Sub EndEdits(ByVal iControl As Control)
        ' Starts as Nothing, so the TypeOf test in Finally is False if GetEnumerator throws before
        ' it is assigned.
        Dim lControlEnumerator As IEnumerator = Nothing
        Dim lControl As Control
        Try

            lControlEnumerator = iControl.Controls.GetEnumerator
            While lControlEnumerator.MoveNext
                ' lets do a recursive call to catch the controls nested within other controls (like tabcontrols)
                lControl = CType(lControlEnumerator.Current, Control)
                ' Recurses before the type test, so the walk is depth-first. A DataEntryControl
                ' nested in a tab page or panel has its edits ended before those of any
                ' DataEntryControl that contains it.
                EndEdits(lControl)
                If TypeOf lControl Is DataEntryControl Then
                    Me.EndDataEntryEdits(CType(lControl, DataEntryControl))
                End If
            End While

        Finally
            ' Disposes the enumerator only when its type implements IDisposable.
            If TypeOf lControlEnumerator Is IDisposable Then
                CType(lControlEnumerator, IDisposable).Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Order matters. Child DataEntryControls push their values into the bound rows first, and then
    ''' the sample and method binding sources commit the current row edits into the DataTables.
    ''' HasErrors, HasChanges and EndMethodEdit all rely on this before they inspect the tables.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            'ends edits for all the controls on this control
            EndEdits(Me)

            Me._FBInfoMetricSampleBindingSource.EndEdit()
            Me._FBInfoMetricMethodBindingSource.EndEdit()

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Ends edits for single DataEntryControl
    ''' </summary>
    ''' <param name="DataEntryControl"></param>
    ''' <remarks>
    ''' Level to keep all other logic out of base control.
    ''' </remarks>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)

        ' Each control has its own Try, so one failing control is logged and the recursive walk
        ' goes on to its siblings.
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub
#End Region

#End Region
#Region " Begin Collection "
    ''' <summary>
    ''' Acts only when the button becomes checked; unchecking it adds or removes nothing.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles btnBeginCollection.Activate
        'set it so if they hit cancel, the item bindings will dissapear
        Try
            If (Me.btnBeginCollection.Checked) Then
                ' Rows.Count includes rows marked Deleted. For example, after ClearTable deletes
                ' the only row but before a save, Count is 1, so no blank row is added.
                If Me._FBInfoMetricTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                    Me._FBInfoMetricTableAdapter.SampleAttributeDataTable.Rows.Add(Me._FBInfoMetricTableAdapter.SampleAttributeDataTable.NewRow())
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Has no Handles clause. It checks the Begin Collection button when called with the adapter's
    ''' table, and the guard leaves an already checked button as it is.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
        Try
            If Not Me.btnBeginCollection.Checked Then
                Me.btnBeginCollection.Checked = True
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Unchecks Begin Collection only when the button is on and the sample table has no rows at
    ''' all. A table still holding any row, even a Deleted one, keeps the button on.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If Me.btnBeginCollection.Checked And Me._FBInfoMetricTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                Me.btnBeginCollection.Checked = False
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

#Region " Show Errors: Go through each datacolumn and check for errors. "
    ''' <summary>
    ''' Walks every row view in the sample binding source and every column of its table, but only
    ''' the Visited column maps to a control. Each row overwrites the error on chkVisited, so with
    ''' two rows the second row's column error (or the lack of one) is what shows.
    ''' </summary>
    Private Sub ShowErrors()
        Dim DataEntryControlTable As DataTable
        Dim DataRowView As DataRowView
        Dim DataColumn As DataColumn

        Try
            DataEntryControlTable = _FBInfoMetricTableAdapter.SampleAttributeDataTable

            For Each DataRowView In Me._FBInfoMetricSampleBindingSource
                For Each DataColumn In DataRowView.Row.Table.Columns
                    Select Case DataColumn.ColumnName
                        Case "Visited"
                            Me.ErrorProvider.SetError(Me.chkVisited, DataRowView.Row.GetColumnError(DataColumn))
                    End Select

                Next
            Next
            DataEntryControlTable = Nothing
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region
#Region " Visited Methods "
    ''' <summary>
    ''' Relabels the box for its three states, then commits the binding source. This runs for user
    ''' clicks and also when the list handlers set the state from the row.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try

            Select Case Me.chkVisited.CheckState
                Case CheckState.Checked
                    Me.chkVisited.Text = "Yes"
                Case CheckState.Indeterminate
                    Me.chkVisited.Text = "Null"
                Case CheckState.Unchecked
                    Me.chkVisited.Text = "No"
            End Select
            Me._FBInfoMetricSampleBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            ' Gives the box a row to write into: a new row is added only when there is no current
            ' item and the list is empty. A list with rows but no current item is left alone.
            If Not (Me._FBInfoMetricSampleBindingSource Is Nothing) Then
                If Me._FBInfoMetricSampleBindingSource.Current Is Nothing Then
                    If Me._FBInfoMetricSampleBindingSource.Count = 0 Then
                        Me._FBInfoMetricSampleBindingSource.AddNew()
                    End If
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the tri-state box back to the column, with Indeterminate written as DBNull and the
    ''' other states as Boolean. There is no Try here, and e.Cancel is never set, so validation
    ''' itself never holds focus on the box.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If Not Me._FBInfoMetricSampleBindingSource.Current Is Nothing Then
            If Me.chkVisited.CheckState = CheckState.Indeterminate Then
                CType(Me._FBInfoMetricSampleBindingSource.Current, DataRowView).Item("Visited") = DBNull.Value
            Else
                CType(Me._FBInfoMetricSampleBindingSource.Current, DataRowView).Item("Visited") = Me.chkVisited.Checked
            End If
        End If
        ' Refreshes the ErrorProvider from the row's column error after the new value is written.
        Me.ShowErrors()

    End Sub
    ''' <summary>
    ''' Commits the row edit after validation succeeds, so the value is in the DataTable before any
    ''' later save or HasChanges call.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated

        Me._FBInfoMetricSampleBindingSource.EndEdit()

    End Sub
#End Region


    ''' <summary>
    ''' Returns the protocol row held in _ProtocolRow, not a sample or method attribute row.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Try
                Return _ProtocolRow
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Required base method override.
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function Delete_Records() As Boolean
        Try

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region
#Region " Public Inheritable Methods "

    ''' <summary>
    ''' Wrapper for base control's overridden Save_Changes
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Everything down inside the sqlClient object, so it is not necessary to call
    ''' the binding source's EndEdit()
    ''' </remarks>
    Public Overrides Function Save_Changes() As Boolean
        ' Returns True only after a successful adapter update. Each refusal shows a message and
        ' returns False, and an exception is logged and leaves the Boolean default of False.
        Try
            ' Any access level that compares at or above Reader is turned away before any data is
            ' touched.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", _
                                "User Assigned Reader Role", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' HasErrors calls EndEdit first, so the values still sitting in the controls are part
            ' of the check.
            If HasErrors() Then
                MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                                "Save cannot be committed until all the errors on the form have been resolved.", _
                                _ProtocolRow.Protocol_Name & " has Errors", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else

                ' One UTC timestamp is taken before the update and passed to the adapter, so all
                ' audit entries from this save share it.
                Dim UpdateAuditDate As Date = Date.UtcNow
                ' If exactly one sample row exists, is not Deleted, and has Visited as DBNull or
                ' False, that row is saved as visited. With zero rows, two rows, a Deleted row, or
                ' Visited already True, nothing changes.
                If (_FBInfoMetricTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                   AndAlso _FBInfoMetricTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted _
                   AndAlso (IsDBNull(_FBInfoMetricTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) _
                   OrElse Not CType(_FBInfoMetricTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited"), Boolean)) _
                   ) Then
                    _FBInfoMetricTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
                End If

                ' When the adapter reports success, a new save point is set. When it reports
                ' failure, the same errors message shown for validation failures appears.
                If Me._FBInfoMetricTableAdapter.updateDataTables(False, _
                                                             My.Application.gbl_AuditingEnabled, _
                                                             UpdateAuditDate) Then
                    SetNewSavePoint()
                    Return True
                Else
                    MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                                    "Save cannot be committed until all the errors on the form have been resolved.", _
                                _ProtocolRow.Protocol_Name & " has Errors", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Function

#End Region
#Region " Tape Control Methods "
    ''' <summary>
    ''' For the Timed data table adapter.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartTape()
        ' Passes straight through to the base Start, with any exception logged instead of thrown.
        Try
            MyBase.Start()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' For the Timed data table adapter.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PauseTape()
        Try
            MyBase.Pause()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Public entry so code outside the control can flush pending control and binding-source edits
    ''' into the tables.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' The order is EndEdit, then the adapter's ShowErrors, then the error flags of both tables.
    ''' Or, unlike OrElse, evaluates both HasErrors properties. If an exception is logged, the
    ''' function returns False.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            EndEdit()
            _FBInfoMetricTableAdapter.ShowErrors()
            If _FBInfoMetricTableAdapter.SampleAttributeDataTable.HasErrors _
                Or _FBInfoMetricTableAdapter.MethodAttributeDataTable.HasErrors _
                Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    Public Overrides Function HasChanges() As Boolean
        Try
            ' Edits are ended first so uncommitted control values count as changes when the base
            ' HasChanges runs.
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
    Public Sub UndoEdits()
        Try
            ' Discards changes through the base class without the dialog that mnbCancel's path
            ' uses.
            MyBase.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#Region " Clear the table "
    ''' <summary>
    ''' Deletes from the last index down. Delete removes Added rows from the collection at once,
    ''' which would shift later rows down under an ascending loop. With three rows, indices 2, 1 and
    ''' 0 are visited in that order.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            Dim Count As Integer = table.Rows.Count
            While Count > 0
                Count = Count - 1
                table.Rows(Count).Delete()
            End While
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
#End Region
    Private Sub btnClearMethod_Activate(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                                       Handles btnClearMethod.Activate
        ' The access check comes before any cursor change or confirmation, so Reader-level users
        ' never see the delete prompt.
        If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", _
                            "User Assigned Reader Role", _
                             MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Try
            Dim oldCursor As Windows.Forms.Cursor
            oldCursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'have to get focus off the toolbar before committing transaction
            tbrDetail.Focus()
            ' DefaultButton2 makes No the default, so pressing Enter leaves the data unchanged.
            If _
                MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", _
                       MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                       "Delete All Data?") _
                = MsgBoxResult.Yes Then
                'Delete existing records
                ClearTable(_FBInfoMetricTableAdapter.MethodAttributeDataTable)
                ClearTable(_FBInfoMetricTableAdapter.SampleAttributeDataTable)
                ' Save_Changes persists the deletions. Its Visited fix-up does not apply here,
                ' because the only possible row is now Deleted.
                Dim Saved As Boolean = Save_Changes()
                Me.btnBeginCollection.Checked = False
                ' Setting Unchecked raises chkVisited_CheckStateChanged, which relabels the box
                ' "No" and calls EndEdit on the sample binding source.
                chkVisited.CheckState = CheckState.Unchecked
                If Saved Then
                    Me.SetNewSavePoint()
                End If
            End If

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

End Class
End Namespace
