' Builds a bar chart of analysis results from the report, attribute and species chosen in the
' form's combo boxes, and passes the report menu commands on to report generation.
' GenerateAnalysisGraph empties the shared strata and method collections, calls one data-loading
' routine chosen by the report name, then reads those same collections to check plotting limits
' and construct a BarChartDisplay. Because the loader and the chart share these fields, the
' clearing must come before the loader call and the chart must be built only after it. The two
' menu handlers pass a CSV flag to Report_Mngr and, unless it returns 1, to GenerateReport.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "GRAPH TEST VARIABLES"
#End Region

        ''' <summary>
        ''' Validates selections, loads data, enforces chart size limits and shows one chart; any
        ''' exception is logged, and the Finally block restores the cursor on every exit, including
        ''' the early Return and Exit Sub paths.
        ''' </summary>
        Public Sub GenerateAnalysisGraph()
            Dim rptType As ReportOptions.ReportType = Nothing
            Dim anType As ReportOptions.AnalysisType = Nothing

            Dim decimalPrecision As ReportOptions.ReportDecimalPrecision = Nothing

            Try
                Cursor = Cursors.WaitCursor

                ' Every collection read later in this method is emptied first so nothing from a
                ' previous run survives; the empty check on _MethodHeaders after the Select Case
                ' only means something because the list starts at zero here.
                _MethodHeaders.Clear()
                _StrataHeaders.Clear()
                _StrataMaxPlots.Clear()
                _StrataMissingData.Clear()
                _StrataMonStatusHeaders.Clear()
                _StrataPlotHeaders.Clear()
                _StrataPlots.Clear()
                _StrataReportData.Clear()

                ' Checks run in order report, attribute, species; the first missing selection
                ' shows a message and returns without drawing.
                If Me.cboAnalysisReport.Text = vbNullString Then
                    MsgBox("No Summary Report Selected.     ", MsgBoxStyle.Exclamation, "Analysis Data")
                    Return
                End If

                If Me.cboAnalysisAttribute.Text = vbNullString Then
                    MsgBox("No Summary Report Attribute Selected.     ", MsgBoxStyle.Exclamation, "Analysis Data")
                    Return
                End If

                ' Species is required only while its combo box is enabled, so reports that disable
                ' it pass with an empty species.
                If Me.cboAnalysisSpecies.Enabled And Me.cboAnalysisSpecies.Text = vbNullString Then
                    MsgBox("No Species Selected.     ", MsgBoxStyle.Exclamation, "Analysis Data")
                    Return
                End If


                ' Dispatch is on the exact item text, so an item whose text matches no case calls
                ' no loader and ends at the "No data selected" message below.
                Select Case Me.cboAnalysisReport.SelectedItem.ToString
                    Case "Trees"
                        GetTDAnalysisData()
                    Case "Trees - (by Species)"
                        GetTDSppAnalysisData()
                    Case "Trees - Seedlings, Saplings"
                        GetSeedSapAnalysisData()
                    Case "Trees - Seedlings, Saplings (by Species)"
                        GetSeedSapSppAnalysisData()
                    Case "Trees - Variable Radius"
                        GetVRTDAnalysisData()
                    Case "Trees - Variable Radius (by Species)"
                        GetVRTDSppAnalysisData()
                    ' Fire Effects reports reuse the same loaders as the plain Trees reports.
                    Case "Trees - Fire Effects"
                        GetTDAnalysisData()
                    Case "Trees - Fire Effects (by Species)"
                        GetTDSppAnalysisData()
                    Case "Surface Fuels"
                        GetFLAnalysisData()
                    Case "Surface Fuels - Vegetation"
                        GetFLVegAnalysisData()
                    Case "Surface Fuels - Alaska Duff/Litter"
                        GetExpDuffLittAnalysisData()
                    Case "Surface Fuels - Piles"
                        GetPilesAnalysisData()
                    Case "Cover - Species Composition"
                        GetSppCompAnalysisData()
                    Case "Cover/Frequency"
                        GetCFAnalysisData()
                    Case "Cover - Line Intercept"
                        GetLIAnalysisData()
                    Case "Cover - Points by Transect"
                        GetPOTranAnalysisData()
                    Case "Cover - Points"
                        GetPOPointsAnalysisData()
                    Case "ARS Cover - Points"
                        GetARSPointsAnalysisData()
                    Case "Cover - Points by Layer"
                        GetCoverPointsLayerAnalysisData()
                    Case "Density - Belts"
                        GetDEBeltAnalysisData()
                    Case "Density - Quadrats"
                        GetDEQuadAnalysisData()
                    Case "Biomass - Plants"
                        GetBiomassAnalysisData()
                    Case "Post Burn Severity"
                        GetPBSAnalysisData()
                    Case "CBI"
                        GetCBIAnalysisData()
                    Case "Photoload"
                        GetPhotoLoadAnalysisData()
                    Case "Logs - Fixed Area"
                        GetFALogsAnalysisData()
                    Case "Densiometer"
                        GetDensiometerAnalysisData()
                End Select

                ' An empty method header list after the loader means there is nothing to plot, so
                ' no chart is opened.
                If _MethodHeaders.Count = 0 Then
                    MsgBox("No data selected.     ", MsgBoxStyle.Exclamation, "Analysis Data")
                    Return
                End If

                ' Alpha is kept as text and passed only to the stratified chart; if none of the
                ' three buttons is checked, _Alpha keeps whatever value it held before this call.
                If radAnalysisAlpha05.Checked Then
                    _Alpha = ".05"
                ElseIf radAnalysisAlpha10.Checked Then
                    _Alpha = ".10"
                ElseIf radAnalysisAlpha20.Checked Then
                    _Alpha = ".20"
                End If

                ' A first stratum header of "NoStrata" marks unstratified data; the lookups in
                ' this branch use that name as the key and draw one chart of plots by monitoring
                ' status.
                If _StrataHeaders(0) = "NoStrata" Then
                    If _StrataMonStatusHeaders.Item("NoStrata").Length > 10 Then
                        MsgBox("Too many monitoring statuses to plot.     " & ControlChars.NewLine & _
                                "Maximum number allowed is 10.     " & ControlChars.NewLine, _
                                MsgBoxStyle.Exclamation, "Bar Chart Error")
                        Exit Sub
                    ElseIf _StrataMaxPlots("NoStrata") * _StrataMonStatusHeaders.Item("NoStrata").Length > 40 Then
                        MsgBox("Too many macroplots and monitoring statuses to plot on one graph.     " & ControlChars.NewLine & _
                                "Macroplots x Monitoring Statuses  must be <= 40.     " & ControlChars.NewLine & _
                                "Select fewer plots or monitoring statuses.     " & ControlChars.NewLine & _
                                "Next version will plot multiple rows of graphs.     ", _
                                MsgBoxStyle.Exclamation, "Bar Chart Error")
                        Exit Sub
                    End If

                    ' The unstratified chart receives no alpha and no stratum list; _MethodHeaders
                    ' is copied to an array for the constructor.
                    Dim bcd As New StatisticsReports.AnalysisCharts.BarChartDisplay(_MethodHeaders.ToArray, _
                                                                                    _StrataMonStatusHeaders, _
                                                                                    _StrataPlotHeaders, _
                                                                                    _StrataReportData, _
                                                                                    _StrataMaxPlots)
                    bcd.Show()
                Else
                    'Need plots per status
                    Dim monStatuses As New List(Of String)

                    ' Statuses are merged across strata without duplicates, so the limit of 10
                    ' counts distinct names: stratum A with "Pre","Post" and stratum B with
                    ' "Post","Yr1" give 3.
                    For Each stratumHeader As String In _StrataHeaders
                        For i As Integer = 0 To _StrataMonStatusHeaders.Item(stratumHeader).Length - 1
                            If Not monStatuses.Contains(_StrataMonStatusHeaders.Item(stratumHeader)(i)) Then
                                monStatuses.Add(_StrataMonStatusHeaders.Item(stratumHeader)(i))
                            End If
                        Next
                    Next
                    If monStatuses.Count > 10 Then
                        MsgBox("Too many monitoring statuses to plot.     " & ControlChars.NewLine & _
                                "Maximum number allowed is 10.     " & ControlChars.NewLine, _
                                MsgBoxStyle.Exclamation, "Bar Chart Error")
                        Exit Sub
                    End If

                    ' Unlike the distinct count above, this sums each stratum's statuses with
                    ' repeats, one bar per stratum-status pair: the A and B example gives 4,
                    ' against a limit of 40.
                    Dim stratumPlotCount As Integer = 0
                    For Each stratumHeader As String In _StrataHeaders
                        stratumPlotCount += _StrataMonStatusHeaders.Item(stratumHeader).Length
                    Next
                    If stratumPlotCount > 40 Then
                        MsgBox("Too many strata and monitoring statuses to plot on one graph.     " & ControlChars.NewLine & _
                                "Select fewer strata or monitoring statuses.     " & ControlChars.NewLine & _
                                "Next version will plot multiple rows of graphs.     ", _
                                MsgBoxStyle.Exclamation, "Bar Chart Error")
                        Exit Sub
                    End If

                    Dim BarChartMean As StatisticsReports.AnalysisCharts.BarChartDisplay.StrataType = StatisticsReports.AnalysisCharts.BarChartDisplay.StrataType.Mean
                    Dim BarChartMed As StatisticsReports.AnalysisCharts.BarChartDisplay.StrataType = StatisticsReports.AnalysisCharts.BarChartDisplay.StrataType.Median
                    ' Mean and median charts are both built from the same collections and alpha;
                    ' only one is shown, chosen by radAnalysisParametric below.
                    Dim bcd As New StatisticsReports.AnalysisCharts.BarChartDisplay(BarChartMean, _
                                                                                    _MethodHeaders.ToArray, _
                                                                                    _StrataHeaders.ToArray, _
                                                                                    _StrataMonStatusHeaders, _
                                                                                    _StrataPlotHeaders, _
                                                                                    _StrataMaxPlots, _
                                                                                    _StrataPlots, _
                                                                                    _Alpha, _
                                                                                    _StrataReportData)
                    Dim bcdMed As New StatisticsReports.AnalysisCharts.BarChartDisplay(BarChartMed, _
                                                                                    _MethodHeaders.ToArray, _
                                                                                    _StrataHeaders.ToArray, _
                                                                                    _StrataMonStatusHeaders, _
                                                                                    _StrataPlotHeaders, _
                                                                                    _StrataMaxPlots, _
                                                                                    _StrataPlots, _
                                                                                    _Alpha, _
                                                                                    _StrataReportData)

                    ' When the parametric button is checked the mean chart is shown, otherwise the
                    ' median chart.
                    If radAnalysisParametric.Checked Then
                        bcd.Show()
                    Else
                        bcdMed.Show()
                    End If

                End If

                Cursor = Cursors.Default

            Catch ex As Exception
                ' Errors are logged rather than rethrown, so a failing loader or chart leaves the
                ' form open with no chart shown.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            Finally
                Cursor = Cursors.Default
            End Try

        End Sub

        ''' <summary>
        ''' Menu handler for CSV output: csvMode True is passed to Report_Mngr, and a return of 1
        ''' stops before GenerateReport runs.
        ''' </summary>
        Public Sub mndCSV_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Try
                Dim csvMode As Boolean = True

                If Report_Mngr(csvMode) = 1 Then
                    Exit Sub
                End If

                GenerateReport(csvMode)

            Catch ex As Exception
                ' Errors here go to LogExceptionFromFormLaunch rather than the
                ' LogExceptionInFunction used by the graph routine.
                ExceptionHandling.LogExceptionFromFormLaunch(ex, False)
            End Try
        End Sub
        ''' <summary>
        ''' Same sequence as mndCSV_Activate but with csvMode False; the two handlers differ only in
        ''' that flag.
        ''' </summary>
        Public Sub mndReportsReport_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Try
                Dim csvMode As Boolean = False

                If Report_Mngr(csvMode) = 1 Then
                    Exit Sub
                End If

                GenerateReport(csvMode)
            Catch ex As Exception
                ExceptionHandling.LogExceptionFromFormLaunch(ex, False)
            End Try
        End Sub
    End Class
End Namespace
