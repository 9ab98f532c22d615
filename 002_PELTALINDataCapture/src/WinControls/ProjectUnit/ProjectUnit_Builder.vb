' Edits one project unit record held in a shared in-memory dataset. A binding source filtered to
' that row drives the text and date controls. Four list views (candidate plots, monitoring
' statuses, macro plots, metadata) are filled by hand from the row's child and link rows and
' refilled after each dialog or change. Each constructor settles which row is edited, binds the
' controls, fills the lists and then shows column errors and tab icons, in that order, because the
' tab icons read the filled lists. Saving and deleting go through the base builder's change
' tracking and a project unit update, both gated on the user's access level, while child edits
' open separate builder dialogs that write into the same dataset.
Namespace WinControls.ProjectUnit
''' <summary>
''' All data is reached through My.Application.CurrentPELTALINDataInstance, so rows added or deleted
''' here sit in the same dataset that the other builders and the update call work on.
''' </summary>
Public Class ProjectUnit_Builder : Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Class Data "

    ''' <summary>
    ''' The row being edited. Every binding filter, list fill, relationship lookup and error check
    ''' keys on it, so it must be set before SetProjectUnitBindingSources runs. The GUID and row
    ''' constructors set it directly, and the parameterless constructor sets it through
    ''' ProjectUnitBindingSource_AddingNew.
    ''' </summary>
    Private _ProjectUnitRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow
    ''' <summary>
    ''' Carries a verdict from Decimals_KeyDown to Numbers_KeyPress for the same keystroke in
    ''' txtArea. True means the character that KeyPress is about to receive must be dropped.
    ''' </summary>
    Private _NonNumberEntered As Boolean

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Creates a brand-new project unit. The row is made before the bindings are set, so the GUID
    ''' filter in SetProjectUnitBindingSources has a row to match. Its DateIn is set to the current
    ''' time, so the blank-date formatting used by the other two constructors is not applied here.
    ''' </summary>
    Public Sub New()
        ' The base builder is handed the shared dataset; HasChanges and SetNewSavePoint, used by
        ' the save and promote code below, come from that base.
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Any failure during setup is logged by the Catch rather than thrown, so the control is
        ' still created and returned to the caller.
        Try

            ' Set first in every constructor, before any step that can throw.
            Me._ElementTypeName = "Project Unit"

            ' Add any initialization after the InitializeComponent() call.
            ProjectUnitBindingSource_AddingNew(ProjectUnitBindingSource, New System.ComponentModel.AddingNewEventArgs) ' the handler adds the row; Mono's AddNew refuses a handed-back row

            SetProjectUnitBindingSources()

            ' ShowErrors runs after the lists are filled, because ShowTabIcons at its end counts
            ' their items.
            ShowErrors()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Opens an existing project unit, found by primary key in the ProjectUnit table of the current
    ''' dataset.
    ''' </summary>
    Public Sub New(ByVal ProjectUnitGUID As Guid)
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try

            Me._ElementTypeName = "Project Unit"

            ' FindBy returns Nothing for a GUID not in the table; the check below then throws, and
            ' the message is logged by the Catch instead of reaching the caller.
            Me._ProjectUnitRow = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.FindByProjectUnit_GUID(ProjectUnitGUID)

            If Me._ProjectUnitRow Is Nothing Then
                Throw New Exception("The Project Unit you are attempting to edit does not exist in the database you are connected to.")
            End If

            SetProjectUnitBindingSources()

            ShowErrors()

            ' Start Modifications
            If Me._ProjectUnitRow.IsProjectUnit_DateInNull Then
                ' A DateTimePicker cannot hold a null Value, so a null DateIn is shown by
                ' switching to a custom format of a single space, which draws the box blank.
                ' dtpDateIn_CloseUp switches back to Short once a date is picked, and Save_Changes
                ' turns a blank picker back into a null column.
                Me.dtpDateIn.Format = DateTimePickerFormat.Custom
                Me.dtpDateIn.CustomFormat = " "
            Else
                ' A non-null date is shown in the short date pattern of the current culture.
                Me.dtpDateIn.Format = DateTimePickerFormat.Short
            End If
            ' End Modifications

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Edits a row the caller already holds, with no lookup. A Nothing argument is handled the same
    ''' way as an unknown GUID in the other constructor.
    ''' </summary>
    Public Sub New(ByRef ProjectUnitRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try

            Me._ElementTypeName = "Project Unit"

            Me._ProjectUnitRow = ProjectUnitRow

            If Me._ProjectUnitRow Is Nothing Then
                Throw New Exception("The Project Unit you are attempting to edit does not exist in the database you are connected to.")
            End If

            SetProjectUnitBindingSources()

            ShowErrors()

            ' Same blank-date handling as the GUID constructor, applied after the bindings and
            ' errors are set up.
            If Me._ProjectUnitRow.IsProjectUnit_DateInNull Then
                ' Start Modifications
                Me.dtpDateIn.Format = DateTimePickerFormat.Custom
                Me.dtpDateIn.CustomFormat = " "
                ' End Modifications
            Else
                Me.dtpDateIn.Format = DateTimePickerFormat.Short
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

#End Region

#Region " Form Events "

    'Open the macro plot selector with the existing Plot assignments, allowing user to make new selections
    Private Sub mnbChoosePlots_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbChoosePlots.Activate
        Try
            Dim pfrm_PlotSelector As DataCapture.WinControls.MacroPlot.MacroPlotSelector
            Dim lst_ExistingGuids, lst_GuidsSelected As List(Of Guid)

            ' Collects the macro plot GUIDs now linked to this unit through the
            ' MM_ProjectUnit_MacroPlot link table. lst_ExistingGuids becomes the set of links
            ' still to be removed. lst_GuidsSelected is a second list built the same way and
            ' handed to the selector as its starting selection.
            lst_ExistingGuids = Utilities.RelationshipTools.GetRelatedGUIDs( _
                My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot, _
                My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUIDColumn.ColumnName, _
                Me._ProjectUnitRow.ProjectUnit_GUID, _
                My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.MM_MacroPlot_GUIDColumn.ColumnName)

            lst_GuidsSelected = Utilities.RelationshipTools.GetRelatedGUIDs( _
                My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot, _
                My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUIDColumn.ColumnName, _
                Me._ProjectUnitRow.ProjectUnit_GUID, _
                My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.MM_MacroPlot_GUIDColumn.ColumnName)

            ' The selector is modal. Only OK applies changes; Cancel leaves the link table
            ' untouched.
            pfrm_PlotSelector = New DataCapture.WinControls.MacroPlot.MacroPlotSelector(lst_GuidsSelected)

            Select Case pfrm_PlotSelector.ShowDialog

                Case DialogResult.OK

                    ' Reconciles the old and new selections in two passes. Example: linked {A, B}
                    ' and the dialog returns {B, C}. B is struck from lst_ExistingGuids, C gets a
                    ' new link row, and A, left over in lst_ExistingGuids, is unlinked in the
                    ' second loop.
                    lst_GuidsSelected = pfrm_PlotSelector.MacroPlotGuids
                    For Each g_SelectedGuid As Guid In lst_GuidsSelected

                        ' By the end of this loop, Contains and Remove have reduced
                        ' lst_ExistingGuids to plots that were linked before but are not chosen
                        ' now.
                        If lst_ExistingGuids.Contains(g_SelectedGuid) Then

                            lst_ExistingGuids.Remove(g_SelectedGuid)

                        Else
                            Dim row_CurrentMacroPlot As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow
                            Dim row_NewRelationship As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_ProjectUnit_MacroPlotRow

                            ' The plot's row is looked up before the link is made, so
                            ' ImportAndAssignMonitoringStatuses can carry that plot's monitoring
                            ' statuses over to this unit.
                            row_CurrentMacroPlot = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(g_SelectedGuid)

                            'Add the new plot's Monitoring Status to Project Unit (if applicable)
                            My.Application.CurrentPELTALINDataInstance.ImportAndAssignMonitoringStatuses(Me._ProjectUnitRow, row_CurrentMacroPlot)

                            'Create new instance of Project Unit-Macro Plot Relationship row, set appropriate values and add to the table
                            row_NewRelationship = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.NewMM_ProjectUnit_MacroPlotRow
                            ' Only the two key columns are filled. GUIDs that were already linked
                            ' never reach this branch, so each pass adds a link only for a newly
                            ' chosen plot.
                            row_NewRelationship.MM_ProjectUnit_GUID = Me._ProjectUnitRow.ProjectUnit_GUID
                            row_NewRelationship.MM_MacroPlot_GUID = g_SelectedGuid
                            My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(row_NewRelationship)

                        End If

                    Next

                    ' Each GUID left here was linked before the dialog opened and was not chosen
                    ' in it.
                    For Each g_GuidToRemove As Guid In lst_ExistingGuids

                        'delete MM relationship table linking to parent, filter on both guids

                        'Delete unlinked naturally keyed child GUID table and unlinked monitoring status and sample event relationship(s) (if applicable)
                        Dim row_RelationshipToDelete As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_ProjectUnit_MacroPlotRow
                        ' The link table is keyed on the unit GUID plus the plot GUID, so the
                        ' lookup finds at most one row. Nothing means no such link exists, and the
                        ' GUID is skipped.
                        row_RelationshipToDelete = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.FindByMM_ProjectUnit_GUIDMM_MacroPlot_GUID(Me._ProjectUnitRow.ProjectUnit_GUID, g_GuidToRemove)


                        If row_RelationshipToDelete IsNot Nothing Then

                            ' DataRow.Delete marks a saved row Deleted for the next update and
                            ' removes outright a row that was only added since the last accept.
                            row_RelationshipToDelete.Delete()

                            'Delete unlinked sample event(s) (if applicable)
                            Dim row_RemovedMacroPlot As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow
                            row_RemovedMacroPlot = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(g_GuidToRemove)

                            ' Sample event assignments tie a monitoring status to a sample event.
                            ' Every monitoring status of this unit is paired with every sample
                            ' event of the removed plot, and any assignment matching a pair is
                            ' deleted. No status of the unit then keeps an event from a plot it no
                            ' longer holds.
                            Dim BuddyMonitoringStatuses As DataRow()
                            ' The GUID column is converted to text so it can be compared with the
                            ' quoted GUID string in the DataTable filter expression; later Select
                            ' calls in this control use the same pattern.
                            BuddyMonitoringStatuses = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & Me._ProjectUnitRow.ProjectUnit_GUID.ToString & "'")

                            For Each BuddyMonitoringStatus As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow In BuddyMonitoringStatuses

                                For Each BuddySampleEvent As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow In row_RemovedMacroPlot.GetSampleEventRows

                                    Dim BuddyMM_SampleEvents As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_MonitoringStatus_SampleEventRow()
                                    ' Filtering on both GUIDs narrows the result to the assignment
                                    ' rows for exactly this status and this event. An empty result
                                    ' simply skips the inner loop.
                                    BuddyMM_SampleEvents = CType(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.Select("CONVERT(MM_MonitoringStatus_GUID, 'System.String') = '" & BuddyMonitoringStatus.MonitoringStatus_GUID.ToString & "' AND CONVERT(MM_SampleEvent_GUID, 'System.String') = '" & BuddySampleEvent.SampleEvent_GUID.ToString & "'"), DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_MonitoringStatus_SampleEventRow())

                                    For Each BuddyMM_SampleEvent As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In BuddyMM_SampleEvents
                                        BuddyMM_SampleEvent.Delete()
                                    Next

                                Next

                            Next

                        End If

                    Next

                    ' Both lists are refilled: the plot set changed, and
                    ' ImportAndAssignMonitoringStatuses may have added statuses to this unit.
                    Me.FillMacroplotList()
                    Me.FillMonitoringStatusList()

                ' Cancel, like any result other than OK, changes nothing.
                Case DialogResult.Cancel

            End Select

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub


    ''' <summary>
    ''' Builds the new project unit row and adds it to the ProjectUnit table. It gets a fresh GUID,
    ''' the same value as its Original_GUID, an empty name, the application's current registration
    ''' unit and the current date and time. The parameterless constructor calls this handler
    ''' directly. Handing the row back in e.NewObject lets the binding source use it when the source
    ''' raises the event itself.
    ''' </summary>
    Private Sub ProjectUnitBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles ProjectUnitBindingSource.AddingNew
        Try
            Me._ProjectUnitRow = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.NewProjectUnitRow()
            Me._ProjectUnitRow.ProjectUnit_GUID = Guid.NewGuid
            Me._ProjectUnitRow.ProjectUnit_Original_GUID = Me._ProjectUnitRow.ProjectUnit_GUID
            Me._ProjectUnitRow.ProjectUnit_Name = String.Empty
            Me._ProjectUnitRow.ProjectUnit_RegistrationUnitGUID = My.Application.gbl_RegistrationUnitGUID

            Me._ProjectUnitRow.ProjectUnit_DateIn = Now 'set today as default dateIn

            ' Adding the row before the binding filter is set is what lets the GUID filter in
            ' SetProjectUnitBindingSources find it.
            My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.AddProjectUnitRow(Me._ProjectUnitRow)

            e.NewObject = Me._ProjectUnitRow
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after each bound value moves between a control and the row. e.ErrorText is empty on
    ''' success, which clears that control's error icon, so the provider reflects the most recent
    ''' binding attempt.
    ''' </summary>
    Private Sub ProjectUnitBindingSource_BindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs) Handles ProjectUnitBindingSource.BindingComplete
        Try
            'The following code prevents an exception from being thrown when clearing out a bound combobox control.
            'On the BindingComplete event of the BindingManager. Inserting an 'Error Provider Control' to detect
            'the error, rather than using the exception raised by .Net VB code to detect it.
            ProjectUnitErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region " Project Unit Properties Methods "

    ''' <summary>
    ''' Screens each key pressed in txtArea so that only digits, Backspace and a single decimal
    ''' point get typed. Example: with Text "12.5", pressing "." finds Like "*.*" true and sets the
    ''' flag, so Numbers_KeyPress drops the character; with Text "12" the same key goes through.
    ''' Shift held with a top-row digit also sets the flag, which blocks the symbols above the
    ''' digits.
    ''' </summary>
    Private Sub Decimals_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtArea.KeyDown
        Try
            ' Reset on every key, so a blocked key never blocks the one after it.
            Me._NonNumberEntered = False

            'Determine if a decimal or a number was typed
            If e.KeyCode < System.Windows.Forms.Keys.D0 OrElse e.KeyCode > System.Windows.Forms.Keys.D9 OrElse e.Shift Then

                ' Numeric keypad digits pass as well as top-row digits.
                If e.KeyCode < System.Windows.Forms.Keys.NumPad0 OrElse e.KeyCode > System.Windows.Forms.Keys.NumPad9 Then

                    If e.KeyCode <> System.Windows.Forms.Keys.Back Then

                        ' VB's Like with "*.*" is true whenever the text already contains a period
                        ' anywhere, so only the first decimal point is accepted. Keys that produce
                        ' no character, such as arrows or Delete, also set the flag, but KeyPress
                        ' is not raised for them, so they keep working.
                        If ((e.KeyCode = System.Windows.Forms.Keys.Decimal) Or (e.KeyCode = System.Windows.Forms.Keys.OemPeriod)) And Not CType(sender, System.Windows.Forms.TextBox).Text Like "*.*" Then
                            Me._NonNumberEntered = False
                        Else
                            Me._NonNumberEntered = True
                        End If
                    Else
                        Me._NonNumberEntered = False
                    End If
                End If
            End If


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Setting e.Handled in KeyPress stops the character from reaching the text box. KeyDown for
    ''' the same keystroke has already run and set the flag.
    ''' </summary>
    Private Sub Numbers_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtArea.KeyPress
        Try
            If Me._NonNumberEntered Then
                e.Handled = True
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' When the drop-down closes, the short format is restored, so a date that was hidden by the
    ''' blank custom format becomes visible.
    ''' </summary>
    Private Sub dtpDateIn_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDateIn.CloseUp
        ' Start Modifications
        Me.dtpDateIn.Format = DateTimePickerFormat.Short
        ' End Modifications
    End Sub

#End Region

#Region " Monitoring Status Methods "

    ''' <summary>
    ''' Takes no action on a grid data error; e.Cancel and e.ThrowException are left as they arrive.
    ''' </summary>
    Private Sub dtgMonitoringStatus_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        Try
            'Do nothing, simply ignore the error.

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Confirms removal of a monitoring status from the grid, naming it when its name cell is not
    ''' empty. On Yes, the status's sample event assignments are deleted and the grid goes on to
    ''' delete the row itself. On No, e.Cancel keeps the row.
    ''' </summary>
    Private Sub dtgMonitoringStatus_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs)
        Try
            Dim str_ConfirmDeletion As String

            ' The cell value is turned into text with ToString, so a DBNull name also counts as
            ' empty and gets the generic wording.
            If e.Row.Cells(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_NameColumn.ColumnName).Value.ToString.Length > 0 Then
                str_ConfirmDeletion = "Are you sure you would like to delete the monitoring status '" & e.Row.Cells(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_NameColumn.ColumnName).Value.ToString & "'?" & Environment.NewLine & "Deleting this monitoring status will also unassign any sample events for macroplots assigned to this monitoring status."
            Else
                str_ConfirmDeletion = "Are you sure you would like to delete this monitoring status?" & Environment.NewLine & "Deleting this monitoring status will also unassign any sample events for macroplots assigned to this monitoring status."
            End If
            Select Case MessageBox.Show(str_ConfirmDeletion, "Delete Monitoring Status", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    Dim row_ToDelete As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow
                    ' The grid row's GUID cell keys the dataset lookup. A status that is not in
                    ' the table has no assignments to remove.
                    row_ToDelete = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.FindByMonitoringStatus_GUID(e.Row.Cells(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_GUIDColumn.ColumnName).Value)
                    If Not row_ToDelete Is Nothing Then
                        For Each row_ChildSampleEvent As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In row_ToDelete.GetMM_MonitoringStatus_SampleEventRows
                            row_ChildSampleEvent.Delete()
                        Next
                    End If

                Case Windows.Forms.DialogResult.No
                    e.Cancel = True

            End Select

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Seeds a new grid row with a fresh status GUID and this unit's GUID, so the row belongs to
    ''' the unit. The order cell keeps the second value written, the upper bound of the unit's
    ''' existing status array: for example 2 when three statuses exist, and -1 when none do.
    ''' </summary>
    Private Sub dtgMonitoringStatus_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try
            e.Row.Cells(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_GUIDColumn.ColumnName).Value = Guid.NewGuid
            e.Row.Cells(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName).Value = Me._ProjectUnitRow.ProjectUnit_GUID
            e.Row.Cells(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_OrderColumn.ColumnName).Value = Me._ProjectUnitRow.GetMonitoringStatusRows.Length
            e.Row.Cells(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_OrderColumn.ColumnName).Value = Me._ProjectUnitRow.GetMonitoringStatusRows.GetUpperBound(0)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the monitoring status builder for this unit. When it produced a row, the row gets an
    ''' order one above the highest non-null order among the unit's other statuses. Example: others
    ''' ordered 0, 1 and 4 give 5. With no others, or only null orders, the new status gets 1,
    ''' because the running maximum starts at 0.
    ''' </summary>
    Private Sub mnbMonitoringStatus_Add_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMonitoringStatus_Add.Activate
        Try
            Dim rModule_MonitoringStatus As DataCapture.WinControls.MonitoringStatus.MonitoringStatus_Builder
            Dim arow_MonitoringStatus As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow()
            Dim int_Order As Integer

            rModule_MonitoringStatus = New DataCapture.WinControls.MonitoringStatus.MonitoringStatus_Builder(Me._ProjectUnitRow)
            ' The result of ShowDialog is not checked; whether a status was created is read
            ' afterwards from the builder's MonitoringStatusRow.
            rModule_MonitoringStatus.ShowDialog()

            'Calculate the new monitoring status's order
            If Not rModule_MonitoringStatus.MonitoringStatusRow Is Nothing Then
                ' The sibling set is found by filtering on the new row's own unit GUID.
                arow_MonitoringStatus = CType(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & rModule_MonitoringStatus.MonitoringStatusRow.MonitoringStatus_ProjectUnit_GUID.ToString & "'"), DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow())
                int_Order = 0

                For Each MonitoringStatus_Row As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow In arow_MonitoringStatus
                    ' The new row itself is skipped, so any order the builder gave it does not
                    ' count toward the maximum.
                    If Not MonitoringStatus_Row.MonitoringStatus_GUID.Equals(rModule_MonitoringStatus.MonitoringStatusRow.MonitoringStatus_GUID) Then
                        If Not MonitoringStatus_Row.IsMonitoringStatus_OrderNull AndAlso MonitoringStatus_Row.MonitoringStatus_Order > int_Order Then
                            int_Order = MonitoringStatus_Row.MonitoringStatus_Order
                        End If
                    End If
                Next
                rModule_MonitoringStatus.MonitoringStatusRow.MonitoringStatus_Order = int_Order + 1
            End If

            FillMonitoringStatusList()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbMonitoringStatus_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMonitoringStatus_Edit.Activate
        Try

            ' Acts only on a single selection. The item's Tag holds the MonitoringStatusRow that
            ' FillMonitoringStatusList stored there.
            If lstvMonitoringStatus.SelectedItems.Count = 1 Then
                Dim rModule_MonitoringStatus As DataCapture.WinControls.MonitoringStatus.MonitoringStatus_Builder

                rModule_MonitoringStatus = New DataCapture.WinControls.MonitoringStatus.MonitoringStatus_Builder(CType(lstvMonitoringStatus.SelectedItems(0).Tag, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow))
                rModule_MonitoringStatus.ShowDialog()

                FillMonitoringStatusList()
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the selected monitoring status after confirmation, then renumbers the remaining
    ''' statuses 0, 1, 2 and so on in the order the list shows them. Example: orders 0, 1 and 2,
    ''' with the middle one deleted, become 0 and 1. The list is refilled last.
    ''' </summary>
    Private Sub mnbMonitoringStatus_Delete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMonitoringStatus_Delete.Activate
        Dim orderTable As New Utilities.DataTableTools.OrderTable(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusDataTable)
        Try
            Dim str_ConfirmDeletion As String
            ' Access levels compare as numbers: only levels below Reader in the enum may change
            ' data, and any level at or above Reader gets the message in the Else branch.
            If My.Application.gbl_UserAccessLevel < PELTALIN.Utilities.UserAccessLevel.Reader Then


                If Me.lstvMonitoringStatus.SelectedItems.Count = 1 Then

                    Dim row_CurrentItem As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow = CType(Me.lstvMonitoringStatus.SelectedItems(0).Tag, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow)

                    ' The name is read through the column indexer and ToString, so a null name
                    ' yields empty text and the generic prompt.
                    If row_CurrentItem(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_NameColumn).ToString.Length > 0 Then
                        str_ConfirmDeletion = "Are you sure you would like to delete the monitoring status '" & row_CurrentItem.MonitoringStatus_Name & "'?"
                    Else
                        str_ConfirmDeletion = "Are you sure you would like to delete this monitoring status?"
                    End If

                    ' Button2 makes No the default, so pressing Enter does not delete.
                    Select Case MessageBox.Show(str_ConfirmDeletion, "Delete Monitoring Status?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                        Case Windows.Forms.DialogResult.Yes

                            ' How the status and its related rows are marked deleted is left to
                            ' this helper.
                            Utils.MarkDeleted_Helpers.MonitoringStatusMarkDeleted(row_CurrentItem)

                            Dim intReorderedRow As Int32 = 0
                            ' The list items still include the row just deleted, because the list
                            ' is refilled only afterwards. The RowState test skips that row and
                            ' any other deleted or detached row, so the numbering has no gaps.
                            For Each item As ListViewItem In Me.lstvMonitoringStatus.Items
                                Dim monitoringStatusRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow = CType(item.Tag, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow)
                                If monitoringStatusRow.RowState <> DataRowState.Deleted AndAlso monitoringStatusRow.RowState <> DataRowState.Detached Then
                                    If monitoringStatusRow.MonitoringStatus_Order <> intReorderedRow Then
                                        monitoringStatusRow.MonitoringStatus_Order = intReorderedRow
                                    End If
                                    intReorderedRow += 1
                                End If
                            Next

                            FillMonitoringStatusList()

                        Case Windows.Forms.DialogResult.No

                    End Select

                End If
            Else
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' This handler and the other cmb handlers below forward to the matching mnb handler with the
    ''' same arguments, so both menus share one implementation.
    ''' </summary>
    Private Sub cmbMonitoringStatus_Add_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMonitoringStatus_Add.Activate
        Try

            Me.mnbMonitoringStatus_Add_Activate(sender, e)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub cmbMonitoringStatus_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMonitoringStatus_Edit.Activate
        Try

            Me.mnbMonitoringStatus_Edit_Activate(sender, e)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub cmbMonitoringStatus_Delete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMonitoringStatus_Delete.Activate
        Try

            Me.mnbMonitoringStatus_Delete_Activate(sender, e)


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' A right click on an item makes it the only selection before ctmMonitoringStatus opens at the
    ''' click point, so the commands run from that menu see it as SelectedItems(0). HitTest gives no
    ''' item over empty space, and then no menu is shown.
    ''' </summary>
    Private Sub lstvMonitoringStatus_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstvMonitoringStatus.MouseDown
        Try
            If e.Button = MouseButtons.Right Then

                If lstvMonitoringStatus.HitTest(e.Location).Item IsNot Nothing Then
                    'Clear any selected items
                    lstvMonitoringStatus.SelectedItems.Clear()

                    'Select the item
                    lstvMonitoringStatus.SelectedIndices.Add(lstvMonitoringStatus.HitTest(e.Location).Item.Index)
                    Me.ctmMonitoringStatus.Show(lstvMonitoringStatus, e.Location)
                End If

            End If
        Catch ex As Exception
            'Disregard exception, as this was an attempt to display a context menu for a user actoin that 
            'is potentially not a target for a context menu. Re: clicking on an open space of a listview
            'will product no selected item, so therefore trying to access a property of a non-existent
            'object will produce an error.
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected status one place up. OrderTable.Move gets the status table, a filter
    ''' limiting it to this unit's statuses, the row's GUID and the names of the GUID and order
    ''' columns. After the refill re-sorts by order, the index above the old one is selected, so the
    ''' highlight follows the move. Index 0 is left alone.
    ''' </summary>
    Private Sub mnbMonitoringStatus_MoveUp_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMonitoringStatus_MoveUp.Activate
        Dim orderTable As New Utilities.DataTableTools.OrderTable(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusDataTable)
        Try

            If Me.lstvMonitoringStatus.SelectedItems.Count = 1 Then

                If Me.lstvMonitoringStatus.SelectedItems(0).Index > 0 Then
                    Dim nonNegativeSelectedIndex As Integer = lstvMonitoringStatus.SelectedItems(0).Index
                    Dim row_CurrentItem As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow = CType(Me.lstvMonitoringStatus.SelectedItems(0).Tag, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow)

                    ' OrderTable.Move reorders within the rows matched by the unit's GUID filter.
                    ' Up is passed for the upward move here and Down for the downward move in
                    ' MoveDown_Activate.
                    orderTable.Move(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus, (Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName, Me._ProjectUnitRow.ProjectUnit_GUID)), row_CurrentItem.MonitoringStatus_GUID, My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_GUIDColumn.ColumnName, My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_OrderColumn.ColumnName, Utilities.DataTableTools.OrderTable(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusDataTable).UpOrDown.Up)
                    FillMonitoringStatusList()
                    Me.lstvMonitoringStatus.SelectedItems.Clear()
                    lstvMonitoringStatus.SelectedIndices.Add(nonNegativeSelectedIndex - 1)
                End If
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected status one place down. The index test excludes the last item: with 4
    ''' items, only indexes 0 to 2 qualify. After the refill, the next index is selected only if it
    ''' is still in range.
    ''' </summary>
    Private Sub mnbMonitoringStatus_MoveDown_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMonitoringStatus_MoveDown.Activate
        Dim orderTable As New Utilities.DataTableTools.OrderTable(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusDataTable)
        Dim row_CurrentItem As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow
        Dim nonNegativeSelectedIndex As Integer
        Dim monitoringStatuses As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusDataTable = New DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusDataTable

        Try
            If Me.lstvMonitoringStatus.SelectedItems.Count = 1 Then

                If lstvMonitoringStatus.SelectedItems(0).Index + 1 <= lstvMonitoringStatus.Items.Count - 1 Then
                    nonNegativeSelectedIndex = lstvMonitoringStatus.SelectedItems(0).Index
                    row_CurrentItem = CType(Me.lstvMonitoringStatus.SelectedItems(0).Tag, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow)
                    orderTable.Move(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus, (Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName, Me._ProjectUnitRow.ProjectUnit_GUID)), row_CurrentItem.MonitoringStatus_GUID, My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_GUIDColumn.ColumnName, My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_OrderColumn.ColumnName, Utilities.DataTableTools.OrderTable(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusDataTable).UpOrDown.Down)
                    FillMonitoringStatusList()
                    Me.lstvMonitoringStatus.SelectedItems.Clear()
                    If nonNegativeSelectedIndex + 1 <= lstvMonitoringStatus.Items.Count - 1 Then
                        lstvMonitoringStatus.SelectedIndices.Add(nonNegativeSelectedIndex + 1)
                    End If
                End If
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub cmbMonitoringStatus_MoveUp_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMonitoringStatus_MoveUp.Activate
        Try

            Me.mnbMonitoringStatus_MoveUp_Activate(sender, e)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub cmbMonitoringStatus_MoveDown_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMonitoringStatus_MoveDown.Activate
        Try

            Me.mnbMonitoringStatus_MoveDown_Activate(sender, e)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the monitoring status list from this unit's child rows. Each item shows the name,
    ''' then the order (blank when null), then the comment. The ListViewColumnComparer then sorts
    ''' the items on column 1, the order sub-item.
    ''' </summary>
    Private Sub FillMonitoringStatusList()
        Try
            Me.lstvMonitoringStatus.Items.Clear()

            Dim litm_MonitoringStatus As ListViewItem
            Dim int_Index As Integer = 0

            My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.DefaultView.Sort = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_OrderColumn.ColumnName & " ASC"

            For Each MonitoringStatus_Row As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow In Me._ProjectUnitRow.GetMonitoringStatusRows

                ' Tag carries the row, so the edit, delete and move handlers can reach it without
                ' another lookup.
                litm_MonitoringStatus = New ListViewItem(MonitoringStatus_Row.MonitoringStatus_Name)
                litm_MonitoringStatus.Tag = MonitoringStatus_Row

                If MonitoringStatus_Row.IsMonitoringStatus_OrderNull Then
                    litm_MonitoringStatus.SubItems.Add("")
                Else
                    litm_MonitoringStatus.SubItems.Add(MonitoringStatus_Row.MonitoringStatus_Order.ToString)
                End If

                If MonitoringStatus_Row.IsMonitoringStatus_CommentNull Then
                    litm_MonitoringStatus.SubItems.Add("")
                Else
                    litm_MonitoringStatus.SubItems.Add(MonitoringStatus_Row.MonitoringStatus_Comment)
                End If

                Me.lstvMonitoringStatus.Items.Add(litm_MonitoringStatus)
            Next

            Me.lstvMonitoringStatus.ListViewItemSorter = New Utilities.ListViewTools.ListViewColumnComparer(1, True)
            Me.lstvMonitoringStatus.Sort()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Candidate Plot Methods "

    ''' <summary>
    ''' Opens the candidate plot builder for a new plot under this unit and refills the list however
    ''' the dialog closes.
    ''' </summary>
    Private Sub mnbCandidatePlot_Add_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCandidatePlot_Add.Activate
        Try

            Dim rModule_CandidatePlot As DataCapture.WinControls.CandidatePlot.CandidatePlot_Builder

            rModule_CandidatePlot = New DataCapture.WinControls.CandidatePlot.CandidatePlot_Builder(Me._ProjectUnitRow)
            rModule_CandidatePlot.ShowDialog()

            FillCandidatePlotList()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbCandidatePlot_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCandidatePlot_Edit.Activate
        Try
            ' Items painted SlateGray are the rejected plots, per FillCandidatePlotList, and are
            ' not opened for editing.
            If Me.lstvCandidatePlots.SelectedItems.Count = 1 Then
                If Me.lstvCandidatePlots.SelectedItems(0).BackColor = Color.SlateGray Then Exit Sub

                Dim rModule_CandidatePlot As DataCapture.WinControls.CandidatePlot.CandidatePlot_Builder

                ' The builder is opened on both the unit and the selected plot row taken from the
                ' item's Tag.
                rModule_CandidatePlot = New DataCapture.WinControls.CandidatePlot.CandidatePlot_Builder(Me._ProjectUnitRow, CType(Me.lstvCandidatePlots.SelectedItems(0).Tag, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow))
                rModule_CandidatePlot.ShowDialog()

                FillCandidatePlotList()
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected candidate plot after a confirmation that defaults to No, with the same
    ''' Reader-level block as the status delete.
    ''' </summary>
    Private Sub mnbCandidatePlot_Delete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCandidatePlot_Delete.Activate
        Try
            Dim str_ConfirmDeletion As String

            If My.Application.gbl_UserAccessLevel < PELTALIN.Utilities.UserAccessLevel.Reader Then

                If Me.lstvCandidatePlots.SelectedItems.Count = 1 Then
                    Dim row_CurrentItem As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow = CType(Me.lstvCandidatePlots.SelectedItems(0).Tag, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow)

                    If Me._ProjectUnitRow.ProjectUnit_Name.Length > 0 Then
                        str_ConfirmDeletion = "Are you sure you would like to delete the candidate plot '" & row_CurrentItem.CandidatePlot_Name & "'?"
                    Else
                        str_ConfirmDeletion = "Are you sure you would like to delete this candidate plot?"
                    End If

                    Select Case MessageBox.Show(str_ConfirmDeletion, "Delete Candidate Plot?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                        Case Windows.Forms.DialogResult.Yes

                            ' Marking the plot and its related rows deleted is left to the helper;
                            ' the list is then rebuilt from the unit's child rows.
                            Utils.MarkDeleted_Helpers.CandidatePlotMarkDeleted(row_CurrentItem)

                            FillCandidatePlotList()

                        Case Windows.Forms.DialogResult.No

                    End Select
                End If
            Else
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the selected candidate plot into a macro plot. Unsaved changes on this unit must be
    ''' saved first; declining the prompt, or a Save_Changes that returns False, ends the handler
    ''' without promoting. Deleted, detached and rejected plots are not promoted.
    ''' </summary>
    Private Sub mnbCandidatePlot_Promote_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCandidatePlot_Promote.Activate
        Try
            If Me.lstvCandidatePlots.SelectedItems.Count <> 1 Then Exit Sub

            If MyBase.HasChanges Then
                If MsgBox("You must save changes to this project unit to continue, ok?", MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub

                If Not Me.Save_Changes Then Exit Sub
            End If

            Dim row_CurrentItem As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow = CType(Me.lstvCandidatePlots.SelectedItems(0).Tag, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow)

            If row_CurrentItem.RowState <> DataRowState.Deleted AndAlso row_CurrentItem.RowState <> DataRowState.Detached Then
                If Not row_CurrentItem.CandidatePlot_Reject Then
                    ' The macro plot is created by the project management detail control, reached
                    ' through the parent DataCaptureBase form's nvpProjectManagement pane; a
                    ' failed cast is logged by the Catch. Accept is set only after this call
                    ' returns, so an exception here leaves Accept unchanged.
                    CType( _
                        CType( _
                            CType(Me.ParentForm, DataCapture.WinForms.DataCaptureBase).nvpProjectManagement.Controls(0), _
                            DataCapture.WinControls.BaseControls.ProjectManagementMaster).BuddyDetailControl, _
                        DataCapture.WinControls.BaseControls.ProjectManagementDetail).NewMacroPlotFromPromotedCandidatePlot( _
                        row_CurrentItem)

                    'mark the candidate plot as accepted
                    row_CurrentItem.CandidatePlot_Accept = True

                    FillCandidatePlotList()
                End If
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the reject dialog for the selected candidate plot and refills the list afterwards,
    ''' whatever the dialog decided.
    ''' </summary>
    Private Sub mnbCandidatePlot_Reject_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCandidatePlot_Reject.Activate
        Try
            If Me.lstvCandidatePlots.SelectedItems.Count <> 1 Then Exit Sub

            Dim row_CurrentItem As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow = CType(Me.lstvCandidatePlots.SelectedItems(0).Tag, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow)
            Dim rej_CandidatePlot As DataCapture.WinControls.CandidatePlotReject.CandidatePlot_Reject
            rej_CandidatePlot = New DataCapture.WinControls.CandidatePlotReject.CandidatePlot_Reject(row_CurrentItem)
            rej_CandidatePlot.ShowDialog()
            ' Accept is cleared only when the plot is marked rejected once the dialog closes.
            If row_CurrentItem.CandidatePlot_Reject Then
                row_CurrentItem.CandidatePlot_Accept = False
            End If
            FillCandidatePlotList()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the candidate plot list with one item per child row of this unit. After the name,
    ''' the sub-items run in this order: create date, UTM X, UTM Y, UTM zone, DNBR point, mean, min
    ''' and max, comment, Accept, Reject, reject reason, then UV1 to UV3. Null values show blank and
    ''' the two flags show Yes or No. Rejected plots get the SlateGray background that the edit
    ''' handler checks. The list is then sorted on column 1, the create date text.
    ''' </summary>
    Private Sub FillCandidatePlotList()
        Try
            Dim arow_CandidatePlots As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow()
            Dim litm_CandidatePlot As ListViewItem


            Me.lstvCandidatePlots.Items.Clear()

            arow_CandidatePlots = Me._ProjectUnitRow.GetCandidatePlotRows

            For Each CandidatePlot_Row As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow In arow_CandidatePlots

                litm_CandidatePlot = New ListViewItem(CandidatePlot_Row.CandidatePlot_Name)
                litm_CandidatePlot.Tag = CandidatePlot_Row

                If CandidatePlot_Row.IsCandidatePlot_CreateDateNull Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_CreateDate.ToString)
                End If

                If (CandidatePlot_Row.CandidatePlot_UTM_X.ToString = "") Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_UTM_X.ToString)
                End If

                If (CandidatePlot_Row.CandidatePlot_UTM_Y.ToString = "") Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_UTM_Y.ToString)
                End If

                If CandidatePlot_Row.IsCandidatePlot_UTMzoneNull Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_UTMzone.ToString)
                End If

                If CandidatePlot_Row.IsCandidatePlot_DNBRpointNull Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_DNBRpoint.ToString)
                End If
                If CandidatePlot_Row.IsCandidatePlot_DNBRmeanNull Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_DNBRmean.ToString)
                End If

                If CandidatePlot_Row.IsCandidatePlot_DBNRminNull Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_DBNRmin.ToString)
                End If

                If CandidatePlot_Row.IsCandidatePlot_DNBRmaxNull Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_DNBRmax.ToString)
                End If

                If CandidatePlot_Row.IsCandidatePlot_CommentNull Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_Comment)
                End If

                ' Accept and Reject are read as plain Booleans; Reject also sets the background
                ' colour.
                If CandidatePlot_Row.CandidatePlot_Accept = False Then
                    litm_CandidatePlot.SubItems.Add("No")
                Else
                    litm_CandidatePlot.SubItems.Add("Yes")
                End If

                If CandidatePlot_Row.CandidatePlot_Reject = False Then
                    litm_CandidatePlot.SubItems.Add("No")
                Else
                    litm_CandidatePlot.SubItems.Add("Yes")
                    litm_CandidatePlot.BackColor = Color.SlateGray
                End If

                If CandidatePlot_Row.IsCandidatePlot_RejectWhyNull Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_RejectWhy)
                End If

                If CandidatePlot_Row.IsCandidatePlot_UV1Null Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_UV1)
                End If
                If CandidatePlot_Row.IsCandidatePlot_UV2Null Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_UV2)
                End If
                If CandidatePlot_Row.IsCandidatePlot_UV3Null Then
                    litm_CandidatePlot.SubItems.Add("")
                Else
                    litm_CandidatePlot.SubItems.Add(CandidatePlot_Row.CandidatePlot_UV3)
                End If

                Me.lstvCandidatePlots.Items.Add(litm_CandidatePlot)
            Next

            Me.lstvCandidatePlots.ListViewItemSorter = New Utilities.ListViewTools.ListViewColumnComparer(1, True)
            Me.lstvCandidatePlots.Sort()


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Plots List Methods "

    ''' <summary>
    ''' Lists this unit's macro plots by walking its link rows and looking up each plot by GUID. A
    ''' link whose plot is not in the MacroPlot table is skipped. Each item shows name, type and
    ''' purpose, with the MacroPlotRow in Tag.
    ''' </summary>
    Private Sub FillMacroplotList()
        Try

            Dim row_CurrentMacroPlot As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow
            Dim litem_Macroplot As ListViewItem

            Me.lstvMacroplots.Items.Clear()

            For Each relationshipRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In Me._ProjectUnitRow.GetMM_ProjectUnit_MacroPlotRows
                row_CurrentMacroPlot = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(relationshipRow.MM_MacroPlot_GUID)
                If Not row_CurrentMacroPlot Is Nothing Then
                    litem_Macroplot = New ListViewItem(row_CurrentMacroPlot.MacroPlot_Name)
                    litem_Macroplot.Tag = row_CurrentMacroPlot
                    If row_CurrentMacroPlot.IsMacroPlot_TypeNull Then
                        litem_Macroplot.SubItems.Add("")
                    Else
                        litem_Macroplot.SubItems.Add(row_CurrentMacroPlot.MacroPlot_Type)
                    End If
                    If row_CurrentMacroPlot.IsMacroPlot_PurposeNull Then
                        litem_Macroplot.SubItems.Add("")
                    Else
                        litem_Macroplot.SubItems.Add(row_CurrentMacroPlot.MacroPlot_Purpose)
                    End If
                    Me.lstvMacroplots.Items.Add(litem_Macroplot)
                End If
            Next relationshipRow
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Metadata Methods "

    ''' <summary>
    ''' Creates metadata for this unit through the metadata builder. The list is refilled only when
    ''' the dialog returns OK.
    ''' </summary>
    Private Sub mnbMetadata_New_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMetadata_New.Activate
        Try
            Dim frm_Metadata As DataCapture.WinControls.MetaData.MetaData_Builder
            frm_Metadata = New DataCapture.WinControls.MetaData.MetaData_Builder(Me._ProjectUnitRow)

            Select Case frm_Metadata.ShowDialog
                Case DialogResult.OK
                    Me.FillMetadataList()
                Case DialogResult.Cancel
            End Select

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Edits the selected metadata row. As with a new entry, Cancel leaves the list as it is.
    ''' </summary>
    Private Sub mnbMetadata_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMetadata_Edit.Activate
        Try
            If Me.lstMetadata.SelectedItems.Count = 1 Then

                Dim frm_Metadata As DataCapture.WinControls.MetaData.MetaData_Builder
                frm_Metadata = New DataCapture.WinControls.MetaData.MetaData_Builder(CType(Me.lstMetadata.SelectedItems(0).Tag, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MetaDataRow))

                Select Case frm_Metadata.ShowDialog
                    Case DialogResult.OK
                        Me.FillMetadataList()
                    Case DialogResult.Cancel
                End Select

            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the metadata list with the date in short form and the name as its two text columns,
    ''' and the MetaDataRow in Tag for the edit handler. The last slot of the three-slot array is
    ''' never assigned.
    ''' </summary>
    Private Sub FillMetadataList()
        Dim litm_Metadata As ListViewItem
        Dim as_listviewitems(2) As String
        Try

            lstMetadata.Items.Clear()
            For Each Metadata_Row As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MetaDataRow In Me._ProjectUnitRow.GetMetaDataRows
                ' with each iteration assign values as needed
                as_listviewitems(0) = Metadata_Row.MetaData_Date.ToShortDateString
                as_listviewitems(1) = Metadata_Row.MetaData_Name.ToString
                litm_Metadata = New ListViewItem(as_listviewitems)
                litm_Metadata.Tag = Metadata_Row
                lstMetadata.Items.Add(litm_Metadata)
            Next
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Binds the form controls to the ProjectUnit table through ProjectUnitBindingSource, filters
    ''' the source to this unit's GUID so that its current item is _ProjectUnitRow, and finally
    ''' fills all four lists. The lists must be filled before ShowErrors runs, because ShowTabIcons
    ''' reads their item counts.
    ''' </summary>
    Private Sub SetProjectUnitBindingSources()
        Dim rProjectUnit As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitDataTable
        Try

            ' DataMember and DataSource together point the source at the ProjectUnit table of the
            ' shared dataset.
            Me.ProjectUnitBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.TableName
            Me.ProjectUnitBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet

            rProjectUnit = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit
            ' The final True turns on formatting, so values are converted between the column type
            ' and the control text, and conversion failures are reported through BindingComplete.
            Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_NameColumn.ColumnName, True))
            Me.txtAgency.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_AgencyColumn.ColumnName, True))
            Me.dtpDateIn.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_DateInColumn.ColumnName, True))
            Me.txtGrid.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_GridColumn.ColumnName, True))

            Me.txtDescription.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_DescriptionColumn.ColumnName, True))
            Me.txtCreateCode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_CreateCodeColumn.ColumnName, True))
            Me.txtComment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_CommentColumn.ColumnName, True))

            Me.txtUV1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_UV1Column.ColumnName, True))
            Me.txtUV2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_UV2Column.ColumnName, True))
            Me.txtUV3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_UV3Column.ColumnName, True))

            Me.txtObjective.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_ObjectiveColumn.ColumnName, True))

            Me.txtArea.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_AreaColumn.ColumnName, True))
            Me.cboAreaUnits.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ProjectUnitBindingSource, rProjectUnit.ProjectUnit_AreaUnitsColumn.ColumnName, True))

            rProjectUnit = Nothing

            ' Without this filter the source would sit on the table's first row. The filter leaves
            ' only the row with this GUID, so every binding above edits this unit.
            Me.ProjectUnitBindingSource.Filter = Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.ProjectUnit_GUIDColumn.ColumnName, Me._ProjectUnitRow.ProjectUnit_GUID)
            'Do not show date if it is initiated to a NULL value
            If _ProjectUnitRow.IsProjectUnit_DateInNull Then
                ' Blank text stands for a null date here; ShowErrors and Save_Changes both read
                ' dtpDateIn.Text to detect it.
                dtpDateIn.Text = String.Empty
            End If

            Me.FillCandidatePlotList()
            Me.FillMonitoringStatusList()

            Me.FillMacroplotList()

            Me.FillMetadataList()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the row's column errors next to the controls that edit them, through
    ''' ProjectUnitErrorProvider. Columns with an empty Case get no control icon. Comment,
    ''' CreateCode, Description and Objective errors are reported on their tabs by ShowTabIcons,
    ''' which runs last.
    ''' </summary>
    Private Sub ShowErrors()
        Try


            ' row_ProjectUnit holds the ProjectUnit table; its column objects supply the names
            ' matched in the Select Case.
            Dim row_ProjectUnit As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit
            ' GetColumnsInError returns only columns that have error text, so an error-free row
            ' skips the loop entirely.
            Dim arClmn_InError() As DataColumn = Me._ProjectUnitRow.GetColumnsInError

            For Each clmn_ColumnInError As DataColumn In arClmn_InError
                With clmn_ColumnInError
                    Select Case .ColumnName
                        Case row_ProjectUnit.ProjectUnit_AgencyColumn.ColumnName
                            Me.ProjectUnitErrorProvider.SetError(Me.txtAgency, Me._ProjectUnitRow.GetColumnError(clmn_ColumnInError))
                        Case row_ProjectUnit.ProjectUnit_CommentColumn.ColumnName
                        Case row_ProjectUnit.ProjectUnit_CreateCodeColumn.ColumnName
                        Case row_ProjectUnit.ProjectUnit_DateInColumn.ColumnName
                            Me.ProjectUnitErrorProvider.SetError(Me.dtpDateIn, Me._ProjectUnitRow.GetColumnError(clmn_ColumnInError))
                        Case row_ProjectUnit.ProjectUnit_DateOutColumn.ColumnName
                        Case row_ProjectUnit.ProjectUnit_DescriptionColumn.ColumnName
                        Case row_ProjectUnit.ProjectUnit_GridColumn.ColumnName
                            Me.ProjectUnitErrorProvider.SetError(Me.txtGrid, Me._ProjectUnitRow.GetColumnError(clmn_ColumnInError))
                        Case row_ProjectUnit.ProjectUnit_GUIDColumn.ColumnName
                        Case row_ProjectUnit.ProjectUnit_NameColumn.ColumnName
                            Me.ProjectUnitErrorProvider.SetError(Me.txtName, Me._ProjectUnitRow.GetColumnError(clmn_ColumnInError))
                        Case row_ProjectUnit.ProjectUnit_RegistrationUnitGUIDColumn.ColumnName
                        Case row_ProjectUnit.ProjectUnit_UV1Column.ColumnName
                            Me.ProjectUnitErrorProvider.SetError(Me.txtUV1, Me._ProjectUnitRow.GetColumnError(clmn_ColumnInError))
                        Case row_ProjectUnit.ProjectUnit_UV2Column.ColumnName
                            Me.ProjectUnitErrorProvider.SetError(Me.txtUV2, Me._ProjectUnitRow.GetColumnError(clmn_ColumnInError))
                        Case row_ProjectUnit.ProjectUnit_UV3Column.ColumnName
                            Me.ProjectUnitErrorProvider.SetError(Me.txtUV3, Me._ProjectUnitRow.GetColumnError(clmn_ColumnInError))
                        Case row_ProjectUnit.ProjectUnit_ObjectiveColumn.ColumnName
                        Case row_ProjectUnit.ProjectUnit_AreaColumn.ColumnName
                            Me.ProjectUnitErrorProvider.SetError(Me.txtArea, Me._ProjectUnitRow.GetColumnError(clmn_ColumnInError))
                        Case row_ProjectUnit.ProjectUnit_AreaUnitsColumn.ColumnName
                            Me.ProjectUnitErrorProvider.SetError(Me.cboAreaUnits, Me._ProjectUnitRow.GetColumnError(clmn_ColumnInError))
                    End Select
                End With
            Next

            ' A null DateIn shown as a blank picker counts as no error, so any DateIn error set in
            ' the loop is cleared.
            If _ProjectUnitRow.IsProjectUnit_DateInNull AndAlso (dtpDateIn.Text.Trim = String.Empty) Then
                Me.ProjectUnitErrorProvider.SetError(Me.dtpDateIn, Nothing)
            End If


            row_ProjectUnit = Nothing

            Me.ShowTabIcons()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets each tab's icon from its data. For the four text tabs the icon is 0 by default, 2 for a
    ''' null value with a column error, 3 for a non-null value with an error (the error text goes in
    ''' the tooltip), and 1 for a non-empty value without an error. Example: Objective null with
    ''' error "Required" gives 2 and that tooltip, while Objective set to "" with no error stays 0.
    ''' The four list tabs show 1 when their list has items and 0 otherwise.
    ''' </summary>
    Private Sub ShowTabIcons()
        Try
            Dim row_ProjectUnit As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit

            ' Each tab is reset to icon 0 with no tooltip first, so a cleared error leaves no
            ' stale icon.
            Me.tabObjective.ImageIndex = 0
            Me.tabObjective.ToolTipText = Nothing
            If Me._ProjectUnitRow.IsProjectUnit_ObjectiveNull Then
                If Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_ObjectiveColumn).Length > 0 Then
                    Me.tabObjective.ImageIndex = 2
                    Me.tabObjective.ToolTipText = Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_ObjectiveColumn)
                End If
            Else
                If Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_ObjectiveColumn).Length > 0 Then
                    Me.tabObjective.ImageIndex = 3
                    Me.tabObjective.ToolTipText = Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_ObjectiveColumn)
                Else
                    If Me._ProjectUnitRow.ProjectUnit_Objective.Length > 0 Then
                        Me.tabObjective.ImageIndex = 1
                        Me.tabObjective.ToolTipText = Nothing
                    End If
                End If
            End If

            Me.tabDescription.ImageIndex = 0
            Me.tabDescription.ToolTipText = Nothing
            If Me._ProjectUnitRow.IsProjectUnit_DescriptionNull Then
                If Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_DescriptionColumn).Length > 0 Then
                    Me.tabDescription.ImageIndex = 2
                    Me.tabDescription.ToolTipText = Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_DescriptionColumn)
                End If
            Else
                If Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_DescriptionColumn).Length > 0 Then
                    Me.tabDescription.ImageIndex = 3
                    Me.tabDescription.ToolTipText = Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_DescriptionColumn)
                Else
                    If Me._ProjectUnitRow.ProjectUnit_Description.Length > 0 Then
                        Me.tabDescription.ImageIndex = 1
                        Me.tabDescription.ToolTipText = Nothing
                    End If
                End If
            End If

            Me.tabComment.ImageIndex = 0
            Me.tabComment.ToolTipText = Nothing
            If Me._ProjectUnitRow.IsProjectUnit_CommentNull Then
                If Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_CommentColumn).Length > 0 Then
                    Me.tabComment.ImageIndex = 2
                    Me.tabComment.ToolTipText = Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_CommentColumn)
                End If
            Else
                If Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_CommentColumn).Length > 0 Then
                    Me.tabComment.ImageIndex = 3
                    Me.tabComment.ToolTipText = Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_CommentColumn)
                Else
                    If Me._ProjectUnitRow.ProjectUnit_Comment.Length > 0 Then
                        Me.tabComment.ImageIndex = 1
                        Me.tabComment.ToolTipText = Nothing
                    End If
                End If
            End If

            Me.tabCreateCode.ImageIndex = 0
            Me.tabCreateCode.ToolTipText = Nothing
            If Me._ProjectUnitRow.IsProjectUnit_CreateCodeNull Then
                If Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_CreateCodeColumn).Length > 0 Then
                    Me.tabCreateCode.ImageIndex = 2
                    Me.tabCreateCode.ToolTipText = Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_CreateCodeColumn)
                End If
            Else
                If Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_CreateCodeColumn).Length > 0 Then
                    Me.tabCreateCode.ImageIndex = 3
                    Me.tabCreateCode.ToolTipText = Me._ProjectUnitRow.GetColumnError(row_ProjectUnit.ProjectUnit_CreateCodeColumn)
                Else
                    If Me._ProjectUnitRow.ProjectUnit_CreateCode.Length > 0 Then
                        Me.tabCreateCode.ImageIndex = 1
                        Me.tabCreateCode.ToolTipText = Nothing
                    End If
                End If
            End If

            If Me.lstvMacroplots.Items.Count > 0 Then
                Me.tabMacroPlots.ImageIndex = 1
                Me.tabMacroPlots.ToolTipText = Nothing
            Else
                Me.tabMacroPlots.ImageIndex = 0
                Me.tabMacroPlots.ToolTipText = Nothing
            End If

            If Me.lstvMonitoringStatus.Items.Count > 0 Then
                Me.tabMonitoringStatus.ImageIndex = 1
                Me.tabMonitoringStatus.ToolTipText = Nothing
            Else
                Me.tabMonitoringStatus.ImageIndex = 0
                Me.tabMonitoringStatus.ToolTipText = Nothing
            End If

            If Me.lstvCandidatePlots.Items.Count > 0 Then
                Me.tabCandidatePlots.ImageIndex = 1
                Me.tabCandidatePlots.ToolTipText = Nothing
            Else
                Me.tabCandidatePlots.ImageIndex = 0
                Me.tabCandidatePlots.ToolTipText = Nothing
            End If

            If Me.lstMetadata.Items.Count > 0 Then
                Me.tabMetadata.ImageIndex = 1
                Me.tabMetadata.ToolTipText = Nothing
            Else
                Me.tabMetadata.ImageIndex = 0
                Me.tabMetadata.ToolTipText = Nothing
            End If

            row_ProjectUnit = Nothing

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Abstract Methods "

    ''' <summary>
    ''' Returns the row this control edits, through the base class's overridable property.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Return Me._ProjectUnitRow
        End Get
    End Property

    ''' <summary>
    ''' Writes the row to the database when the user's level allows edits. A deleted or detached row
    ''' counts as already saved. Pending control edits are pushed into the row and the errors
    ''' redisplayed, and any row error blocks the save. With no changes, nothing is written and True
    ''' is returned. An exception is logged, and the function then returns False, the default for a
    ''' Boolean.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try
            If My.Application.gbl_UserAccessLevel < PELTALIN.Utilities.UserAccessLevel.Reader Then

                If Me._ProjectUnitRow.RowState = DataRowState.Deleted OrElse Me._ProjectUnitRow.RowState = DataRowState.Detached Then
                    Return True
                End If

                ' EndEdit must come before the error check, so values still held in the controls
                ' reach the row.
                Me.EndEdit()
                Me.ShowErrors()

                If Me._ProjectUnitRow.HasErrors Then
                    MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", "Project Unit has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

                If MyBase.HasChanges Then
                    ' The picker's Value cannot be null, so a blank display is the only sign of a
                    ' null date; the column is set to null just before writing.
                    If Me.dtpDateIn.Text.Trim = String.Empty Then
                        Me._ProjectUnitRow.SetProjectUnit_DateInNull()
                    End If
                    ' Auditing follows the global setting. SetNewSavePoint, from the base builder,
                    ' is called only after a successful update.
                    If My.Application.CurrentPELTALINDataInstance.UpdateProjectUnit(False, My.Application.gbl_AuditingEnabled, Nothing) Then

                        Me.SetNewSavePoint()
                        Me.ProjectUnitErrorProvider.SetError(Me.dtpDateIn, Nothing)

                        Return True


                    Else
                        ' A False from UpdateProjectUnit gets the same message as errors on the
                        ' form.
                        MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", "Project Unit has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
                Else
                    ' The DateIn error is cleared here and after a save, which removes any error
                    ' raised by the blank picker.
                    Me.ProjectUnitErrorProvider.SetError(Me.dtpDateIn, Nothing)
                    Return True
                End If

            Else
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Deletes this unit after two confirmations. The first lists what goes with it: macro plot
    ''' links are lost (the plots are kept), and candidate plots, metadata and monitoring statuses
    ''' are deleted; when none of these exist, it says the unit is unused. The second prompt names
    ''' the unit. Yes on both marks the unit deleted and runs the update; No on either returns False
    ''' and changes nothing.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Dim str_ConfirmDeletion As String
        Dim str_ProjectUnitDeletionConfirmation As New System.Text.StringBuilder

        Try
            If My.Application.gbl_UserAccessLevel < PELTALIN.Utilities.UserAccessLevel.Reader Then

                ' A row that is already deleted or detached counts as done, so a repeated delete
                ' returns True without prompting.
                If Me._ProjectUnitRow.RowState = DataRowState.Deleted Or Me._ProjectUnitRow.RowState = DataRowState.Detached Then
                    Return True
                End If

                'Determine if there are any related tables with data and display that to the user.

                If Me._ProjectUnitRow.GetMM_ProjectUnit_MacroPlotRows.Length > 0 Then
                    ' Counts come from the child row getters: for example, 3 link rows give " *
                    ' Has 3 Macro Plot assignments…".
                    str_ProjectUnitDeletionConfirmation.Append(" * Has " & Me._ProjectUnitRow.GetMM_ProjectUnit_MacroPlotRows.Length.ToString & " Macro Plot assignments that will be lost. (The Macro Plots will not be deleted)." & vbCrLf)
                End If

                If Me._ProjectUnitRow.GetCandidatePlotRows.Length > 0 Then
                    str_ProjectUnitDeletionConfirmation.Append(" * Has " & Me._ProjectUnitRow.GetCandidatePlotRows.Length.ToString & " Candiate Plots that will also be deleted." & vbCrLf)
                End If

                If Me._ProjectUnitRow.GetMetaDataRows.Length > 0 Then
                    str_ProjectUnitDeletionConfirmation.Append(" * Has " & Me._ProjectUnitRow.GetMetaDataRows.Length.ToString & " Metadata entries that will also be deleted." & vbCrLf)
                End If

                If Me._ProjectUnitRow.GetMonitoringStatusRows.Length > 0 Then
                    str_ProjectUnitDeletionConfirmation.Append(" * Has " & Me._ProjectUnitRow.GetMonitoringStatusRows.Length.ToString & " Monitoring Status entries that will also be deleted." & vbCrLf)
                End If

                ' The heading is inserted at position 0 only when there is a list to head;
                ' otherwise the short unused-unit prompt is built instead.
                If str_ProjectUnitDeletionConfirmation.Length > 0 Then
                    str_ProjectUnitDeletionConfirmation.Insert(0, "This Project Unit:" & vbCrLf)
                    str_ProjectUnitDeletionConfirmation.Append(vbCrLf & "Do you really want to delete this Project Unit?")
                Else
                    str_ProjectUnitDeletionConfirmation.Append("Do you want to delete this Project Unit?" & vbCrLf & "(This Project Unit is unused, so it is probably safe to delete.)")
                End If

                ' Yes falls through to the second confirmation; No returns at once.
                Select Case MessageBox.Show(str_ProjectUnitDeletionConfirmation.ToString, "Delete Project Unit?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                    Case Windows.Forms.DialogResult.Yes

                    Case Windows.Forms.DialogResult.No
                        Return False
                End Select


                If Me._ProjectUnitRow.ProjectUnit_Name.Length > 0 Then
                    str_ConfirmDeletion = "Are you sure you would like to delete the project unit '" & Me._ProjectUnitRow.ProjectUnit_Name & "'?"
                Else
                    str_ConfirmDeletion = "Are you sure you would like to delete this project unit?"
                End If

                Select Case MessageBox.Show(str_ConfirmDeletion, "Delete Project Unit?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                    Case Windows.Forms.DialogResult.Yes


                        ' The helper marks the unit and its dependents deleted, and the update
                        ' then writes that to the database. If the update returns False, the
                        ' Select ends and the function returns its default, False.
                        Utils.MarkDeleted_Helpers.ProjectUnitMarkDeleted(Me._ProjectUnitRow)

                        If My.Application.CurrentPELTALINDataInstance.UpdateProjectUnit(False, My.Application.gbl_AuditingEnabled, Nothing) Then
                            Me.SetNewSavePoint()
                            ' When no project unit rows remain, the detail pane two parents up is
                            ' told to show nothing and clear itself; the cast assumes that
                            ' nesting.
                            If My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Rows.Count = 0 Then
                                CType(Me.Parent.Parent, DataCapture.WinControls.BaseControls.ProjectManagementDetail).ShowNothing()
                                CType(Me.Parent.Parent, DataCapture.WinControls.BaseControls.ProjectManagementDetail).ClearPane()
                            End If
                            Return True
                        End If

                    Case Windows.Forms.DialogResult.No
                        Return False
                End Select

            Else
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Commits pending edits in both binding sources to their rows; Save_Changes calls this before
    ''' it checks for errors.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            Me.ProjectUnitBindingSource.EndEdit()
            Me.MacroPlotBindingSource.EndEdit()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Refills the four hand-built lists, which the bindings do not update, unless the edited row
    ''' is detached.
    ''' </summary>
    Protected Overrides Sub UpdateUnboundControls()
        Try
            If Me._ProjectUnitRow.RowState <> DataRowState.Detached Then

                FillCandidatePlotList()
                FillMonitoringStatusList()
                FillMacroplotList()
                FillMetadataList()

            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

End Class
End Namespace
