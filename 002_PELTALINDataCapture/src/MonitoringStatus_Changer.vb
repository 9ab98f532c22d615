' Shows, for one project unit, a grid where each macroplot sample event is a row and each of the
' project unit's monitoring statuses is a checkbox column, and saves the ticks as links between
' sample events and statuses. The constructor loads the statuses, builds the columns from them,
' then fills rows through one of two LoadData overloads chosen by the selected tree node's type.
' Each status cell keeps its loaded value in its Tag, and hasChanges compares Value against Tag to
' decide whether closing should offer a save. SaveData turns each row's ticked column into an
' added, updated or deleted MM_MonitoringStatus_SampleEvent row, then reloads the grid and
' refreshes the tree node.
Option Strict On

Public Class MonitoringStatus_Changer

    ''' <summary>
    ''' Statuses of the current project unit sorted by MonitoringStatus_Order; they define the
    ''' checkbox columns from index 2 on and bound the IN list that SaveData matches against.
    ''' </summary>
    Private _MonitoringStatusList As DataRow()

    ''' <summary>
    ''' Taken from the puNode argument, not from the selected node, so a macroplot node still
    ''' resolves statuses and links against its project unit.
    ''' </summary>
    Private _ProjectUnitRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow
    Private _dgve As ClassLibrary.Utils.DataGridViewExtender
    ''' <summary>
    ''' Kept so refreshGridView can pick the same LoadData overload again and updateTree can refresh
    ''' this node after a save.
    ''' </summary>
    Private _SelectedNode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode

    Private _projectManagementMaster As WinControls.BaseControls.ProjectManagementMaster


    Public Sub New(ByRef node As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode, _
                   ByRef puNode As WinControls.TreeNodes.ProjectUnitNode, _
                   ByRef pmMaster As WinControls.BaseControls.ProjectManagementMaster)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _projectManagementMaster = pmMaster
        ' The calls below must stay in this order: columns come from _MonitoringStatusList, and
        ' LoadData needs those columns for CreateCells and for the status GUIDs in their header
        ' Tags.
        _SelectedNode = node
        _ProjectUnitRow = CType(puNode.GetElementRow, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)
        ' The grid's name carries the project unit GUID, so it differs for each project unit
        ' before the extender below is built from the grid.
        dgvMonitoringStatus.Name = "MSChangerSettings_" & _ProjectUnitRow.ProjectUnit_GUID.ToString
        InitMonitoringStatuses()
        InitDataGridView()
        ' A node that is neither a ProjectUnitNode nor a MacroPlotNode leaves the grid with
        ' columns but no rows.
        If TypeOf (node) Is WinControls.TreeNodes.ProjectUnitNode Then
            LoadData(CType(node.GetElementRow, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow))
        End If
        If TypeOf (node) Is WinControls.TreeNodes.MacroPlotNode Then
            LoadData(CType(node.GetElementRow, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow))
        End If
        dgvMonitoringStatus.AllowUserToResizeColumns = True
        dgvMonitoringStatus.AllowUserToResizeRows = True
        dgvMonitoringStatus.AllowUserToOrderColumns = True
        _dgve = New ClassLibrary.Utils.DataGridViewExtender(Me.dgvMonitoringStatus, My.Application.gbl_SqlDatabaseInfoObject.UserID, My.Application.gbl_SqlDatabaseInfoObject.ConnectionString, My.Application.CurrentPELTALINDataInstance.DataSet.DataGridViewSettings, My.Application.gbl_UserAccessLevel, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, My.Application.CurrentPELTALINDataInstance)
        ' Events are suspended while stored settings are applied and the first two columns frozen,
        ' then switched back on.
        _dgve.SuspendEvents = True
        _dgve.applySettings()
        Me.FreezeFirstTwoColumns()
        _dgve.SuspendEvents = False

        ' Form width is 80 plus all column widths, capped at 1024; for example two 120-pixel text
        ' columns and three 100-pixel status columns give 80 + 240 + 300 = 620.
        Dim width As Integer = 80
        For Each col As DataGridViewColumn In Me.dgvMonitoringStatus.Columns
            width += col.Width
        Next
        If width < 1024 Then
            Me.Size = New Size(width, Me.Height)
        Else
            Me.Size = New Size(1024, Me.Height)
        End If

        Me.Refresh()

        Me.dgvMonitoringStatus.Refresh()
    End Sub

    ''' <summary>
    ''' Builds one grid row per sample event of every macroplot linked to the project unit,
    ''' macroplots ordered by name and events by date within each. GUID columns are converted to
    ''' strings so they can be compared with the quoted GUID text in each Select filter.
    ''' </summary>
    Private Sub LoadData(ByVal pjRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)

        Dim projUnitMonPlotRows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.
                                                    Select("CONVERT(MM_ProjectUnit_GUID,'System.String')='" & pjRow.ProjectUnit_GUID.ToString & "'")
        ' Collects quoted macroplot GUIDs with a trailing comma, for example "'a','b'," which the
        ' Trim below turns into "'a','b'" for the IN clause.
        Dim mpIDList As String = ""
        Dim pju_guid As Guid = _ProjectUnitRow.ProjectUnit_GUID
        For Each mpsjRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In projUnitMonPlotRows
            mpIDList = mpIDList & "'" & mpsjRow.MM_MacroPlot_GUID.ToString & "',"
        Next
        ' A project unit with no linked macroplots gets a freshly generated GUID here, so the IN
        ' clause stays well formed yet selects no macroplot and no rows are added.
        If String.IsNullOrEmpty(mpIDList) Then
            mpIDList = "'" & Guid.NewGuid.ToString & "'"
        End If
        mpIDList = mpIDList.Trim(CChar(","))
        Dim macroplotRows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Select("CONVERT(MacroPLot_GUID,'System.String') IN (" & mpIDList & ")", "MacroPlot_Name")
        For Each macroplotRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow In macroplotRows
            Dim seasonRows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.Select("CONVERT(SampleEvent_Plot_GUID,'System.String')='" & macroplotRow.MacroPlot_GUID.ToString & "'", "SampleEvent_Date")
            For Each sampEventRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow In seasonRows
                Dim monStatusSampleEventRows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.
                                                                Select("CONVERT(MM_SampleEvent_GUID,'System.String')='" & sampEventRow.SampleEvent_GUID.ToString & "' " & _
                                                                       " AND CONVERT(MM_ProjectUnit_GUID,'System.String')='" & pju_guid.ToString & "'")
                ' Guid.Empty means the sample event has no status for this project unit; when
                ' several link rows match, only the first one counts.
                Dim monStatus_Guid As New Guid
                If monStatusSampleEventRows.Length > 0 Then
                    monStatus_Guid = CType(monStatusSampleEventRows.GetValue(0), DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_MonitoringStatus_SampleEventRow).MM_MonitoringStatus_GUID
                End If
                Dim row As New DataGridViewRow
                ' The row header Tag keeps the sample event GUID, which SaveData reads back to
                ' find or create the link row.
                row.HeaderCell.Tag = sampEventRow.SampleEvent_GUID
                row.CreateCells(Me.dgvMonitoringStatus)
                row.Cells(0).Value = macroplotRow.MacroPlot_Name
                ' Year-first, zero-padded dates keep the text column's automatic sort in
                ' chronological order.
                row.Cells(1).Value = Format(sampEventRow.SampleEvent_Date, "yyyy/MM/dd")
                ' Columns from index 2 are status columns; Value holds the current tick and Tag
                ' the loaded state, and hasChanges compares the two.
                For colIndex As Integer = 2 To row.Cells.Count - 1
                    row.Cells(colIndex).Value = False
                    row.Cells(colIndex).Tag = False
                    If monStatus_Guid <> Guid.Empty Then
                        Dim monColGuid As Guid = CType(Me.dgvMonitoringStatus.Columns(colIndex).HeaderCell.Tag, Guid)
                        If monColGuid = monStatus_Guid Then
                            row.Cells(colIndex).Value = True
                            row.Cells(colIndex).Tag = True
                        End If
                    End If
                Next

                Me.dgvMonitoringStatus.Rows.Add(row)

            Next
        Next
    End Sub

    Private Sub valueChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Builds rows in the same way as the project unit overload but only for the given macroplot,
    ''' still matching status links by the form's project unit GUID.
    ''' </summary>
    Private Sub LoadData(ByVal macroPlotRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow)


        Dim projUnitMonPlotRows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.
                                                    Select("CONVERT(MM_ProjectUnit_GUID,'System.String')='" & _ProjectUnitRow.ProjectUnit_GUID.ToString & "'")
        Dim macroplotRows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Select("CONVERT(MacroPLot_GUID,'System.String')='" & macroPlotRow.MacroPlot_GUID.ToString & "'", "MacroPlot_Name")
        Dim pju_guid As Guid = _ProjectUnitRow.ProjectUnit_GUID
        For Each mpRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow In macroplotRows
            Dim seasonRows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.Select("CONVERT(SampleEvent_Plot_GUID,'System.String')='" & mpRow.MacroPlot_GUID.ToString & "'", "SampleEvent_Date")
            For Each sampEventRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow In seasonRows
                Dim monStatusSampleEventRows As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.
                                                                Select("CONVERT(MM_SampleEvent_GUID,'System.String')='" & sampEventRow.SampleEvent_GUID.ToString & "' " & _
                                                                       " AND CONVERT(MM_ProjectUnit_GUID,'System.String')='" & pju_guid.ToString & "'")
                Dim monStatus_Guid As New Guid
                If monStatusSampleEventRows.Length > 0 Then
                    monStatus_Guid = CType(monStatusSampleEventRows.GetValue(0), DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_MonitoringStatus_SampleEventRow).MM_MonitoringStatus_GUID
                End If
                Dim row As New DataGridViewRow
                row.HeaderCell.Tag = sampEventRow.SampleEvent_GUID
                row.CreateCells(Me.dgvMonitoringStatus)
                row.Cells(0).Value = mpRow.MacroPlot_Name
                row.Cells(1).Value = Format(sampEventRow.SampleEvent_Date, "yyyy/MM/dd")
                For colIndex As Integer = 2 To row.Cells.Count - 1
                    row.Cells(colIndex).Value = False
                    row.Cells(colIndex).Tag = False
                    If monStatus_Guid <> Guid.Empty Then
                        Dim monColGuid As Guid = CType(Me.dgvMonitoringStatus.Columns(colIndex).HeaderCell.Tag, Guid)
                        If monColGuid = monStatus_Guid Then
                            row.Cells(colIndex).Value = True
                            row.Cells(colIndex).Tag = True
                        End If
                    End If
                Next

                Me.dgvMonitoringStatus.Rows.Add(row)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads the project unit's statuses once in the constructor; columns and the SaveData IN list
    ''' both come from this array.
    ''' </summary>
    Private Sub InitMonitoringStatuses()
        _MonitoringStatusList = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID,'System.String')='" & _ProjectUnitRow.ProjectUnit_GUID.ToString & "'", "MonitoringStatus_Order")
    End Sub

    ''' <summary>
    ''' Adds the two read-only text columns first, so status columns start at index 2, which every
    ''' loop over status cells relies on.
    ''' </summary>
    Private Sub InitDataGridView()

        Dim macroplot As New DataGridViewColumn(New DataGridViewTextBoxCell)
        macroplot.HeaderText = "Macro Plot"
        macroplot.Name = "macroplot"
        macroplot.ReadOnly = True
        macroplot.SortMode = DataGridViewColumnSortMode.Automatic
        macroplot.MinimumWidth = 50
        macroplot.Width = macroplot.HeaderText.Length * 12

        Dim sampleevent As New DataGridViewColumn(New DataGridViewTextBoxCell)
        sampleevent.HeaderText = "Sample Event"
        sampleevent.Name = "sampleevent"
        sampleevent.ReadOnly = True
        sampleevent.MinimumWidth = 50
        sampleevent.SortMode = DataGridViewColumnSortMode.Automatic
        ' Both text columns get 120 pixels: "Macro Plot" has 10 characters, times 12.
        sampleevent.Width = macroplot.HeaderText.Length * 12

        Me.dgvMonitoringStatus.Columns.Add(macroplot)
        Me.dgvMonitoringStatus.Columns.Add(sampleevent)

        For Each row As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow In _MonitoringStatusList

            Dim monColumn As New DataGridViewCheckBoxColumn
            monColumn.MinimumWidth = 50
            monColumn.SortMode = DataGridViewColumnSortMode.Automatic
            ' Header text and name join prefix, base and suffix; the status GUID goes in the
            ' header Tag so cells can be matched to statuses when loading and saving.
            monColumn.HeaderText = row.MonitoringStatus_Prefix + row.MonitoringStatus_Base + row.MonitoringStatus_Suffix
            monColumn.Name = row.MonitoringStatus_Prefix + row.MonitoringStatus_Base + row.MonitoringStatus_Suffix
            monColumn.HeaderCell.Tag = row.MonitoringStatus_GUID
            Me.dgvMonitoringStatus.Columns.Add(monColumn)
        Next
        Me.dgvMonitoringStatus.Refresh()

    End Sub

    ''' <summary>
    ''' When a status is ticked, the handler checks the other rows with the same macroplot name,
    ''' compared case-insensitively. If one already has that status ticked the tick is undone with a
    ''' message; otherwise every other status in the row is cleared, so a row holds at most one
    ''' status and each status at most one sample event per macroplot.
    ''' </summary>
    Private Sub dgvMonitoringStatus_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvMonitoringStatus.CellValueChanged
        Dim hasDuplicate As Boolean = False
        ' Header row and header column changes carry negative indexes and are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
            Return
        End If
        If TypeOf (CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex)) Is DataGridViewCell Then
            Dim cell As DataGridViewCheckBoxCell = CType(CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell)
            ' Unticking does nothing further, and the False values set below fire this handler
            ' again without reaching this branch.
            If CType(cell.Value, Boolean) Then
                Dim counterIndex As Integer = 0
                ' For example, ticking status column 3 on a second event of plot "A" while another
                ' "A" row already has column 3 ticked gives hasDuplicate True, and the new tick is
                ' reset to False.
                Dim selectedMacroPlot As String = dgvMonitoringStatus.Rows(e.RowIndex).Cells(0).Value.ToString
                For Each dgvRow As DataGridViewRow In dgvMonitoringStatus.Rows
                    If selectedMacroPlot.ToUpper = dgvRow.Cells(0).Value.ToString.ToUpper And Not counterIndex = e.RowIndex Then
                        If CType(dgvRow.Cells(e.ColumnIndex).Value, Boolean) Then
                            hasDuplicate = True
                        End If
                    End If
                    counterIndex += 1
                Next
                If hasDuplicate Then
                    MessageBox.Show("A Monitoring Status can only be set for one sample event per macroplot", "Change Monitoring Statuses")
                    dgvMonitoringStatus.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = False
                    dgvMonitoringStatus.RefreshEdit()
                Else

                    For colIndex As Integer = 2 To dgvMonitoringStatus.Columns.Count - 1
                        If Not colIndex = e.ColumnIndex Then
                            dgvMonitoringStatus.Rows(e.RowIndex).Cells(colIndex).Value = False
                            dgvMonitoringStatus.Refresh()
                        End If
                    Next
                End If
            End If
        End If
        dgvMonitoringStatus.Refresh()
    End Sub

    ''' <summary>
    ''' Committing on every dirty change makes a checkbox click raise CellValueChanged at once
    ''' instead of only when the cell loses focus.
    ''' </summary>
    Private Sub dgvMonitoringStatus_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvMonitoringStatus.CurrentCellDirtyStateChanged
        Me.dgvMonitoringStatus.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' True as soon as any status cell's current value differs from the Boolean stored in its Tag
    ''' at load time.
    ''' </summary>
    Private Function hasChanges() As Boolean
        For Each row As DataGridViewRow In dgvMonitoringStatus.Rows
            For cellCounter As Integer = 2 To row.Cells.Count - 1
                If Not CType(row.Cells(cellCounter).Value, Boolean) = CType(row.Cells(cellCounter).Tag, Boolean) Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Answering No closes without saving; answering Yes closes only if SaveData returns True,
    ''' otherwise the close is cancelled.
    ''' </summary>
    Private Sub MonitoringStatus_Changer_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If hasChanges() Then
            If MsgBox("Would you like to save your changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                If Not SaveData() Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each grid row, the first ticked status column gives the status to store, or Guid.Empty
    ''' when none is ticked. Existing links for that sample event, this project unit and one of its
    ''' statuses are updated to the chosen status or deleted when nothing is ticked. A new link row
    ''' is added only when none exists and a status is ticked.
    ''' </summary>
    Private Function SaveData() As Boolean
        Try
            Dim MonitoringStatusList As String = ""
            For Each row As DataRow In _MonitoringStatusList
                MonitoringStatusList = MonitoringStatusList & "'" & CType(row, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow).MonitoringStatus_GUID.ToString & "',"
            Next
            ' With no statuses, a fresh GUID keeps the IN list valid while matching no status.
            If String.IsNullOrEmpty(MonitoringStatusList) Then
                MonitoringStatusList = "'" & Guid.NewGuid.ToString & "'"
            End If
            ' Removes the trailing comma left by the loop above.
            MonitoringStatusList = MonitoringStatusList.Trim(CChar(","))

            For Each dgvRow As DataGridViewRow In dgvMonitoringStatus.Rows
                Dim sampleEventID As Guid = CType(dgvRow.HeaderCell.Tag, Guid)
                Dim monitoringStatusID As Guid = New Guid
                Dim projUnit_GUID As Guid = _ProjectUnitRow.ProjectUnit_GUID
                Dim monitoringsampleeventRows() As DataRow
                For colIndex As Integer = 2 To dgvRow.Cells.Count - 1
                    If CType(dgvRow.Cells(colIndex).Value, Boolean) Then
                        monitoringStatusID = CType(dgvMonitoringStatus.Columns(colIndex).HeaderCell.Tag, Guid)
                        Exit For
                    End If
                Next
                monitoringsampleeventRows = My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.Select("CONVERT(MM_SampleEvent_GUID,'System.String')='" & sampleEventID.ToString & "'" & _
                                        " AND CONVERT(MM_MonitoringStatus_GUID,'System.String') IN (" & MonitoringStatusList & ")" & _
                                            " AND CONVERT(MM_ProjectUnit_GUID,'System.String')='" & projUnit_GUID.ToString & "'")
                ' New rows set only the sample event and status GUIDs.
                If monitoringsampleeventRows.Length = 0 And Not monitoringStatusID = Guid.Empty Then
                    Dim msSeRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_MonitoringStatus_SampleEventRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.NewMM_MonitoringStatus_SampleEventRow
                    msSeRow.MM_SampleEvent_GUID = sampleEventID
                    msSeRow.MM_MonitoringStatus_GUID = monitoringStatusID
                    My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(msSeRow)
                End If
                For Each msSeRow As DataRow In monitoringsampleeventRows
                    If Not monitoringStatusID = Guid.Empty Then
                        CType(msSeRow, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_MonitoringStatus_SampleEventRow).MM_MonitoringStatus_GUID = monitoringStatusID
                    Else
                        msSeRow.Delete()
                    End If
                Next

            Next


            ' Pending changes are sent through the data instance's update; if it reports failure,
            ' RejectChanges discards every pending change in MM_MonitoringStatus_SampleEvent.
            My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.EndInit()
            If Not My.Application.CurrentPELTALINDataInstance.UpdateMM_MonitoringStatus_SampleEvent(My.Application.gbl_AuditingEnabled, Nothing) Then
                MsgBox("An error occurred, no data was saved")
                My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.RejectChanges()
            Else
                ' Only after a successful update is the grid reloaded, which also resets each
                ' cell's Tag, so hasChanges no longer sees the saved ticks as changes.
                refreshGridView()
                updateTree()
            End If
        Catch ex As Exception
            My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.RejectChanges()
            ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
            Return False
        End Try
        Return True
    End Function

    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbSave.Activate
        If SaveData() Then

        End If

    End Sub

    Private Sub mnbSaveClose_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbSaveClose.Activate
        ' The form closes only after a successful save; closing still raises FormClosing, where
        ' hasChanges finds nothing left to save.
        If SaveData() Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clears rows but keeps the columns, reloads them from the in-memory dataset and builds a new
    ''' extender to reapply stored settings and freezing.
    ''' </summary>
    Private Sub refreshGridView()
        dgvMonitoringStatus.Rows.Clear()
        If TypeOf (_SelectedNode) Is WinControls.TreeNodes.ProjectUnitNode Then
            LoadData(CType(_SelectedNode.GetElementRow, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow))
        End If
        If TypeOf (_SelectedNode) Is WinControls.TreeNodes.MacroPlotNode Then
            LoadData(CType(_SelectedNode.GetElementRow, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow))
        End If
        dgvMonitoringStatus.AllowUserToResizeColumns = True
        dgvMonitoringStatus.AllowUserToResizeRows = True
        dgvMonitoringStatus.AllowUserToOrderColumns = True
        _dgve = New ClassLibrary.Utils.DataGridViewExtender(Me.dgvMonitoringStatus, My.Application.gbl_SqlDatabaseInfoObject.UserID, My.Application.gbl_SqlDatabaseInfoObject.ConnectionString, My.Application.CurrentPELTALINDataInstance.DataSet.DataGridViewSettings, My.Application.gbl_UserAccessLevel, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, My.Application.CurrentPELTALINDataInstance)
        _dgve.SuspendEvents = True
        _dgve.applySettings()
        Me.FreezeFirstTwoColumns()
        _dgve.SuspendEvents = False

    End Sub

    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbCancel.Activate
        Me.Close()
    End Sub

    Private Sub mnbReset_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbReset.Activate
        ' Reset discards unsaved ticks by reloading every row from the dataset.
        refreshGridView()
    End Sub

    Private Sub updateTree()
        If Not _SelectedNode Is Nothing Then
            ' Called after a successful save so the selected tree node can redraw with the changed
            ' links.
            _SelectedNode.RefreshNode(False)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the macroplot and sample event columns visible while the status columns scroll
    ''' sideways; both columns must exist, so this runs only after InitDataGridView.
    ''' </summary>
    Private Sub FreezeFirstTwoColumns()
        Me.dgvMonitoringStatus.Columns(0).Frozen = True
        Me.dgvMonitoringStatus.Columns(1).Frozen = True
    End Sub

End Class
