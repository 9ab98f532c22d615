Imports System.IO
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture
Imports PELTALIN.DataCapture.WinControls.TreeNodes
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' The project-unit jobs of the Project Management pane on small local projects: the navigation
''' tree, the export of a project unit to an XML file and its import into another project (a whole
''' unit, or a macro plot into a chosen unit), the sample-event CSV export, and the rejection of a
''' candidate plot.
''' </summary>
Public Class ExportImportTests

    ''' <summary>
    ''' A new local project with one registration unit, made the current data instance; when
    ''' withVisit, it holds project unit "Burn 7" with macro plot "Plot 1" visited on 2020-07-01 under
    ''' the status "PreBurn", saved to the file.
    ''' </summary>
    Private Shared Function NewProject(ByVal unitGuid As Guid, ByVal withVisit As Boolean) As PELTALINDataSet
        ' A unique temp name gives each call its own new, empty database file.
        Dim file As String = Path.Combine(Path.GetTempPath(), "ExportImport_" & Guid.NewGuid().ToString("N") & ".sdf")
        Assert.True(SqlCeTools.CreateDatabase(file))
        Dim info As New SqlCEDatabaseInfoObject(file)
        Dim units As New PELTALINDataSet.RegistrationUnitDataTable
        ' The unit row is first made in a standalone table and written through a separate
        ' instance, before the current instance is made for it.
        Dim unit = units.AddRegistrationUnitRow(unitGuid, "Unit", Nothing, Nothing, Nothing, Nothing)
        Dim factory = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE)
        Assert.True(factory.CreateNew(info, Nothing, False).UpdateRegistrationUnit(units, info.ConnectionString))
        ' The instance made with the unit row and True becomes the current one that the panes and
        ' exports work from.
        App.CurrentPELTALINDataInstance = factory.CreateNew(info, unit, True)
        App.gbl_SqlDatabaseInfoObject = info
        App.gbl_RegistrationUnitGUID = unitGuid
        ' The global row is looked up in the current instance's own data set, not taken from the
        ' standalone table above.
        App.gbl_RegistrationUnitRow = App.CurrentPELTALINDataInstance.DataSet.RegistrationUnit.FindByRegistrationUnit_GUID(unitGuid)
        Dim data As PELTALINDataSet = App.CurrentPELTALINDataInstance.DataSet
        ' With withVisit False the project holds only its registration unit, which the import
        ' tests use as an empty target.
        If withVisit Then
            Dim projectUnit = data.ProjectUnit.NewProjectUnitRow()
            ' Each row gets its GUID before it is added, because the rows below point to their
            ' parents by these GUIDs.
            projectUnit.ProjectUnit_GUID = Guid.NewGuid() : projectUnit.ProjectUnit_RegistrationUnitGUID = unitGuid : projectUnit.ProjectUnit_Name = "Burn 7"
            projectUnit.ProjectUnit_DateIn = New Date(2020, 1, 1)
            data.ProjectUnit.AddProjectUnitRow(projectUnit)
            Dim status = data.MonitoringStatus.NewMonitoringStatusRow()
            status.MonitoringStatus_GUID = Guid.NewGuid() : status.MonitoringStatus_ProjectUnit_GUID = projectUnit.ProjectUnit_GUID
            status.MonitoringStatus_Base = "PreBurn" : status.MonitoringStatus_Name = "PreBurn" : status.MonitoringStatus_Order = 1
            data.MonitoringStatus.AddMonitoringStatusRow(status)
            Dim plot = data.MacroPlot.NewMacroPlotRow()
            plot.MacroPlot_GUID = Guid.NewGuid() : plot.MacroPlot_Name = "Plot 1" : plot.MacroPlot_RegistrationUnit_GUID = unitGuid
            data.MacroPlot.AddMacroPlotRow(plot)
            ' The link row ties the project unit to the plot; without it the plot would not sit
            ' under "Burn 7".
            data.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(projectUnit, plot)
            Dim visit = data.SampleEvent.NewSampleEventRow()
            visit.SampleEvent_GUID = Guid.NewGuid() : visit.SampleEvent_Plot_GUID = plot.MacroPlot_GUID : visit.SampleEvent_Date = New Date(2020, 7, 1)
            data.SampleEvent.AddSampleEventRow(visit)
            ' The visit is tied to the status, and the link also carries the project unit's GUID
            ' and the plot's GUID as text.
            data.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(status, visit, projectUnit.ProjectUnit_GUID, plot.MacroPlot_GUID.ToString)
            ' One save writes the whole chain, so a reopened instance or an export finds unit,
            ' plot, status and visit together.
            Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        End If
        ' The returned data set is the current instance's live one, so rows a test adds to it are
        ' written by a later UpdateDatabase.
        Return data
    End Function

    <Fact>
    Public Sub ProjectNavigationTree_ShowsTheUnitsPlotsAndTheirVisitsByDate()
        Dim data As PELTALINDataSet = NewProject(Guid.NewGuid(), True)
        Dim tree As New ProjectNavigationTreeView With {.DataSource = data}
        ' The order is reset and set to unit, plot, visit, which is the nesting the assertions
        ' below expect.
        tree.ClearElementOrder()
        tree.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.ProjectUnit)
        tree.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.MacroPlot)
        tree.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.SampleEvent)
        Dim unitNode As New ProjectUnitNode(data.ProjectUnit(0), tree)
        tree.Nodes.Add(unitNode)
        tree.TreeViewNodeSorter = New WinControls.NodeSorter
        ' View_Both puts the status after the date in a visit's label; the global is set back at
        ' the end because it outlives the test.
        App.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Both
        ' After CheckNode the unit node holds its plot node, and the plot node holds its visit.
        unitNode.CheckNode()

        Dim plotNode As MacroPlotNode = Assert.IsType(Of MacroPlotNode)(unitNode.Nodes.Cast(Of TreeNode).Single())
        Assert.Equal("Plot 1", plotNode.Text)
        ' The visit of 2020-07-01 reads "2020/07/01 - PreBurn", the date in year/month/day order,
        ' then the status name.
        Assert.Equal("2020/07/01 - " & data.MonitoringStatus(0).MonitoringStatus_Name, Assert.IsType(Of SampleEventNode)(plotNode.Nodes(0)).Text)
        App.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Period_By_Date
    End Sub

    <Fact>
    Public Sub ExportedProjectUnit_IsImportedIntoAnotherProject_AndShownInItsTree()
        Dim unitGuid As Guid = Guid.NewGuid()
        NewProject(unitGuid, True)
        Dim file As String = Path.Combine(Path.GetTempPath(), "Export_" & Guid.NewGuid().ToString("N") & ".xml")
        ' The GUID is read now, before the second NewProject replaces the current instance.
        Dim projectUnitGuid As Guid = App.CurrentPELTALINDataInstance.DataSet.ProjectUnit(0).ProjectUnit_GUID
        ' The export takes a list of project unit GUIDs and a second list, which is left empty
        ' here.
        Assert.True(ProjectUnit_Export.WriteExport(file, New List(Of Guid) From {projectUnitGuid}, New List(Of Guid)))

        ' The other project is of the same administrative unit, with nothing in it yet.
        NewProject(unitGuid, False)
        Using host As New Form
            Dim master = ProjectManagementTests.ShowPane(host)
            ' Any window other than the import dialog is handed to this file-choosing handler,
            ' which answers the file dialog with the export file.
            Dim chooseFile = ProjectManagementTests.ChoosingFile(file)
            Dim messages = ProjectManagementTests.AsUser(host,
                Function(f)
                    Dim dialog = TryCast(f, ProjectUnit_Import)
                    If dialog Is Nothing Then Return chooseFile(f)
                    ' A dialog left open and disabled after its import is reported, and closed so that the test ends.
                    If Not dialog.Enabled Then dialog.Enabled = True : Return False
                    Dim tree As TreeView = CType(dialog.Controls.Find("trvImport", True)(0), TreeView)
                    ' An empty tree or a unit already ticked means nothing more is to be done on
                    ' this call, so the dialog is left as it is.
                    If tree.Nodes.Count = 0 OrElse tree.Nodes(0).Checked Then Return True
                    ' Single holds because the export carries one unit.
                    Dim unitNode As TreeNode = tree.Nodes.Cast(Of TreeNode).Single()
                    ' Ticking the unit ticks what is below it.
                    For Each node As TreeNode In {unitNode, unitNode.Nodes(0), unitNode.Nodes(0).Nodes(0)}
                        node.Checked = True
                    Next
                    ' The click is posted with BeginInvoke, so the handler returns first and the
                    ' import then runs on the dialog's message loop.
                    dialog.BeginInvoke(New MethodInvoker(AddressOf CType(dialog.Controls.Find("btnImport", True)(0), Button).PerformClick))
                    Return True
                End Function,
                Sub() ProjectManagementTests.ClickMenu(master, "Utilities", "Import Project Units/Macro Plots"))
            Assert.Empty(messages)
            ' The imported unit must be the only root node of the pane's navigation tree.
            Assert.Equal("Burn 7", master.trvProjectNavigation.Nodes.Cast(Of TreeNode).Single().Text)
        End Using

        ' A new instance built from the file shows that the import was saved to the database and
        ' not only added in memory.
        Dim reopened = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE).CreateNew(App.gbl_SqlDatabaseInfoObject, App.gbl_RegistrationUnitRow, True)
        Assert.Equal("Burn 7", reopened.DataSet.ProjectUnit.FindByProjectUnit_GUID(projectUnitGuid).ProjectUnit_Name)
        Assert.Equal("Plot 1", reopened.DataSet.MacroPlot.Single().MacroPlot_Name)
        Assert.Equal(New Date(2020, 7, 1), reopened.DataSet.SampleEvent.Single().SampleEvent_Date)
    End Sub

    <Fact>
    Public Sub ExportedMacroPlot_IsImportedIntoTheSelectedUnit()
        Dim unitGuid As Guid = Guid.NewGuid()
        NewProject(unitGuid, True)
        Dim file As String = Path.Combine(Path.GetTempPath(), "Export_" & Guid.NewGuid().ToString("N") & ".xml")
        Assert.True(ProjectUnit_Export.WriteExport(file, New List(Of Guid) From {App.CurrentPELTALINDataInstance.DataSet.ProjectUnit(0).ProjectUnit_GUID}, New List(Of Guid)))

        ' The target project gets its own unit, "Burn 8", with no plots, saved before the pane
        ' opens so the pane lists it.
        Dim data = NewProject(unitGuid, False)
        Dim projectUnit = data.ProjectUnit.NewProjectUnitRow()
        projectUnit.ProjectUnit_GUID = Guid.NewGuid() : projectUnit.ProjectUnit_RegistrationUnitGUID = unitGuid : projectUnit.ProjectUnit_Name = "Burn 8" : projectUnit.ProjectUnit_DateIn = New Date(2020, 1, 1)
        data.ProjectUnit.AddProjectUnitRow(projectUnit)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        Using host As New Form
            Dim master = ProjectManagementTests.ShowPane(host)
            ' The selected node is the unit the macro plot is imported into.
            master.trvProjectNavigation.SelectedNode = master.trvProjectNavigation.Nodes(0)
            Dim chooseFile = ProjectManagementTests.ChoosingFile(file)
            Dim messages = ProjectManagementTests.AsUser(host,
                Function(f)
                    ' The import's progress window closes by itself.
                    If TypeOf f Is PELTALIN.Utilities.ProgressBar Then Return True
                    Dim dialog = TryCast(f, MacroPlot_Import)
                    If dialog Is Nothing Then Return chooseFile(f)
                    ' Left open and disabled after its import: reported, and closed so that the test ends.
                    If Not dialog.Enabled Then dialog.Enabled = True : Return False
                    ' The plot's check box is the one tagged with a MacroPlotRow of the export
                    ' data set; it is ticked once, after which later calls leave it.
                    Dim plot = ReportsTests.Descendants(dialog.pnlImportMacroPlots).OfType(Of CheckBox).FirstOrDefault(Function(c) TypeOf c.Tag Is PELTALIN.DataAccessModule.PELTALINExportImport.MacroPlotRow)
                    If plot Is Nothing OrElse plot.Checked Then Return True
                    plot.Checked = True
                    dialog.BeginInvoke(New MethodInvoker(AddressOf dialog.btnImport.PerformClick))
                    Return True
                End Function,
                Sub() ProjectManagementTests.ClickMenu(master, "Utilities", "Import Macro Plot(s)"))
            Assert.Empty(messages)
            Dim unitNode = CType(master.trvProjectNavigation.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Burn 8"), ProjectUnitNode)
            ' CheckNode fills the "Burn 8" node, so the imported plot shows as its only child.
            unitNode.CheckNode()
            Assert.Equal("Plot 1", unitNode.Nodes.Cast(Of TreeNode).Single().Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReplaceImport_HaltedOnAProjectUnitOfAnotherUnit_KeepsTheVisitsData()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        ' AnalysisTests.NewProject returns the project unit and hands back its visit through the
        ' ByRef argument.
        Dim projectUnit = AnalysisTests.NewProject(visit)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        ' The trees are added after the first save; the row count at the end is read straight from
        ' the Trees_Sample table.
        AnalysisTests.AddTwoLiveTrees(visit)
        ' An export of another administrative unit that holds the same project unit.
        Dim import As New PELTALIN.DataAccessModule.PELTALINExportImport
        ' The export's project unit has the local unit's GUID but points to a different
        ' registration unit, which is what makes the import halt.
        Dim otherUnit = import.RegistrationUnit.AddRegistrationUnitRow(Guid.NewGuid(), "Other unit", Nothing, Nothing, Nothing, Nothing)
        Dim importedUnit = import.ProjectUnit.NewProjectUnitRow()
        importedUnit.ProjectUnit_GUID = projectUnit.ProjectUnit_GUID : importedUnit.ProjectUnit_RegistrationUnitGUID = otherUnit.RegistrationUnit_GUID : importedUnit.ProjectUnit_Name = "Burn 7"
        import.ProjectUnit.AddProjectUnitRow(importedUnit)

        Using host As New Form
            host.Show()
            ' The handler answers False for every window, and the only message must end with
            ' "Import halted.".
            Dim messages = ProjectManagementTests.AsUser(host, Function(f) False,
                Sub()
                    ' Only the constructor is called; building the importer is what runs the
                    ' import and raises the message.
                    Dim importer As New PELTALIN.DataAccessModule.ImportData(import, App.CurrentPELTALINDataInstance, Nothing, Nothing, Nothing, otherUnit.RegistrationUnit_GUID, Guid.Empty, True,
                                                                            Nothing, Nothing, Nothing, visit.SampleEvent_GUID.ToString(), False)
                End Sub)
            Assert.EndsWith("Import halted.", messages.Single())
        End Using
        ' The made-up tree method has no shape, so saving the protocols fails and its error box opens.
        ProjectManagementTests.ClosingTheErrorBox()
        ' A separate SqlCe connection counts what was saved in the file, not what the in-memory
        ' data set holds.
        Using connection As New System.Data.SqlServerCe.SqlCeConnection(App.CurrentPELTALINDataInstance.ConnectionString())
            connection.Open()
            Assert.Equal(1, CInt(New System.Data.SqlServerCe.SqlCeCommand("SELECT COUNT(*) FROM [Trees_Sample]", connection).ExecuteScalar()))
        End Using
    End Sub

    <Fact>
    Public Sub ExportedMacroPlot_TickingOnlyItsVisit_ImportsThePlotWithTheVisit()
        Dim unitGuid As Guid = Guid.NewGuid()
        NewProject(unitGuid, True)
        Dim file As String = Path.Combine(Path.GetTempPath(), "Export_" & Guid.NewGuid().ToString("N") & ".xml")
        Assert.True(ProjectUnit_Export.WriteExport(file, New List(Of Guid) From {App.CurrentPELTALINDataInstance.DataSet.ProjectUnit(0).ProjectUnit_GUID}, New List(Of Guid)))

        Dim data = NewProject(unitGuid, False)
        Dim projectUnit = data.ProjectUnit.NewProjectUnitRow()
        projectUnit.ProjectUnit_GUID = Guid.NewGuid() : projectUnit.ProjectUnit_RegistrationUnitGUID = unitGuid : projectUnit.ProjectUnit_Name = "Burn 8" : projectUnit.ProjectUnit_DateIn = New Date(2020, 1, 1)
        data.ProjectUnit.AddProjectUnitRow(projectUnit)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        Using host As New Form
            Dim master = ProjectManagementTests.ShowPane(host)
            master.trvProjectNavigation.SelectedNode = master.trvProjectNavigation.Nodes(0)
            Dim chooseFile = ProjectManagementTests.ChoosingFile(file)
            Dim messages = ProjectManagementTests.AsUser(host,
                Function(f)
                    If TypeOf f Is PELTALIN.Utilities.ProgressBar Then Return True
                    Dim dialog = TryCast(f, MacroPlot_Import)
                    If dialog Is Nothing Then Return chooseFile(f)
                    If Not dialog.Enabled Then dialog.Enabled = True : Return False
                    ' Only the visit's box is looked for, tagged with a SampleEventRow; the plot's
                    ' box is not ticked by the test.
                    Dim visit = ReportsTests.Descendants(dialog.pnlImportMacroPlots).OfType(Of CheckBox).FirstOrDefault(Function(c) TypeOf c.Tag Is PELTALIN.DataAccessModule.PELTALINExportImport.SampleEventRow)
                    If visit Is Nothing Then Return True
                    ' Still open with the visit ticked: the import did not start; reported and closed.
                    If visit.Checked Then Return False
                    ' The user's click on the visit's box.
                    GetType(CheckBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(visit, {EventArgs.Empty})
                    dialog.BeginInvoke(New MethodInvoker(AddressOf dialog.btnImport.PerformClick))
                    Return True
                End Function,
                Sub() ProjectManagementTests.ClickMenu(master, "Utilities", "Import Macro Plot(s)"))
            Assert.Empty(messages)
        End Using
        ' The reopened instance shows that the plot came in together with its visit.
        Dim reopened = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE).CreateNew(App.gbl_SqlDatabaseInfoObject, App.gbl_RegistrationUnitRow, True)
        Assert.Equal("Plot 1", reopened.DataSet.MacroPlot.Single().MacroPlot_Name)
        Assert.Equal(New Date(2020, 7, 1), reopened.DataSet.SampleEvent.Single().SampleEvent_Date)
    End Sub

    <Fact>
    Public Sub SampleEventCsv_ListsTheVisitsOfTheUnitBeingEdited_WithOrWithoutAStatus()
        Dim data As PELTALINDataSet = NewProject(Guid.NewGuid(), True)
        ' A second visit of the plot, given no monitoring status.
        Dim visit = data.SampleEvent.NewSampleEventRow()
        ' This visit is added only to the data set in memory; the CSV is written from the data set
        ' passed in, so it still counts.
        visit.SampleEvent_GUID = Guid.NewGuid() : visit.SampleEvent_Plot_GUID = data.MacroPlot(0).MacroPlot_GUID : visit.SampleEvent_Date = New Date(2021, 7, 1)
        data.SampleEvent.AddSampleEventRow(visit)
        Dim file As String = Path.Combine(Path.GetTempPath(), "SampleEvents_" & Guid.NewGuid().ToString("N") & ".csv")
        Dim count As Integer = SampleEvent_Export_CSV.WriteSampleEvents(data, New List(Of Guid) From {data.ProjectUnit(0).ProjectUnit_GUID}, file)

        ' Two visits of "Plot 1" under "Burn 7" give a count of 2.
        Assert.Equal(2, count)
        Dim lines As String() = IO.File.ReadAllLines(file)
        Assert.Equal("ProjectUnit,MacroPlot,SampleEventDate,MonitoringStatus,Protocols,Who,TreatmentUnit,Comment", lines(0))
        Assert.StartsWith("Burn 7,Plot 1,2020/07/01," & data.MonitoringStatus(0).MonitoringStatus_Name & ",", lines(1))
        ' A visit with no status leaves MonitoringStatus empty, so two commas follow its date.
        Assert.StartsWith("Burn 7,Plot 1,2021/07/01,,", lines(2))
    End Sub

    <Fact>
    Public Sub RejectingACandidatePlot_KeepsTheReason()
        ' With constraints off, the candidate row can stand without any parent rows.
        Dim data As New PELTALINDataSet With {.EnforceConstraints = False}
        Dim candidate = data.CandidatePlot.NewCandidatePlotRow()
        candidate.CandidatePlot_GUID = Guid.NewGuid() : candidate.CandidatePlot_Name = "C1" : candidate.CandidatePlot_Reject = False
        data.CandidatePlot.AddCandidatePlotRow(candidate)

        Using dialog As New WinControls.CandidatePlotReject.CandidatePlot_Reject(candidate)
            dialog.Show()
            dialog.Controls.Find("txtRejectWhy", True)(0).Text = "On a road"
            CType(dialog.Controls.Find("btnOK", True)(0), Button).PerformClick()
        End Using

        ' OK writes straight into the row handed to the dialog: Reject becomes True and the typed
        ' reason is kept.
        Assert.True(candidate.CandidatePlot_Reject)
        Assert.Equal("On a road", candidate.CandidatePlot_RejectWhy)
    End Sub

    <Fact>
    Public Sub ToolboxTools_OpenInTheToolboxDetail()
        NewProject(Guid.NewGuid(), True)
        Using master As New WinControls.BaseControls.ToolboxMaster, detail As New WinControls.BaseControls.ToolboxDetail, host As New Form
            ' Making the detail the master's buddy is what lets a tool picked in the master show
            ' in the detail.
            master.BuddyDetailControl = detail
            host.Controls.Add(master)
            host.Controls.Add(detail)
            host.Show()
            Dim tools As TreeView = CType(master.Controls.Find("trvTools", True)(0), TreeView)
            Dim expected As New Dictionary(Of String, Type) From {
                {"tndExternalAnalyzer", GetType(WinControls.BaseControls.ExternalDataAnalyzer)},
                {"tndMethodManagement", GetType(WinControls.BaseControls.MethodManagement)},
                {"tndSpeciesReplace", GetType(WinControls.Species.GlobalSpeciesUtil)},
                {"tndCalcCBI", GetType(WinControls.BaseControls.CalculateCBISummaryStats)}}
            For Each tool In expected
                ' Nodes are found by name anywhere in the tree, since the search includes
                ' children.
                tools.SelectedNode = tools.Nodes.Find(tool.Key, True)(0)
                ' The shown control is taken one level below the detail's children; Single
                ' requires exactly one, so each tool must take the place of the one shown before
                ' it.
                Dim shown As Control = detail.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control)).Single()
                Assert.IsType(tool.Value, shown)
            Next
        End Using
    End Sub

End Class
