Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture.StatisticsReports.AnalysisCharts
Imports PELTALIN.DataCapture.StatisticsReports.AnalysisReports
Imports PELTALIN.DataCapture.SummaryReports
Imports PELTALIN.DataCapture
Imports PELTALIN.DataCapture.WinControls.Analysis
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' The report and statistics jobs of the analysis pane on the small project of AnalysisTests: one
''' plot, one visit recorded with the tree protocol, two live trees of 10 in on 0.1 acre.
''' </summary>
Public Class ReportsTests

    ''' <summary>
    ''' Builds the shared tree project through AnalysisTests and shows its builder. The protocol
    ''' link and the trees go into the data set before ShowBuilder, so the builder reads a visit
    ''' that already has both.
    ''' </summary>
    Private Shared Function TreeProject() As Analysis_Builder
        ' Starts as Nothing. NewProject fills it through its ByRef parameter with the visit it
        ' creates.
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim projectUnit = AnalysisTests.NewProject(visit)
        ' The visit was recorded with the Tree Measure protocol, which offers the tree reports.
        App.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(visit, New Guid("cabe8884-ddfa-40e2-b2bc-70c92540314a"))
        AnalysisTests.AddTwoLiveTrees(visit)
        Return AnalysisTests.ShowBuilder(projectUnit)
    End Function

    ''' <summary>The grid of the last report window: its column headers and the first row's cells by column.</summary>
    Private Shared Function ShownReport(ByRef title As String) As Dictionary(Of String, Object)
        ' Last() takes the most recently opened ReportDisplay. Each Single() throws unless the
        ' viewer holds exactly one control of that type, so a layout with two labels or two grids
        ' fails here.
        Dim shown = Application.OpenForms.OfType(Of ReportDisplay)().Last()
        Dim viewer = shown.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().Single()
        ' The caller gets the label text back through the ByRef title, beside the returned cells.
        title = viewer.Controls.OfType(Of Label)().Single().Text
        Dim grid = viewer.Controls.OfType(Of DataGridView)().Single()
        ' Maps each column's header text to the first row's value. Two columns with the same
        ' header would make ToDictionary throw, and an empty grid throws on Rows(0).
        Dim cells = grid.Columns.Cast(Of DataGridViewColumn).ToDictionary(Function(c) c.HeaderText, Function(c) grid.Rows(0).Cells(c.Index).Value)
        ' The values are already copied into the dictionary, so closing the window first loses
        ' nothing.
        shown.Close()
        Return cells
    End Function

    <Fact>
    Public Sub TreesSummaryAsCSV_WritesTheUnitsLineAndTheDensity()
        Dim builder = TreeProject()
        ' The "N" format gives 32 hex digits with no hyphens, so each run writes a new file in the
        ' temp folder.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "Trees_" & Guid.NewGuid().ToString("N") & ".csv")
        builder.chkBoxTrees.Checked = True
        ' The timer in AnsweringFileDialog types this path into the save dialog that the CSV job
        ' opens.
        AnsweringFileDialog(builder, file, AddressOf builder.mndCSV_Activate)

        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal("Densities = per acre | BA = sq. ft. / acre | Heights = feet | QMD = inches", lines(0))
        Dim mature = Array.IndexOf(lines(2).Split(","c), "Individuals")
        ' The two trees count 10 per acre each, so the density is 20. The last argument compares
        ' to 6 decimal places.
        Assert.Equal(20.0, CDbl(lines(3).Split(","c)(mature)), 6)
        ' The hidden report window that wrote the file stays open under Mono (it closes itself while loading).
        Application.OpenForms.OfType(Of ReportDisplay)().ToList().ForEach(Sub(hidden) hidden.Dispose())
        builder.ParentForm.Close()
    End Sub

    ''' <summary>The on-screen layout of a report shows whichever of its two tables the report is handed.</summary>
    <Fact>
    Public Sub StratifiedMetricReport_ShowsTheStratumTableOfTheSelectedPlots()
        Dim builder = TreeProject()
        ' Each choice is set on the controls before the handler is called directly, because the
        ' handler reads the choices from the controls.
        builder.cboStratification.SelectedItem = "All Selected Macroplots"
        builder.radMetric.Checked = True
        builder.chkBoxTrees.Checked = True
        builder.mndReportsReport_Activate(Nothing, EventArgs.Empty)

        Dim title As String = Nothing
        Dim row = ShownReport(title)
        Assert.Contains("Densities = per ha", title)
        ' With the metric units chosen, the density is per hectare: 20 per acre times 2.471 acres
        ' per hectare gives 49.42.
        Assert.Equal(20.0 * 2.471, CDbl(row("Mature")), 6)
        builder.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub DescriptiveStatistics_OfTheTreeDensity_ShowTheMeanOfThePlot()
        Dim builder = TreeProject()
        builder.cboAnalysisReport.SelectedItem = "Trees"
        builder.cboAnalysisAttribute.SelectedItem = "Individuals Density"
        builder.radAnalysisDescriptive.Checked = True
        builder.mndAnalysisReport_Activate(Nothing, EventArgs.Empty)

        Dim shown = Application.OpenForms.OfType(Of AnalysisReportDisplay)().Last()
        ' " +" allows any run of spaces between the label and the value, so the column padding of
        ' the text report does not matter.
        Assert.Matches("Plot 1 +20\.0", shown.rtbReportDisplay.Text)
        Assert.Matches("Mean +20\.0", shown.rtbReportDisplay.Text)
        shown.Close()
        ' The graph job runs on the same selections after the text report is closed. It only has
        ' to open a BarChartDisplay, which Last() then finds.
        builder.mndAnalysisGraph_Activate(Nothing, EventArgs.Empty)
        Dim chart = Application.OpenForms.OfType(Of BarChartDisplay)().Last()
        chart.Close()
        builder.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub FuelCalcExport_WritesEachTreeOfThePlotWithItsExpansionFactor()
        Dim builder = TreeProject()
        ' The export writes more than one file from this base name. The tree file is read below
        ' under the same name with a .tre extension.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "FuelCalc_" & Guid.NewGuid().ToString("N") & ".peltalin")
        builder.tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab = builder.tabFuelCalc
        builder.txtFuelCalcFilename.Text = file
        ' AnsweringMessages clicks through the message boxes that the export button raises.
        AnalysisTests.AnsweringMessages(builder, AddressOf builder.btnFuelCalcExport.PerformClick)

        ' A live tree of 10 in on 0.1 acre stands for 10 trees per acre.
        Dim trees = IO.File.ReadAllLines(file.Replace(".peltalin", ".tre")).Skip(1)
        ' Each of the two trees has to produce one line beginning with these fields, so exactly 2
        ' lines must match.
        Assert.Equal(2, trees.Count(Function(line) line.StartsWith("""Plot 1"",""PreBurn"",1,""None"",10,""H"",10,")))
        builder.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub AnalysisSettings_SavedToAFile_AreRestoredForTheSameProject()
        Dim builder = TreeProject()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "Settings_" & Guid.NewGuid().ToString("N") & ".xml")
        ' The project the analysis pane has selected, whose name the settings file keeps.
        Dim projects = PELTALIN.DataCapture.My.MyProject.Forms.DataCaptureBase.uctAnalysisMaster.trvProjectNavigation
        ' Nodes.Add returns the new node, so the node named "Burn 7" is added and selected in one
        ' step.
        projects.SelectedNode = projects.Nodes.Add("Burn 7")
        builder.cboStratification.SelectedItem = "All Selected Macroplots"
        AnsweringFileDialog(builder, file, AddressOf builder.mndProjExport_Activate)
        ' Both settings are changed after the export, so the import below has to bring back the
        ' saved values.
        builder.cboStratification.SelectedItem = "No Stratification"
        CType(builder.pnlMacroplotSelector.Controls(0), CheckBox).Checked = False

        AnsweringFileDialog(builder, file, AddressOf builder.mndProjImport_Activate)
        Assert.Equal("All Selected Macroplots", builder.cboStratification.Text)
        Assert.True(CType(builder.pnlMacroplotSelector.Controls(0), CheckBox).Checked)
        ' Clears the default instance, so a later use of My.Forms.DataCaptureBase builds a new
        ' main window.
        PELTALIN.DataCapture.My.MyProject.Forms.DataCaptureBase = Nothing
        builder.ParentForm.Close()
    End Sub

    ''' <summary>Runs a menu job, typing the file name into the file dialog it opens and pressing its button.</summary>
    Friend Shared Sub AnsweringFileDialog(ByVal builder As Analysis_Builder, ByVal file As String, ByVal job As EventHandler)
        ' A Windows Forms timer raises Tick on the UI thread. The modal file dialog opened by job
        ' keeps pumping messages, so Tick runs while job is still blocked.
        Using user As New Timer With {.Interval = 200}
            AddHandler user.Tick, Sub()
                                      ' The newest open form is last in OpenForms, so this is the
                                      ' dialog once it has appeared.
                                      Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                      ' While only the builder's own window is open, the dialog
                                      ' has not appeared yet, so the tick waits for the next one.
                                      If top Is builder.ParentForm Then Return
                                      Dim all = Descendants(top)
                                      ' The file name box is the one editable (DropDown-style)
                                      ' combo box among all nested controls.
                                      Dim name = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                      ' A form without a name box, such as a message, is closed,
                                      ' so the job can go on.
                                      If name Is Nothing Then top.Close() : Return
                                      name.Text = file
                                      ' First() throws if no button's text contains Save or Open.
                                      all.OfType(Of Button)().First(Function(b) b.Text.Contains("Save") OrElse b.Text.Contains("Open")).PerformClick()
                                  End Sub
            user.Start()
            ' Runs synchronously. When it returns, leaving Using disposes the timer and stops the
            ' ticks.
            job(Nothing, EventArgs.Empty)
        End Using
    End Sub

    ''' <summary>
    ''' Collects every nested control depth first, each child directly followed by its own
    ''' descendants.
    ''' </summary>
    Friend Shared Function Descendants(ByVal parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In parent.Controls
            all.Add(child) : all.AddRange(Descendants(child))
        Next
        Return all
    End Function

    <Fact>
    Public Sub FriedmanAnalysis_OfFourPlotsThatAllGrew_ShowsTheChiSquareOfPerfectRanks()
        ' A single stratum with two statuses, in the order pre-burn then post-burn.
        Dim statuses As New Dictionary(Of String, String()) From {{"NoStrata", {"1-PreBurn", "2-PostBurn"}}}
        Dim plots As New Dictionary(Of String, String()) From {{"NoStrata", {"P1", "P2", "P3", "P4"}}}
        ' One row per plot, with the pre and post values. Every post value is larger, so in each
        ' row pre ranks 1 and post ranks 2.
        Dim data As New Dictionary(Of String, Double(,)) From {{"NoStrata", New Double(,) {{10, 12}, {20, 25}, {5, 9}, {8, 11}}}}
        ' The text is read without showing the form, so the display already fills rtbReportDisplay
        ' while it is constructed.
        Dim shown As New AnalysisReportDisplay(Nothing, ReportOptions.OutputType.Report, ReportOptions.ReportType.StatisticalAnalysis,
            ReportOptions.AnalysisType.NonParametric, ReportOptions.ReportDecimalPrecision.One, {"NoStrata"}, {"Burn 7", "Trees", "Individuals Density", "Trees per Acre", Nothing},
            statuses, plots, data, New Dictionary(Of String, Integer) From {{"NoStrata", 4}}, New Dictionary(Of String, Integer()) From {{"NoStrata", {4, 4}}},
            ".05", New Dictionary(Of String, Boolean) From {{"NoStrata", False}})
        ' Rank sums 4 and 8 of 4 plots: 12 / (4 * 2 * 3) * (16 + 64) - 3 * 4 * 3 = 4.
        Assert.Contains("Chi-Square =  4.00", shown.rtbReportDisplay.Text)
        ' The form was never shown, so it is disposed rather than closed.
        shown.Dispose()
    End Sub

    <Fact>
    Public Sub CustomTreeReportTab_OffersTheSpeciesOfTheTreesAndTheClassLists()
        Dim builder = TreeProject()
        builder.tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab = builder.SizeClassReport
        ' What a click on the tab runs: with the grid's first cell open for editing.
        builder.SCW_Load_Species()
        builder.SCW_Load_Controls()
        ' The list has one entry for the two trees that TreeProject adds, so they must share a
        ' species.
        Assert.Equal(1, builder.lb_SpeciesMaster.Items.Count)
        ' CType throws unless columns 0 and 5 are combo box columns. Their item lists hold the
        ' class choices.
        Assert.Contains("DBH", CType(builder.dgv_SizeClass.Columns(0), DataGridViewComboBoxColumn).Items.Cast(Of String))
        Assert.Contains("A - All", CType(builder.dgv_SizeClass.Columns(5), DataGridViewComboBoxColumn).Items.Cast(Of String))
        builder.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub SizeClassFile_SavedAndImportedAgain_GivesBackEveryCellOfTheThreeGrids()
        Dim builder = TreeProject()
        builder.tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab = builder.SizeClassReport
        builder.SCW_Load_Species()
        builder.SCW_Load_Controls()
        ' One value for each cell of the first row of each grid: seven for the size class grid,
        ' five for saplings and six for seedlings.
        Dim rows As New Dictionary(Of DataGridView, Object()) From {{builder.dgv_SizeClass, {"DBH", "0", "10", "Small", "V - All Live", "A - All", True}}, {builder.dgv_Sapling, {"0", "1", "S", "A - All", True}}, {builder.dgv_Seedling, {"0", "1", "S", "x", "A - All", True}}}
        For Each grid In rows.Keys
            ' Clears the current cell, so no cell is being edited while values are written
            ' straight into the first row.
            grid.CurrentCell = Nothing
            For i = 0 To rows(grid).Length - 1 : grid.Rows(0).Cells(i).Value = rows(grid)(i) : Next
        Next
        ' No extension here, so the first export and the re-export can share a base name.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "SizeClass_" & Guid.NewGuid().ToString("N"))
        ' The same export menu item writes a settings XML in the settings test. With the size
        ' class tab selected, it writes this .scf file.
        AnsweringFileDialog(builder, file & ".scf", AddressOf builder.mndProjExport_Activate)
        ' The user is in each grid's first cell when importing the file.
        For Each grid In rows.Keys : grid.CurrentCell = grid.Rows(0).Cells(0) : Next

        AnsweringFileDialog(builder, file & ".scf", AddressOf builder.mndProjImport_Activate)
        ' A second export after the import. Matching lines show that the import put every value
        ' back in its cell.
        AnsweringFileDialog(builder, file & "_again.scf", AddressOf builder.mndProjExport_Activate)
        Assert.Equal(IO.File.ReadAllLines(file & ".scf"), IO.File.ReadAllLines(file & "_again.scf"))
        builder.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub SizeClassFile_WithALineOfTooFewFields_StillLoadsTheLinesAfterIt()
        Dim builder = TreeProject()
        builder.tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab = builder.SizeClassReport
        builder.SCW_Load_Species()
        builder.SCW_Load_Controls()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "SizeClass_" & Guid.NewGuid().ToString("N") & ".scf")
        ' The sapling line has only three fields, fewer than the five cells of its grid. The lines
        ' before and after it are complete.
        IO.File.WriteAllLines(file, {"#Size_Class_File", "DBH, 0, 10, Small, V - All Live, A - All, Y", "Sapling, 0, 1", "Seedling, 0, 1, Tiny, x, A - All, Y"})

        AnsweringFileDialog(builder, file, AddressOf builder.mndProjImport_Activate)
        ' In "DBH, 0, 10, Small, ..." the fourth field lands in cell 3, so the size class grid
        ' keeps its first field as cell 0.
        Assert.Equal("Small", builder.dgv_SizeClass.Rows(0).Cells(3).Value)
        ' In "Seedling, 0, 1, Tiny, ..." the leading grid name is dropped, so 0, 1 and Tiny fill
        ' cells 0 to 2. The line after the short one still loads.
        Assert.Equal("Tiny", builder.dgv_Seedling.Rows(0).Cells(2).Value)
        builder.ParentForm.Close()
    End Sub

End Class
