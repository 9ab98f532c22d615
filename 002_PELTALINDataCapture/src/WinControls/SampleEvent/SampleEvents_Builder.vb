Imports System.ComponentModel
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.Utilities.DataViewTools
Imports PELTALIN.Utilities.RelationshipTools
Imports PELTALIN.DataCapture.WinControls.Protocol
Imports PELTALIN.DataCapture.WinControls.BaseControls
Imports PELTALIN.DataCapture.WinControls.SamplingUnit

Namespace WinControls.SampleEvent
Public Class SampleEvents_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Comparer that sorts SampleEventRows
    ''' </summary>
    Public Class SampleEventComparer
        Implements IComparer(Of SampleEventRow)
        ''' <summary>
        ''' Compares SampleEventRows based on their sample event date
        ''' </summary>
        Public Function Compare(ByVal x As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow, ByVal y As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow) As Integer Implements System.Collections.Generic.IComparer(Of PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow).Compare

            ' Equal dates compare as 0. List.Sort is not stable, so visits on the same date keep
            ' no fixed order.
            If (x.SampleEvent_Date > y.SampleEvent_Date) Then
                Return 1
            ElseIf (x.SampleEvent_Date < y.SampleEvent_Date) Then
                Return -1
            Else
                Return 0
            End If
        End Function

    End Class

    ''' <summary>
    '''SampleEvent used when editing a Sample Event
    ''' </summary>
    Private _SampleEventRow As SampleEventRow = Nothing

    ''' <summary>
    '''The macro plot that the SampleEvent belongs to when creating a new sample event.
    '''Since the user can only choose a macroplot in the tree system, they cannot change
    '''a sample event's macro plot
    ''' </summary>
    Private _MacroPlotRow As MacroPlotRow = Nothing

    ''' <summary>
    ''' The projectUnit that the SampleEvent belongs to
    ''' </summary>
    Private _ProjectUnitRow As ProjectUnitRow = Nothing

    ''' <summary>
    ''' The monitoring status that is currently assigned
    ''' </summary>
    Private _MonitoringStatusRow As MonitoringStatusRow = Nothing

    ''' <summary>
    ''' Public constructor to use when creating a sample event
    ''' </summary>
    Public Sub New(ByVal MacroPlotRow As MacroPlotRow, Optional ByVal prjUnitRow As ProjectUnitRow = Nothing)

        ' The base control receives the shared dataset before the designer builds the child
        ' controls.
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)
        Me.InitializeComponent()

        Try
            Me._ElementTypeName = "Sample Event"

            ' Without a project unit there are no statuses to offer. Both status controls are
            ' disabled, which makes MonitoringStatusChanged and SetMonitoringStatus do nothing.
            If prjUnitRow IsNot Nothing Then
                Me._ProjectUnitRow = prjUnitRow
            Else
                Me.cboAssignedMonitoringStatus.Enabled = False
                Me.txtLegacyMonitoringStatus.Enabled = False
            End If

            If MacroPlotRow IsNot Nothing Then
                Me._MacroPlotRow = MacroPlotRow
                Me.txtMacroPlot.Text = Me._MacroPlotRow.MacroPlot_Name
            Else
                ' Thrown inside the Try, this is caught and logged below. The control is still
                ' constructed, but no sample event row is created.
                Throw New System.Exception("You can only create Sample Events if a Macro Plot or child node of a Macro Plot is selected.")
            End If

            Me.SetSampleEventBindingSources()
            ' AddNew raises SampleEventBindingSource_AddingNew, which creates and sets
            ' _SampleEventRow. The filter below reads that row, so this must run after
            ' SetSampleEventBindingSources and before the filter.
            SampleEventBindingSource_AddingNew(SampleEventBindingSource, New System.ComponentModel.AddingNewEventArgs) ' the handler adds the row; Mono's AddNew refuses a handed-back row

            ' Filtering on the row's GUID leaves the binding source holding only this sample
            ' event, so the bound controls show this row and no other.
            Me.SampleEventBindingSource.Filter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName, Me._SampleEventRow.SampleEvent_GUID)
            Me.FillProtocolList()
            ' GetPreviousSampleEvents returns Nothing when the plot has no other event with a
            ' different date. In that case there is nothing to copy from.
            If Me.GetPreviousSampleEvents() Is Nothing Then
                Me.mnbCopyPreviousSampleEvent.Enabled = False
            End If
            If Me._ProjectUnitRow IsNot Nothing Then
                Me.FillAndSetAssignedMonitoringStatus()
            End If

            Me.ShowErrors()

        Catch ex As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)

        End Try

    End Sub

    ''' <summary>
    ''' Public constructor to use when editing a sample event
    ''' </summary>
    Public Sub New(ByVal SampleEventRow As SampleEventRow, Optional ByVal prjUnitRow As ProjectUnitRow = Nothing)

        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)
        Me.InitializeComponent()

        Try
            Me._ElementTypeName = "Sample Event"

            Me.SetSampleEventBindingSources()

            If prjUnitRow IsNot Nothing Then
                Me._ProjectUnitRow = prjUnitRow
            Else
                Me.cboAssignedMonitoringStatus.Enabled = False
                Me.txtLegacyMonitoringStatus.Enabled = False
            End If

            Me._SampleEventRow = SampleEventRow
            If Me._SampleEventRow Is Nothing Then
                Throw New System.Exception("The Sample Event you are attempting to edit does not exist in the database you are connected to.")
            End If

            ' The macro plot comes from the row's plot GUID, because the plot of an existing visit
            ' cannot be changed here.
            Me._MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(Me._SampleEventRow.SampleEvent_Plot_GUID)
            Me.txtMacroPlot.Text = Me._MacroPlotRow.MacroPlot_Name

            Me.SampleEventBindingSource.Filter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName, Me._SampleEventRow.SampleEvent_GUID)
            Me.FillProtocolList()

            If Me._ProjectUnitRow IsNot Nothing Then
                ' These are the project unit's live statuses, sorted by order and then by name.
                ' The list is reused so FillAndSetAssignedMonitoringStatus does not have to query
                ' again.
                Dim lstTotalMs As List(Of Guid) = (From ms As MonitoringStatusRow In Me._ProjectUnitRow.GetMonitoringStatusRows() _
                                                     Where ms.RowState <> DataRowState.Deleted AndAlso ms.RowState <> DataRowState.Detached _
                                                     Order By ms.MonitoringStatus_Order, ms.MonitoringStatus_Name _
                                                     Select ms.MonitoringStatus_GUID).ToList()


                Dim msSeRows = From msSe In My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent _
                         Where msSe.RowState <> DataRowState.Deleted AndAlso msSe.RowState <> DataRowState.Detached AndAlso lstTotalMs.Contains(msSe.MM_MonitoringStatus_GUID) AndAlso msSe.MM_SampleEvent_GUID = Me._SampleEventRow.SampleEvent_GUID _
                            Select msSe.MM_MonitoringStatus_GUID
                ' FirstOrDefault on a Guid sequence yields Guid.Empty when no association exists.
                ' Empty therefore means no assigned status. If several associations exist, only
                ' the first is used.
                Dim msSeMsGuid As Guid = msSeRows.FirstOrDefault()
                If msSeMsGuid <> Guid.Empty Then
                    Me._MonitoringStatusRow = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.FindByMonitoringStatus_GUID(msSeMsGuid)
                End If

                Me.FillAndSetAssignedMonitoringStatus(lstTotalMs)
            End If

            Me.ShowErrors()

        Catch ex As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)

        End Try

    End Sub

    ''' <summary>
    ''' Occurs when a new sample event is being added to the sample event binding source
    ''' </summary>
    Private Sub SampleEventBindingSource_AddingNew(ByVal sender As System.Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles SampleEventBindingSource.AddingNew

        Try
            ' Create the SampleEventRow
            Me._SampleEventRow = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.NewSampleEventRow
            ' A fresh GUID becomes the key the binding filter and association rows use. The date
            ' starts at the current time.
            Me._SampleEventRow.SampleEvent_GUID = System.Guid.NewGuid
            ' The row is added to the table right away, so it is in the Added state.
            ' FillProtocolList and ShowErrors therefore work on it before the first save.
            Me._SampleEventRow.SampleEvent_Date = Now
            ' Assign the macro plot to the sample event
            Me._SampleEventRow.SampleEvent_Plot_GUID = Me._MacroPlotRow.MacroPlot_GUID

            ' Add the sample event to the CurrentPELTALINDataInstance
            My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.AddSampleEventRow(Me._SampleEventRow)

            ' Returning the row already added to the table makes the binding source use it instead
            ' of creating a row of its own.
            e.NewObject = Me._SampleEventRow

        Catch ex As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try

    End Sub

    ''' <summary>
    ''' Occurs when the sample event binding source completes binding. It attaches any error messages that were generated to the appropriate control.
    ''' </summary>
    Private Sub SampleEventBindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs) Handles SampleEventBindingSource.BindingComplete
        Try
            ' An empty ErrorText clears the icon on that control, so a successful binding removes
            ' an earlier error.
            Me.SampleEventsErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Event handler for the choose protocol button
    ''' </summary>
    Private Sub mnbChooseProtocols_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbChooseProtocols.Activate
        Try


            Dim ProtocolSelector As Protocol_Selector
            Dim currentSampleEventProtocols As List(Of Guid)
            Dim selectedProtocols As List(Of Guid)

            ' This list is the baseline of existing associations. After the dialog, the GUIDs
            ' still in it are the ones the user unchecked.
            currentSampleEventProtocols = GetRelatedGUIDs(My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol, My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn.ColumnName, Me._SampleEventRow.SampleEvent_GUID, My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.MM_Protocol_GUIDColumn.ColumnName)
            ' This second, separate list with the same contents is handed to the selector, so the
            ' baseline above stays unchanged.
            selectedProtocols = GetRelatedGUIDs(My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol, My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn.ColumnName, Me._SampleEventRow.SampleEvent_GUID, My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.MM_Protocol_GUIDColumn.ColumnName)

            ProtocolSelector = New Protocol_Selector(selectedProtocols, Me._SampleEventRow)

            Select Case ProtocolSelector.ShowDialog()
                Case DialogResult.OK
                    ' User clicked OK
                    selectedProtocols = ProtocolSelector.ProtocolGuids

                    ' Add new associations for checked boxes
                    For Each newProtocolGuid As Guid In selectedProtocols
                        ' Removing a kept GUID from the baseline leaves only the removals in it
                        ' for the delete loop below.
                        If currentSampleEventProtocols.Contains(newProtocolGuid) Then
                            ' If the association already exists, remove the guid from currentSampleEventProtocols so that it will not 
                            ' be deleted
                            currentSampleEventProtocols.Remove(newProtocolGuid)
                        Else
                            ' If the association doesn't exist, create a new MM_SampleEvent_ProtocolRow
                            Dim newSampleEvent_protocol As MM_SampleEvent_ProtocolRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.NewMM_SampleEvent_ProtocolRow
                            newSampleEvent_protocol.MM_SampleEvent_GUID = Me._SampleEventRow.SampleEvent_GUID
                            newSampleEvent_protocol.MM_Protocol_GUID = newProtocolGuid
                            My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(newSampleEvent_protocol)
                        End If
                    Next

                    ' Delete associations for unchecked boxes
                    For Each deletedProtocolGuid As Guid In currentSampleEventProtocols
                        ' From the guids that were left in currentSampleEventProtocols, delete the MM_SampleEvent_ProtocolRow
                        Dim deletedSampleEvent_ProtocolRow As MM_SampleEvent_ProtocolRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.FindByMM_SampleEvent_GUIDMM_Protocol_GUID(Me._SampleEventRow.SampleEvent_GUID, deletedProtocolGuid)
                        ' The association may already be gone from the table, in which case there
                        ' is nothing to delete.
                        If deletedSampleEvent_ProtocolRow IsNot Nothing Then deletedSampleEvent_ProtocolRow.Delete()
                    Next

                    ' Refill the protocol list
                    Me.FillProtocolList()

                Case DialogResult.Cancel
                    ' User clicked Cancel
            End Select

        Catch ex As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try
    End Sub

    ''' <summary>
    '''Sets the data bindings for the sample event and lookup binding sources
    ''' </summary>
    Private Sub SetSampleEventBindingSources()

        Try

            'set sample event data members
            Me.SampleEventBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName
            Me.SampleEventBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet

            With My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent
                ' The final True enables formatting, so the bindings convert between column
                ' values, including DBNull, and the control's property type.
                Me.dtpDate.DataBindings.Add(New Binding("Value", Me.SampleEventBindingSource, .SampleEvent_DateColumn.ColumnName, True))
                Me.txtLegacyMonitoringStatus.DataBindings.Add(New Binding("Text", Me.SampleEventBindingSource, .SampleEvent_DefaultMonitoringStatusColumn.ColumnName, True))
                Me.txtTreatmentUnit.DataBindings.Add(New Binding("Text", Me.SampleEventBindingSource, .SampleEvent_TreatmentUnitColumn.ColumnName, True))
                Me.txtTeam.DataBindings.Add(New Binding("Text", Me.SampleEventBindingSource, .SampleEvent_WhoColumn.ColumnName, True))
                Me.txtComment.DataBindings.Add(New Binding("Text", Me.SampleEventBindingSource, .SampleEvent_CommentColumn.ColumnName, True))
                Me.txtUV1.DataBindings.Add(New Binding("Text", Me.SampleEventBindingSource, .SampleEvent_UV1Column.ColumnName, True))
                Me.txtUV2.DataBindings.Add(New Binding("Text", Me.SampleEventBindingSource, .SampleEvent_UV2Column.ColumnName, True))
                Me.txtUV3.DataBindings.Add(New Binding("Text", Me.SampleEventBindingSource, .SampleEvent_UV3Column.ColumnName, True))
            End With

        Catch ex As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the protocols list with the protocols assigned to the sample event
    ''' through PELTALINDataSet.MM_SampleEvent_Protocol.
    ''' </summary>
    ''' <remarks>Also called when copying protocols from a previous visit.
    ''' </remarks>
    Private Sub FillProtocolList()
        Dim protocolGuids As List(Of Guid)
        Dim currentProtocolRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolRow
        Dim currentProtocolItem As ListViewItem

        Try

            ' The list is cleared before the state check, so a detached or deleted row shows an
            ' empty list.
            Me.lstProtocols.Items.Clear()

            'If the row is not in the table yet, it throws an error.  Therefore if the row is new or has been deleted, we are exiting
            If Me._SampleEventRow.RowState = DataRowState.Detached Or Me._SampleEventRow.RowState = DataRowState.Deleted Then
                Exit Sub
            End If


            protocolGuids = GetRelatedGUIDs(My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol, My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn.ColumnName, Me._SampleEventRow.SampleEvent_GUID, My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.MM_Protocol_GUIDColumn.ColumnName)

            For Each currentProtocolGuid As Guid In protocolGuids
                ' Every assigned protocol is expected to exist in the protocol data instance. If
                ' one is missing, the exception is logged and the remaining protocols are not
                ' listed.
                currentProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(currentProtocolGuid)
                currentProtocolItem = New ListViewItem(currentProtocolRow.Protocol_Name)
                If currentProtocolRow.IsProtocol_DescriptionNull = True Then
                    currentProtocolItem.SubItems.Add("")
                Else
                    currentProtocolItem.SubItems.Add(currentProtocolRow.Protocol_Description)
                End If

                Me.lstProtocols.Items.Add(currentProtocolItem)
            Next

            ' The ListView sorts by item text, which is the protocol name.
            Me.lstProtocols.Sorting = SortOrder.Ascending

            ' Copying from a previous visit is allowed only while no protocols are assigned. The
            ' button is not re-enabled in this control.
            If Me.lstProtocols.Items.Count > 0 Then
                Me.mnbCopyPreviousSampleEvent.Enabled = False
            End If

        Catch ex As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try

    End Sub

    ''' <summary>
    ''' Adds an error icon to each tab that contains controls with errors
    ''' </summary>
    Private Sub ShowErrors()
        Try
            'Place error icons on the tabs that have errors
            For Each column As DataColumn In Me._SampleEventRow.GetColumnsInError
                With My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent
                    ' GUID, plot, team and comment errors get no field icon here. Team and comment
                    ' errors show on their tab icons through ShowTabIcons.
                    Select Case column.ColumnName
                        Case .SampleEvent_GUIDColumn.ColumnName
                        Case .SampleEvent_Plot_GUIDColumn.ColumnName
                            'if this is on, ignore it.
                            'It happens on insert. The primary key is not on in the binding
                        Case .SampleEvent_DateColumn.ColumnName
                            Me.SampleEventsErrorProvider.SetError(Me.dtpDate, Me._SampleEventRow.GetColumnError(column))
                        Case .SampleEvent_WhoColumn.ColumnName
                        Case .SampleEvent_CommentColumn.ColumnName
                        Case .SampleEvent_TreatmentUnitColumn.ColumnName
                            Me.SampleEventsErrorProvider.SetError(Me.txtTreatmentUnit, Me._SampleEventRow.GetColumnError(column))
                        Case .SampleEvent_UV1Column.ColumnName
                            Me.SampleEventsErrorProvider.SetError(Me.txtUV1, Me._SampleEventRow.GetColumnError(column))
                        Case .SampleEvent_UV2Column.ColumnName
                            Me.SampleEventsErrorProvider.SetError(Me.txtUV2, Me._SampleEventRow.GetColumnError(column))
                        Case .SampleEvent_UV3Column.ColumnName
                            Me.SampleEventsErrorProvider.SetError(Me.txtUV3, Me._SampleEventRow.GetColumnError(column))
                    End Select
                End With
            Next

            Me.ShowTabIcons()

        Catch ex As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Shows the correct icons on the tabs to indicate if they contain errors, have 
    ''' data entered into them, or are empty
    ''' </summary>
    Private Sub ShowTabIcons()
        Try
            'Show the icons on the tabs
            With My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent
                'Show the Protocols tab Icon
                If Me.lstProtocols.Items.Count > 0 Then
                    ' Image indexes follow TabImageList: 0 is empty, 1 has content, 2 has an error
                    ' with no content, and 3 has content and an error.
                    Me.tabProtocols.ImageIndex = 1
                    Me.tabProtocols.ToolTipText = Nothing
                Else
                    Me.tabProtocols.ImageIndex = 0
                    Me.tabProtocols.ToolTipText = Nothing
                End If

                'Show the Team tab icon
                Me.tabTeam.ImageIndex = 0
                Me.tabTeam.ToolTipText = Nothing
                ' A null value with an error gets index 2. A non-null value with an error gets
                ' index 3. A non-empty value with no error gets index 1. An empty string with no
                ' error stays at 0.
                If Me._SampleEventRow.IsSampleEvent_WhoNull Then
                    If Me._SampleEventRow.GetColumnError(.SampleEvent_WhoColumn).Length > 0 Then
                        Me.tabTeam.ImageIndex = 2
                        Me.tabTeam.ToolTipText = Me._SampleEventRow.GetColumnError(.SampleEvent_WhoColumn)
                    End If
                Else
                    If Me._SampleEventRow.GetColumnError(.SampleEvent_WhoColumn).Length > 0 Then
                        Me.tabTeam.ImageIndex = 3
                        Me.tabTeam.ToolTipText = Me._SampleEventRow.GetColumnError(.SampleEvent_WhoColumn)
                    ElseIf Me._SampleEventRow.SampleEvent_Who.Length > 0 Then
                        Me.tabTeam.ImageIndex = 1
                        Me.tabTeam.ToolTipText = Nothing
                    End If
                End If

                'Show the Comments tab Icon
                Me.tabComments.ImageIndex = 0
                Me.tabComments.ToolTipText = Nothing
                If Me._SampleEventRow.IsSampleEvent_CommentNull Then
                    If Me._SampleEventRow.GetColumnError(.SampleEvent_CommentColumn).Length > 0 Then
                        Me.tabComments.ImageIndex = 2
                        Me.tabComments.ToolTipText = Me._SampleEventRow.GetColumnError(.SampleEvent_CommentColumn)
                    End If
                Else
                    If Me._SampleEventRow.GetColumnError(.SampleEvent_CommentColumn).Length > 0 Then
                        Me.tabComments.ImageIndex = 3
                        Me.tabComments.ToolTipText = Me._SampleEventRow.GetColumnError(.SampleEvent_CommentColumn)
                    ElseIf Me._SampleEventRow.SampleEvent_Comment.Length > 0 Then
                        Me.tabComments.ImageIndex = 1
                        Me.tabComments.ToolTipText = Nothing
                    End If
                End If
            End With

        Catch ex As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Refills cboAssignedMonitoringStatus and combo box selects the current monitoring status.
    ''' </summary>
    ''' <remarks>Overload to allow passing of a total list of MonitoringStatus for the parent
    ''' ProjectUnit. If no list is given, will retrieve from the database. If given a list, will
    ''' prevent redoing a select</remarks>
    Private Sub FillAndSetAssignedMonitoringStatus(Optional ByVal lstTotalMs As List(Of Guid) = Nothing)
        Try

            Me.cboAssignedMonitoringStatus.Items.Clear()

            If lstTotalMs Is Nothing Then
                lstTotalMs = (From ms As MonitoringStatusRow In Me._ProjectUnitRow.GetMonitoringStatusRows() _
                                                     Where ms.RowState <> DataRowState.Deleted AndAlso ms.RowState <> DataRowState.Detached _
                                                     Order By ms.MonitoringStatus_Order, ms.MonitoringStatus_Name _
                                                     Select ms.MonitoringStatus_GUID).ToList()
            End If

            ' When the project unit has no statuses, the combo is disabled and no "(None)" entry
            ' is added. Saving then leaves the assignments untouched.
            If lstTotalMs.Count = 0 Then
                ' Valid sample event must have a monitoring status
                Me.cboAssignedMonitoringStatus.Enabled = False
                Exit Sub
            End If

            Me.cboAssignedMonitoringStatus.Enabled = True
            With My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus
                Me.cboAssignedMonitoringStatus.DisplayMember = .MonitoringStatus_NameColumn.ColumnName
                Me.cboAssignedMonitoringStatus.ValueMember = .MonitoringStatus_GUIDColumn.ColumnName
            End With

            ' Get total list of monitoring status through all sample event for these Macro plots
            Dim alreadyUsedMsGuids As New List(Of Guid)
            ' Gather every status used by any live sample event of this macro plot, including this
            ' one, limited to this project unit. A status used by another visit is left out of the
            ' list, so each status is offered to only one visit per plot. For example, with
            ' statuses A, B and C, where A is used by another visit and B by this one, the list
            ' becomes B (selected), C, (None).
            For Each se As SampleEventRow In _SampleEventRow.MacroPlotRow.GetSampleEventRows()
                ' Deleted or detached rows are skipped at each level, so pending deletions do not
                ' block a status.
                If se.RowState = DataRowState.Deleted OrElse se.RowState = DataRowState.Detached Then Continue For
                For Each msse As MM_MonitoringStatus_SampleEventRow In se.GetMM_MonitoringStatus_SampleEventRows()
                    If msse.RowState = DataRowState.Deleted OrElse msse.RowState = DataRowState.Detached Then Continue For
                    Dim m As MonitoringStatusRow = msse.MonitoringStatusRow
                    If m.RowState = DataRowState.Deleted OrElse m.RowState = DataRowState.Detached Then Continue For
                    If m.MonitoringStatus_ProjectUnit_GUID = _ProjectUnitRow.ProjectUnit_GUID Then
                        If Not alreadyUsedMsGuids.Contains(m.MonitoringStatus_GUID) Then
                            alreadyUsedMsGuids.Add(m.MonitoringStatus_GUID)
                        End If
                    End If
                Next
            Next

            ' Fill list - show all MS not used by other sample events
            For Each msGuid As Guid In lstTotalMs
                Dim m As MonitoringStatusRow = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.FindByMonitoringStatus_GUID(msGuid)
                If alreadyUsedMsGuids.Contains(msGuid) Then
                    ' This visit's own status is in alreadyUsedMsGuids too, so it is kept only
                    ' through this check against _MonitoringStatusRow. Otherwise the current
                    ' assignment would vanish from the list.
                    If _MonitoringStatusRow IsNot Nothing AndAlso _MonitoringStatusRow.MonitoringStatus_GUID = msGuid Then
                        ' Already assigned to this sample event. Must keep in order for Sample Event to have current Monitoring Status
                        Me.cboAssignedMonitoringStatus.Items.Add(m)
                        Me.cboAssignedMonitoringStatus.SelectedItem = m
                    End If
                Else
                    Me.cboAssignedMonitoringStatus.Items.Add(m)
                End If
            Next

            'Set the "None" Monitoring Status option
            Dim MonitoringStatusRowNone As MonitoringStatusRow
            ' This "(None)" row is never added to the MonitoringStatus table, so it stays Detached
            ' with an empty GUID. That is why MonitoringStatusChanged and SetMonitoringStatus
            ' accept a Detached row only when its GUID is Guid.Empty.
            MonitoringStatusRowNone = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.NewMonitoringStatusRow
            MonitoringStatusRowNone.MonitoringStatus_GUID = Guid.Empty
            MonitoringStatusRowNone.MonitoringStatus_ProjectUnit_GUID = Me._ProjectUnitRow.ProjectUnit_GUID
            MonitoringStatusRowNone.MonitoringStatus_Name = "(None)"
            ' "(None)" is always the last item. UpdateUnboundControls and SetMonitoringStatus rely
            ' on that when they select Items(Count - 1) as the no-status choice.
            Me.cboAssignedMonitoringStatus.Items.Add(MonitoringStatusRowNone)

            ' When nothing is assigned, "(None)" starts selected, so MonitoringStatusChanged
            ' reports no change until the user picks a status.
            If Me._MonitoringStatusRow Is Nothing Then Me.cboAssignedMonitoringStatus.SelectedItem = MonitoringStatusRowNone

        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the current edit row
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Return _SampleEventRow
        End Get
    End Property

    ''' <summary>
    ''' Removes a Sample Event from the Database
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            'Stop the delete if current user is a reader or lower.
            If (My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader) Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Check for data at a Method level
            For Each methodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow In My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method
                Dim dttbl As DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, methodRow, Me._SampleEventRow, My.Application.CurrentPELTALINDataInstance)

                If dttbl.SampleAttributeDataTable.Rows.Count > 0 Then
                    MsgBox("This Sample Event has Data in " & methodRow.Method_Name & " and can't be deleted", MsgBoxStyle.Exclamation, "Can not delete")
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Return False
                End If
            Next

            Dim msg As String

            ' A message naming the date is used when the date is present. Otherwise a generic
            ' prompt is shown.
            If Not IsDBNull(Me._SampleEventRow.SampleEvent_Date) Then
                msg = "Are you sure you would like to delete the Sample Event for '" & Format(Me._SampleEventRow.SampleEvent_Date, "MMMM dd, yyyy") & "'?"
            Else
                msg = "Are you sure you would like to delete this Sample Event?"
            End If

            'verify that the user really wants to delete the sample event
            Select Case MessageBox.Show(msg, "Delete Sample Event?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                Case DialogResult.Yes

                    ' Mark deleted if no data exists
                    PELTALIN.DataCapture.Utils.MarkDeleted_Helpers.SampleEventMarkDeleted(Me._SampleEventRow)

                    ' If the update fails, execution falls through to reset the cursor and the
                    ' function returns the default False.
                    If My.Application.CurrentPELTALINDataInstance.UpdateSampleEvent(False, My.Application.gbl_AuditingEnabled, Nothing) Then
                        Me.SetNewSavePoint()
                        Return True
                    End If
                Case DialogResult.No
                    Return False
            End Select

            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Function

    ''' <summary>
    ''' Applies any changes from the controls into their respective binding sources
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            ' Ends the edit on the Master binding source, which populates
            ' the data table
            Me.SampleEventBindingSource.EndEdit()
            Me.ProtocolBindingSource.EndEdit()

        Catch ex As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Sub

    Public Overrides Function HasChanges() As Boolean
        Try
            ' The status combo is not data-bound, so a changed selection is checked separately
            ' from the bound fields.
            Return (MyBase.HasChanges() OrElse Me.MonitoringStatusChanged())
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' All add/edits on the UI level happen through calling this function. This function calls the
    ''' UpdateSampleEvent function of the data instance for new records as well as for existing ones
    ''' that are being updated
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try

            'Stop the save if current user is a reader or lower.
            If (My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader) Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' Try to end the current edits
            Me.EndEdit()

            ' Make sure all the error icons are showing
            Me.ShowErrors()

            ' Check for errors on the table
            If Me._SampleEventRow.HasErrors Then
                MessageBox.Show("The form has errors." & Environment.NewLine & _
                                 "Save cannot be committed until all the errors on the form have been resolved.", _
                                 "Sample Event has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' When nothing changed, the save reports success without touching the database.
            If Me.HasChanges() Then

                ' The association rows are changed in the dataset before UpdateSampleEvent runs,
                ' so they are written in the same update as the sample event.
                If Me.MonitoringStatusChanged() Then Me.SetMonitoringStatus()

                If My.Application.CurrentPELTALINDataInstance.UpdateSampleEvent(False, My.Application.gbl_AuditingEnabled, Nothing) Then

                    Me.SetNewSavePoint()

                    'set the sample event in the parent of this control (DetailControl)....used to toggle the save button when tree structure changes.
                    DirectCast(Me.Parent.Parent, ProjectManagementDetail).CurrentEditRow = _SampleEventRow

                    'get the parent project manager master control.
                    Dim ctrl As System.Windows.Forms.Control = Me

                    ' Climb to the top-level control first, then search downward from there for
                    ' the master control whose tree needs refreshing.
                    Do Until ctrl.Parent Is Nothing
                        ctrl = ctrl.Parent
                    Loop

                    'get a reference to the main form tree.
                    Dim projMstr As ProjectManagementMaster = findProjectManagementMasterControl(ctrl)

                    'refresh the main form tree.
                    If projMstr IsNot Nothing Then
                        projMstr.RefreshTreeNoSelect()
                    End If

                    Return True
                Else

                    MessageBox.Show("The form has errors." & Environment.NewLine & _
                                 "Save cannot be committed until all the errors on the form have been resolved.", _
                                 "Sample Event has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Else
                Return True
            End If

        Catch ex As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Function

    Private Function MonitoringStatusChanged() As Boolean
        Try
            Dim result As Boolean = False
            If Me.cboAssignedMonitoringStatus.Enabled AndAlso Me.cboAssignedMonitoringStatus.SelectedItem IsNot Nothing Then
                Dim selectedMs As MonitoringStatusRow = DirectCast(cboAssignedMonitoringStatus.SelectedItem, MonitoringStatusRow)

                ' Deleted rows are refused. Detached rows are accepted only for the "(None)"
                ' entry, which has an empty GUID.
                If selectedMs.RowState <> DataRowState.Deleted AndAlso (selectedMs.MonitoringStatus_GUID = Guid.Empty OrElse selectedMs.RowState <> DataRowState.Detached) Then
                    Dim oldMonitoringStatus_GUID As Guid = Guid.Empty
                    ' A previous status that has since been deleted or detached counts as no
                    ' status. Choosing "(None)" in that case is not reported as a change.
                    If _MonitoringStatusRow IsNot Nothing AndAlso _MonitoringStatusRow.RowState <> DataRowState.Deleted AndAlso _MonitoringStatusRow.RowState <> DataRowState.Detached Then
                        oldMonitoringStatus_GUID = _MonitoringStatusRow.MonitoringStatus_GUID
                    End If
                    If selectedMs.MonitoringStatus_GUID <> oldMonitoringStatus_GUID Then
                        result = True
                    End If
                End If
            End If
            Return result
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    Protected Overrides Sub UpdateUnboundControls()
        Try
            Me.FillProtocolList()
            If Me.cboAssignedMonitoringStatus.Enabled Then
                ' This reselects the assigned status after a refresh, because that status is
                ' filtered as used and only re-added for this visit.
                If Me._MonitoringStatusRow IsNot Nothing Then
                    ' If there is a monitoring status assigned, select it. Must do here because we don't want
                    ' to lose the assigned Monitoring status because it is already used in another sample event                            
                    Me.cboAssignedMonitoringStatus.SelectedItem = Me._MonitoringStatusRow
                ElseIf Me.cboAssignedMonitoringStatus.Items.Count > 0 Then
                    ' Select the ms that is none
                    Me.cboAssignedMonitoringStatus.SelectedItem = Me.cboAssignedMonitoringStatus.Items(Me.cboAssignedMonitoringStatus.Items.Count - 1)
                End If
            End If

        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' allows user to copy the sampling unit tree and protocol from a previous sample event.
    ''' </summary>
    Private Sub mnbCopyPreviousSampleEvent_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCopyPreviousSampleEvent.Activate
        Dim prev As SampleEventRow() = Me.GetPreviousSampleEvents

        'no previous sample events found.
        If prev Is Nothing Then
            MsgBox("No previous sample events to copy data from")
            Return
        End If

        'if the copy already occured then exit.
        If Me.lstProtocols.Items.Count > 0 Then
            MsgBox("There are already protocols assigned to this sample event.")
            Return
        End If

        ' The dialog needs this visit's project unit GUID.
        If Me._ProjectUnitRow Is Nothing Then
            MsgBox("No project unit is selected for this sample event.")
            Return
        End If
        Dim dlg As New PreviousSampleEvents(prev, Me._ProjectUnitRow.ProjectUnit_GUID)

        dlg.ShowDialog()

        Dim prevSampleEvent As SampleEventRow = dlg.SelectedSampleEventRow

        If prevSampleEvent Is Nothing Then
            Return
        ElseIf MsgBox("Are you sure you want to copy data from the sample event dated " & prevSampleEvent.SampleEvent_Date.ToShortDateString & "? This will save changes to the current sample event and import the data immediately.", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
            Return
        End If

        'save any changes to the current sample event
        If Me.Save_Changes = True Then
            'save all the previous data and return back the new data.
            Try
                My.Application.CurrentPELTALINDataInstance.CopyPreviousSampleEventData(prevSampleEvent, Me._SampleEventRow, My.Application.gbl_AuditingEnabled, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
                Return
            End Try

            'merge the data since we created a new data element.
            ' Refresh the data instance
            Dim dataInstance As IDataInstance = DataInstanceFactory.GetFactory(My.Application.InstanceType).CreateNew(My.Application.gbl_SqlDatabaseInfoObject, My.Application.gbl_RegistrationUnitRow, True)
            ' The copy writes rows that the in-memory dataset does not hold yet. A freshly loaded
            ' instance is merged in so the list and tree below can see them.
            My.Application.MergeDataInstance(dataInstance.DataSet)

            'refill the list of protocols.
            Me.FillProtocolList()
            ' The merge brings in new protocol associations for this visit, so the visit is saved
            ' again afterwards.
            Me.Save_Changes()

            'refresh the tree.
            Dim tmpCtrl As System.Windows.Forms.Control = Me

            Do Until tmpCtrl.Parent Is Nothing
                tmpCtrl = tmpCtrl.Parent
            Loop

            'find the project management master control.
            Dim projMstr As ProjectManagementMaster = findProjectManagementMasterControl(tmpCtrl)
            projMstr.RefreshTreeNoSelect()


        End If
    End Sub

    ''' <summary>
    '''returns the other sample events of the macro plot, sorted by date.
    ''' </summary>
    Private Function GetPreviousSampleEvents() As SampleEventRow()
        Dim lstSe As New List(Of SampleEventRow)

        If Me._MacroPlotRow Is Nothing Then Return Nothing

        ' The GUID column is converted to a string for the filter. The result includes the current
        ' sample event itself.
        Dim q() As System.Data.DataRow = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.Select("CONVERT(SampleEvent_Plot_GUID,'System.String')='" & Me._MacroPlotRow.MacroPlot_GUID.ToString & "'")

        'no sample events to copy from.
        If q.Length = 0 Then Return Nothing

        For Each r As SampleEventRow In q
            ' Rows are excluded by date, not by identity. The current event drops out because its
            ' date matches, and so does any other event of this plot with exactly the same date
            ' and time.
            If r.SampleEvent_Date <> Me._SampleEventRow.SampleEvent_Date Then
                lstSe.Add(r)
            End If
        Next

        If lstSe.Count > 0 Then

            ' Sorted ascending by date, so the oldest visit comes first.
            lstSe.Sort(New SampleEventComparer)
            Dim i As Integer = 0

            ' The array's upper bound is Count - 1, giving exactly Count slots.
            Dim lstEventRows(lstSe.Count - 1) As SampleEventRow

            For Each r As SampleEventRow In lstSe
                lstEventRows(i) = r
                i += 1
            Next

            'return what has been found
            Return lstEventRows
        End If

        Return Nothing
    End Function

    ''' <summary>Returns the ProjectManagementMaster found in the given control or its child controls</summary>  
    Public Function findProjectManagementMasterControl(ByRef ctrl As Control) As ProjectManagementMaster
        ' This is a depth-first search. It returns the first match found, or Nothing when no child
        ' is a ProjectManagementMaster.
        If TypeOf ctrl Is ProjectManagementMaster Then
            Return DirectCast(ctrl, ProjectManagementMaster)
        Else
            For Each c As Control In ctrl.Controls
                Dim msm As ProjectManagementMaster

                msm = Me.findProjectManagementMasterControl(c)

                If msm IsNot Nothing Then
                    Return msm
                End If
            Next

            'didn't find any controls.
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Sets monitoring status 
    ''' </summary>
    Private Sub SetMonitoringStatus()
        Try
            If Me.cboAssignedMonitoringStatus.Enabled Then
                If Me.cboAssignedMonitoringStatus.SelectedItem IsNot Nothing Then
                    Dim m As MonitoringStatusRow = DirectCast(Me.cboAssignedMonitoringStatus.SelectedItem, MonitoringStatusRow)
                    If (m.RowState <> DataRowState.Deleted) AndAlso (m.MonitoringStatus_GUID = Guid.Empty OrElse m.RowState <> DataRowState.Detached) Then
                        Dim newMonitoringStatusGuid As Guid = m.MonitoringStatus_GUID

                        ' Only change the assignment if a new value was chosen
                        If ((_MonitoringStatusRow Is Nothing OrElse _MonitoringStatusRow.RowState = DataRowState.Deleted OrElse _MonitoringStatusRow.RowState = DataRowState.Detached) AndAlso newMonitoringStatusGuid <> Guid.Empty) OrElse _MonitoringStatusRow.MonitoringStatus_GUID <> newMonitoringStatusGuid Then

                            ' Set row to changed if it is set to a new value, all other values are marked for deletion
                            Dim currentMM_msSeRows = From msSe In My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent _
                                                     Where msSe.RowState <> DataRowState.Deleted AndAlso msSe.RowState <> DataRowState.Detached _
                                                     AndAlso (From tmsm As MonitoringStatusRow In My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus _
                                                                Where tmsm.RowState <> DataRowState.Deleted AndAlso tmsm.RowState <> DataRowState.Detached AndAlso tmsm.MonitoringStatus_ProjectUnit_GUID = _ProjectUnitRow.ProjectUnit_GUID _
                                                                Select tmsm.MonitoringStatus_GUID).Contains(msSe.MM_MonitoringStatus_GUID) _
                                                     AndAlso msSe.MM_SampleEvent_GUID = _SampleEventRow.SampleEvent_GUID _
                                                  Select msSe.MM_MonitoringStatus_GUID
                            ' Materialise the GUIDs before deleting anything. The query is
                            ' deferred and filters on RowState, so each Delete below would change
                            ' what it returns while it is being walked.
                            Dim currentMM_msSeMsGuids As List(Of Guid) = (From tmp In currentMM_msSeRows).ToList

                            For Each msSe As Guid In currentMM_msSeMsGuids
                                ' This looks up the composite key of status GUID and sample event
                                ' GUID. Each GUID came from a live row of this table in the query
                                ' above.
                                Dim msseRow As MM_MonitoringStatus_SampleEventRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.FindByMM_MonitoringStatus_GUIDMM_SampleEvent_GUID(msSe, Me._SampleEventRow.SampleEvent_GUID)
                                msseRow.Delete()
                            Next

                            ' An empty GUID means "(None)". The old associations are removed and
                            ' no new one is added.
                            If newMonitoringStatusGuid <> Guid.Empty Then
                                Dim newCopy As MM_MonitoringStatus_SampleEventRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.NewMM_MonitoringStatus_SampleEventRow()
                                newCopy.MM_SampleEvent_GUID = Me._SampleEventRow.SampleEvent_GUID
                                newCopy.MM_MonitoringStatus_GUID = newMonitoringStatusGuid

                                My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(newCopy)
                                Me._MonitoringStatusRow = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.FindByMonitoringStatus_GUID(newMonitoringStatusGuid)
                            Else
                                Me._MonitoringStatusRow = Nothing
                            End If
                        End If
                    Else
                        ' If already assigned MS cannot be used, assign original MS
                        If Me._MonitoringStatusRow IsNot Nothing Then
                            ' If there is a monitoring status already assigned, select it. Must do here because we don't want
                            ' to lose the assigned Monitoring status if attempting to assign an MS that cannot be used in this sample event
                            Me.cboAssignedMonitoringStatus.SelectedItem = Me._MonitoringStatusRow
                        ElseIf Me.cboAssignedMonitoringStatus.Items.Count > 0 Then
                            ' Select the ms that is none
                            Me.cboAssignedMonitoringStatus.SelectedItem = Me.cboAssignedMonitoringStatus.Items(Me.cboAssignedMonitoringStatus.Items.Count - 1)
                        End If
                    End If
                Else
                    ' If no MS selected because legacy ms is selected
                    ' If already assigned, select it
                    If Me._MonitoringStatusRow IsNot Nothing Then
                        ' If there is a monitoring status already assigned, select it. Must do here because we don't want
                        ' to lose the assigned Monitoring status if using legacy monitoring status
                        Me.cboAssignedMonitoringStatus.SelectedItem = Me._MonitoringStatusRow
                    ElseIf Me.cboAssignedMonitoringStatus.Items.Count > 0 Then
                        ' Select the ms that is none
                        Me.cboAssignedMonitoringStatus.SelectedItem = Me.cboAssignedMonitoringStatus.Items(Me.cboAssignedMonitoringStatus.Items.Count - 1)
                    End If
                End If
            End If
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
End Class
End Namespace
