' Builds a statistics report for plot data, one stratum at a time, either as monospaced text in a
' rich text box or as CSV text written to a file. The constructor stores its inputs and writes a
' main heading. For each stratum key it then loads that stratum's headers, counts and data matrix
' from the dictionaries into working fields, prints the raw plot table, and runs parametric or
' non-parametric descriptive statistics. For statistical-analysis reports it also runs the
' matching test and multiple comparison. Column 0 of every data row is the baseline status that
' later columns are compared against, and -999 marks a missing value, printed as "***". In CSV
' mode all text goes into one shared builder; the builder is rewritten to the file after several
' sections and once more at the end, after which the form closes itself.
Imports PELTALIN.DataCapture.AnalysisCalculations
Imports PELTALIN.DataCapture.ReportOptions


Namespace StatisticsReports.AnalysisReports
''' <summary>
''' A Windows Forms window whose rich text box holds the report; in CSV mode the same class produces
''' only the file and then closes.
''' </summary>
Public Class AnalysisReportDisplay

#Region "Constructor"
    ''' <summary>
    ''' All dictionaries are keyed by the strings in StrataHeaders, and each must hold an entry for
    ''' every header. A missing key throws, and the outer Catch then ends the whole report at that
    ''' stratum. For one stratum, the Double(,) matrix has one row per plot (MaxPlots rows) and one
    ''' column per monitoring status, with column 0 as the baseline. Plots holds the plot count for
    ''' each status, and MethodHeaders needs at least five elements for the heading.
    ''' </summary>
    Public Sub New(ByVal Filename As String, ByVal OutputType As OutputType, ByVal ReportType As ReportType, _
                   ByVal AnalysisType As AnalysisType, ByVal DecimalPrecision As ReportDecimalPrecision, ByVal StrataHeaders() As String, ByVal MethodHeaders() As String, _
                   ByVal StrataMonitoringStatusHeaders As Dictionary(Of String, String()), ByVal StrataPlotHeaders As Dictionary(Of String, String()), _
                   ByVal StrataReportData As Dictionary(Of String, Double(,)), ByVal StrataMaxPlots As Dictionary(Of String, Integer), _
                   ByVal StrataPlots As Dictionary(Of String, Integer()), ByVal Alpha As String, ByVal StrataMissData As Dictionary(Of String, Boolean))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The whole build runs inside one Try, so any exception from here on is logged and the
        ' remaining strata and the final CSV write are skipped.
        Try
            ' Add any initialization after the InitializeComponent() call.
            _Filename = Filename
            _OutputType = OutputType
            _ReportType = ReportType
            _AnalysisType = AnalysisType
            _DecimalPrecision = DecimalPrecision
            _StrataHeaders = StrataHeaders
            _MethodHeaders = MethodHeaders
            _StrataMonitoringStatusHeaders = StrataMonitoringStatusHeaders
            _StrataPlotHeaders = StrataPlotHeaders
            _StrataReportData = StrataReportData
            _StrataMaxPlots = StrataMaxPlots
            _StrataPlots = StrataPlots
            _Alpha = Alpha
            _StrataMissData = StrataMissData

            ' Loop counters for strata, plot headers and plot counts.
            Dim intHeaderCnt As Integer
            Dim intPlotCnt As Integer
            Dim intRptCnt As Integer

            ' Display main heading
            Display_MainReportHeading()

            ' Set StrataMonitoringStatus, ReportData
            For intHeaderCnt = 0 To _StrataHeaders.Length - 1
                ' The "NoStrata" key still supplies data below; only the strata heading is
                ' suppressed for it, so an unstratified report prints a single untitled block.
                If _StrataHeaders(intHeaderCnt) <> "NoStrata" Then
                    _StrataHeader = _StrataHeaders(intHeaderCnt)
                    Display_StrataHeading()
                End If
                ' Copy this stratum's slices into the working fields that every Display_ method
                ' reads; they are overwritten on the next pass.
                _MonitoringStatusHeaders = _StrataMonitoringStatusHeaders(StrataHeaders(intHeaderCnt))
                _PlotHeaders = _StrataPlotHeaders(StrataHeaders(intHeaderCnt))
                _MaxPlots = _StrataMaxPlots(StrataHeaders(intHeaderCnt))
                _Plots = _StrataPlots(StrataHeaders(intHeaderCnt))
                _MissData = _StrataMissData(StrataHeaders(intHeaderCnt))

                _ReportData = _StrataReportData(StrataHeaders(intHeaderCnt))

                ' Reset the error flags and result holders for each stratum so nothing from the
                ' previous stratum leaks into this one's output.
                _DescriptiveStatsErr = False
                _StatisticalAnalysisErr = False
                ' ReDim takes an upper bound, so the status count gives one spare slot; e.g. three
                ' statuses yield indices 0 to 3, of which 0 to 2 are used.
                ReDim _Mean(_MonitoringStatusHeaders.Length)
                ReDim _SDev(_MonitoringStatusHeaders.Length)
                ReDim _CIlow(_MonitoringStatusHeaders.Length)
                ReDim _CIup(_MonitoringStatusHeaders.Length)
                ReDim _Q(_MonitoringStatusHeaders.Length)
                ReDim _QStr(_MonitoringStatusHeaders.Length)
                ReDim _QSig(_MonitoringStatusHeaders.Length)
                _ErrMS = 0
                _Fstat = 0
                _Pvalue = 0
                ReDim _Median(_MonitoringStatusHeaders.Length)
                ReDim _CILevel(_MonitoringStatusHeaders.Length)
                ReDim _RankSums(_MonitoringStatusHeaders.Length)
                ReDim _Rvalues(_MonitoringStatusHeaders.Length)
                ReDim _MCPvalues(_MonitoringStatusHeaders.Length)
                ReDim _MCPvaluesStr(_MonitoringStatusHeaders.Length)
                ReDim _MCPvaluesSig(_MonitoringStatusHeaders.Length)
                _ChiSqPrime = 0
                _PvalueStr = ""
                _Pvalue = 0

                ' Instantating classes for calculations
                Dim clsPStat As New ParametricStats
                ' New calculation objects are created for each stratum, alongside the freshly
                ' sized result arrays.
                Dim clsNPStat As New NonParametricStats

                ' Display Monitoring Status Header & Plot Data
                Dim ReportPlotMaxLen As Integer = 10
                ' The plot label column is at least 10 characters and widens to the longest plot
                ' header; e.g. headers "P1" and "Macroplot-North" give 15. Every later row pads to
                ' this width so the columns line up.
                For intPlotCnt = 0 To _PlotHeaders.Length - 1
                    If _PlotHeaders(intPlotCnt).Length > ReportPlotMaxLen Then
                        ReportPlotMaxLen = _PlotHeaders(intPlotCnt).Length
                    End If
                Next
                ' The heading must come before the raw data because both append in order to the
                ' same box or builder.
                Display_MonitoringStatusHeading(ReportPlotMaxLen)
                ' Display_RawData also writes the CSV file in CSV mode, so a partial file exists
                ' from this point on.
                Display_RawData(ReportPlotMaxLen)

                'Descriptive Statistics
                For intRptCnt = 0 To _Plots.Length - 1
                    ' Any status with fewer than 4 plots blocks the statistical tests for the
                    ' whole stratum; e.g. counts {5, 3, 6} set the flag because of the 3.
                    ' Descriptive statistics still run.
                    If _Plots(intRptCnt) < 4 Then
                        _StatisticalAnalysisErr = True
                    End If
                Next
                If _DescriptiveStatsErr Then
                    Display_DescriptiveStatsErr()
                Else
                    ' The choice between parametric and non-parametric statistics follows
                    ' _AnalysisType. Both branches fill _CIlow and _CIup, while the centre values
                    ' go to _Mean and _SDev or to _Median and _CILevel.
                    If _AnalysisType = AnalysisType.Parametric Then
                        ' _Mean computed here also feeds Dunnetts further down, so descriptive
                        ' statistics must run before the statistical analysis.
                        clsPStat.DescripStats(_MaxPlots, _Plots, _MonitoringStatusHeaders.Length, _Alpha, _ReportData, _
                                             _Mean, _SDev, _CIlow, _CIup)
                        Display_ParametricDescriptiveStatistics(ReportPlotMaxLen)
                    Else
                        clsNPStat.DescripStats(_MaxPlots, _Plots, _MonitoringStatusHeaders.Length, _Alpha, _ReportData, _
                                               _Median, _CIlow, _CIup, _CILevel)
                        ' The non-parametric results go to _Median and _CILevel alongside the
                        ' shared confidence interval arrays.
                        Display_NonParametricDescriptiveStatistics(ReportPlotMaxLen)
                    End If
                End If

                'Statistical Analysis
                If _ReportType = ReportType.StatisticalAnalysis Then
                    If _MissData Then
                        Display_MissingDataErr()
                    Else
                        If _StatisticalAnalysisErr Then
                            Display_StatisticalAnalysisErr()
                        Else
                            If _AnalysisType = AnalysisType.Parametric Then
                                ' Anova runs first because Dunnetts is given _ErrMS, the error
                                ' mean square handed to Anova, together with _Mean from the
                                ' descriptive step.
                                clsPStat.Anova(_MaxPlots, _MonitoringStatusHeaders.Length, _ReportData, _ErrMS, _Fstat, _Pvalue)
                                clsPStat.Dunnetts(_MaxPlots, _MonitoringStatusHeaders.Length, _MonitoringStatusHeaders, _
                                                  _ErrMS, _Mean, _Q, _QStr, _QSig)
                                ' Display_ParametricStatisticalAnalysis reads _Fstat, _Pvalue and
                                ' _QStr set up by the two calls above.
                                Display_ParametricStatisticalAnalysis()
                            Else
                                ' The Friedman steps run in sequence: Friedman is handed
                                ' _RankSums, _Rvalues and _ChiSqPrime, FriedmanPvalue then takes
                                ' _ChiSqPrime, and MultCompTest takes _Rvalues. This order must be
                                ' kept.
                                clsNPStat.Friedman(_MaxPlots, _MonitoringStatusHeaders.Length, _ReportData, _RankSums, _Rvalues, _ChiSqPrime)
                                clsNPStat.FriedmanPvalue(_MaxPlots, _MonitoringStatusHeaders.Length, _ChiSqPrime, _PvalueStr, _Pvalue)
                                clsNPStat.MultCompTest(_MaxPlots, _MonitoringStatusHeaders.Length, _MonitoringStatusHeaders, _
                                                       _Rvalues, _MCPvalues, _MCPvaluesStr, _MCPvaluesSig)
                                Display_NonParametricStatisticalAnalysis()
                            End If
                        End If
                    End If
                End If
            Next

            ' After all strata, the accumulated builder is written once more with a new
            ' StreamWriter, which replaces whatever earlier Display_ methods wrote. The file
            ' therefore ends up with the full text of every stratum.
            If _OutputType = OutputType.CSV Then
                Dim swExportCSV As New System.IO.StreamWriter(_Filename)
                swExportCSV.WriteLine(_CSVBuilder.ToString())
                swExportCSV.Close()
            End If


            ' In CSV mode the form has nothing to show, so it hides itself, confirms the save and
            ' closes. In Report mode it is left as is, with the filled text box.
            If _OutputType = OutputType.CSV Then
                Me.Visible = False
                Me.Hide()
                MsgBox("File Saved Successfully!")
                Me.Close()
            End If
        Catch ex As Exception
            ' The exception is not rethrown, so the form is still created with whatever text was
            ' appended before the failure.
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub
#End Region

#Region "Locals To Class"
    ''' <summary>
    ''' Report settings fixed by the constructor and read by every Display_ method and by
    ''' GetDecimalFormatString.
    ''' </summary>
    Dim _OutputType As OutputType
    Dim _ReportType As ReportType
    Dim _AnalysisType As AnalysisType
    Dim _AlphaValue As String
    Dim _DecimalPrecision As ReportDecimalPrecision
    Dim _MethodHeaders() As String              'new
    Dim _StrataHeaders() As String              'new
    ''' <summary>
    ''' Per-stratum inputs, all keyed by the entries of _StrataHeaders.
    ''' </summary>
    Dim _StrataMonitoringStatusHeaders As Dictionary(Of String, String())
    Dim _StrataPlotHeaders As Dictionary(Of String, String())
    Dim _StrataMaxPlots As Dictionary(Of String, Integer)
    Dim _StrataPlots As Dictionary(Of String, Integer())
    Dim _StrataMissData As Dictionary(Of String, Boolean)
    Dim _StrataReportData As Dictionary(Of String, Double(,))
    ''' <summary>
    ''' Working copies for the stratum being processed; they are reloaded at the top of each loop
    ''' pass.
    ''' </summary>
    Dim _StrataHeader As String
    Dim _MonitoringStatusHeaders() As String    'new
    Dim _PlotHeaders() As String                'new
    Dim _MaxPlots As Integer
    Dim _Plots() As Integer
    Dim _MissData As Boolean
    Dim _ReportData(,) As Double                'new
    ''' <summary>
    ''' Gate flags for the descriptive and test sections, reset for each stratum.
    ''' </summary>
    Dim _DescriptiveStatsErr As Boolean
    Dim _StatisticalAnalysisErr As Boolean
    ''' <summary>
    ''' Result holders read by the Display_ methods, sized per stratum with one slot per monitoring
    ''' status.
    ''' </summary>
    Dim _CIlow() As Double
    Dim _CIup() As Double
    ''' <summary>
    ''' _Alpha is kept as text so it prints exactly as given; it is parsed with Double.Parse only
    ''' when compared against the p-value.
    ''' </summary>
    Dim _Alpha As String
    ''' <summary>
    ''' _Pvalue is shared by both test families and decides whether the multiple comparison lines
    ''' print.
    ''' </summary>
    Dim _Pvalue As Double
    Dim _Mean() As Double
    Dim _SDev() As Double
    Dim _ErrMS As Double
    Dim _Fstat As Double
    ''' <summary>
    ''' Dunnett outputs: the numeric statistic, the printable line and the significance, one slot
    ''' per status.
    ''' </summary>
    Dim _Q() As Double
    Dim _QStr() As String
    Dim _QSig() As Double
    Dim _Median() As Double
    Dim _CILevel() As Double
    Dim _ChiSqPrime As Double
    Dim _PvalueStr As String
    Dim _RankSums() As Double
    ''' <summary>
    ''' Friedman outputs: rank sums, the per-status values passed on to MultCompTest, and its
    ''' p-values with printable lines.
    ''' </summary>
    Dim _Rvalues() As Double
    Dim _MCPvalues() As Double
    Dim _MCPvaluesStr() As String
    Dim _MCPvaluesSig() As Integer
    Dim _Filename As String
    ''' <summary>
    ''' Accumulates all CSV text for the whole report across every stratum and is never cleared;
    ''' each file write dumps the entire buffer.
    ''' </summary>
    Dim _CSVBuilder As New System.Text.StringBuilder
#End Region

#Region "ToolStrip Handlers"
    ''' <summary>
    ''' Copies the whole report with its formatting by selecting all text and copying it. The
    ''' selection is then collapsed to the start so the box does not stay highlighted.
    ''' </summary>
    Private Sub mnbCopy_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCopy.Activate
        Try
            rtbReportDisplay.SelectAll()
            rtbReportDisplay.Copy()
            rtbReportDisplay.Select(0, 0)
            MsgBox("Report copied to clipboard.     ", MsgBoxStyle.Information, "Copy to Clipboard")
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' RichTextBox.SaveFile with only a path writes Rich Text Format, which matches the .rtf
    ''' filter. Nothing is written if the dialog is cancelled.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Try
            SaveFileDialogRTF.InitialDirectory = "C:"
            SaveFileDialogRTF.Filter = "Rich Text Format (*.rtf)|*.rtf"
            If SaveFileDialogRTF.ShowDialog() = Windows.Forms.DialogResult.OK Then
                rtbReportDisplay.SaveFile(SaveFileDialogRTF.FileName.ToString())
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region "Subs and Functions"
    ''' <summary>
    ''' Writes the report title and the method header block. Report mode picks the title from the
    ''' report type and analysis type; CSV mode skips the title and writes key = value lines.
    ''' </summary>
    Private Sub Display_MainReportHeading()

        Dim sbReport As New System.Text.StringBuilder
        Try
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                ' Descriptive reports name the statistic family. Any other report type falls
                ' through to the test name: ANOVA for parametric and Friedman for non-parametric.
                If _ReportType = ReportType.DescriptiveStatistics And _AnalysisType = AnalysisType.Parametric Then
                    sbReport.Append(String.Format("Descriptive Statistics - Parametric" & vbCrLf & vbCrLf))
                ElseIf _ReportType = ReportType.DescriptiveStatistics And _AnalysisType = AnalysisType.NonParametric Then
                    sbReport.Append(String.Format("Descriptive Statistics - Non-parametric" & vbCrLf & vbCrLf))
                ElseIf _AnalysisType = AnalysisType.Parametric Then
                    sbReport.Append(String.Format("One-Way Analysis of Variance" & vbCrLf & vbCrLf))
                ElseIf _AnalysisType = AnalysisType.NonParametric Then
                    sbReport.Append(String.Format("Friedman Chi-square" & vbCrLf & vbCrLf))
                End If

                ' Labels are padded with underscores to 25 characters so values start in one
                ' column; e.g. "Units" is followed by 20 underscores.
                sbReport.Append(String.Format("Project Unit".PadRight(25, "_"c) & "{0}" & vbCrLf, _MethodHeaders(0)))
                sbReport.Append(String.Format("Summary Report".PadRight(25, "_"c) & "{0}" & vbCrLf, _MethodHeaders(1)))
                sbReport.Append(String.Format("Report Attribute".PadRight(25, "_"c) & "{0}" & vbCrLf, _MethodHeaders(2)))
                sbReport.Append(String.Format("Units".PadRight(25, "_"c) & "{0}" & vbCrLf, _MethodHeaders(3)))
                ' Only show for Contractor
                If _MethodHeaders(4) <> Nothing Then
                    sbReport.Append(String.Format("Species".PadRight(25, "_"c) & "{0}" & vbCrLf, _MethodHeaders(4)))
                End If
                sbReport.Append(vbCrLf)

                ' The font is set before AppendText so the appended text takes this selection
                ' font; the same pattern recurs in every Display_ method.
                rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                rtbReportDisplay.AppendText(sbReport.ToString)
            Else
                ' The CSV heading has no trailing line break; the strata heading or status header
                ' that follows starts with its own vbCrLf pair.
                _CSVBuilder.Append("ProjectUnit = " + _MethodHeaders(0) + vbCrLf + "Summary Report = " + _MethodHeaders(1) + vbCrLf + "Report Attribute = " + _MethodHeaders(2) + vbCrLf + "Units = " + _MethodHeaders(3))
                ' VB compares a string with Nothing as if with the empty string, so a null or
                ' empty fifth header omits the Species line.
                If _MethodHeaders(4) <> Nothing Then
                    _CSVBuilder.Append(vbCrLf + "Species = " + _MethodHeaders(4))
                Else

                End If
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the stratum name between blank lines; it is called only for strata other than
    ''' "NoStrata".
    ''' </summary>
    Private Sub Display_StrataHeading()

        Dim sbReport As New System.Text.StringBuilder
        Try
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                sbReport.Append(vbCrLf + vbCrLf + vbCrLf)
                sbReport.Append("Strata:  " + _StrataHeader)
                sbReport.Append(vbCrLf + vbCrLf)
                rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                rtbReportDisplay.AppendText(sbReport.ToString)
            Else
                ' The CSV strata line follows two line breaks so it starts below the previous
                ' stratum's last row.
                _CSVBuilder.Append(vbCrLf + vbCrLf)
                _CSVBuilder.Append("Strata:  " + _StrataHeader)
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the monitoring status names over the data columns. Only the part of each header after
    ''' its first hyphen is shown; a header without a hyphen makes Split return one element, and
    ''' index 1 throws.
    ''' </summary>
    Private Sub Display_MonitoringStatusHeading(ByVal PlotMaxLen As Integer)

        Dim sbReport As New System.Text.StringBuilder
        Try
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                ' The baseline name is right-aligned across PlotMaxLen + 10 characters, the width
                ' of the plot label plus the single Attr column in Display_RawData; e.g.
                ' PlotMaxLen 10 gives 20. Six spaces follow the name.
                sbReport.Append(String.Format("{0," & PlotMaxLen & "}", Split(_MonitoringStatusHeaders(0), "-")(1).PadLeft(totalWidth:=(PlotMaxLen + 10))) & "      ")
                For intStatusCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    ' Each later status gets a 34-character block, matching its Attr (10), Diff
                    ' (12) and %Diff (12) columns in the data rows.
                    sbReport.Append(String.Format("{0,34}", Split(_MonitoringStatusHeaders(intStatusCnt), "-")(1).PadRight(34)))
                Next
                sbReport.Append(String.Format("" & vbCrLf))
                rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                rtbReportDisplay.AppendText(sbReport.ToString)
            Else
                ' The CSV header row has one Attr column for the baseline and Attr, Diff and %Diff
                ' columns for each later status, matching the rows Display_RawData writes. E.g.
                ' headers "x-A" and "x-B" give Macroplot,A-Attr,B-Attr,B-Diff,B-%Diff.
                _CSVBuilder.Append(vbCrLf + vbCrLf + "Macroplot")
                _CSVBuilder.Append("," + String.Format(Split(_MonitoringStatusHeaders(0), "-")(1) + "-Attr"))
                For intStatusCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    _CSVBuilder.Append("," + String.Format(Split(_MonitoringStatusHeaders(intStatusCnt), "-")(1) + "-Attr"))
                    _CSVBuilder.Append("," + String.Format(Split(_MonitoringStatusHeaders(intStatusCnt), "-")(1) + "-Diff"))
                    _CSVBuilder.Append("," + String.Format(Split(_MonitoringStatusHeaders(intStatusCnt), "-")(1) + "-%Diff"))
                Next
                ' Ends the CSV header row; Display_RawData then writes the data rows directly
                ' under it.
                _CSVBuilder.Append(String.Format("" & vbCrLf))
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Writes the column captions, a rule line, and one row per plot. Each row shows every status
    ''' value, its difference from baseline column 0, and that difference as a percentage of the
    ''' baseline. Report mode builds in sbReport and appends it to the box; CSV mode appends
    ''' straight to _CSVBuilder and then rewrites the file with the whole buffer.
    ''' </summary>
    Private Sub Display_RawData(ByVal PlotMaxLen As Integer)

        Dim sbReport As New System.Text.StringBuilder
        Try
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                ' The "Plot" caption takes PlotMaxLen characters, then a space and a 9-wide Attr
                ' caption, so the baseline block is PlotMaxLen + 10 wide.
                sbReport.Append(String.Format("{0," & PlotMaxLen & "} {1,9}", "Plot", "Attr".PadLeft(9)))
                For intStatusCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    sbReport.Append(String.Format("{0,10}{1,12}{2,12}", "Attr".PadLeft(10), "Diff".PadLeft(12), "%Diff".PadLeft(12)))
                Next
                sbReport.Append(String.Format("" & vbCrLf))
                ' The rule spans the full table: PlotMaxLen + 10 + 34 per later status. E.g.
                ' PlotMaxLen 10 with three statuses gives 10 + 10 + 68 = 88 underscores.
                sbReport.Append(String.Format("".PadRight(PlotMaxLen + 10 + (34 * (_MonitoringStatusHeaders.Length - 1)), "_"c)))
                sbReport.Append(String.Format("" & vbCrLf & vbCrLf))
            Else
            End If
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                ' Rows run over _MaxPlots, so _PlotHeaders and the first dimension of _ReportData
                ' must hold at least that many entries.
                For intPlotCnt = 0 To _MaxPlots - 1
                    sbReport.Append(String.Format("{0," & PlotMaxLen & "}", _PlotHeaders(intPlotCnt)))
                    ' -999 marks a missing value; it prints as "***" in the 10-wide Attr column.
                    If _ReportData(intPlotCnt, 0) = -999 Then
                        sbReport.Append(String.Format("{0,10}", "***"))
                    Else
                        sbReport.Append(String.Format(GetDecimalFormatString(False), _ReportData(intPlotCnt, 0)))
                    End If
                    For intStatusCnt = 1 To _MonitoringStatusHeaders.Length - 1
                        ' A missing status value blanks all three of its columns.
                        If _ReportData(intPlotCnt, intStatusCnt) = -999 Then
                            sbReport.Append(String.Format("{0,10}{1,12}{2,12}", "***", "***", "***"))
                        Else
                            ' With a missing baseline the value still prints, but Diff and %Diff
                            ' cannot be formed. A string such as "***" passed to an F format keeps
                            ' its text, because strings ignore numeric format specifiers, while
                            ' the alignment still applies.
                            If _ReportData(intPlotCnt, 0) = -999 Then
                                sbReport.Append(String.Format(GetDecimalFormatString(True), _ReportData(intPlotCnt, intStatusCnt), "***", "***"))
                            Else
                                ' Equal values give a percentage of 0 directly. This also covers a
                                ' zero baseline with a zero value, where dividing would produce no
                                ' number.
                                If (_ReportData(intPlotCnt, intStatusCnt) - _ReportData(intPlotCnt, 0)) = 0 Then
                                    sbReport.Append(String.Format(GetDecimalFormatString(True), _ReportData(intPlotCnt, intStatusCnt), _
                                                                  (_ReportData(intPlotCnt, intStatusCnt) - _ReportData(intPlotCnt, 0)), 0))
                                Else
                                    ' A zero baseline with a different value has no percentage, so
                                    ' "***" is shown.
                                    If _ReportData(intPlotCnt, 0) = 0 Then
                                        sbReport.Append(String.Format(GetDecimalFormatString(True), _ReportData(intPlotCnt, intStatusCnt), _
                                                                      (_ReportData(intPlotCnt, intStatusCnt) - _ReportData(intPlotCnt, 0)), "***"))
                                    Else
                                        ' Percent change relative to the baseline; e.g. baseline
                                        ' 20 and value 25 give Diff 5 and %Diff (5 / 20) * 100 =
                                        ' 25.
                                        sbReport.Append(String.Format(GetDecimalFormatString(True), _ReportData(intPlotCnt, intStatusCnt), _
                                                                      (_ReportData(intPlotCnt, intStatusCnt) - _ReportData(intPlotCnt, 0)), _
                                                                      (((_ReportData(intPlotCnt, intStatusCnt) - _ReportData(intPlotCnt, 0)) / _ReportData(intPlotCnt, 0)) * 100)))
                                    End If

                                End If

                            End If
                        End If
                    Next
                    ' Each plot row ends here, after its baseline column and one three-column
                    ' group per later status.
                    sbReport.Append(String.Format("" & vbCrLf))
                Next
                sbReport.Append(String.Format("".PadRight(PlotMaxLen + 10 + (34 * (_MonitoringStatusHeaders.Length - 1)), "_"c)))
                sbReport.Append(String.Format("" & vbCrLf))
            Else
                ' The CSV rows mirror the report rows, with GetDecimalFormatString returning
                ' comma-prefixed fields instead of padded columns.
                For intPlotCnt = 0 To _MaxPlots - 1
                    _CSVBuilder.Append(_PlotHeaders(intPlotCnt) + ",")
                    If _ReportData(intPlotCnt, 0) = -999 Then
                        _CSVBuilder.Append(String.Format("***"))
                    Else
                        ' InvariantCulture keeps a period as the decimal separator, so numbers
                        ' never add extra commas to the CSV row.
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _ReportData(intPlotCnt, 0)))
                    End If
                    For intStatusCnt = 1 To _MonitoringStatusHeaders.Length - 1
                        If _ReportData(intPlotCnt, intStatusCnt) = -999 Then
                            ' The CSV missing marker carries its own leading comma because the
                            ' triple format it replaces also starts with one.
                            _CSVBuilder.Append(String.Format(",***,***,***"))
                        Else
                            If _ReportData(intPlotCnt, 0) = -999 Then
                                _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(True), _ReportData(intPlotCnt, intStatusCnt), "***", "***"))
                            Else
                                If (_ReportData(intPlotCnt, intStatusCnt) - _ReportData(intPlotCnt, 0)) = 0 Then
                                    _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(True), _ReportData(intPlotCnt, intStatusCnt), _
                                                                  (_ReportData(intPlotCnt, intStatusCnt) - _ReportData(intPlotCnt, 0)), 0))
                                Else
                                    If _ReportData(intPlotCnt, 0) = 0 Then
                                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(True), _ReportData(intPlotCnt, intStatusCnt), _
                                                                      (_ReportData(intPlotCnt, intStatusCnt) - _ReportData(intPlotCnt, 0)), "***"))
                                    Else
                                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(True), _ReportData(intPlotCnt, intStatusCnt), _
                                                                      (_ReportData(intPlotCnt, intStatusCnt) - _ReportData(intPlotCnt, 0)), _
                                                                      (((_ReportData(intPlotCnt, intStatusCnt) - _ReportData(intPlotCnt, 0)) / _ReportData(intPlotCnt, 0)) * 100)))
                                    End If
                                End If
                            End If
                        End If
                    Next
                    _CSVBuilder.Append(String.Format("" & vbCrLf))
                Next
            End If
            ' Writing here overwrites the file with the buffer so far; later sections write again
            ' with the grown buffer.
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                rtbReportDisplay.AppendText(sbReport.ToString)
            Else
                Dim swExportCSV As New System.IO.StreamWriter(_Filename)
                swExportCSV.WriteLine(_CSVBuilder.ToString())
                swExportCSV.Close()
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Writes only to the text box, with no CSV counterpart and no check of _OutputType.
    ''' </summary>
    Private Sub Display_DescriptiveStatsErr()

        Dim sbReport As New System.Text.StringBuilder

        Try
            sbReport.Append(vbCrLf)
            sbReport.Append("Insufficent number of plots for descriptive statistics")
            sbReport.Append(vbCrLf)
            rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Regular)
            rtbReportDisplay.AppendText(sbReport.ToString)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Notice for a stratum whose _MissData flag is set. The text goes into _CSVBuilder in both
    ''' modes, but only CSV mode writes the buffer out.
    ''' </summary>
    Private Sub Display_MissingDataErr()

        Dim sbReport As New System.Text.StringBuilder

        Try
            sbReport.Append(vbCrLf)
            sbReport.Append("Missing plot data - no statistical analysis run")
            sbReport.Append(vbCrLf)
            _CSVBuilder.Append(String.Format("" & vbCrLf))
            _CSVBuilder.Append("Missing plot data - no statistical analysis run")
            _CSVBuilder.Append(String.Format("" & vbCrLf))
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                rtbReportDisplay.AppendText(sbReport.ToString)
            Else

                Dim swExportCSV As New System.IO.StreamWriter(_Filename)
                swExportCSV.WriteLine(_CSVBuilder.ToString())
                swExportCSV.Close()
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Notice for a stratum where some status has fewer than 4 plots; it follows the same
    ''' two-buffer pattern as Display_MissingDataErr.
    ''' </summary>
    Private Sub Display_StatisticalAnalysisErr()

        Dim sbReport As New System.Text.StringBuilder

        Try
            sbReport.Append(vbCrLf)
            sbReport.Append("Insufficent number of plots for statistical analysis")
            sbReport.Append(vbCrLf)
            _CSVBuilder.Append(String.Format("" & vbCrLf))
            _CSVBuilder.Append("Insufficent number of plots for statistical analysis")
            _CSVBuilder.Append(String.Format("" & vbCrLf))

            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                rtbReportDisplay.AppendText(sbReport.ToString)
            Else
                Dim swExportCSV As New System.IO.StreamWriter(_Filename)
                swExportCSV.WriteLine(_CSVBuilder.ToString())
                swExportCSV.Close()
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Prints Mean, SDev, N, CI-Lower and CI-Upper rows under the status columns. Only the Mean row
    ''' carries Diff and %Diff; the other rows fill just each status's Attr slot and pad the rest.
    ''' </summary>
    Private Sub Display_ParametricDescriptiveStatistics(ByVal PlotMaxLen As Integer)

        Dim sbReport As New System.Text.StringBuilder

        Try
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                sbReport.Append(String.Format("" & vbCrLf & "{0," & PlotMaxLen & "}", "Mean"))
                ' A -999 baseline mean prints "***" through the numeric format, which passes
                ' strings through unchanged apart from alignment.
                If _Mean(0) = -999 Then
                    sbReport.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    sbReport.Append(String.Format(GetDecimalFormatString(False), _Mean(0)))
                End If
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _Mean(intMSCnt) = -999 Then
                        ' Padding the format string to 33 characters adds 24 spaces after the
                        ' 10-wide field. The output then fills the same 34 columns as a full Attr,
                        ' Diff and %Diff group.
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), "***"))
                    ElseIf _Mean(0) = -999 Then
                        sbReport.Append(String.Format(GetDecimalFormatString(True), _Mean(intMSCnt), "***", "***"))
                    Else
                        ' -1 * (m0 - mi) equals mi - m0; e.g. baseline mean 10 and status mean 12
                        ' give Diff 2 and %Diff (2 / 10) * 100 = 20.
                        sbReport.Append(String.Format(GetDecimalFormatString(True), _Mean(intMSCnt), (-1 * (_Mean(0) - _Mean(intMSCnt))), (-1 * ((_Mean(0) - _Mean(intMSCnt)) / _Mean(0)) * 100)))
                    End If
                Next
            Else
                _CSVBuilder.Append("Mean,")
                If _Mean(0) = -999 Then
                    _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _Mean(0)))
                End If
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _Mean(intMSCnt) = -999 Then
                        ' A missing status mean still fills three CSV fields, the marker and two
                        ' empty ones, so later columns stay aligned with the header.
                        _CSVBuilder.Append(String.Format("," & GetDecimalFormatString(False) & ",,", "***"))
                    ElseIf _Mean(0) = -999 Then
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(True), _Mean(intMSCnt), "***", "***"))
                    Else
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(True), _Mean(intMSCnt), (-1 * (_Mean(0) - _Mean(intMSCnt))), (-1 * ((_Mean(0) - _Mean(intMSCnt)) / _Mean(0)) * 100)))
                    End If

                Next
            End If
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then

                sbReport.Append(String.Format("" & vbCrLf & "{0," & PlotMaxLen & "}", "SDev"))
                If _SDev(0) = -999 Then
                    sbReport.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    sbReport.Append(String.Format(GetDecimalFormatString(False), _SDev(0)))
                End If
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _SDev(intMSCnt) = -999 Then
                        ' SDev, N and the CI rows use only the single-value format, padded to 33
                        ' characters so each status still occupies 34.
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), "***"))
                    Else
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), _SDev(intMSCnt)))
                    End If
                Next
                sbReport.Append(String.Format("" & vbCrLf & "{0," & PlotMaxLen & "}", "N"))
                ' N comes from _Plots, the plot count for each status, formatted with the same
                ' decimal pattern as the other rows.
                sbReport.Append(String.Format(GetDecimalFormatString(False), _Plots(0)))
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), _Plots(intMSCnt)))
                Next
                sbReport.Append(String.Format("" & vbCrLf & "{0," & PlotMaxLen & "}", "CI-Lower"))
                If _CIlow(0) = -999 Then
                    sbReport.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    sbReport.Append(String.Format(GetDecimalFormatString(False), _CIlow(0)))
                End If
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _CIlow(intMSCnt) = -999 Then
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), "***"))
                    Else
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), _CIlow(intMSCnt)))
                    End If
                Next
                sbReport.Append(String.Format("" & vbCrLf & "{0," & PlotMaxLen & "}", "CI-Upper"))
                If _CIup(0) = -999 Then
                    sbReport.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    sbReport.Append(String.Format(GetDecimalFormatString(False), _CIup(0)))
                End If
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _CIup(intMSCnt) = -999 Then
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), "***"))
                    Else
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), _CIup(intMSCnt)))
                    End If
                Next
                sbReport.Append("" & vbCrLf)
            Else

                ' After the Mean row, each CSV row writes every status value followed by ",,,".
                ' That supplies the empty Diff and %Diff fields and the separator before the next
                ' status; the baseline value is followed by a single comma.
                _CSVBuilder.Append(String.Format("" & vbCrLf))
                _CSVBuilder.Append("SDev,")
                If _SDev(0) = -999 Then
                    _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _SDev(0)))
                End If
                _CSVBuilder.Append(",")
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _SDev(intMSCnt) = -999 Then
                        _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                    Else
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _SDev(intMSCnt)))
                    End If
                    _CSVBuilder.Append(",,,")
                Next

                _CSVBuilder.Append(String.Format("" & vbCrLf))
                _CSVBuilder.Append("N,")
                ' -999 in _Plots is treated as missing here. Integer counts go through the same F
                ' pattern, so precision One shows e.g. 5 as 5.0.
                If _Plots(0) = -999 Then
                    _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _Plots(0)))
                End If
                _CSVBuilder.Append(",")
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _Plots(intMSCnt) = -999 Then
                        _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                    Else
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _Plots(intMSCnt)))
                    End If
                    _CSVBuilder.Append(",,,")
                Next
                _CSVBuilder.Append(String.Format("" & vbCrLf))
                _CSVBuilder.Append("CI-Lower,")
                If _CIlow(0) = -999 Then
                    _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _CIlow(0)))
                End If
                _CSVBuilder.Append(",")
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _CIlow(intMSCnt) = -999 Then
                        _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                    Else
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _CIlow(intMSCnt)))
                    End If
                    _CSVBuilder.Append(",,,")
                Next
                _CSVBuilder.Append(String.Format("" & vbCrLf))
                _CSVBuilder.Append("CI-Upper,")
                If _CIup(0) = -999 Then
                    _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _CIup(0)))
                End If
                _CSVBuilder.Append(",")
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _CIup(intMSCnt) = -999 Then
                        _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                    Else
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _CIup(intMSCnt)))
                    End If
                    _CSVBuilder.Append(",,,")
                Next

            End If
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then

                rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                rtbReportDisplay.AppendText(sbReport.ToString)
            Else
                ' Rewrites the file with the whole buffer, including earlier strata.
                Dim swExportCSV As New System.IO.StreamWriter(_Filename)
                swExportCSV.WriteLine(_CSVBuilder.ToString())
                swExportCSV.Close()
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same layout as the parametric rows, but with Median in place of Mean, no SDev row,
    ''' and an extra CI-Level row.
    ''' </summary>
    Private Sub Display_NonParametricDescriptiveStatistics(ByVal PlotMaxLen As Integer)

        Dim sbReport As New System.Text.StringBuilder

        Try
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                sbReport.Append(String.Format("" & vbCrLf & "{0," & PlotMaxLen & "}", "Median"))
                If _Median(0) = -999 Then
                    sbReport.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    sbReport.Append(String.Format(GetDecimalFormatString(False), _Median(0)))
                End If
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _Median(intMSCnt) = -999 Then
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), "***"))
                    ElseIf _Median(0) = -999 Then
                        sbReport.Append(String.Format(GetDecimalFormatString(True), _Median(intMSCnt), "***", "***"))
                    Else
                        ' The median difference and percent are worked out as for the parametric
                        ' mean; e.g. baseline median 8 and status median 6 give Diff -2 and %Diff
                        ' -25.
                        sbReport.Append(String.Format(GetDecimalFormatString(True), _Median(intMSCnt), (-1 * (_Median(0) - _Median(intMSCnt))), (-1 * ((_Median(0) - _Median(intMSCnt)) / _Median(0)) * 100)))
                    End If
                Next
            Else
                _CSVBuilder.Append("Median,")
                If _Median(0) = -999 Then
                    _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _Median(0)))
                End If
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _Median(intMSCnt) = -999 Then
                        _CSVBuilder.Append(String.Format("," & GetDecimalFormatString(False) & ",,", "***"))
                    ElseIf _Median(0) = -999 Then
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(True), _Median(intMSCnt), "***", "***"))
                    Else
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(True), _Median(intMSCnt), (-1 * (_Median(0) - _Median(intMSCnt))), (-1 * ((_Median(0) - _Median(intMSCnt)) / _Median(0)) * 100)))
                    End If

                Next

            End If
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                sbReport.Append(String.Format("" & vbCrLf & "{0," & PlotMaxLen & "}", "N"))
                sbReport.Append(String.Format(GetDecimalFormatString(False), _Plots(0)))
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), _Plots(intMSCnt)))
                Next
                sbReport.Append(String.Format("" & vbCrLf & "{0," & PlotMaxLen & "}", "CI-Lower"))
                If _CIlow(0) = -999 Then
                    sbReport.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    sbReport.Append(String.Format(GetDecimalFormatString(False), _CIlow(0)))
                End If
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _CIlow(intMSCnt) = -999 Then
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), "***"))
                    Else
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), _CIlow(intMSCnt)))
                    End If
                Next
                sbReport.Append(String.Format("" & vbCrLf & "{0," & PlotMaxLen & "}", "CI-Upper"))
                If _CIup(0) = -999 Then
                    sbReport.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    sbReport.Append(String.Format(GetDecimalFormatString(False), _CIup(0)))
                End If
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _CIup(intMSCnt) = -999 Then
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), "***"))
                    Else
                        sbReport.Append(String.Format(GetDecimalFormatString(False).PadRight(33), _CIup(intMSCnt)))
                    End If
                Next
                sbReport.Append(String.Format("" & vbCrLf & "{0," & PlotMaxLen & "}", "CI-Level"))
                If _CILevel(0) = -999 Then
                    ' CI-Level always prints with three decimals regardless of the chosen
                    ' precision; "*****" passes through the F3 format as text.
                    sbReport.Append(String.Format("{0,10:F3}", "*****"))
                Else
                    sbReport.Append(String.Format("{0,10:F3}", _CILevel(0)))
                End If
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _CILevel(intMSCnt) = -999 Then
                        sbReport.Append(String.Format("{0,10:F3}".PadRight(33), "*****"))
                    Else
                        sbReport.Append(String.Format("{0,10:F3}".PadRight(33), _CILevel(intMSCnt)))
                    End If
                Next
                sbReport.Append("" & vbCrLf)
            Else
                _CSVBuilder.Append(String.Format("" & vbCrLf))
                _CSVBuilder.Append("N,")
                If _Plots(0) = -999 Then
                    _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _Plots(0)))
                End If
                _CSVBuilder.Append(",")
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _Plots(intMSCnt) = -999 Then
                        _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                    Else
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _Plots(intMSCnt)))
                    End If
                    _CSVBuilder.Append(",,,")
                Next
                _CSVBuilder.Append(String.Format("" & vbCrLf))
                _CSVBuilder.Append("CI-Lower,")
                If _CIlow(0) = -999 Then
                    _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _CIlow(0)))
                End If
                _CSVBuilder.Append(",")
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _CIlow(intMSCnt) = -999 Then
                        _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                    Else
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _CIlow(intMSCnt)))
                    End If
                    _CSVBuilder.Append(",,,")
                Next
                _CSVBuilder.Append(String.Format("" & vbCrLf))
                _CSVBuilder.Append("CI-Upper,")
                If _CIup(0) = -999 Then
                    _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _CIup(0)))
                End If
                _CSVBuilder.Append(",")
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _CIup(intMSCnt) = -999 Then
                        _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                    Else
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _CIup(intMSCnt)))
                    End If
                    _CSVBuilder.Append(",,,")
                Next
                _CSVBuilder.Append(String.Format("" & vbCrLf))
                _CSVBuilder.Append("CI-Level,")
                If _CILevel(0) = -999 Then
                    _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                Else
                    _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _CILevel(0)))
                End If
                _CSVBuilder.Append(",")
                For intMSCnt = 1 To _MonitoringStatusHeaders.Length - 1
                    If _CILevel(intMSCnt) = -999 Then
                        _CSVBuilder.Append(String.Format(GetDecimalFormatString(False), "***"))
                    Else
                        _CSVBuilder.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, GetDecimalFormatString(False), _CILevel(intMSCnt)))
                    End If
                    _CSVBuilder.Append(",,,")
                Next
            End If

            ' There is no _OutputType check here: in CSV mode sbReport was never filled, so an
            ' empty string is appended. This method does not write the file; its CSV text is saved
            ' by a later write of the shared buffer.
            rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Regular)
            rtbReportDisplay.AppendText(sbReport.ToString)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Prints the ANOVA summary and, when the test is significant, Dunnett's lines for each status.
    ''' The heading and the body are kept in separate builders so each can get its own font.
    ''' </summary>
    Private Sub Display_ParametricStatisticalAnalysis()

        Dim sbReportHead As New System.Text.StringBuilder
        Dim sbReport As New System.Text.StringBuilder

        Try

            ' _ReportType is already StatisticalAnalysis whenever the constructor calls this, so
            ' in that path the guard is the status count; ANOVA needs at least two statuses.
            If _MonitoringStatusHeaders.Length >= 2 And _ReportType = ReportType.StatisticalAnalysis Then
                sbReportHead.Append(String.Format("" & vbCrLf & vbCrLf))
                sbReportHead.Append(String.Format("One-Way ANOVA"))
                sbReport.Append(String.Format("" & vbCrLf & vbCrLf))
                ' These are fixed layouts, independent of the precision setting: F to 2 decimals
                ' in 6 characters and the probability to 4 decimals in 7. E.g. 3.14159 shows as "
                ' 3.14".
                sbReport.Append(String.Format("F-Value ={0,6:F2}    ", _Fstat))
                sbReport.Append(String.Format("Prob ={0,7:F4}    ", _Pvalue))
                ' Alpha is printed as the raw setting text, with a note saying where it is set.
                sbReport.Append(String.Format("Alpha ={0}" & " (Settings Dialog Box)" & vbCrLf & vbCrLf, _Alpha))
                _CSVBuilder.Append(String.Format("" & vbCrLf & vbCrLf))
                _CSVBuilder.Append(String.Format("One-Way ANOVA"))
                _CSVBuilder.Append(String.Format("" & vbCrLf & vbCrLf))
                _CSVBuilder.Append(String.Format("F-Value ={0,6:F2}    ", _Fstat))
                _CSVBuilder.Append(String.Format("Prob ={0,7:F4}    ", _Pvalue))
                _CSVBuilder.Append(String.Format("Alpha ={0}" & " (Settings Dialog Box)" & vbCrLf & vbCrLf, _Alpha))
            End If
            ' Dunnett's lines show only with a baseline and at least two other statuses, and only
            ' when the ANOVA p-value is at or below alpha; e.g. p 0.03 with alpha "0.05" shows
            ' them. Double.Parse reads _Alpha in the current culture.
            If _MonitoringStatusHeaders.Length >= 3 And _Pvalue <= Double.Parse(_Alpha) And _ReportType = ReportType.StatisticalAnalysis Then
                sbReport.Append(String.Format("Dunnett's multiple comparison test"))
                sbReport.Append(String.Format("" & vbCrLf & vbCrLf))
                For intStat = 1 To _MonitoringStatusHeaders.Length - 1
                    ' _QStr entries are ready-made text lines, one per non-baseline status; index
                    ' 0 is skipped.
                    sbReport.Append(_QStr(intStat))
                Next
                _CSVBuilder.Append(String.Format("Dunnett's multiple comparison test"))
                _CSVBuilder.Append(String.Format("" & vbCrLf & vbCrLf))
                For intStat = 1 To _MonitoringStatusHeaders.Length - 1
                    _CSVBuilder.Append(_QStr(intStat))
                Next
            End If
            ' Report mode sends the heading in bold and the results in regular type; CSV mode
            ' instead rewrites the file with the whole buffer.
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                rtbReportDisplay.AppendText(sbReportHead.ToString)
                rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Regular)
                rtbReportDisplay.AppendText(sbReport.ToString)
            Else
                Dim swExportCSV As New System.IO.StreamWriter(_Filename)
                swExportCSV.WriteLine(_CSVBuilder.ToString())
                swExportCSV.Close()
            End If


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Friedman counterpart of the ANOVA section: it prints chi-square and the pre-formatted
    ''' p-value text, then the multiple comparison lines when _Pvalue is at or below alpha.
    ''' </summary>
    Private Sub Display_NonParametricStatisticalAnalysis()

        Dim sbReportHead As New System.Text.StringBuilder
        Dim sbReport As New System.Text.StringBuilder

        Try

            ' Requires at least two statuses, beyond the gates the constructor already applied.
            If _MonitoringStatusHeaders.Length >= 2 And _ReportType = ReportType.StatisticalAnalysis Then
                sbReportHead.Append(String.Format("" & vbCrLf & vbCrLf))
                sbReportHead.Append(String.Format("Friedman's test"))
                sbReport.Append(String.Format("" & vbCrLf & vbCrLf))
                sbReport.Append(String.Format("Chi-Square ={0,6:F2}    ", _ChiSqPrime))
                ' The p-value is shown from the text FriedmanPvalue produced, while the numeric
                ' _Pvalue drives the significance check below.
                sbReport.Append(String.Format(_PvalueStr))
                sbReport.Append(String.Format("   Alpha ={0}" & " (Settings Dialog Box)" & vbCrLf, _Alpha))
                sbReport.Append("" & vbCrLf)
                _CSVBuilder.Append(String.Format("" & vbCrLf & vbCrLf))
                _CSVBuilder.Append(String.Format("Friedman's test"))
                _CSVBuilder.Append(String.Format("" & vbCrLf & vbCrLf))
                _CSVBuilder.Append(String.Format("Chi-Square ={0,6:F2}    ", _ChiSqPrime))
                _CSVBuilder.Append(String.Format(_PvalueStr))
                _CSVBuilder.Append(String.Format("   Alpha ={0}" & " (Settings Dialog Box)" & vbCrLf, _Alpha))
                _CSVBuilder.Append("" & vbCrLf)
            End If
            ' Same rule as for Dunnett's: at least three statuses and a p-value at or below alpha;
            ' e.g. p 0.2 with alpha 0.05 omits the comparison lines.
            If _MonitoringStatusHeaders.Length >= 3 And _Pvalue <= Double.Parse(_Alpha) And _ReportType = ReportType.StatisticalAnalysis Then
                sbReport.Append(String.Format("Friedman multiple comparison test"))
                sbReport.Append(String.Format("" & vbCrLf & vbCrLf))
                For intStat = 1 To _MonitoringStatusHeaders.Length - 1
                    sbReport.Append(String.Format(_MCPvaluesStr(intStat)))
                Next
                _CSVBuilder.Append(String.Format("Friedman multiple comparison test"))
                _CSVBuilder.Append(String.Format("" & vbCrLf & vbCrLf))
                For intStat = 1 To _MonitoringStatusHeaders.Length - 1
                    _CSVBuilder.Append(String.Format(_MCPvaluesStr(intStat)))
                Next

            End If
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then
                rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Bold)
                rtbReportDisplay.AppendText(sbReportHead.ToString)
                rtbReportDisplay.SelectionFont = New Font("Courier New", 8, FontStyle.Regular)
                rtbReportDisplay.AppendText(sbReport.ToString)
            Else
                Dim swExportCSV As New System.IO.StreamWriter(_Filename)
                swExportCSV.WriteLine(_CSVBuilder.ToString())
                swExportCSV.Close()
            End If


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the composite format for the chosen precision: a single field for one value, or
    ''' three fields for value, Diff and %Diff. Report mode uses fixed widths of 10, 12 and 12 to
    ''' line up the columns. CSV mode drops the widths and prefixes each of the three fields with a
    ''' comma.
    ''' </summary>
    Private Function GetDecimalFormatString(ByVal isRepeatFormatValue As Boolean) As String
        Dim strReturn As String
        Try
            If _OutputType = PELTALIN.DataCapture.ReportOptions.OutputType.Report Then

                ' E.g. precision Two in report mode formats 3.14159 as "3.14" right-aligned in 10
                ' characters, and in CSV as plain "3.14".
                If _DecimalPrecision = ReportDecimalPrecision.Zero Then
                    If isRepeatFormatValue = False Then
                        strReturn = "{0,10:F0}"
                    Else
                        strReturn = "{0,10:F0}{1,12:F0}{2,12:F0}"
                    End If


                ElseIf _DecimalPrecision = ReportDecimalPrecision.One Then
                    If isRepeatFormatValue = False Then
                        strReturn = "{0,10:F1}"
                    Else
                        strReturn = "{0,10:F1}{1,12:F1}{2,12:F1}"
                    End If

                ElseIf _DecimalPrecision = ReportDecimalPrecision.Two Then
                    If isRepeatFormatValue = False Then
                        strReturn = "{0,10:F2}"
                    Else
                        strReturn = "{0,10:F2}{1,12:F2}{2,12:F2}"
                    End If
                End If
            Else
                ' The triple CSV form starts with a comma because it directly follows the
                ' preceding column's value; the single form has none, since the callers add their
                ' own separators.
                If _DecimalPrecision = ReportDecimalPrecision.Zero Then
                    If isRepeatFormatValue = False Then
                        ' CSV values carry no width, so each field contains only the number; e.g.
                        ' 3.14159 at precision Zero gives 3.
                        strReturn = "{0:F0}"
                    Else
                        strReturn = ",{0:F0},{1:F0},{2:F0}"
                    End If


                ElseIf _DecimalPrecision = ReportDecimalPrecision.One Then
                    If isRepeatFormatValue = False Then
                        strReturn = "{0:F1}"
                    Else
                        strReturn = ",{0:F1},{1:F1},{2:F1}"
                    End If

                ElseIf _DecimalPrecision = ReportDecimalPrecision.Two Then
                    If isRepeatFormatValue = False Then
                        strReturn = "{0:F2}"
                    Else
                        strReturn = ",{0:F2},{1:F2},{2:F2}"
                    End If
                End If
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

        Return strReturn

    End Function
#End Region

End Class
End Namespace
