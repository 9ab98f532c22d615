Imports PELTALIN.ErrorModule
Imports PELTALIN.DataCapture.ReportOptions

Namespace WinControls.BaseControls
    ''' <summary>
    ''' Toolbox tool "External Data Analysis": reads a CSV file of plot values from outside the
    ''' program (one row per macro plot and visit), lets the user name its columns, and shows the
    ''' same descriptive statistics or statistical analysis report as the Analysis pane
    ''' (ImportDataMatrix.FormatExternalData, AnalysisReportDisplay).
    ''' </summary>
    Public Class ExternalDataAnalyzer
        Inherits UserControl

        ''' <summary>
        ''' _ImportTable and _FileName are set together when a file is opened. btnReport_Click will
        ''' not run the analysis while _ImportTable is Nothing.
        ''' </summary>
        Private _ImportTable As DataTable
        Private _FileName As String
        Private WithEvents btnOpen As New Button With {.Text = "Open CSV File...", .AutoSize = True}
        Private lblFile As New Label With {.AutoSize = True}
        Private cboStrata As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
        Private cboMonStatusOrd As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
        Private cboMonStatus As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
        Private cboMacroPlot As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
        Private cboData As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
        Private cboReportType As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
        Private cboAnalysisType As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
        Private cboAlpha As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
        Private cboPrecision As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
        Private chkFillZero As New CheckBox With {.Text = "Fill missing data with 0", .AutoSize = True}
        Private WithEvents btnReport As New Button With {.Text = "Show Report", .AutoSize = True}

        Public Sub New()
            Dim layout As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8), .AutoScroll = True}
            ' Captions and inputs are parallel arrays of twelve, one row each. Row 0 shows lblFile
            ' instead of a caption, and the check box and report button rows have none.
            Dim captions() As String = {"", "Strata:", "Monitoring status order:", "Monitoring status:", "Macro plot:", "Data:",
                                        "Report:", "Analysis:", "Alpha:", "Decimal places:", "", ""}
            Dim inputs() As Control = {btnOpen, cboStrata, cboMonStatusOrd, cboMonStatus, cboMacroPlot, cboData,
                                       cboReportType, cboAnalysisType, cboAlpha, cboPrecision, chkFillZero, btnReport}
            For i As Integer = 0 To inputs.Length - 1
                layout.Controls.Add(If(i = 0, lblFile, New Label With {.Text = captions(i), .AutoSize = True}), 0, i)
                layout.Controls.Add(inputs(i), 1, i)
            Next
            Me.Controls.Add(layout)
            ' The item order matters: each SelectedIndex is cast to ReportType, AnalysisType or
            ' ReportDecimalPrecision in btnReport_Click, so index 0 must stay the first enum
            ' value. Alpha is passed as its text.
            cboReportType.Items.AddRange(New Object() {"Descriptive Statistics", "Statistical Analysis"})
            cboAnalysisType.Items.AddRange(New Object() {"Parametric", "Non-Parametric"})
            cboAlpha.Items.AddRange(New Object() {".05", ".10", ".20"})
            cboPrecision.Items.AddRange(New Object() {"0", "1", "2"})
            cboReportType.SelectedIndex = 0
            cboAnalysisType.SelectedIndex = 0
            cboAlpha.SelectedIndex = 0
            ' Index 2 is the item "2", so reports default to two decimal places.
            cboPrecision.SelectedIndex = 2
        End Sub

        ''' <summary>
        ''' Reads a comma-separated file whose first line names the columns into a table of text
        ''' values.
        ''' </summary>
        Friend Shared Function ReadCsv(ByVal fileName As String) As DataTable
            Dim table As New DataTable("ExternalData") ' a DataView binds only to a named table
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(fileName)
                parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                parser.SetDelimiters(",")
                ' Quoted fields may contain commas. The parser strips the quotes.
                parser.HasFieldsEnclosedInQuotes = True
                ' The first line names the columns, trimmed. A repeated name makes Columns.Add
                ' throw. An empty file makes ReadFields return Nothing, and the loop fails.
                ' btnOpen_Click reports either case as an unreadable file.
                For Each header As String In parser.ReadFields()
                    table.Columns.Add(header.Trim, GetType(String))
                Next
                Do While Not parser.EndOfData
                    Dim fields() As String = parser.ReadFields()
                    ' A line that parses to one blank field, such as one holding only spaces, adds
                    ' no row.
                    If fields.Length = 1 AndAlso fields(0).Trim = String.Empty Then Continue Do
                    Dim row As DataRow = table.NewRow
                    ' Math.Min matches a line to the header width. With three headers, "a,b"
                    ' leaves the third value DBNull, and "a,b,c,d" drops "d".
                    For i As Integer = 0 To Math.Min(fields.Length, table.Columns.Count) - 1
                        ' Blank fields are left DBNull rather than stored as empty text.
                        If fields(i).Trim <> String.Empty Then row(i) = fields(i).Trim
                    Next
                    table.Rows.Add(row)
                Loop
            End Using
            Return table
        End Function

        Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click
            Try
                Using dlgOpen As New OpenFileDialog With {.Filter = "CSV File (*.csv)|*.csv|All Files(*.*)|*.*"}
                    If dlgOpen.ShowDialog <> DialogResult.OK Then Return
                    _ImportTable = ReadCsv(dlgOpen.FileName)
                    ' Only the name without its folder is kept. It is shown in lblFile and passed
                    ' to ImportDataMatrix.
                    _FileName = IO.Path.GetFileName(dlgOpen.FileName)
                End Using
                lblFile.Text = _FileName
                ' The column names feed every column combo. The lists are refilled on each open,
                ' so choices from an earlier file do not survive.
                Dim columnNames(_ImportTable.Columns.Count - 1) As Object
                For i As Integer = 0 To columnNames.Length - 1
                    columnNames(i) = _ImportTable.Columns(i).ColumnName
                Next
                cboStrata.Items.Clear()
                ' Strata is optional: "(None)" is put first and selected. The other four lists
                ' have no such entry and no selection, so the user must choose each one.
                cboStrata.Items.Add("(None)")
                cboStrata.Items.AddRange(columnNames)
                cboStrata.SelectedIndex = 0
                For Each combo As ComboBox In New ComboBox() {cboMonStatusOrd, cboMonStatus, cboMacroPlot, cboData}
                    combo.Items.Clear()
                    combo.Items.AddRange(columnNames)
                Next
            Catch ex As Exception
                ' Any failure in the handler, from the dialog through filling the lists, shows
                ' this message and is logged.
                MsgBox("The file could not be read as a CSV file.", MsgBoxStyle.Exclamation, "External Data Analysis")
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub btnReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReport.Click
            Try
                ' Strata is not checked, because after a file is opened it always has "(None)" or
                ' a column selected.
                If _ImportTable Is Nothing OrElse cboMonStatusOrd.SelectedItem Is Nothing OrElse cboMonStatus.SelectedItem Is Nothing _
                   OrElse cboMacroPlot.SelectedItem Is Nothing OrElse cboData.SelectedItem Is Nothing Then
                    MsgBox("Open a file and choose its monitoring status order, monitoring status, macro plot and data columns.", MsgBoxStyle.Exclamation, "External Data Analysis")
                    Return
                End If
                ' These collections start empty. FormatExternalData fills them in place, and they
                ' go on unchanged to the report.
                Dim strataReportData As New Dictionary(Of String, Double(,))
                Dim strataMaxPlots As New Dictionary(Of String, Integer)
                Dim strataPlots As New Dictionary(Of String, Integer())
                Dim methodHeaders As New List(Of String)
                Dim strataHeaders As New List(Of String)
                Dim strataMonStatusHeaders As New Dictionary(Of String, String())
                Dim strataPlotHeaders As New Dictionary(Of String, String())
                Dim strataMissingData As New Dictionary(Of String, Boolean)

                ' The data column text is passed twice, along with the short file name and the
                ' fixed label "External Data".
                Dim matrix As New StatisticsReports.DataFormat.ImportDataMatrix(_ImportTable, cboStrata.Text, cboMonStatusOrd.Text, cboMonStatus.Text,
                                                                                 cboMacroPlot.Text, cboData.Text, _FileName, "External Data", cboData.Text, "", "")
                matrix.FormatExternalData(strataReportData, strataMaxPlots, strataPlots, methodHeaders, strataHeaders, strataMonStatusHeaders,
                                          strataPlotHeaders, strataMissingData, chkFillZero.Checked)
                ' If no strata header was produced, nothing usable was read, so no report is
                ' opened.
                If strataHeaders.Count = 0 Then
                    MsgBox("No data could be read from the chosen columns.", MsgBoxStyle.Exclamation, "External Data Analysis")
                    Return
                End If

                ' The report gets Nothing as its first argument. The three combo indices are cast
                ' to the report option enums.
                Dim frmReport As New StatisticsReports.AnalysisReports.AnalysisReportDisplay(Nothing, OutputType.Report,
                    CType(cboReportType.SelectedIndex, ReportType), CType(cboAnalysisType.SelectedIndex, AnalysisType),
                    CType(cboPrecision.SelectedIndex, ReportDecimalPrecision), strataHeaders.ToArray, methodHeaders.ToArray,
                    strataMonStatusHeaders, strataPlotHeaders, strataReportData, strataMaxPlots, strataPlots, cboAlpha.Text, strataMissingData)
                ' Show opens the report without blocking, so several reports can be open at once.
                frmReport.Show()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
    End Class
End Namespace
