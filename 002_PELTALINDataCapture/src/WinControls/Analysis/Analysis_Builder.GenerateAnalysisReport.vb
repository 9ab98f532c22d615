' Turns the analysis menu commands into statistics reports, CSV exports or graphs for the data
' chosen on this builder control. Each menu handler calls GenerateAnalysisReport with "Report" or
' "CSV", calls GenerateAnalysisGraph, or calls both, and logs any exception instead of letting it
' escape. GenerateAnalysisReport empties the shared strata and method collections, checks the
' combo box selections, and calls the data loader that matches the selected report name to fill
' those collections. It then reads the radio buttons into report options and hands everything to
' AnalysisReportDisplay, either shown on screen or built with a CSV path picked by the user.
Imports System

Imports PELTALIN.DataCapture.ReportOptions
Imports PELTALIN.DataCapture.StatisticsReports.Fixed_Area
Imports PELTALIN.DataCapture.StatisticsReports.Variable_Radius
Imports PELTALIN.DataCapture.StatisticsReports.Photo_Points
Imports PELTALIN.DataCapture.StatisticsReports.Plots
Imports PELTALIN.ErrorModule.ExceptionHandling


Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region "Graphing Methods"
#Region "Report Data Headers, Row Values, Plots, etc..."
#End Region

#Region "New Report Controls"
    Public Sub mndAnalysisReport_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' VB names are case-insensitive, so this is the same GenerateAnalysisReport declared
            ' below.
            generateAnalysisReport("Report")
        Catch f As Exception
            LogExceptionInFunction(f, False)
        End Try
    End Sub
    Public Sub mndAnalysisCSV_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            generateAnalysisReport("CSV")
        Catch f As Exception
            LogExceptionInFunction(f, False)
        End Try
    End Sub
    Public Sub mndAnalysisGraph_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            GenerateAnalysisGraph()
        Catch f As Exception
            LogExceptionInFunction(f, False)
        End Try
    End Sub
    Public Sub mndAnalysisReportandGraph_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' GenerateAnalysisReport catches its own exceptions and returns early on failed
            ' checks, so the graph is still generated even when the report step stops or fails.
            generateAnalysisReport("Report")
            GenerateAnalysisGraph()
        Catch f As Exception
            LogExceptionInFunction(f, False)
        End Try
    End Sub
    Public Sub GenerateAnalysisReport(ByVal OutputType As String)
        ' The parameter named OutputType hides the enum when used in expressions, so enum values
        ' below are qualified through ReportOptions.
        Dim strOutputType As OutputType = Nothing
        Dim strReportType As ReportType = Nothing
        Dim strAnalysisType As AnalysisType = Nothing
        Dim strPrecisionType As ReportDecimalPrecision = Nothing

        Dim pDestination As New SaveFileDialog
        Dim pFileNameCSV As String = Nothing


        Try
            Me.Cursor = Cursors.WaitCursor

            ' These collections are cleared first so the loader chosen below starts from empty. A
            ' run that stops at a check then leaves no data from an earlier report.
            _MethodHeaders.Clear()
            _StrataHeaders.Clear()
            _StrataMaxPlots.Clear()
            _StrataMissingData.Clear()
            _StrataMonStatusHeaders.Clear()
            _StrataPlotHeaders.Clear()
            _StrataPlots.Clear()
            _StrataReportData.Clear()

            ' In VB, comparing a String to Nothing is also true for an empty string, so blank
            ' selections are caught too.
            If cboAnalysisReport.Text = Nothing Then
                MsgBox("No Summary Report Selected.     ", MsgBoxStyle.Exclamation, "Analysis Data")
                Exit Sub
            End If
            If cboAnalysisAttribute.Text = Nothing Then
                MsgBox("No Summary Report Attribute Selected.     ", MsgBoxStyle.Exclamation, "Analysis Data")
                Exit Sub
            End If
            ' A species is required only while the species combo is enabled.
            If cboAnalysisSpecies.Enabled = True Then
                If cboAnalysisSpecies.Text = Nothing Then
                    MsgBox("No Species Selected.     ", MsgBoxStyle.Exclamation, "Analysis Data")
                    Exit Sub
                End If
            End If

            ' A report name with no matching case runs no loader, so _MethodHeaders stays empty
            ' and the "No data selected" check below stops the run. The Fire Effects reports reuse
            ' the plain tree loaders.
            Select Case cboAnalysisReport.SelectedItem.ToString
                Case Is = "Trees"
                    GetTDAnalysisData()
                Case Is = "Trees - (by Species)"
                    GetTDSppAnalysisData()
                Case Is = "Trees - Seedlings, Saplings"
                    GetSeedSapAnalysisData()
                Case Is = "Trees - Seedlings, Saplings (by Species)"
                    GetSeedSapSppAnalysisData()
                Case Is = "Trees - Variable Radius"
                    GetVRTDAnalysisData()
                Case Is = "Trees - Variable Radius (by Species)"
                    GetVRTDSppAnalysisData()
                Case Is = "Trees - Fire Effects"
                    GetTDAnalysisData()
                Case Is = "Trees - Fire Effects (by Species)"
                    GetTDSppAnalysisData()

                Case Is = "Surface Fuels"
                    GetFLAnalysisData()
                Case Is = "Surface Fuels - Vegetation"
                    GetFLVegAnalysisData()
                Case Is = "Surface Fuels - Alaska Duff/Litter"
                    GetExpDuffLittAnalysisData()
                Case Is = "Surface Fuels - Piles"
                    GetPilesAnalysisData()

                'Cover Points
                Case Is = "Cover - Species Composition"
                    GetSppCompAnalysisData()
                Case Is = "Cover/Frequency"
                    GetCFAnalysisData()
                Case Is = "Cover - Line Intercept"
                    GetLIAnalysisData()
                Case Is = "Cover - Points by Transect"
                    GetPOTranAnalysisData()
                Case Is = "Cover - Points"
                    GetPOPointsAnalysisData()
                Case Is = "ARS Cover - Points"
                    GetARSPointsAnalysisData()
                Case Is = "Cover - Points by Layer"
                    GetCoverPointsLayerAnalysisData()

                'Density
                Case Is = "Density - Belts"
                    GetDEBeltAnalysisData()
                Case Is = "Density - Quadrats"
                    GetDEQuadAnalysisData()

                'Biomass
                Case Is = "Biomass - Plants"
                    GetBiomassAnalysisData()

                'Grid Point Analysis Reports
                Case Is = "Post Burn Severity"
                    GetPBSAnalysisData()
                Case Is = "CBI"
                    GetCBIAnalysisData()
                Case Is = "Photoload"
                    GetPhotoLoadAnalysisData()

                'Log Transect Data
                Case Is = "Logs - Fixed Area"
                    GetFALogsAnalysisData()
                Case Is = "Densiometer"
                    GetDensiometerAnalysisData()
            End Select

            ' An empty _MethodHeaders after loading is treated as no data for the chosen report,
            ' attribute and species.
            If _MethodHeaders.Count = 0 Then
                MsgBox("No data selected.     ", MsgBoxStyle.Exclamation, "Analysis Data")
                Exit Sub
            End If

            'determine Alpha
            If radAnalysisAlpha05.Checked = True Then
                ' The alpha level is stored as text. If none of the three buttons is checked,
                ' _Alpha keeps its previous value.
                _Alpha = ".05"
            ElseIf radAnalysisAlpha10.Checked = True Then
                _Alpha = ".10"
            ElseIf radAnalysisAlpha20.Checked = True Then
                _Alpha = ".20"
            End If

            'determine Report Print/CSV
            If OutputType = "Report" Then
                ' Any argument other than "Report" produces CSV output.
                strOutputType = ReportOptions.OutputType.Report
            Else
                strOutputType = ReportOptions.OutputType.CSV
            End If
            'determine report type
            If radAnalysisDescriptive.Checked = True Then
                ' Unless Descriptive is checked, the report defaults to a statistical analysis.
                ' Likewise, analysis defaults to non-parametric and precision to two decimals.
                strReportType = ReportType.DescriptiveStatistics
            Else
                strReportType = ReportType.StatisticalAnalysis
            End If
            'determine analysis type
            If radAnalysisParametric.Checked = True Then
                strAnalysisType = AnalysisType.Parametric
            Else
                strAnalysisType = AnalysisType.NonParametric
            End If
            'determine precision type
            If radAnalysisDecPrec0.Checked = True Then
                strPrecisionType = ReportDecimalPrecision.Zero
            ElseIf radAnalysisDecPrec1.Checked = True Then
                strPrecisionType = ReportDecimalPrecision.One
            Else
                strPrecisionType = ReportDecimalPrecision.Two
            End If

            ' For on-screen reports pFileNameCSV is still Nothing when passed to the display.
            If strOutputType = ReportOptions.OutputType.Report Then
                Dim frmAnalysisDisplay As New StatisticsReports.AnalysisReports.AnalysisReportDisplay( _
                    pFileNameCSV, strOutputType, strReportType, strAnalysisType, strPrecisionType, _StrataHeaders.ToArray, _MethodHeaders.ToArray, _
                     _StrataMonStatusHeaders, _StrataPlotHeaders, _StrataReportData, _StrataMaxPlots, _StrataPlots, _Alpha, _StrataMissingData)
                frmAnalysisDisplay.Show()
            Else
                ' The dialog offers .csv first and appends that extension when the user types a
                ' name without one.
                pDestination.Filter = "CSV File (*.csv)|*.csv|All Files(*.*)|*.*"
                pDestination.InitialDirectory = ""
                pDestination.DefaultExt = ".csv"
                pDestination.AddExtension = True

                ' The suggested name joins report and attribute with hyphens, for example "Trees"
                ' and attribute A give "Trees-A".
                pDestination.FileName = cboAnalysisReport.Text & "-" & cboAnalysisAttribute.Text


                ' The species is appended whenever the combo has text, even if it is disabled.
                If cboAnalysisSpecies.Text <> Nothing Then
                    pDestination.FileName = pDestination.FileName & "-" & cboAnalysisSpecies.Text
                End If
                ' Report names can hold characters that are invalid in file names. For example,
                ' "Cover/Frequency" becomes "Cover_Frequency-…" after each invalid character is
                ' replaced with an underscore.
                For Each c As Char In System.IO.Path.GetInvalidFileNameChars()
                    pDestination.FileName = pDestination.FileName.Replace(c, "_"c)
                Next

                ' If the user cancels the dialog, no output is produced.
                If pDestination.ShowDialog = Windows.Forms.DialogResult.OK Then
                    pFileNameCSV = pDestination.FileName

                    ' The same arguments as the on-screen branch, but with the chosen CSV path as
                    ' the first argument.
                    Dim frmAnalysisDisplay As New StatisticsReports.AnalysisReports.AnalysisReportDisplay( _
                          pFileNameCSV, strOutputType, strReportType, strAnalysisType, strPrecisionType, _StrataHeaders.ToArray, _MethodHeaders.ToArray, _
                           _StrataMonStatusHeaders, _StrataPlotHeaders, _StrataReportData, _StrataMaxPlots, _StrataPlots, _Alpha, _StrataMissingData)
                End If
            End If
        Catch ex As Exception
            ' Errors are logged and not rethrown, so callers such as the report-and-graph handler
            ' continue.
            LogExceptionInFunction(ex, False)
        Finally
            ' Finally also runs on the early Exit Sub paths, so the wait cursor is always reset.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region
#End Region
End Class
End Namespace
