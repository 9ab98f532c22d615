Imports Microsoft.Reporting.WinForms
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace SummaryReports
''' <summary>
''' Windows Forms host that either shows an embedded RDLC report bound to one DataTable, or, in
''' CSV-only mode, writes that table to a delimited text file with a unit-description line and then
''' closes itself. The constructors only capture state; the real work happens in Reports_Load, which
''' runs when the form is shown and picks one of the two paths from _CSVOnly.
''' </summary>
Public Class ReportDisplay
    ''' <summary>
    ''' Resource name of the RDLC layout, handed to the ReportViewer's LocalReport in Reports_Load.
    ''' </summary>
    Dim _ReportEmbeddedResource As String
    ''' <summary>
    ''' Typed DataSet that owns the working table. Reports_Load uses it, together with the table
    ''' name, to build the report data source name when no explicit name was given.
    ''' </summary>
    Dim _PELTALINSummaryDataset As PELTALINDataAccess.PELTALINSummaryDataSet
    ''' <summary>
    ''' The table that feeds both the report viewer and the CSV export.
    ''' </summary>
    Dim _DataTable As DataTable
    ''' <summary>
    ''' Explicit report data source name. It stays Nothing unless the three-argument constructor
    ''' sets it, and while it is Nothing the name is derived from the DataSet and table names
    ''' instead.
    ''' </summary>
    Dim _DataSourceName As String = Nothing

    'optional CSV output
    Private _CSVOnly As Boolean
    ''' <summary>
    ''' Target path for CSV output. Reports_Load refuses to export when this is Nothing.
    ''' </summary>
    Private _FileName As String
    ''' <summary>
    ''' Report key passed to DataTable2CSV. It selects the unit line, any sorting, column removals
    ''' and header short names.
    ''' </summary>
    Private _Report As String
    ''' <summary>
    ''' Unit system key. Only the exact value "English" selects English units, and any other value,
    ''' including Nothing, gives the metric text.
    ''' </summary>
    Private _UnitSystem As String

    ''' <summary>
    ''' Report-viewer constructor. It never sets up CSV output, and it supplies the data source name
    ''' the RDLC expects.
    ''' </summary>
    Public Sub New(ByVal ReportEmbeddedResource As String, ByVal WorkingTable As DataTable, ByVal DataSourceName As String)
        ' Chains with CSVOnly False and a Nothing file name, so the CSV block in the other
        ' constructor is skipped and the form stays visible.
        Me.New(ReportEmbeddedResource, WorkingTable, False, Nothing, Nothing, Nothing)

        ' Assigned after the chained call because that constructor does not take a data source
        ' name. A non-Nothing value here later overrides the DataSet-based name in Reports_Load.
        _DataSourceName = DataSourceName
    End Sub

    'add optional CSV output
    Public Sub New(ByVal ReportEmbeddedResource As String, ByVal WorkingTable As DataTable, ByVal CSVOnly As Boolean, ByVal fileName As String, ByVal report As String, ByVal UnitSystem As String)
        ' Must run first so that Visible and the designer-created report viewer exist before
        ' anything else touches the form.
        Me.InitializeComponent()
        ' Stored even when fileName is Nothing. Reports_Load then sees CSV mode without a path and
        ' shows an error instead of exporting.
        _CSVOnly = CSVOnly             ' only want csv output
        ' File name, report key and unit system are stored only together. A caller that passes
        ' CSVOnly True with a Nothing file name leaves all three unset.
        If fileName IsNot Nothing Then ' if the necessary parameters are present
            _FileName = fileName
            _Report = report
            _UnitSystem = UnitSystem
            ' Hides the form up front so a CSV-only run does not flash a window. Reports_Load
            ' hides it again before writing.
            If _CSVOnly = True Then Me.Visible = False
        End If

        Try
            _ReportEmbeddedResource = ReportEmbeddedResource
            ' Implicit conversion of the table's owning DataSet to the typed DataSet. It is
            ' Nothing when the table has no DataSet. A DataSet of another type makes the
            ' conversion throw, and then _DataTable is left unset because its assignment comes
            ' after this line.
            _PELTALINSummaryDataset = WorkingTable.DataSet

            ' Same table object as the caller's, not a copy. Changes made during export, such as
            ' the Mature column rename and DefaultView sorts, show up in the caller's table.
            _DataTable = WorkingTable

        Catch ex As Exception
            ' Construction failures are logged rather than rethrown, so the form still opens,
            ' possibly with unset fields.
            Call LogExceptionFromFormLaunch(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Comma-separated convenience overload. It forwards everything to the full overload with ","
    ''' as the separator.
    ''' </summary>
    Public Overloads Sub DataTable2CSV(ByVal table As System.Data.DataTable, ByVal filename As String, ByVal report As String, ByVal UnitSystem As String)
        DataTable2CSV(table, filename, ",", report, UnitSystem)
    End Sub

    ''' <summary>
    ''' Writes the table as delimited text: an optional unit line plus a blank line, then one header
    ''' row, then one line per data row. Headers and values go through the same column filters, so
    ''' every data field stays under its header. It has no Catch, so I/O or missing-column errors
    ''' reach the caller after the Finally closes the file.
    ''' </summary>
    Public Overloads Sub DataTable2CSV(ByVal table As System.Data.DataTable, ByVal filename As String, _
                                     ByVal sepChar As String, ByVal report As String, ByVal UnitSystem As String)
        Dim writer As System.IO.StreamWriter = Nothing
        Try
            ' Creates or overwrites the file at filename. An invalid or locked path throws here,
            ' before anything is written.
            writer = New System.IO.StreamWriter(filename)
            ' Each recognised report key writes a one-line description of the units used, chosen
            ' by UnitSystem, followed by an empty line. Keys that match none of the branches get
            ' no unit lines, and the file starts directly with the header row.
            If report = "PlotDescription" Then
                If UnitSystem = "English" Then
                    writer.writeline("Heights = feet | Flame length = feet | Spread rate = feet / min.")
                    writer.writeline("")
                Else
                    writer.writeline("Heights = meters | Flame length = meters | Spread rate = meters / min.")
                    writer.writeline("")
                End If
            ElseIf report = "FireBehavior" Then
                If UnitSystem = "English" Then
                    writer.writeline _
                    ("Elevation = feet | Temperatures = degress F | Wind speeds = mph | Spread rate = feet / min. | " & _
                     "Flame len./ht./depth = feet | Spotting distances = feet | Plume height = feet")
                    writer.writeline("")
                Else
                    writer.writeline _
                    ("Elevation = meters | Temperatures = degress C | Wind speeds = kph | Spread rate = meters / min. | " & _
                     "Flame len./ht./depth = meters | Spotting distances = meters | Plume height = meters")
                    writer.writeline("")
                End If
            ElseIf report = "Trees" Or report = "TreesTotTreeAvg" Then
                If UnitSystem = "English" Then
                    writer.writeline("Densities = per acre | BA = sq. ft. / acre | Heights = feet | QMD = inches")
                    writer.writeline("")
                Else
                    writer.writeline("Densities = per ha | BA = sq. m / ha | Heights = meters | QMD = cm")
                    writer.writeline("")
                End If
            ElseIf report = "TreesbySpecies" Or report = "TreesbySpeciesTotTreeAvg" Then
                If UnitSystem = "English" Then
                    writer.writeline("Densities = per acre | BA = sq. ft. / acre | Heights = feet | QMD = inches")
                    writer.writeline("")
                Else
                    writer.writeline("Densities = per ha | BA = sq. m / ha | Heights = meters | QMD = cm")
                    writer.writeline("")
                End If
            ElseIf report = "VariableRadiusTrees" Then
                If UnitSystem = "English" Then
                    writer.writeline("Densities = per acre | BA = sq. ft. / acre | Heights = feet | QMD = inches")
                    writer.writeline("")
                Else
                    writer.writeline("Densities = per ha | BA = sq. m / ha | Heights = meters | QMD = cm")
                    writer.writeline("")
                End If
            ElseIf report = "VariableRadiusTreesbySpecies" Then
                If UnitSystem = "English" Then
                    writer.writeline("Densities = per acre | BA = sq. ft. / acre | Heights = feet | QMD = inches")
                    writer.writeline("")
                Else
                    writer.writeline("Densities = per ha | BA = sq. m / ha | Heights = meters | QMD = cm")
                    writer.writeline("")
                End If
            ElseIf report = "TreesFireEffects" Then
                If UnitSystem = "English" Then
                    writer.writeline("Heights = feet")
                    writer.writeline("")
                Else
                    writer.writeline("Heights = meters")
                    writer.writeline("")
                End If
            ElseIf report = "TreesFireEffectsbySpecies" Then
                If UnitSystem = "English" Then
                    writer.writeline("Heights = feet")
                    writer.writeline("")
                Else
                    writer.writeline("Heights = meters")
                    writer.writeline("")
                End If
            ElseIf report = "SeedlingsSaplings" Then
                If UnitSystem = "English" Then
                    writer.writeline("Densities = per acre")
                    writer.writeline("")
                Else
                    writer.writeline("Densities = per ha")
                    writer.writeline("")
                End If
            ElseIf report = "SeedlingsSaplingsbySpecies" Then
                If UnitSystem = "English" Then
                    writer.writeline("Densities = per acre")
                    writer.writeline("")
                Else
                    writer.writeline("Densities = per ha")
                    writer.writeline("")
                End If
            ElseIf report = "SurfaceFuels" Or report = "SurfaceFuelsCustomFuelConstants" Then
                If UnitSystem = "English" Then
                    writer.writeline("Fuel Loadings = tons / acre")
                    writer.writeline("")
                Else
                    writer.writeline("Fuel Loadings = kilograms / sq. meter")
                    writer.writeline("")
                End If
            ElseIf report = "SurfaceFuelsVegetation" Or report = "SurfaceFuelsVegetationCustomFuelConstants" Then
                If UnitSystem = "English" Then
                    writer.writeline("Height = feet | Biomass = tons / acre")
                    writer.writeline("")
                Else
                    writer.writeline("Height = meters | Biomass = kilograms / sq. meter")
                    writer.writeline("")
                End If
            ElseIf report = "SpeciesComposition" Then
                If UnitSystem = "English" Then
                    writer.writeline("Height = feet")
                    writer.writeline("")
                Else
                    writer.writeline("Height = meters")
                    writer.writeline("")
                End If
            ElseIf report = "CoverFrequency" Then
                If UnitSystem = "English" Then
                    writer.writeline("Height = feet")
                    writer.writeline("")
                Else
                    writer.writeline("Height = meters")
                    writer.writeline("")
                End If
            ElseIf report = "LineIntercept" Then
                If UnitSystem = "English" Then
                    writer.writeline("Height = feet")
                    writer.writeline("")
                Else
                    writer.writeline("Height = meters")
                    writer.writeline("")
                End If
            ElseIf report = "CoverPoints" Then
                If UnitSystem = "English" Then
                    writer.writeline("Height = feet")
                    writer.writeline("")
                Else
                    writer.writeline("Height = meters")
                    writer.writeline("")
                End If
            ElseIf report = "CoverPointsbyTransect" Then
                If UnitSystem = "English" Then
                    writer.writeline("Height = feet")
                    writer.writeline("")
                Else
                    writer.writeline("Height = meters")
                    writer.writeline("")
                End If
            ElseIf report = "DensityQuadrats" Then
                If UnitSystem = "English" Then
                    writer.writeline("Densities = per sq. foot ; per acre | Height = feet")
                    writer.writeline("")
                Else
                    writer.writeline("Densities = per sq. m ; per ha | Height = meters")
                    writer.writeline("")
                End If
            ElseIf report = "DensityBelts" Then
                If UnitSystem = "English" Then
                    writer.writeline("Densities = per sq. foot ; per acre | Height = feet")
                    writer.writeline("")
                Else
                    writer.writeline("Densities = per sq. m ; per ha | Height = meters")
                    writer.writeline("")
                End If
            ElseIf report = "BiomassPlants" Then
                If UnitSystem = "English" Then
                    writer.writeline("Biomass = tons / acre")
                    writer.writeline("")
                Else
                    writer.writeline("Biomass = kilograms / sq. meter")
                    writer.writeline("")
                End If
            ElseIf report = "SurfaceFuelsAlaska" Or report = "SurfaceFuelsAlaskaCustomFuelConstants" Then
                If UnitSystem = "English" Then
                    writer.writeline("Fuel Loadings = tons / acre")
                    writer.writeline("")
                Else
                    writer.writeline("Fuel Loadings = kilograms / sq. meter")
                    writer.writeline("")
                End If
            ElseIf report = "SurfaceFuelsPiles" Then
                If UnitSystem = "English" Then
                    writer.writeline("Fuel Loadings = tons / acre | Mass = tons | Area = sq. feet")
                    writer.writeline("")
                Else
                    writer.writeline("Fuel Loadings = kilograms / sq. meter | Mass = metric tons | Area = sq. meters")
                    writer.writeline("")
                End If
            ElseIf report = "ARSCoverPoints" Then
                If UnitSystem = "English" Then
                    writer.writeline("Height = inches")
                    writer.writeline("")
                Else
                    writer.writeline("Height = cm")
                    writer.writeline("")
                End If
            ElseIf report = "Biomass Fuels" Then
                If UnitSystem = "English" Then
                    writer.writeline _
                    ("Fuel Loadings and Biomass = tons / acre | Heights = feet | Residue depth = inches | Canopy Fuel BD = pounds / cu. ft.")
                    writer.writeline("")
                Else
                    writer.writeline _
                    ("Fuel Loadings and Biomass = kilograms / sq. meter | Heights = meters | Residue depth = cm | Canopy Fuel BD = kg / cu. m")
                    writer.writeline("")
                End If
            ElseIf report = "PhotoLoad" Then
                If UnitSystem = "English" Then
                    writer.writeline("Fuel Loadings = tons / acre")
                    writer.writeline("")
                Else
                    writer.writeline("Fuel Loadings = kilograms / sq. meter")
                    writer.writeline("")
                End If
            ElseIf report = "FALogs" Or report = "FALogs_wCustomFuelConstants" Then
                If UnitSystem = "English" Then
                    writer.writeline("Fuel Loadings = tons / acre | Volumes = cu. ft. / acre | Densities = per acre")
                    writer.writeline("")
                Else
                    writer.writeline("Fuel Loadings = kilograms / sq. meter | Volumes = cu. m / ha | Densities = per ha")
                    writer.writeline("")
                End If
            ElseIf report = "RarePlants" Then
                If UnitSystem = "English" Then
                    writer.writeline("Distances = feet | Diameters = inches | Height = feet")
                    writer.writeline("")
                Else
                    writer.writeline("Distances = meters | Diameters = centimeters | Height = meters")
                    writer.writeline("")
                End If
            ElseIf report = "SurfaceFuelsFWDFuelConstants" Then
                writer.writeline("Lengths = feet | Azimuth = degrees | Slope = percent | QMD = inches | NHC = unitless | SG = unitless")
                writer.writeline("")
                'sorted for the "Fuels Not Required to be Collected" report
                table.defaultview.sort = "Macroplot ASC, MonstatusOrd ASC, Transect ASC"
                Dim SortedTable As DataView = table.DefaultView
                ' ToTable copies the rows in sorted order into a new table with the same columns.
                ' Only the local variable is rebound, so the caller's reference still points to
                ' the unsorted original.
                table = SortedTable.ToTable()

            ElseIf report = "SurfaceFuelsCWDFuelConstants" Then
                writer.writeline("Length = feet | Slope = percent | Diameter = inches | SG = unitless")
                writer.writeline("")
                'sorted for the "Fuels Not Required to be Collected" report
                table.defaultview.sort = "Macroplot ASC, MonstatusOrd ASC, Transect ASC, LogNum ASC"
                Dim SortedTable As DataView = table.DefaultView
                ' Same sort-and-copy as the FWD branch, with LogNum added as the last sort key.
                table = SortedTable.ToTable()

            ElseIf report = "SurfaceFuelsDLFuelConstants" Then
                writer.writeline("Depths = inches | BD = lbs. / cu. ft.")
                writer.writeline("")
                'sorted for the "Fuels Not Required to be Collected" report
                table.defaultview.sort = "Macroplot ASC, MonstatusOrd ASC, Transect ASC, SampLoc ASC"
                Dim SortedTable As DataView = table.DefaultView
                ' Sort-and-copy with SampLoc as the final key.
                table = SortedTable.ToTable()

            ElseIf report = "SurfaceFuelsVegetationFuelConstants" Then
                writer.writeline("Height = feet | BD = lbs. / cu. ft.")
                writer.writeline("")
                'sorted for the "Fuels Not Required to be Collected" report
                table.defaultview.sort = "Macroplot ASC, MonstatusOrd ASC, Transect ASC, SampLoc ASC, Item ASC"
                Dim SortedTable As DataView = table.DefaultView
                ' Sort-and-copy that adds Item after SampLoc.
                table = SortedTable.ToTable()

            ElseIf report = "FALogsFuelConstants" Then
                writer.writeline("Plot size = acres | Diameters = inches | Length = feet | SG = unitless")
                writer.writeline("")
                'sorted for the "Fuels Not Required to be Collected" report
                table.defaultview.sort = "Macroplot ASC, MonstatusOrd ASC, LogNumber ASC"
                Dim SortedTable As DataView = table.DefaultView
                ' Sort-and-copy keyed on LogNumber instead of Transect, since this branch's sort
                ' string names no Transect column.
                table = SortedTable.ToTable()
            End If

            ' Holds "" before the first field and sepChar afterwards, so no leading or trailing
            ' separator is written. The data loop reuses it after resetting it for each row.
            Dim separator As String = ""
            Dim outputColumnHeader As String = ""
            ' Declared but never assigned or read. Each value is built in the per-column
            ' valueBuilder instead.
            Dim Valuestring As String = ""

            ' #######################################################
            '             Row of   column names
            '********************************************************
            With New System.Text.StringBuilder
                ' Header pass. Any skip rule added here must be repeated in the data pass further
                ' down, or values will shift under the wrong headers.
                For Each column As DataColumn In table.Columns
                    'skip these anachronistic columns
                    If column.DataType Is System.Type.GetType("System.Guid") Then Continue For
                    ' These legacy unit columns are dropped from every report.
                    If column.ColumnName = "ProjUnit" Or column.ColumnName = "RegUnit" Then Continue For
                    ' Dropped from every report, whether or not they exist in the table.
                    If column.ColumnName = "DBH2Sum" Or column.ColumnName = "DBH2SumCount" Then Continue For

                    'remove some columns for the SeedlingsSaplings reports
                    If ((report = "SeedlingsSaplingsbySpecies") Or (report = "SeedlingsSaplings")) AndAlso _
                        (column.ColumnName = "Mature" Or _
                         column.ColumnName = "Sapling" Or _
                         column.ColumnName = "Seedling" Or _
                         column.ColumnName = "Snag" Or _
                         column.ColumnName = "Total" Or _
                         column.ColumnName = "BA" Or _
                         column.ColumnName = "LiCrBHt" Or _
                         column.ColumnName = "Height" Or _
                         column.ColumnName = "QMD" Or _
                         column.ColumnName = "CrFuBHt" Or _
                         column.ColumnName = "CrScPct" Or _
                         column.ColumnName = "ScorchHt" Or _
                         column.ColumnName = "CharHt" Or _
                         column.ColumnName = "CrwnRto") _
                        Then Continue For

                    'remove some columns for the TreesFireEffects reports
                    If ((report = "TreesFireEffects") Or (report = "TreesFireEffectsbySpecies")) AndAlso _
                    (column.ColumnName = "Mature" Or _
                     column.ColumnName = "Sapling" Or _
                     column.ColumnName = "Seedling" Or _
                     column.ColumnName = "Snag" Or _
                     column.ColumnName = "Total" Or _
                     column.ColumnName = "BA" Or _
                     column.ColumnName = "BASapling" Or _
                     column.ColumnName = "Height" Or _
                     column.ColumnName = "QMD" Or _
                     column.ColumnName = "LiveSeedling" Or _
                     column.ColumnName = "DeadSeedling" Or _
                     column.ColumnName = "LiveSapling" Or _
                     column.ColumnName = "DeadSapling" Or _
                     column.ColumnName = "CrwnRto") _
                    Then Continue For

                    ' The four Trees keys share two rules: CrwnRto is dropped, and Mature is shown
                    ' as Individuals.
                    If (report = "Trees" Or report = "TreesbySpecies" Or
                        report = "TreesTotTreeAvg" Or report = "TreesbySpeciesTotTreeAvg") Then
                        ' Same exclusion as the data pass further down, which keeps header and
                        ' value counts equal.
                        If column.ColumnName = "CrwnRto" Then Continue For 'check if current column is CrwnRto
                        ' Renames the DataColumn itself, not just the header text. The change
                        ' persists in the shared table, and a later export of the same table finds
                        ' Individuals rather than Mature. The data pass reads values by the new
                        ' name.
                        If column.ColumnName = "Mature" Then column.ColumnName = "Individuals"
                    End If
                    'set some more column name shortcuts
                    outputColumnHeader = column.ColumnName  ' get column header
                    'fix to changes in the summary data set
                    If report = "PELTALINSummaryDataSet_MacroPlot_Report" Then
                        ' Header-only alias. The DataColumn keeps its name, so values are still
                        ' read from DefaultMonStatus.
                        If outputColumnHeader = "DefaultMonStatus" Then outputColumnHeader = "LegacyMonStatus"
                    End If
                    If report = "PELTALINSummaryDataSet_sp_PlotReport" Then
                        ' Header-only rename, like the macroplot alias above, for the plot
                        ' report's monitoring status column.
                        If outputColumnHeader = "SampleEvent_DefaultMonitoringStatus" Then outputColumnHeader = "SampleEvent_LegacyMonitoringStatus"
                    End If

                    'short names for the Surface Fuel reports
                    If report = "SurfaceFuels" Then
                        ' Each match sets the short header and jumps straight to the append label,
                        ' skipping all later rename checks. For example, Th_3_6_Snd becomes
                        ' 3_<6_Snd.
                        If outputColumnHeader = "ThSound" Then outputColumnHeader = ">3_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThRotten" Then outputColumnHeader = ">3_Rot" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "Th_3_6_Snd" Then outputColumnHeader = "3_<6_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Th_3_6_Rot" Then outputColumnHeader = "3_<6_Rot" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Th_6_12_Snd" Then outputColumnHeader = "6_<12_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Th_6_12_Rot" Then outputColumnHeader = "6_<12_Rot" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Th_12_20_Snd" Then outputColumnHeader = "12_<20_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Th_12_20_Rot" Then outputColumnHeader = "12_<20_Rot" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Th_20_35_Snd" Then outputColumnHeader = "20_<35_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Th_20_35_Rot" Then outputColumnHeader = "20_<35_Rot" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Th_35_50_Snd" Then outputColumnHeader = "35_<50_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Th_35_50_Rot" Then outputColumnHeader = "35_<50_Rot" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Th_GT_50_Snd" Then outputColumnHeader = "50>_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Th_GT_50_Rot" Then outputColumnHeader = "50>_Rot" : GoTo GetDefinedStringBuilder

                        ' The DcNSzM columns map to a size range plus DCN. For example,
                        ' ThousandHourDc2Sz3 becomes 9_<12_DC2 and Sz5 becomes >20_DC2.
                        If outputColumnHeader = "ThousandHourDc1Sz1" Then outputColumnHeader = "3_<6_DC1" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc1Sz2" Then outputColumnHeader = "6_<9_DC1" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc1Sz3" Then outputColumnHeader = "9_<12_DC1" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc1Sz4" Then outputColumnHeader = "12_<20_DC1" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc1Sz5" Then outputColumnHeader = ">20_DC1" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "ThousandHourDc2Sz1" Then outputColumnHeader = "3_<6_DC2" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc2Sz2" Then outputColumnHeader = "6_<9_DC2" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc2Sz3" Then outputColumnHeader = "9_<12_DC2" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc2Sz4" Then outputColumnHeader = "12_<20_DC2" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc2Sz5" Then outputColumnHeader = ">20_DC2" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "ThousandHourDc3Sz1" Then outputColumnHeader = "3_<6_DC3" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc3Sz2" Then outputColumnHeader = "6_<9_DC3" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc3Sz3" Then outputColumnHeader = "9_<12_DC3" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc3Sz4" Then outputColumnHeader = "12_<20_DC3" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc3Sz5" Then outputColumnHeader = ">20_DC3" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "ThousandHourDc4Sz1" Then outputColumnHeader = "3_<6_DC4" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc4Sz2" Then outputColumnHeader = "6_<9_DC4" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc4Sz3" Then outputColumnHeader = "9_<12_DC4" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc4Sz4" Then outputColumnHeader = "12_<20_DC4" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc4Sz5" Then outputColumnHeader = ">20_DC4" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "ThousandHourDc5Sz1" Then outputColumnHeader = "3_<6_DC5" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc5Sz2" Then outputColumnHeader = "6_<9_DC5" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc5Sz3" Then outputColumnHeader = "9_<12_DC5" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc5Sz4" Then outputColumnHeader = "12_<20_DC5" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThousandHourDc5Sz5" Then outputColumnHeader = ">20_DC5" : GoTo GetDefinedStringBuilder
                    End If

                    'short names for the FALogs report
                    If report = "FALogs" Then
                        ' FALogs reuses the surface fuel short names, but from ThHr-prefixed
                        ' column names. It also maps the Fuel_*_H and Fuel_*_S columns onto the
                        ' Snd and Rot names.
                        If outputColumnHeader = "ThHr" Then outputColumnHeader = "3>" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "ThSound" Then outputColumnHeader = ">3_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThRotten" Then outputColumnHeader = ">3_Rot" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "ThHrDc1Sz1" Then outputColumnHeader = "3_<6_DC1" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc1Sz2" Then outputColumnHeader = "6_<9_DC1" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc1Sz3" Then outputColumnHeader = "9_<12_DC1" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc1Sz4" Then outputColumnHeader = "12_<20_DC1" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc1Sz5" Then outputColumnHeader = ">20_DC1" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "ThHrDc2Sz1" Then outputColumnHeader = "3_<6_DC2" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc2Sz2" Then outputColumnHeader = "6_<9_DC2" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc2Sz3" Then outputColumnHeader = "9_<12_DC2" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc2Sz4" Then outputColumnHeader = "12_<20_DC2" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc2Sz5" Then outputColumnHeader = ">20_DC2" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "ThHrDc3Sz1" Then outputColumnHeader = "3_<6_DC3" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc3Sz2" Then outputColumnHeader = "6_<9_DC3" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc3Sz3" Then outputColumnHeader = "9_<12_DC3" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc3Sz4" Then outputColumnHeader = "12_<20_DC3" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc3Sz5" Then outputColumnHeader = ">20_DC3" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "ThHrDc4Sz1" Then outputColumnHeader = "3_<6_DC4" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc4Sz2" Then outputColumnHeader = "6_<9_DC4" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc4Sz3" Then outputColumnHeader = "9_<12_DC4" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc4Sz4" Then outputColumnHeader = "12_<20_DC4" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc4Sz5" Then outputColumnHeader = ">20_DC4" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "ThHrDc5Sz1" Then outputColumnHeader = "3_<6_DC5" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc5Sz2" Then outputColumnHeader = "6_<9_DC5" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc5Sz3" Then outputColumnHeader = "9_<12_DC5" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc5Sz4" Then outputColumnHeader = "12_<20_DC5" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThHrDc5Sz5" Then outputColumnHeader = ">20_DC5" : GoTo GetDefinedStringBuilder

                        ' Fuel_*_H columns get the Snd suffix and Fuel_*_S columns the Rot suffix.
                        ' For example, Fuel_6_12_H becomes 6_<12_Snd.
                        If outputColumnHeader = "Fuel_3_6_H" Then outputColumnHeader = "3_<6_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Fuel_6_12_H" Then outputColumnHeader = "6_<12_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Fuel_12_20_H" Then outputColumnHeader = "12_<20_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Fuel_20_35_H" Then outputColumnHeader = "20_<35_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Fuel_35_50_H" Then outputColumnHeader = "35_<50_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Fuel_gt_50_H" Then outputColumnHeader = "50>_Snd" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "Fuel_3_6_S" Then outputColumnHeader = "3_<6_Rot" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Fuel_6_12_S" Then outputColumnHeader = "6_<12_Rot" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Fuel_12_20_S" Then outputColumnHeader = "12_<20_Rot" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Fuel_20_35_S" Then outputColumnHeader = "20_<35_Rot" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Fuel_35_50_S" Then outputColumnHeader = "35_<50_Rot" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "Fuel_gt_50_S" Then outputColumnHeader = "50>_Rot" : GoTo GetDefinedStringBuilder
                    End If

                    If report = "PhotoLoad" Then
                        ' Only ThHr is shortened for PhotoLoad, and all other headers keep their
                        ' column names.
                        If outputColumnHeader = "ThHr" Then outputColumnHeader = "3>" : GoTo GetDefinedStringBuilder
                    End If

                    'short names for the "Biomass Fuels" report
                    If report = "Biomass Fuels" Then
                        ' The Biomass Fuels short names use a >3/9/20 range scheme that differs
                        ' from the other fuel reports. For example, GT3To9Snd becomes >3_9_Snd.
                        If outputColumnHeader = "ThouHrSnd" Then outputColumnHeader = ">3_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "ThouHrRott" Then outputColumnHeader = ">3_Rot" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "GT3To9Snd" Then outputColumnHeader = ">3_9_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "GT3To9Rott" Then outputColumnHeader = ">3_9_Rot" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "GT9To20Snd" Then outputColumnHeader = ">9_20_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "GT9To20Rott" Then outputColumnHeader = ">9_20_Rott" : GoTo GetDefinedStringBuilder

                        If outputColumnHeader = "GT20Snd" Then outputColumnHeader = ">20_Snd" : GoTo GetDefinedStringBuilder
                        If outputColumnHeader = "GT20Rott" Then outputColumnHeader = ">20_Rot" : GoTo GetDefinedStringBuilder
                    End If

                    'write the column name to the string builder
GetDefinedStringBuilder:
                    ' Every kept column ends up here, whether renamed or not. Header text is
                    ' written without quotes or escaping. For columns Macroplot and Total with a
                    ' comma, the row reads Macroplot,Total.
                    .Append(separator & outputColumnHeader)
                    ' Any column after the first gets a separator before it.
                    separator = sepChar

                Next 'column in table.columns
                'write the column headers
                writer.writeline(.ToString)

            End With 'New System.Text.StringBuilder

            ' #######################################################
            '             Row of data
            '******************************************************** 
            For Each row As DataRow In table.Rows
                ' Resets the separator so each data line starts without a leading separator.
                separator = ""
                ' rowBuilder collects the whole line. valueBuilder is reused for each field and
                ' cleared at the start of each column.
                Dim rowBuilder As New System.Text.StringBuilder
                Dim valueBuilder As New System.Text.StringBuilder
                'skip the rows without a species
                If (report = "SeedlingsSaplingsbySpecies" Or
                   report = "TreesbySpecies" Or
                   report = "TreesFireEffectsbySpecies" Or
                    report = "VariableRadiusTreesbySpecies") _
                    AndAlso
                    ' The by-species reports need a Species column. Rows with a DBNull species are
                    ' left out entirely, and a missing column makes the indexer throw.
                    IsDBNull(row("Species")) _
                        Then Continue For
                'skip the rows without a transect
                If (report = "SurfaceFuelsCWDFuelConstants" Or
                report = "SurfaceFuelsFWDFuelConstants" Or
                report = "SurfaceFuelsDLFuelConstants") _
                    AndAlso
                    ' The three fuel-constants keys listed here need a Transect column, and rows
                    ' without a transect value are dropped.
                    IsDBNull(row("Transect")) _
                        Then Continue For
                ' Macroplot rows whose MonStatusOrd reads "-999" as text are skipped. Null values
                ' pass through and are written.
                If report = "PELTALINSummaryDataSet_MacroPlot_Report" Then
                    If IsDBNull(row("MonSTatusOrd")) = False Then
                        ' The check compares text, so the value's ToString must be exactly "-999".
                        If row("MonStatusOrd").ToString = "-999" Then Continue For
                    End If
                End If

                ' Data pass. The skip rules here must mirror the header pass so each value lands
                ' under its header.
                For Each column As DataColumn In table.Columns
                    ' Clears the previous field's text. Without this, every field would repeat all
                    ' earlier ones.
                    valueBuilder.Remove(0, valueBuilder.Length)
                    ' Matches the header pass, which also skips Guid-typed columns.
                    If column.DataType Is System.Type.GetType("System.Guid") Then
                        Continue For
                    Else
                        'skip these anachronistic columns
                        If column.ColumnName = "ProjUnit" Or column.ColumnName = "RegUnit" Then Continue For
                        ' Also skips a field whose value is a Guid even when the column type is
                        ' not Guid.
                        If TypeOf row(column.ColumnName) Is Guid Then Continue For
                        If column.ColumnName = "DBH2Sum" Or column.ColumnName = "DBH2SumCount" Then Continue For

                        'remove some columns
                        If ((report = "SeedlingsSaplingsbySpecies") Or (report = "SeedlingsSaplings")) AndAlso _
                            (column.ColumnName = "Mature" Or _
                             column.ColumnName = "Sapling" Or _
                             column.ColumnName = "Seedling" Or _
                             column.ColumnName = "Snag" Or _
                             column.ColumnName = "Total" Or _
                             column.ColumnName = "BA" Or _
                             column.ColumnName = "LiCrBHt" Or _
                             column.ColumnName = "Height" Or _
                             column.ColumnName = "QMD" Or _
                             column.ColumnName = "CrFuBHt" Or _
                             column.ColumnName = "CrScPct" Or _
                             column.ColumnName = "ScorchHt" Or _
                             column.ColumnName = "CharHt" Or _
                             column.ColumnName = "CrwnRto") _
                            Then Continue For

                        'remove some columns for the TreesFireEffects reports
                        If ((report = "TreesFireEffects") Or (report = "TreesFireEffectsbySpecies")) AndAlso _
                     (column.ColumnName = "Mature" Or _
                      column.ColumnName = "Sapling" Or _
                      column.ColumnName = "Seedling" Or _
                      column.ColumnName = "Snag" Or _
                      column.ColumnName = "Total" Or _
                      column.ColumnName = "BA" Or _
                      column.ColumnName = "BASapling" Or _
                      column.ColumnName = "Height" Or _
                      column.ColumnName = "QMD" Or _
                      column.ColumnName = "LiveSeedling" Or _
                      column.ColumnName = "DeadSeedling" Or _
                      column.ColumnName = "LiveSapling" Or _
                      column.ColumnName = "DeadSapling" Or _
                      column.ColumnName = "CrwnRto") _
                     Then Continue For

                        'remove some more columns for the Trees reports
                        If (report = "Trees" Or report = "TreesbySpecies" Or
                            report = "TreesTotTreeAvg" Or report = "TreesbySpeciesTotTreeAvg") Then
                            ' Matches the header pass's CrwnRto exclusion for the Trees keys. The
                            ' Mature column needs no check here because it was renamed in place.
                            If column.ColumnName = "CrwnRto" Then Continue For 'check if current column is CrwnRto
                        End If
                    End If

                    ' fnQ is a single double-quote Char. fnQQ is two of them joined into a String,
                    ' used to escape embedded quotes the CSV way.
                    Dim fnQ = """"c
                    Dim fnQQ = """"c & """"c
                    Dim outputValueString As String

                    ' DBNull becomes an empty field. String columns still get a pair of quotes, so
                    ' a null string is written as "".
                    If Not IsDBNull(row(column.ColumnName)) Then
                        Dim cellValue As Object = row(column.ColumnName)
                        If TypeOf cellValue Is Double OrElse TypeOf cellValue Is Single OrElse TypeOf cellValue Is Decimal Then
                            ' Floating-point and decimal values use invariant culture, so the
                            ' decimal mark is always a period. For example, 1.5 stays 1.5 rather
                            ' than 1,5 and cannot be confused with the comma separator.
                            outputValueString = Convert.ToString(cellValue, System.Globalization.CultureInfo.InvariantCulture)
                        Else
                            ' Other values go through CStr, and any double quote inside becomes
                            ' two. For example, 12" log becomes 12"" log.
                            outputValueString = CStr(cellValue).Replace(fnQ, fnQQ)
                        End If
                    Else
                        outputValueString = ""
                    End If

                    ' Only String columns are wrapped in quotes. Numbers, dates and booleans are
                    ' written bare.
                    If column.DataType.ToString = "System.String" Then
                        'quote strings and replace any embedded return characters with a blank space
                        valueBuilder.Append(""""c).Append(outputValueString).Replace(vbLf, " ").Replace(vbCr, " ").Append(""""c)
                    Else
                        ' Line feeds and carriage returns become spaces so that each record stays
                        ' on one physical line. Replace acts on the whole builder, which holds
                        ' only this field after the clear above.
                        valueBuilder.Append(outputValueString).Replace(vbLf, " ").Replace(vbCr, " ")
                    End If
                    'add to the builder
                    rowBuilder.Append(separator).Append(valueBuilder)
                    ' From the second field of the row on, each value is preceded by the
                    ' separator.
                    separator = sepChar

                Next
                'write the row to the file
                writer.WriteLine(rowBuilder.ToString)
            Next

        Finally
            'always attempt to destroy the object
            If writer IsNot Nothing Then
                ' Runs on success and on failure, so the file handle is released and buffered text
                ' is flushed even when a row throws partway through.
                writer.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the form loads. It either binds _DataTable to the embedded RDLC and renders it, or
    ''' exports the table to CSV and closes. Any error on either path is logged, not shown as an
    ''' exception.
    ''' </summary>
    Private Sub Reports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Report data source. Its Name must match the dataset name used inside the RDLC, or the
        ' viewer reports a missing data source.
        Dim rptData As New ReportDataSource

        Try
            'load report rdlc from form designer generated embedded resource
            rView.LocalReport.ReportEmbeddedResource = _ReportEmbeddedResource

            'if the datasource contains a dataset, find the datasource by matching the name of the DataSet+DataTable
            If _PELTALINSummaryDataset Is Nothing Or _DataSourceName IsNot Nothing Then
                ' An explicit name always wins, and it is also used when there is no typed
                ' DataSet. If both are Nothing, the Name is Nothing.
                rptData.Name = _DataSourceName
            Else
                ' Derived name is the DataSet name, an underscore and the table name. For example,
                ' DataSet "Summary" with table "Plot" gives "Summary_Plot".
                rptData.Name = _PELTALINSummaryDataset.DataSetName + "_" + _DataTable.TableName
            End If

            'Assign the rdlc datasource to the datatable defined in the hosting form
            rptData.Value = _DataTable

            ' The CSV path never attaches the data source or refreshes the viewer, so rptData goes
            ' unused there.
            If _CSVOnly = True Then
                If _FileName IsNot Nothing Then
                    ' Hidden before writing so the empty viewer is not shown during the export.
                    Me.Visible = False
                    Me.Hide()
                    ' Exports the same table the viewer would show. If this throws, the success
                    ' message and Close are skipped and the Catch below logs the error.
                    DataTable2CSV(_DataTable, _FileName, _Report, _UnitSystem)
                    MsgBox("File Saved Successfully!")
                    ' Closes the form once the file is written, since a CSV-only run has nothing
                    ' to display.
                    Me.Close()
                Else
                    ' CSV mode was requested without a path. The form stays open with an empty
                    ' viewer because the report is never bound.
                    MsgBox("ERROR: No Filename Specified, file was not saved!")
                End If
            Else
                'attach the datasource DTO to the report object
                rView.LocalReport.DataSources.Add(rptData)

                'run the report that is embedded as a resource.
                rView.RefreshReport()
            End If
        Catch ex As Exception
            ' Load errors, such as a bad resource name, a data source name mismatch or a CSV write
            ' failure, are logged without rethrowing, and the form remains open.
            Call LogExceptionFromFormLaunch(ex, False)
        End Try

    End Sub
End Class
End Namespace
