' Converts one flat result table into per-stratum matrices of numeric values, with macroplots as
' rows and monitoring statuses as columns. The constructor only stores the table and the column
' names. FormatData and FormatExternalData then run the same pipeline: sort a copy of the table,
' split it by stratum, build header lists, fill a string grid, then convert the grid to doubles.
' Missing cells are marked with -999, or with 0 when FormatExternalData is asked to fill them.
' Results go into caller-supplied dictionaries keyed by stratum value, and any exception is logged
' instead of being rethrown.
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace StatisticsReports.DataFormat
    ''' <summary>
    ''' Holds one source table and the column names to read from it; neither format method changes
    ''' these fields, so one instance can be formatted more than once.
    ''' </summary>
    Public Class ImportDataMatrix

        ''' <summary>
        ''' Never sorted or filtered in place; each format call sorts a view over it and works on
        ''' the copy that view produces.
        ''' </summary>
        Private _ImportTable As DataTable
        ''' <summary>
        ''' Either a column name or a sentinel meaning no stratification: "NoStrata" for FormatData
        ''' and "(None)" for FormatExternalData.
        ''' </summary>
        Private _Strata As String
        Private _MonStatusOrd As String
        Private _MonStatus As String
        Private _MacroPlot As String
        ''' <summary>
        ''' Column whose values become the matrix cells; each value must parse as a Double, and an
        ''' empty or DBNull value counts as missing.
        ''' </summary>
        Private _Data As String
        ''' <summary>
        ''' This and the four fields after it are never looked up as columns; they are only copied,
        ''' in declaration order, into MethodHeaders.
        ''' </summary>
        Private _ProjUnit As String
        Private _SampMeth As String
        Private _MethAttr As String
        Private _Units As String
        Private _Species As String


        ''' <summary>
        ''' Initializes a new instance of the ImportDataMatrix class. 
        ''' </summary>
        ''' <param name="ImportTable">DataTable queried from ImportTable (PVM Data Summary).</param>
        ''' <param name="Strata">Field to be used as Strata for report.</param>
        ''' <param name="MonStatusOrd">Field for MonitoringStatus-Ord.</param>
        ''' <param name="MonStatus">Field for MonitoringStatus.</param>
        ''' <param name="MacroPlot">Field for MacroPlotName.</param>
        ''' <param name="Data">Field for data being reported.</param>
        ''' <param name="ProjUnit">Field to be used as ProjectUnit for report.</param>
        ''' <param name="SampMeth">Field to be used as SamplingMethod for report.</param>
        ''' <param name="MethAttr">Field to be used as Method Attribute for report.</param>
        ''' <param name="Units">Field to be used as Units for report.</param>
        ''' <param name="Species">Field to be for Species data report.</param>
        Public Sub New(ByVal ImportTable As DataTable, _
                       ByVal Strata As String, _
                       ByVal MonStatusOrd As String, _
                       ByVal MonStatus As String, _
                       ByVal MacroPlot As String, _
                       ByVal Data As String, _
                       ByVal ProjUnit As String, _
                       ByVal SampMeth As String, _
                       ByVal MethAttr As String, _
                       ByVal Units As String, _
                       ByVal Species As String)
            ' No column is checked here; a name that is not in the table only fails later, inside
            ' the format methods, where the error is caught and logged.
            _ImportTable = ImportTable
            _Strata = Strata
            _MonStatusOrd = MonStatusOrd
            _MonStatus = MonStatus
            _MacroPlot = MacroPlot
            _Data = Data
            _ProjUnit = ProjUnit
            _SampMeth = SampMeth
            _MethAttr = MethAttr
            _Units = Units
            _Species = Species
        End Sub


        ''' <summary>
        ''' Rebuilds the six output dictionaries, one entry per distinct stratum, and appends to
        ''' MethodHeaders and StrataHeaders; the caller must pass non-null instances of all of them.
        ''' </summary>
        Public Sub FormatData _
        (ByRef StrataReportData As Dictionary(Of String, Double(,)), _
         ByRef StrataMaxPlots As Dictionary(Of String, Integer), _
         ByRef StrataPlots As Dictionary(Of String, Integer()), _
         ByRef MethodHeaders As List(Of String), _
         ByRef StrataHeaders As List(Of String), _
         ByRef StrataMonStatusHeaders As Dictionary(Of String, String()), _
         ByRef StrataPlotHeaders As Dictionary(Of String, String()), _
         ByRef StrataMissingData As Dictionary(Of String, Boolean))
            ' Any failure, such as a missing column or a non-numeric value, is logged in the Catch
            ' and not rethrown, so outputs may be left partly filled for strata already processed.
            Try

                Dim ImportView As DataView
                Dim ImportTable As DataTable

                Dim StrataField, MonStatusOrdField, MonStatusField, MacroPlotField, DataField As String

                Dim ProjUnits As List(Of String)
                Dim Stratas, MonStatuss, MacroPlots As List(Of String)
                Dim ImportRows As DataView
                Dim sourceTable As DataTable

                Dim MethodData(,) As String

                Dim Strata, MonStatus As String
                Dim xPos, yPos As Integer

                Dim MonStatusHeaders() As String
                Dim ReportData(,) As Double

                Dim containsMissingData As Boolean

                Dim maxPlots As Integer
                Dim MonStatusPlotCount() As Integer

                'clear data
                StrataReportData.Clear()
                ' The two List parameters are not cleared here, so a second call on the same lists
                ' appends another copy of the headers.
                StrataMaxPlots.Clear()
                StrataPlots.Clear()
                StrataMonStatusHeaders.Clear()
                StrataPlotHeaders.Clear()
                StrataMissingData.Clear()

                'instantiate DataView and DataTable
                ImportView = New DataView
                ImportTable = New DataTable

                'get list of distinct values
                If _Strata = "NoStrata" Then
                    StrataField = "NoStrata"
                Else
                    ' Columns(name) returns Nothing for an unknown name, so ToString throws and
                    ' control goes to the Catch; for a known name this yields the column's actual
                    ' name.
                    StrataField = _ImportTable.Columns(_Strata).ToString
                End If

                MonStatusOrdField = _ImportTable.Columns(_MonStatusOrd).ToString
                MonStatusField = _ImportTable.Columns(_MonStatus).ToString
                MacroPlotField = _ImportTable.Columns(_MacroPlot).ToString
                DataField = _ImportTable.Columns(_Data).ToString

                'Sort main dataview by strata,macroplotname if needed
                ImportView.Table = _ImportTable
                If StrataField = "NoStrata" Then
                    ' Sorting by ordinal, then macroplot, fixes the order in which statuses and
                    ' plots are first met below, which becomes the column and row order of each
                    ' matrix.
                    ImportView.Sort = MonStatusOrdField & "," & MacroPlotField
                Else
                    ImportView.Sort = StrataField & "," & MonStatusOrdField & "," & MacroPlotField
                End If
                'convert to datatable
                ImportTable = ImportView.ToTable

                ProjUnits = New List(Of String)
                Stratas = New List(Of String)
                MonStatuss = New List(Of String)
                MacroPlots = New List(Of String)


                ' Fixed order of five entries: project unit, sampling method, method attribute,
                ' units, species.
                ProjUnits.Add(_ProjUnit)
                ProjUnits.Add(_SampMeth)
                ProjUnits.Add(_MethAttr)
                ProjUnits.Add(_Units)
                ProjUnits.Add(_Species)


                'CREATE DISTINCT LIST OF STRATAS
                If StrataField = "NoStrata" Then
                    Stratas.Add("NoStrata")
                Else
                    ' Distinct strata are collected in sorted order; List.Contains makes this
                    ' linear in the number of strata for each row.
                    For Each row As DataRow In ImportTable.Rows
                        If Not (Stratas.Contains(row(ImportTable.Columns(StrataField)).ToString)) Then
                            Stratas.Add(row(ImportTable.Columns(StrataField)).ToString)
                        End If
                    Next
                End If


                ImportRows = New DataView(ImportTable)
                sourceTable = New DataTable

                For i = 0 To Stratas.Count - 1

                    If StrataField = "NoStrata" Then
                        ' Without strata the single pass uses the whole sorted table, keyed as
                        ' "NoStrata".
                        sourceTable = ImportTable
                    Else
                        ' Single quotes in the value are doubled so the filter expression stays
                        ' valid; for example A'B becomes [Field]='A''B'. The filtered ToTable
                        ' keeps the sort order.
                        ImportRows.RowFilter = "[" & StrataField & "]=" & "'" & Stratas(i).Replace("'", "''") & "'"
                        sourceTable = ImportRows.ToTable
                    End If

                    'clear lists
                    MonStatuss.Clear()
                    MacroPlots.Clear()

                    'Build list of unique MonStatuss and Macroplots
                    For Each row As DataRow In sourceTable.Rows
                        ' The status key joins "0", the ordinal, "-" and the status text; ordinal
                        ' 2 with status Post gives "02-Post", so the same text under different
                        ' ordinals forms separate columns.
                        If Not (MonStatuss.Contains("0" & row(sourceTable.Columns(MonStatusOrdField)).ToString & "-" & row(sourceTable.Columns(MonStatusField)).ToString)) Then
                            MonStatuss.Add("0" & row(sourceTable.Columns(MonStatusOrdField)).ToString & "-" & row(sourceTable.Columns(MonStatusField)).ToString)
                        End If
                    Next

                    For Each row As DataRow In sourceTable.Rows
                        ' Plots are listed in order of first appearance, and within the rows
                        ' sorted by ordinal that is the plot order of the lowest-ordinal status.
                        If Not (MacroPlots.Contains(row(sourceTable.Columns(MacroPlotField)).ToString)) Then
                            MacroPlots.Add(row(sourceTable.Columns(MacroPlotField)).ToString)
                        End If
                    Next

                    ' ReDim takes upper bounds, so row 0 and column 0 hold the headers, cells
                    ' start at (1,1), and the last row and column stay unused.
                    ReDim MethodData(MacroPlots.Count + 1, MonStatuss.Count + 1)

                    'Build heading list
                    For j = 0 To MacroPlots.Count - 1
                        MethodData(j + 1, 0) = MacroPlots(j)
                    Next

                    For k = 0 To MonStatuss.Count - 1
                        MethodData(0, k + 1) = MonStatuss(k)
                    Next

                    'Populate Data
                    For Each row As DataRow In sourceTable.Rows
                        ' Despite the variable name, this holds the row's macroplot name and is
                        ' matched against the row headers.
                        Strata = row(sourceTable.Columns(MacroPlotField)).ToString
                        MonStatus = "0" & row(sourceTable.Columns(MonStatusOrdField)).ToString & "-" & row(sourceTable.Columns(MonStatusField)).ToString
                        ' Both lookups below always find a match because the header lists were
                        ' built from these same rows; the default of 1 only applies if they did
                        ' not.
                        xPos = 1
                        yPos = 1
                        For x = 1 To MacroPlots.Count
                            If MethodData(x, 0) = Strata Then
                                xPos = x
                            End If
                        Next x

                        For y = 1 To MonStatuss.Count
                            If MethodData(0, y) = MonStatus Then
                                yPos = y
                            End If
                        Next y

                        ' If two rows share a plot and status, the later row overwrites the
                        ' earlier one; a DBNull value is stored as an empty string.
                        MethodData(xPos, yPos) = row(sourceTable.Columns(DataField)).ToString
                    Next

                    'reformat into Strata based report matrixes
                    ReDim MonStatusHeaders(MacroPlots.Count)
                    ' Upper bounds of Count - 1 give exactly one cell per plot and status, with
                    ' the header offset of MethodData removed.
                    ReDim ReportData(MacroPlots.Count - 1, MonStatuss.Count - 1)

                    ' Replaces the array from the ReDim above; despite its name, this array holds
                    ' the macroplot names that become StrataPlotHeaders.
                    MonStatusHeaders = MacroPlots.ToArray

                    'Copy iMACS values into doubleArray
                    containsMissingData = False

                    ' In VB, comparing a String to Nothing with = is also true for an empty
                    ' string, so both unfilled cells and DBNull values are marked -999.
                    For x = 1 To MacroPlots.Count
                        For y = 1 To MonStatuss.Count
                            'deal with empty cells/Missing Data
                            If MethodData(x, y) = Nothing Then
                                ReportData(x - 1, y - 1) = -999
                                containsMissingData = True
                            Else
                                ' Double.Parse uses the current culture; a value that cannot be
                                ' parsed throws, and the whole call stops in the Catch.
                                ReportData(x - 1, y - 1) = Double.Parse(MethodData(x, y))
                            End If
                        Next
                    Next

                    'get max plots
                    ReDim MonStatusPlotCount(MonStatuss.Count - 1)
                    ' The plot total for a stratum counts every distinct macroplot, including
                    ' plots with missing values.
                    maxPlots = MacroPlots.Count


                    'get individual plot count for each monstatus
                    For j = 0 To MonStatuss.Count - 1
                        Dim mpCount As Integer = 0
                        For k = 0 To MacroPlots.Count - 1
                            ' Counts the plots with data in this status column; for example, 4
                            ' plots with one -999 cell give 3.
                            If Not (ReportData(k, j) = -999) Then
                                mpCount += 1
                            End If
                        Next
                        MonStatusPlotCount(j) = mpCount
                    Next


                    ' Stratum keys are distinct, so Add cannot collide here; entries are added
                    ' only after a stratum has been fully converted.
                    StrataReportData.Add(Stratas(i), ReportData)
                    StrataMaxPlots.Add(Stratas(i), maxPlots)
                    StrataPlots.Add(Stratas(i), MonStatusPlotCount)
                    StrataMonStatusHeaders.Add(Stratas(i), MonStatuss.ToArray)
                    ' Each stratum's plot names line up with the rows of its ReportData, and its
                    ' status keys line up with the columns.
                    StrataPlotHeaders.Add(Stratas(i), MonStatusHeaders)
                    StrataMissingData.Add(Stratas(i), containsMissingData)
                Next

                ' The headers are appended only after every stratum succeeds, so a failed call
                ' leaves both lists unchanged.
                For Each method As String In ProjUnits
                    MethodHeaders.Add(method)
                Next
                For Each stratum As String In Stratas
                    StrataHeaders.Add(stratum)
                Next

            Catch ex As Exception
                ' The exception is handed to the shared logger with False and is swallowed, so
                ' callers cannot tell a failed format from a successful one except by inspecting
                ' the outputs.
                LogExceptionInFunction(ex, False)

            End Try

        End Sub


        ''' <summary>
        ''' Returns report data in proper 2 dimensional array format, strata headers
        ''' in a list, macroplot/monitoring status headers in an two-dimensional array and a list of plots for each strata
        ''' </summary>
        ''' <param name="StrataReportData">Strata/ReportData(,) key-value pair </param>
        ''' <param name="StrataHeaders">List of Strata</param>
        ''' <param name="StrataMonStatusHeaders">Strata/Monitoring Status headers key-value pair</param>
        ''' <param name="StrataPlotHeaders">Strata/Macroplot names headers key-value pair</param>
        ''' <param name="StrataPlots">Strata/Plots key-value pair</param>
        Public Sub FormatExternalData _
        (ByRef StrataReportData As Dictionary(Of String, Double(,)), _
         ByRef StrataMaxPlots As Dictionary(Of String, Integer), _
         ByRef StrataPlots As Dictionary(Of String, Integer()), _
         ByRef MethodHeaders As List(Of String), _
         ByRef StrataHeaders As List(Of String), _
         ByRef StrataMonStatusHeaders As Dictionary(Of String, String()), _
         ByRef StrataPlotHeaders As Dictionary(Of String, String()), _
         ByRef StrataMissingData As Dictionary(Of String, Boolean), _
         ByRef FillMissingDataZero As Boolean)
            ' Same pipeline as FormatData, except that "(None)" is the no-strata sentinel and
            ' FillMissingDataZero chooses what goes into missing cells.
            Try

                Dim ImportView As DataView
                Dim ImportTable As DataTable

                Dim StrataField, MonStatusOrdField, MonStatusField, MacroPlotField, DataField As String

                Dim ProjUnits As List(Of String)
                Dim Stratas, MonStatuss, MacroPlots As List(Of String)
                Dim ImportRows As DataView
                Dim sourceTable As DataTable

                Dim MethodData(,) As String

                Dim Strata, MonStatus As String
                Dim xPos, yPos As Integer

                Dim MonStatusHeaders() As String
                Dim ReportData(,) As Double

                Dim containsMissingData As Boolean

                Dim maxPlots As Integer
                Dim MonStatusPlotCount() As Integer

                'clear data
                StrataReportData.Clear()
                StrataMaxPlots.Clear()
                StrataPlots.Clear()
                StrataMonStatusHeaders.Clear()
                StrataPlotHeaders.Clear()
                StrataMissingData.Clear()

                'instantiate DataView and DataTable
                ImportView = New DataView
                ImportTable = New DataTable

                'get list of distinct values
                If _Strata = "(None)" Then
                    StrataField = "NoStrata"
                Else
                    StrataField = _ImportTable.Columns(_Strata).ToString
                End If

                MonStatusOrdField = _ImportTable.Columns(_MonStatusOrd).ToString
                MonStatusField = _ImportTable.Columns(_MonStatus).ToString
                MacroPlotField = _ImportTable.Columns(_MacroPlot).ToString
                DataField = _ImportTable.Columns(_Data).ToString

                'Sort main dataview by strata,macroplotname if needed
                ImportView.Table = _ImportTable
                If StrataField = "NoStrata" Then
                    ImportView.Sort = MonStatusOrdField & "," & MacroPlotField
                Else
                    ImportView.Sort = StrataField & "," & MonStatusOrdField & "," & MacroPlotField
                End If
                'convert to datatable
                ImportTable = ImportView.ToTable

                ProjUnits = New List(Of String)
                Stratas = New List(Of String)
                MonStatuss = New List(Of String)
                MacroPlots = New List(Of String)

                ProjUnits.Add(_ProjUnit)
                ProjUnits.Add(_SampMeth)
                ProjUnits.Add(_MethAttr)
                ProjUnits.Add(_Units)
                ProjUnits.Add(_Species)

                'CREATE DISTINCT LIST OF STRATAS
                If StrataField = "NoStrata" Then
                    Stratas.Add("NoStrata")
                Else
                    For Each row As DataRow In ImportTable.Rows
                        If Not (Stratas.Contains(row(ImportTable.Columns(StrataField)).ToString)) Then
                            Stratas.Add(row(ImportTable.Columns(StrataField)).ToString)
                        End If
                    Next
                End If

                ImportRows = New DataView(ImportTable)
                sourceTable = New DataTable

                For i = 0 To Stratas.Count - 1

                    If StrataField = "NoStrata" Then
                        sourceTable = ImportTable
                    Else
                        ' Quote doubling keeps the filter valid for values that contain
                        ' apostrophes.
                        ImportRows.RowFilter = "[" & StrataField & "]=" & "'" & Stratas(i).Replace("'", "''") & "'"
                        sourceTable = ImportRows.ToTable
                    End If

                    'clear lists
                    MonStatuss.Clear()
                    MacroPlots.Clear()

                    'Build list of unique MonStatuss and Macroplots
                    For Each row As DataRow In sourceTable.Rows
                        If Not (MonStatuss.Contains("0" & row(sourceTable.Columns(MonStatusOrdField)).ToString & "-" & row(sourceTable.Columns(MonStatusField)).ToString)) Then
                            MonStatuss.Add("0" & row(sourceTable.Columns(MonStatusOrdField)).ToString & "-" & row(sourceTable.Columns(MonStatusField)).ToString)
                        End If
                    Next

                    For Each row As DataRow In sourceTable.Rows
                        If Not (MacroPlots.Contains(row(sourceTable.Columns(MacroPlotField)).ToString)) Then
                            MacroPlots.Add(row(sourceTable.Columns(MacroPlotField)).ToString)
                        End If
                    Next

                    ' Same layout as in FormatData: headers in row 0 and column 0, and cells from
                    ' (1,1).
                    ReDim MethodData(MacroPlots.Count + 1, MonStatuss.Count + 1)

                    'Build heading list
                    For j = 0 To MacroPlots.Count - 1
                        MethodData(j + 1, 0) = MacroPlots(j)
                    Next

                    For k = 0 To MonStatuss.Count - 1
                        MethodData(0, k + 1) = MonStatuss(k)
                    Next

                    'Populate Data
                    For Each row As DataRow In sourceTable.Rows
                        Strata = row(sourceTable.Columns(MacroPlotField)).ToString
                        MonStatus = "0" & row(sourceTable.Columns(MonStatusOrdField)).ToString & "-" & row(sourceTable.Columns(MonStatusField)).ToString
                        xPos = 1
                        yPos = 1
                        For x = 1 To MacroPlots.Count
                            If MethodData(x, 0) = Strata Then
                                xPos = x
                            End If
                        Next x

                        For y = 1 To MonStatuss.Count
                            If MethodData(0, y) = MonStatus Then
                                yPos = y
                            End If
                        Next y

                        ' Later duplicate plot and status rows overwrite earlier ones here as
                        ' well.
                        MethodData(xPos, yPos) = row(sourceTable.Columns(DataField)).ToString
                    Next

                    'reformat into Strata based report matrixes
                    ReDim MonStatusHeaders(MacroPlots.Count)
                    ReDim ReportData(MacroPlots.Count - 1, MonStatuss.Count - 1)

                    MonStatusHeaders = MacroPlots.ToArray

                    'Copy iMACS values into doubleArray
                    containsMissingData = False

                    For x = 1 To MacroPlots.Count
                        For y = 1 To MonStatuss.Count
                            'deal with empty cells/Missing Data
                            If MethodData(x, y) = Nothing Then

                                ' A missing cell still sets containsMissingData whichever fill is
                                ' chosen, so the flag reports gaps even when they appear as 0.
                                If FillMissingDataZero = True Then
                                    'Fill missing data with 0
                                    ReportData(x - 1, y - 1) = 0
                                Else
                                    ReportData(x - 1, y - 1) = -999
                                End If

                                containsMissingData = True
                            Else
                                ReportData(x - 1, y - 1) = Double.Parse(MethodData(x, y))
                            End If
                        Next
                    Next

                    'get max plots
                    ReDim MonStatusPlotCount(MonStatuss.Count - 1)
                    maxPlots = MacroPlots.Count

                    'get individual plot count for each monstatus
                    For j = 0 To MonStatuss.Count - 1
                        Dim mpCount As Integer = 0
                        For k = 0 To MacroPlots.Count - 1
                            ' Zero-filled cells are not -999, so they count as plots; with 4 plots
                            ' and one missing cell the count is 4 when filling with zero and 3
                            ' otherwise.
                            If Not (ReportData(k, j) = -999) Then
                                mpCount += 1
                            End If
                        Next
                        MonStatusPlotCount(j) = mpCount
                    Next

                    ' Outputs are keyed and ordered exactly as in FormatData, so callers can
                    ' consume either method's results the same way.
                    StrataReportData.Add(Stratas(i), ReportData)
                    StrataMaxPlots.Add(Stratas(i), maxPlots)
                    StrataPlots.Add(Stratas(i), MonStatusPlotCount)
                    StrataMonStatusHeaders.Add(Stratas(i), MonStatuss.ToArray)
                    StrataPlotHeaders.Add(Stratas(i), MonStatusHeaders)
                    StrataMissingData.Add(Stratas(i), containsMissingData)
                Next

                For Each method As String In ProjUnits
                    MethodHeaders.Add(method)
                Next
                For Each stratum As String In Stratas
                    StrataHeaders.Add(stratum)
                Next

            Catch ex As Exception
                ' As in FormatData, the error is logged and not rethrown, and outputs may hold
                ' only the strata finished before the failure.
                LogExceptionInFunction(ex, False)

            End Try

        End Sub

    End Class

End Namespace
