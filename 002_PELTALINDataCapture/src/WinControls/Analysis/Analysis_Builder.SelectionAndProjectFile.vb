' Drives the analysis builder's macroplot and monitoring-status checkbox panels and saves or
' restores those choices as an XML project file. Four click handlers tick or clear every box in
' one panel. Export writes the selected project name, the stratification index and the Guid tags
' of ticked boxes. Import reads the same keys back, refuses a file made for another project, then
' clears each panel and re-ticks the boxes whose tags match. Both stop early when SCW_File_Mngr
' returns 1, and both open their dialog in _ProjectExportPath, which only export updates.
Imports System.Text

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    Private Sub btnMacroplotSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMacroplotSelectAll.Click
        ' The loop casts every child of the panel to CheckBox, so any other control type placed in
        ' the panel makes the cast throw.
        For Each Control As CheckBox In pnlMacroplotSelector.Controls
            Control.Checked = True
        Next
    End Sub


    Private Sub btnMacroplotsUnselectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMacroplotsUnselectAll.Click
        For Each Control As CheckBox In pnlMacroplotSelector.Controls
            Control.Checked = False
        Next
    End Sub

    Private Sub btnMonitoringStatusSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMonitoringStatusSelectAll.Click
        For Each Control As CheckBox In pnlMonitoringStatusSelector.Controls
            Control.Checked = True
        Next
    End Sub

    Private Sub btnMonitoringStatusUnselectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMonitoringStatusUnselectAll.Click
        For Each Control As CheckBox In pnlMonitoringStatusSelector.Controls
            Control.Checked = False
        Next
    End Sub

    Public Sub mndProjExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim projPath As String = Nothing
        Dim sb As StringBuilder = New StringBuilder
        Dim configArray As ArrayList = New ArrayList

        ' A result of 1 from SCW_File_Mngr("Save") cancels the export before any dialog appears.
        If SCW_File_Mngr("Save") = 1 Then
            Exit Sub
        End If

        Try

            SaveFileDialogAccessDB.InitialDirectory = _ProjectExportPath
            SaveFileDialogAccessDB.Filter = "XML (*.xml)|*.xml"

            If SaveFileDialogAccessDB.ShowDialog() = DialogResult.OK Then
                projPath = SaveFileDialogAccessDB.FileName
                ' Remembers the chosen folder so the next export or import dialog opens there.
                _ProjectExportPath = System.IO.Path.GetDirectoryName(SaveFileDialogAccessDB.FileName)
            Else
                Return
            End If

            ' The skeleton is written only for a new file; an existing file is kept and the
            ' settings below are written into it.
            If My.Computer.FileSystem.FileExists(projPath) = False Then

                ' Chr(34) supplies the double quotes around 1.0; appSettings and appArrays start
                ' empty for WriteSetting and WriteArray to fill.
                sb.Append("<?xml version=" & Chr(34) & "1.0" & Chr(34) & "?>" & Environment.NewLine)
                sb.Append("<doc>" & Environment.NewLine)
                sb.Append("  <appSettings>" & Environment.NewLine)

                sb.Append("  </appSettings>" & Environment.NewLine)
                sb.Append("  <appArrays>" & Environment.NewLine)
                sb.Append("  </appArrays>" & Environment.NewLine)
                sb.Append("</doc>" & Environment.NewLine)

                My.Computer.FileSystem.WriteAllText(projPath, sb.ToString, False)

            End If

            ' Stores the text of the node selected in the navigation tree, which import later
            ' compares against; with no node selected, SelectedNode is Nothing and the exception
            ' is logged below.
            PELTALIN.Utilities.Configuration.WriteSetting("Project", DataCaptureBase.uctAnalysisMaster.trvProjectNavigation.SelectedNode.Text, projPath)
            ' Saved as the index string, for example "2", which import converts back to Integer.
            PELTALIN.Utilities.Configuration.WriteSetting("Strata", cboStratification.SelectedIndex.ToString, projPath)

            For Each box As CheckBox In pnlMacroplotSelector.Controls
                If box.Checked Then
                    ' Each Tag must hold a Guid; its string form is what import matches against.
                    configArray.Add(CType(box.Tag, Guid).ToString)
                End If
            Next

            PELTALIN.Utilities.Configuration.WriteArray("Macroplots", configArray, projPath)
            ' Emptied so the same list can carry the monitoring statuses without the macroplot
            ' ids.
            configArray.Clear()

            For Each box As CheckBox In pnlMonitoringStatusSelector.Controls
                If box.Checked Then
                    configArray.Add(CType(box.Tag, Guid).ToString)
                End If
            Next

            PELTALIN.Utilities.Configuration.WriteArray("MonitoringStatus", configArray, projPath)

        Catch ex As Exception
            ' Failures are logged and swallowed, and any settings already written stay in the
            ' file.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Public Sub mndProjImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim projPath As String = Nothing
        Dim configArray As ArrayList = New ArrayList

        If SCW_File_Mngr("Open") = 1 Then
            Exit Sub
        End If


        Try

            OpenFileDialog.InitialDirectory = _ProjectExportPath
            OpenFileDialog.Filter = "XML (*.xml)|*.xml"
            ' Blanked so the dialog does not preselect a previously chosen file.
            OpenFileDialog.FileName = ""

            If OpenFileDialog.ShowDialog() = DialogResult.OK Then
                projPath = OpenFileDialog.FileName
            Else
                Exit Sub
            End If

            ' On a mismatch, the stored project name is shown and the import stops before any
            ' control is changed.
            If DataCaptureBase.uctAnalysisMaster.trvProjectNavigation.SelectedNode.Text <> PELTALIN.Utilities.Configuration.ReadSetting("Project", projPath) Then
                MsgBox("Project File was Created for Project '" & PELTALIN.Utilities.Configuration.ReadSetting("Project", projPath) & "'.     " & vbCrLf & _
                       "Please Select the Correct Project.     ", MsgBoxStyle.Exclamation, "Project File Import Warning")
                Exit Sub
            End If

            ' A stored index outside the combo's range makes this assignment throw, which is
            ' caught and logged below.
            cboStratification.SelectedIndex = CType(PELTALIN.Utilities.Configuration.ReadSetting("Strata", projPath), Integer)

            ' Clearing first means that boxes not listed in the file end up unticked.
            For Each box As CheckBox In pnlMacroplotSelector.Controls
                box.Checked = False
            Next

            configArray = PELTALIN.Utilities.Configuration.ReadArray("Macroplots", projPath)

            If configArray IsNot Nothing Then

                ' Each stored id is compared with every box, so two ids against five boxes make
                ' ten comparisons; ids with no matching box are ignored.
                For Each m As String In configArray

                    For Each box As CheckBox In pnlMacroplotSelector.Controls

                        If CType(box.Tag, Guid).ToString = m Then
                            box.Checked = True
                        End If

                    Next

                Next

            End If

            If configArray IsNot Nothing Then
                configArray.Clear()
            End If

            For Each box As CheckBox In pnlMonitoringStatusSelector.Controls
                box.Checked = False
            Next

            configArray = PELTALIN.Utilities.Configuration.ReadArray("MonitoringStatus", projPath)

            ' When ReadArray gives Nothing, the panel stays fully unticked.
            If configArray IsNot Nothing Then

                For Each m As String In configArray

                    For Each box As CheckBox In pnlMonitoringStatusSelector.Controls

                        If CType(box.Tag, Guid).ToString = m Then
                            box.Checked = True
                        End If

                    Next

                Next

            End If

        Catch ex As Exception
            ' Changes made before a failure remain, so the stratification may already be updated
            ' while the panels are not restored.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
End Class
End Namespace
