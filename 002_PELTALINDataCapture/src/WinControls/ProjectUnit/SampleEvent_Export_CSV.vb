Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.WinControls.MasterDetailPanes
Imports PELTALIN.ErrorModule

''' <summary>
''' Utilities menu "Export Sample Events to CSV": one line per sample event of the chosen project
''' units (project unit, macro plot, date, monitoring status, protocols, who, treatment unit,
''' comment). The project unit being edited in the detail pane is checked at the start.
''' </summary>
Public Class SampleEvent_Export_CSV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each item shows the project unit name and carries its GUID as Value; CheckOnClick ticks an
    ''' item with a single click.
    ''' </summary>
    Private clbProjectUnits As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Private WithEvents btnExport As New Button With {.Text = "Export...", .AutoSize = True}

    Public Sub New(ByVal detailPane As AbstractBaseDetailPane)
        Dim btnClose As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel, .AutoSize = True}
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
        pnlButtons.Controls.AddRange(New Control() {btnClose, btnExport})
        Me.Controls.Add(clbProjectUnits)
        Me.Controls.Add(New Label With {.Text = "Export the sample events of these project units:", .Dock = DockStyle.Top})
        Me.Controls.Add(pnlButtons)
        Me.Text = "Export Sample Events to CSV"
        Me.CancelButton = btnClose
        Me.ClientSize = New Size(360, 340)
        Me.StartPosition = FormStartPosition.CenterParent
        Try
            Dim current As DataRow = Nothing
            ' Only a ProjectManagementDetail pane supplies a row; with any other pane, current
            ' stays Nothing and nothing starts ticked.
            If TypeOf detailPane Is WinControls.BaseControls.ProjectManagementDetail Then current = CType(detailPane, WinControls.BaseControls.ProjectManagementDetail).CurrentEditRow
            For Each row As PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Select("", "ProjectUnit_Name")
                ' "row Is current" compares references, so only the very row being edited starts
                ' ticked.
                clbProjectUnits.Items.Add(New WinControls.Species.SpeciesReplacement.ListItem(row.ProjectUnit_Name, row.ProjectUnit_GUID), row Is current)
            Next
        Catch ex As Exception
            ' A failure is logged and the form still opens, possibly with a partial list.
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the sample events of the given project units' macro plots, with their monitoring
    ''' status in that unit (empty where there is none), to a CSV file; returns the number of lines
    ''' written below the header.
    ''' </summary>
    Friend Shared Function WriteSampleEvents(ByVal dataSet As PELTALINDataSet, ByVal projectUnitGuids As List(Of Guid), ByVal fileName As String) As Integer
        Dim count As Integer = 0
        Dim csv As New PELTALIN.Utilities.GenericParsing.ExportUtilities
        ' The writer creates or overwrites the file, and Using closes it even when a row throws
        ' partway through.
        Using writer As New IO.StreamWriter(fileName)
            ' The header names eight columns, matching the eight values written per line.
            writer.WriteLine("ProjectUnit,MacroPlot,SampleEventDate,MonitoringStatus,Protocols,Who,TreatmentUnit,Comment")
            ' Rows are walked link by link, so a plot linked to two chosen units has its events
            ' written twice, once under each unit's name.
            For Each plotLink As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In dataSet.MM_ProjectUnit_MacroPlot.Select("", "")
                If Not projectUnitGuids.Contains(plotLink.MM_ProjectUnit_GUID) Then Continue For
                Dim plot As PELTALINDataSet.MacroPlotRow = plotLink.MacroPlotRow
                For Each sampleEvent As PELTALINDataSet.SampleEventRow In plot.GetSampleEventRows
                    ' A link whose MonitoringStatusRow is Nothing is skipped, and the first status
                    ' belonging to this link's unit is taken; with none, the field stays empty.
                    Dim status As PELTALINDataSet.MonitoringStatusRow = sampleEvent.GetMM_MonitoringStatus_SampleEventRows.Select(Function(link) link.MonitoringStatusRow).FirstOrDefault(Function(s) s IsNot Nothing AndAlso s.MonitoringStatus_ProjectUnit_GUID = plotLink.MM_ProjectUnit_GUID)
                    Dim protocols As New List(Of String)
                    For Each protocolLink As PELTALINDataSet.MM_SampleEvent_ProtocolRow In sampleEvent.GetMM_SampleEvent_ProtocolRows
                        ' Protocols are looked up in the application's protocol data set rather
                        ' than in the dataSet argument, and any GUID not found there is left out.
                        Dim protocol As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(protocolLink.MM_Protocol_GUID)
                        If protocol IsNot Nothing Then protocols.Add(protocol.Protocol_Name)
                    Next
                    ' Every field goes through ValueToCsv, and several protocols share one field
                    ' separated by "; ", so they do not add columns.
                    writer.WriteLine(String.Join(",", New String() {
                        csv.ValueToCsv(dataSet.ProjectUnit.FindByProjectUnit_GUID(plotLink.MM_ProjectUnit_GUID).ProjectUnit_Name),
                        csv.ValueToCsv(plot.MacroPlot_Name),
                        csv.ValueToCsv(Format(sampleEvent.SampleEvent_Date, "yyyy/MM/dd")),
                        csv.ValueToCsv(If(status Is Nothing, Nothing, status.MonitoringStatus_Name)),
                        csv.ValueToCsv(String.Join("; ", protocols.ToArray)),
                        csv.ValueToCsv(sampleEvent("SampleEvent_Who")),
                        csv.ValueToCsv(sampleEvent("SampleEvent_TreatmentUnit")),
                        csv.ValueToCsv(sampleEvent("SampleEvent_Comment"))}))
                    ' The count rises once per written line and so matches the data lines below
                    ' the header.
                    count += 1
                Next
            Next
        End Using
        Return count
    End Function

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
        Try
            Dim projectUnitGuids As New List(Of Guid)
            For Each item As WinControls.Species.SpeciesReplacement.ListItem In clbProjectUnits.CheckedItems
                ' Value is the project unit GUID stored on the ListItem in the constructor.
                projectUnitGuids.Add(item.Value)
            Next
            If projectUnitGuids.Count = 0 Then
                MsgBox("Choose at least one project unit.", MsgBoxStyle.Exclamation, Me.Text)
                Return
            End If
            Using dlgSave As New SaveFileDialog With {.Filter = "CSV File (*.csv)|*.csv|All Files(*.*)|*.*", .DefaultExt = ".csv", .FileName = "SampleEvents.csv"}
                ' Cancelling the save dialog returns before Close, leaving the form open.
                If dlgSave.ShowDialog() <> DialogResult.OK Then Return
                Dim count As Integer = WriteSampleEvents(My.Application.CurrentPELTALINDataInstance.DataSet, projectUnitGuids, dlgSave.FileName)
                MsgBox(count & " sample event(s) exported.", MsgBoxStyle.Information, Me.Text)
            End Using
            ' The form is closed only after a completed export; when an exception skips this line,
            ' the form stays open.
            Me.Close()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
End Class
