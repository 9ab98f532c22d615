' Binds a "Visited" check box to the current sample-attribute row and runs the toolbar commands
' (save, cancel, delete, clear) for this protocol entry control. The check box's three states map
' to null, true and false in the row. The toolbar handlers share one pattern: show a wait cursor,
' move focus to the toolbar, run the operation and log any exception. Before anything is read from
' the tables, EndEdit pushes pending edits from nested DataEntryControls and both binding sources.
' HasErrors then checks the sample and method attribute tables, and Save_Changes writes them
' through _FBInfoTableAdapter. The Begin Collection button stays checked while a sample-attribute
' row exists.
Option Explicit On
Option Strict On

Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls

Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities.General
Imports PELTALIN.Utilities.WindowsForms

Namespace WinControls.DataEntry
Partial Public Class DataEntry_FireBehaviorProtocolEntryControl
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region "Declarations "

#End Region

    ''' <summary>
    ''' Shows the binding's error text on the ErrorProvider beside the bound control, so a value
    ''' that fails to parse or format is flagged where it was typed.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the check box from the current row's Visited value: DBNull gives Indeterminate,
    ''' anything else is cast to Boolean. If Current is not a DataRowView, for example when the list
    ''' is empty, the check box is left as it was.
    ''' </summary>
    Private Sub _FBInfoSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _FBInfoSampleBindingSource.ListChanged
        If TypeOf (_FBInfoSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_FBInfoSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CType(CType(_FBInfoSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same refresh as the ListChanged handler, but it runs when the current row changes or is
    ''' edited, so both kinds of change reach the check box.
    ''' </summary>
    Private Sub _FBInfoSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _FBInfoSampleBindingSource.CurrentItemChanged
        If TypeOf (_FBInfoSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_FBInfoSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CType(CType(_FBInfoSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moving focus to the toolbar first makes the control being edited validate and write its
    ''' value into the row before Save_Changes reads the tables. The cursor is restored in Finally
    ''' even when the save throws.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim PreviousCursor As Cursor
        Try
            PreviousCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()
            Save_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = PreviousCursor
        End Try
    End Sub

    ''' <summary>
    ''' Focus moves before Cancel_Changes so the value being edited is committed and then undone
    ''' with everything else.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim PreviousCursor As Cursor
        Try
            PreviousCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()
            Cancel_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = PreviousCursor
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same focus-then-operate order as save and cancel.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim PreviousCursor As Cursor
        Try
            PreviousCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()
            Delete_Records()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = PreviousCursor
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk: each child's descendants are handled before the child itself, so
    ''' DataEntryControls nested inside another control are ended from the innermost outward.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)
        ' Recursively pass the control and all child controls to the EndDataEntryEdits method
        Dim c As Control
        For Each c In iControl.Controls
            EndEdits(c)
            If TypeOf (c) Is DataEntryControl Then
                EndDataEntryEdits(CType(c, DataEntryControl))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ends the nested data entry controls first, then both binding sources. Their committed values
    ''' are then in the current rows before those rows' edits are closed.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            EndEdits(Me)
            _FBInfoSampleBindingSource.EndEdit()
            _FBInfoMethodBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each control's EndEdit failure is logged and caught here, so the recursive walk still
    ''' reaches the remaining controls.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Adds a blank sample-attribute row only when checking the button and the table is empty, so
    ''' repeated toggles never create a second row. Unchecking adds and removes nothing.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            If btnBeginCollection.Checked Then
                If _FBInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                    _FBInfoTableAdapter.SampleAttributeDataTable.Rows.Add(_FBInfoTableAdapter.SampleAttributeDataTable.NewRow)
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the button in step when collection starts from data entry rather than a click. The
    ''' guard avoids setting Checked when it is already true.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As System.Object, ByVal table As System.Data.DataTable)
        ' When Begin Collection is triggered by entering data, etc., highlight and check the Begin Collection menu button.
        Try
            If btnBeginCollection.Checked = False Then btnBeginCollection.Checked = True
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' After a cancel, unchecks Begin Collection if no sample-attribute row remains. For example, a
    ''' row added by the button and then cancelled leaves zero rows and a cleared button.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If btnBeginCollection.Checked And (_FBInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 0) Then btnBeginCollection.Checked = False
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Only the Visited column has a matching control, so other column errors are ignored here.
    ''' Every row in the binding source is visited, and each call replaces the previous one, so the
    ''' last row's error is the one shown.
    ''' </summary>
    Private Sub ShowErrors()
        Dim table As DataTable
        Try
            table = _FBInfoTableAdapter.SampleAttributeDataTable()
            For Each rowview As DataRowView In _FBInfoSampleBindingSource
                For Each c As DataColumn In rowview.Row.Table.Columns
                    Select Case c.ColumnName
                        Case "Visited"
                            ErrorProvider.SetError(chkVisited, rowview.Row.GetColumnError(c))
                    End Select
                Next
            Next
            table = Nothing
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The label mirrors the state (Yes, Null, No). The binding source's edit is then ended so the
    ''' row change is committed straight away.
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
            _FBInfoSampleBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a row only when there is no current item and the list is empty. Entering the box
    ''' therefore never adds a second sample-attribute row.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        ' Add new sample attribute record if the visited checkbox is clicked and their isn't already a record
        Try
            If Not _FBInfoSampleBindingSource Is Nothing Then
                If _FBInfoSampleBindingSource.Current Is Nothing Then
                    If _FBInfoSampleBindingSource.Count = 0 Then
                        _FBInfoSampleBindingSource.AddNew()
                    End If
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the check box back to the current row: Indeterminate stores DBNull, otherwise the
    ''' Boolean. This assumes Current is a DataRowView. ShowErrors then refreshes the error icon,
    ''' whether or not a row was written.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If _FBInfoSampleBindingSource.Current IsNot Nothing Then
            If chkVisited.CheckState = CheckState.Indeterminate Then
                CType(_FBInfoSampleBindingSource.Current, DataRowView)("Visited") = DBNull.Value
            Else
                CType(_FBInfoSampleBindingSource.Current, DataRowView)("Visited") = chkVisited.Checked
            End If
        End If
        ShowErrors()
    End Sub

    ''' <summary>
    ''' Commits the value written during Validating.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        _FBInfoSampleBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Returns the protocol row rather than a sample or method row.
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

    Public Overrides Function Delete_Records() As Boolean
        Try

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Refuses any user whose access level is Reader or higher. HasErrors runs next and also ends
    ''' all pending edits. Only after both checks pass are the tables changed or sent to the
    ''' database.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try
            ' Reader cannot save, so exit this sub immediately
            If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            ElseIf HasErrors() Then
                MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the " & "errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                ' A single save timestamp in UTC is passed to the update together with the
                ' auditing flag.
                Dim saveDate As DateTime = Date.UtcNow
                ' If there is only 1 row in sample attribute then the user must have checked visited.  
                ' If the sample attribute has been checked visited, try to update the database
                If _FBInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _
                  _FBInfoTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso _
                  (IsDBNull(_FBInfoTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse _
                  CBool(_FBInfoTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) = False) Then

                    ' Forced to True only when there is exactly one sample row, it is not deleted,
                    ' and Visited is null or false. For example, one row with DBNull becomes True,
                    ' while two rows are left untouched. The Deleted check is needed because
                    ' reading a field of a deleted row throws, as happens after the clear command.
                    _FBInfoTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True

                End If

                ' On success a new save point is set, so later change checks compare against this
                ' saved state. A failed update shows the same message as a validation error.
                If _FBInfoTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, saveDate) Then
                    SetNewSavePoint()
                    Return True
                Else
                    MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the " & "errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If


            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Public entry that runs Start and logs any exception instead of passing it to the caller.
    ''' </summary>
    Public Sub StartTape()
        Try
            Start()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry that runs Pause, with the same exception logging.
    ''' </summary>
    Public Sub PauseTape()
        Try
            Pause()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Lets outside callers commit pending control and binding-source edits before reading the
    ''' tables.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ' Description:  The purpose of this function is to check if the method entry form can be saved without error
    ' If the method contains check constraints, data type errors or required fields that are empty return true.
    ' Otherwise return false.
    Public Function HasErrors() As Boolean
        ' Edits are ended first so values still in controls are validated, and the adapter then
        ' marks errors on the sample event and child tables. Both HasErrors flags are evaluated
        ' and either one makes the result True.
        Try
            ' End all edits
            EndEdit()

            ' Show all sample event and child table errors
            _FBInfoTableAdapter.ShowErrors()
            If _FBInfoTableAdapter.SampleAttributeDataTable.HasErrors = True Or _FBInfoTableAdapter.MethodAttributeDataTable.HasErrors = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Ends edits first so a value still being typed counts as a change in the base class's check.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            EndEdit()
            If MyBase.HasChanges Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Discards changes without asking for confirmation.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            ' Cancel the changes
            Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes from the last index down. Deleting an added row removes it from the collection, so
    ''' walking backward keeps each remaining index valid. With three rows, indexes 2, 1 and 0 are
    ''' deleted in that order.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            Dim n As Integer = table.Rows.Count
            Do While n > 0
                n = n - 1
                table.Rows(n).Delete()
            Loop
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' The role check runs before the Try and before the cursor changes, so refused users see only
    ''' the message.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate

        ' The clear form option should not be accessible to user with a READER role, exit this sub immediately
        If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Try
            Dim previousCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()

            ' DefaultButton2 makes No the default answer for this destructive action.
            If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then

                ' Method attributes are cleared before sample attributes. The deleted rows are
                ' then written to the database by Save_Changes.
                ClearTable(_FBInfoTableAdapter.MethodAttributeDataTable)
                ClearTable(_FBInfoTableAdapter.SampleAttributeDataTable)
                Dim saved As Boolean = Save_Changes()
                ' Resets the button and check box whether or not the save succeeded.
                btnBeginCollection.Checked = False
                chkVisited.CheckState = CheckState.Unchecked
                If saved Then SetNewSavePoint()

            End If


        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

End Class
End Namespace
