Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities

''' <summary>
''' Utilities menu "Export Project Units": writes the chosen project units (with their macro plots,
''' sample events and method data) and the chosen macro plots to a PELTALIN XML data export, the file
''' that ProjectUnit_Import and MacroPlot_Import read. The data instance's GetExport builds it.
''' </summary>
Public Class ProjectUnit_Export
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each checked item pairs a project unit name with its GUID; btnExport_Click reads that GUID
    ''' back as item.Value.
    ''' </summary>
    Private clbProjectUnits As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Private clbMacroPlots As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Private WithEvents btnExport As New Button With {.Text = "Export...", .AutoSize = True}

    Public Sub New()
        ' Each panel adds its Fill list before its Top label. WinForms docks later-added controls
        ' first, so the label takes the top strip and the list fills the rest below it.
        Dim split As New SplitContainer With {.Dock = DockStyle.Fill}
        split.Panel1.Controls.Add(clbProjectUnits)
        split.Panel1.Controls.Add(New Label With {.Text = "Project units (with their macro plots):", .Dock = DockStyle.Top})
        split.Panel2.Controls.Add(clbMacroPlots)
        split.Panel2.Controls.Add(New Label With {.Text = "Further macro plots:", .Dock = DockStyle.Top})
        Dim btnClose As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel, .AutoSize = True}
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
        ' With right-to-left flow, the first control added (Close) sits at the right edge and
        ' Export sits to its left.
        pnlButtons.Controls.AddRange(New Control() {btnClose, btnExport})
        Me.Controls.Add(split)
        ' Added after the Fill split, so the button strip is docked first and the split takes only
        ' the remaining height.
        Me.Controls.Add(pnlButtons)
        Me.Text = "Export Project Units"
        ' Escape triggers btnClose, whose Cancel result closes the form when it is shown as a
        ' dialog.
        Me.CancelButton = btnClose
        Me.ClientSize = New Size(560, 400)
        Me.StartPosition = FormStartPosition.CenterParent
        Try
            Dim dataSet As PELTALINDataSet = My.Application.CurrentPELTALINDataInstance.DataSet
            ' DataTable.Select returns only current rows, so deleted project units are not listed;
            ' the sort argument orders them by name.
            For Each row As PELTALINDataSet.ProjectUnitRow In dataSet.ProjectUnit.Select("", "ProjectUnit_Name")
                clbProjectUnits.Items.Add(New WinControls.Species.SpeciesReplacement.ListItem(row.ProjectUnit_Name, row.ProjectUnit_GUID))
            Next
            For Each row As PELTALINDataSet.MacroPlotRow In dataSet.MacroPlot.Select("", "MacroPlot_Name")
                clbMacroPlots.Items.Add(New WinControls.Species.SpeciesReplacement.ListItem(row.MacroPlot_Name, row.MacroPlot_GUID))
            Next
        Catch ex As Exception
            ' If loading fails, the error is logged and the form still opens, possibly with partly
            ' filled lists.
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the export file: the chosen project units, and the chosen macro plots together with
    ''' every plot of a chosen project unit (GetExport exports only the plots it is given). Returns
    ''' False, writing nothing, when that leaves no macro plot.
    ''' </summary>
    Friend Shared Function WriteExport(ByVal fileName As String, ByVal projectUnitGuids As List(Of Guid), ByVal macroPlotGuids As List(Of Guid)) As Boolean
        Dim dataInstance As IDataInstance = My.Application.CurrentPELTALINDataInstance
        ' Copies the caller's list so it is not changed, then appends plots linked to the chosen
        ' units.
        Dim plots As New List(Of Guid)(macroPlotGuids)
        For Each projectUnitGuid As Guid In projectUnitGuids
            ' Each project unit GUID must exist in the ProjectUnit table, because the found row is
            ' used without a check.
            For Each link As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In dataInstance.DataSet.ProjectUnit.FindByProjectUnit_GUID(projectUnitGuid).GetMM_ProjectUnit_MacroPlotRows
                ' Deleted link rows are skipped, and Contains keeps plots unique. Example: chosen
                ' plots P2 and P3 plus a unit linked to P1 and P2 give P2, P3, P1.
                If link.RowState <> DataRowState.Deleted AndAlso Not plots.Contains(link.MM_MacroPlot_GUID) Then plots.Add(link.MM_MacroPlot_GUID)
            Next
        Next
        ' Happens, for example, when only units without linked plots are chosen and no plot is
        ' ticked.
        If plots.Count = 0 Then Return False
        ' GetExport receives both GUID sets as comma-separated strings. The project units are
        ' passed as chosen; the plots are the merged list.
        Dim export As DataAccessModule.PELTALINExportImport = dataInstance.GetExport(dataInstance.ConnectionString, Nothing,
            String.Join(",", projectUnitGuids.ConvertAll(Function(g) g.ToString).ToArray), String.Join(",", plots.ConvertAll(Function(g) g.ToString).ToArray), Nothing)
        XMLTools.WriteDatasetXMLFile(export, fileName)
        Return True
    End Function

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
        Try
            Dim projectUnitGuids As New List(Of Guid)
            For Each item As WinControls.Species.SpeciesReplacement.ListItem In clbProjectUnits.CheckedItems
                projectUnitGuids.Add(item.Value)
            Next
            Dim macroPlotGuids As New List(Of Guid)
            For Each item As WinControls.Species.SpeciesReplacement.ListItem In clbMacroPlots.CheckedItems
                macroPlotGuids.Add(item.Value)
            Next
            ' Nothing is exported, and no dialog opens, until at least one box is ticked.
            If projectUnitGuids.Count = 0 AndAlso macroPlotGuids.Count = 0 Then
                MsgBox("Choose at least one project unit or macro plot to export.", MsgBoxStyle.Exclamation, Me.Text)
                Return
            End If
            Using dlgSave As New SaveFileDialog With {.Filter = "PELTALIN XML Data Export(*.xml)|*.xml|All Files(*.*)|*.*", .DefaultExt = ".xml",
                                                     .FileName = "PELTALIN_" & My.Application.gbl_RegistrationUnitRow.RegistrationUnit_Name & "_Export.xml"}
                ' Cancelling the save dialog returns with the form still open and nothing written.
                If dlgSave.ShowDialog() <> DialogResult.OK Then Return
                Cursor.Current = Cursors.WaitCursor
                Dim written As Boolean = WriteExport(dlgSave.FileName, projectUnitGuids, macroPlotGuids)
                Cursor.Current = Cursors.Default
                ' False only means the merged plot list was empty; the form stays open so the
                ' choice can be changed.
                If Not written Then
                    MsgBox("The chosen project units hold no macro plots.", MsgBoxStyle.Exclamation, Me.Text)
                    Return
                End If
            End Using
            ' Reached only after the file was written; the form then closes itself.
            MsgBox("Export complete.", MsgBoxStyle.Information, Me.Text)
            Me.Close()
        Catch ex As Exception
            ' Any failure while reading the choices or writing the file is logged here, and the
            ' form stays open.
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
End Class
