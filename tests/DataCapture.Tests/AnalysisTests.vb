Imports System.Data.SQLite
Imports System.Data.SqlServerCe
Imports System.IO
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture.SummaryReports
Imports PELTALIN.DataCapture.WinControls.Analysis
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' The analysis jobs on a small local project: one project unit whose macro plot "Plot 1" was
''' visited once in 2020 under one monitoring status.
''' </summary>
Public Class AnalysisTests

    ''' <summary>
    ''' Creates a new project file and writes one registration unit to it through a first instance.
    ''' It then makes the application's current instance for that unit and adds rows to that
    ''' instance's in-memory dataset: project unit "Burn 7", status "PreBurn" with order 1, plot
    ''' "Plot 1" and the visit of 1 July 2020 under that status. The visit is returned through the
    ''' ByRef argument. Later helpers (Execute, AddMethod, AddPlot2) and the builder all work on the
    ''' current instance set here, so NewProject must run first in each test.
    ''' </summary>
    Friend Shared Function NewProject(ByRef visit As PELTALINDataSet.SampleEventRow) As PELTALINDataSet.ProjectUnitRow
        Dim file As String = Path.Combine(Path.GetTempPath(), "Analysis_" & Guid.NewGuid().ToString("N") & ".sdf")
        Assert.True(SqlCeTools.CreateDatabase(file))
        Dim info As New SqlCEDatabaseInfoObject(file)
        Dim units As New PELTALINDataSet.RegistrationUnitDataTable
        Dim unit = units.AddRegistrationUnitRow(Guid.NewGuid(), "Unit", Nothing, Nothing, Nothing, Nothing)
        Dim factory = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE)
        ' The unit is written to the file by an instance made with no unit. The current instance
        ' below is then opened for that unit.
        Assert.True(factory.CreateNew(info, Nothing, False).UpdateRegistrationUnit(units, info.ConnectionString))
        ' App.CurrentPELTALINDataInstance is shared state. Each call to NewProject replaces it,
        ' and every helper below reads from it.
        App.CurrentPELTALINDataInstance = factory.CreateNew(info, unit, True)
        Dim data As PELTALINDataSet = App.CurrentPELTALINDataInstance.DataSet
        Dim projectUnit = data.ProjectUnit.NewProjectUnitRow()
        projectUnit.ProjectUnit_GUID = Guid.NewGuid() : projectUnit.ProjectUnit_RegistrationUnitGUID = unit.RegistrationUnit_GUID : projectUnit.ProjectUnit_Name = "Burn 7"
        data.ProjectUnit.AddProjectUnitRow(projectUnit)
        Dim status = data.MonitoringStatus.NewMonitoringStatusRow()
        status.MonitoringStatus_GUID = Guid.NewGuid() : status.MonitoringStatus_ProjectUnit_GUID = projectUnit.ProjectUnit_GUID
        status.MonitoringStatus_Name = "PreBurn" : status.MonitoringStatus_Order = 1
        data.MonitoringStatus.AddMonitoringStatusRow(status)
        Dim plot = data.MacroPlot.NewMacroPlotRow()
        plot.MacroPlot_GUID = Guid.NewGuid() : plot.MacroPlot_Name = "Plot 1" : plot.MacroPlot_RegistrationUnit_GUID = unit.RegistrationUnit_GUID
        data.MacroPlot.AddMacroPlotRow(plot)
        ' This link row puts the plot in the project unit, so the builder lists it.
        data.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(projectUnit, plot)
        visit = data.SampleEvent.NewSampleEventRow()
        visit.SampleEvent_GUID = Guid.NewGuid() : visit.SampleEvent_Plot_GUID = plot.MacroPlot_GUID : visit.SampleEvent_Date = New Date(2020, 7, 1)
        data.SampleEvent.AddSampleEventRow(visit)
        ' The link ties the visit to the status, which the analysis uses to find the plot's visits
        ' for that status. The plot GUID is passed as text.
        data.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(status, visit, projectUnit.ProjectUnit_GUID, plot.MacroPlot_GUID.ToString)
        Return projectUnit
    End Function

    ''' <summary>The builder shown on a form, as the analysis pane shows it (its Load sets up the lists).</summary>
    Friend Shared Function ShowBuilder(ByVal projectUnit As PELTALINDataSet.ProjectUnitRow) As Analysis_Builder
        ' The builder is hosted on a new form that is shown, so its Load runs. Callers close it
        ' through builder.ParentForm.Close().
        Dim builder As New Analysis_Builder(projectUnit)
        Dim host As New Form
        host.Controls.Add(builder)
        host.Show()
        Return builder
    End Function

    ''' <summary>Closes the message boxes the job shows, as the user's OK does.</summary>
    Friend Shared Sub AnsweringMessages(ByVal builder As Analysis_Builder, ByVal job As Action)
        ' The timer is a Windows Forms timer, so its ticks run on this thread. They can fire only
        ' while the job pumps messages, for example while a modal message box is open. Every 200
        ' ms the tick closes whatever form was opened last. Disposing the timer at the end of the
        ' Using block stops it once the job returns.
        Using user As New Timer With {.Interval = 200}
            AddHandler user.Tick, Sub()
                                      Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                      ' When no newer form is open, the last open form is the
                                      ' builder's host, and it is left alone.
                                      If top IsNot builder.ParentForm Then top.Close()
                                  End Sub
            user.Start()
            job()
        End Using
    End Sub

    ''' <summary>
    ''' Exports the visit's trees and fine fuels to a new SQLite file as one stand, then reads that
    ''' file back.
    ''' </summary>
    <Fact>
    Public Sub FVSExport_WritesTheStandPlotAndTreesOfTheVisitWithItsFuelsIntoANewSQLiteFile()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim builder = ShowBuilder(NewProject(visit))
        ' The species is set with a direct SQL update of every tree row. It gets the GUID that
        ' QueryToolboxTests.AddSpecies returns for PIPO.
        AddTwoLiveTrees(visit)
        AddFineFuels(visit)
        Execute("UPDATE [Trees_Attribute] SET Spp_GUID = @0", QueryToolboxTests.AddSpecies(App.CurrentPELTALINDataInstance.DataSet, "PIPO"))
        builder.tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab = builder.tabFVS
        Dim dbFile As String = Path.Combine(Path.GetTempPath(), "FVS_" & Guid.NewGuid().ToString("N") & ".db")
        ' The export writes to the file path typed here. The path is unique for each run, so the
        ' file starts out new.
        builder.txtFileDirectory.Text = dbFile
        builder.cboVariant.SelectedItem = "KT"
        ' The variant is chosen before the forest, as a user would pick them.
        builder.cboForest.SelectedItem = "103 - Bitterroot"
        ' KT has no habitat-type list: the user types one.
        Assert.True(builder.cboHabitatType.Enabled)
        builder.cboHabitatType.Text = "260 - PSME/PHMA"
        builder.radFVSOneStand.Checked = True
        ' With one stand chosen, the compartment box is expected to be disabled.
        Assert.False(builder.txtCompartment.Enabled)

        ' The export runs inside AnsweringMessages, so any message box it shows is closed as the
        ' user's OK would.
        AnsweringMessages(builder, AddressOf builder.btnFVSExport.PerformClick)

        Using connection As New SQLiteConnection("Data Source=" & dbFile & ";Version=3;")
            connection.Open()
            ' Joins each stand with its plot rows, and counts per stand the tree rows whose
            ' species is PIPO.
            Using command As New SQLiteCommand("SELECT s.STAND_ID, s.Variant, s.Inv_Year, s.Region, s.Forest, s.Fuel_0_25_H, p.Fuel_0_25_H, (SELECT COUNT(*) FROM FVS_TreeInit t WHERE t.Stand_ID = s.Stand_ID AND t.Species = 'PIPO') FROM FVS_StandInit s JOIN FVS_PlotInit p ON p.Stand_ID = s.Stand_ID", connection)
                Using reader = command.ExecuteReader()
                    Assert.True(reader.Read())
                    ' The one-stand choice names the stand "OneStand".
                    Assert.Equal("OneStand", reader.GetString(0))
                    Assert.Equal("KT", reader.GetString(1))
                    ' The inventory year comes from the visit date in 2020.
                    Assert.Equal(2020L, reader.GetInt64(2))
                    ' For forest "103 - Bitterroot" the file is expected to hold region 1 and
                    ' forest 3.
                    Assert.Equal({1L, 3L}, {reader.GetInt64(3), reader.GetInt64(4)})
                    ' 11.64 x 10 pieces x QMD 0.1 x SG 0.5 / 6 ft of transect, in stand and plot.
                    Assert.Equal({0.97, 0.97}, {reader.GetDouble(5), reader.GetDouble(6)})
                    ' Both trees of tags 1 and 2 are counted as PIPO.
                    Assert.Equal(2L, reader.GetInt64(7))
                    ' A second row would mean more than one stand-plot pair was written.
                    Assert.False(reader.Read())
                End Using
            End Using
        End Using
        builder.ParentForm.Close()
    End Sub

    ''' <summary>
    ''' Two live 10 in trees on a 0.1 acre plot come to 2 / 0.1 = 20 trees per acre. The report is
    ''' expected to show this in its Mature column.
    ''' </summary>
    <Fact>
    Public Sub GenerateReport_OnAVisitWithTwoLiveTrees_ShowsTheirDensityPerAcre()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim builder = ShowBuilder(NewProject(visit))
        AddTwoLiveTrees(visit)

        builder.chkBoxTrees.Checked = True
        ' The report menu handler is called directly, with a Nothing sender.
        builder.mndReportsReport_Activate(Nothing, EventArgs.Empty)

        ' The newest ReportDisplay is the one this call opened.
        Dim shown = Application.OpenForms.OfType(Of ReportDisplay)().Last()
        Dim viewer = shown.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().Single()
        ' The tree summary is the first data source of the viewer's local report.
        Dim trees = CType(viewer.LocalReport.DataSources(0).Value, PELTALINSummaryDataSet.DataSumTDDataTable)
        Assert.Equal(20.0, trees.Single().Mature, 6)
        shown.Close()
        builder.ParentForm.Close()
    End Sub

    ''' <summary>The tree method of the protocol and, on a 0.1 acre plot of the visit, two live trees of 10 in.</summary>
    Friend Shared Sub AddTwoLiveTrees(ByVal visit As PELTALINDataSet.SampleEventRow)
        ' The tree method of the protocol (its GUID is the one the tree summary reads), with the
        ' fields that summary reads, and its tables in the project file.
        AddMethod("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea", "Trees", {"MacroPlotSize", "SnagPlotSize"}, {"Index", "TagNo", "Spp_GUID", "Status", "CrwnCl", "SubFrac", "DBH", "DRC", "Ht", "LiCrBHt", "CrFuBHt", "CrScPct", "ScorchHt", "CharHt", "CrwnRto", "CKR", "AgeCl", "DamCd1", "DamCd2", "DamCd3", "DamSev1", "DamSev2", "DamSev3", "DecayCl", "GrwthRt"}, {"Status", "CrwnCl", "DamCd1", "DamCd2", "DamCd3"})

        ' A 0.1 acre plot with two live trees.
        Dim sampleGuid As Guid = Guid.NewGuid()
        ' Both plot sizes are 0.1 acre. The sample row ties the trees below to the visit.
        Execute("INSERT INTO [Trees_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID, MacroPlotSize, SnagPlotSize) VALUES (@0, @1, 0.1, 0.1)", sampleGuid, visit.SampleEvent_GUID)
        For tag As Integer = 1 To 2
            ' Each tree is live ('L'), has SubFrac 1 and DBH 10. TagNo is 1 and then 2, and later
            ' tests change single trees by tag.
            Execute("INSERT INTO [Trees_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, TagNo, Status, SubFrac, DBH) VALUES (@0, @1, @2, 'L', 1, 10)", Guid.NewGuid(), sampleGuid, tag)
        Next
    End Sub

    ''' <summary>The fine fuel method of the protocol, the default fine fuel constants and, on one 6 ft transect of the visit, 10 one-hour pieces.</summary>
    Private Shared Sub AddFineFuels(ByVal visit As PELTALINDataSet.SampleEventRow)
        ' The constants row is named "Default", which is the name each fine fuel record gives in
        ' FWDFuConSt. The expected one-hour load of 0.97 uses a QMD of 0.1 and an SG of 0.5.
        AddMethod("73012133-bccc-4fec-81c5-c28cb664b39c", "FineFuels", {"NumTran", "OneHrTranLen", "TenHrTranLen", "HunHrTranLen"}, {"Index", "Transect", "Azimuth", "Slope", "OneHr", "TenHr", "HunHr", "FWDFuConSt"}, {"FWDFuConSt"})
        App.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.AddFuelConstants_FWDRow("Default", 0.1, 0.3, 2, 1, 1, 1, 0.5, 0.5, 0.5)
        Dim sampleGuid As Guid = Guid.NewGuid()
        ' One transect, with one-hour and ten-hour transects of 6 ft and a hundred-hour transect
        ' of 12 ft.
        Execute("INSERT INTO [FineFuels_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID, NumTran, OneHrTranLen, TenHrTranLen, HunHrTranLen) VALUES (@0, @1, 1, 6, 6, 12)", sampleGuid, visit.SampleEvent_GUID)
        ' On transect 1, at slope 0, there are 10 one-hour pieces.
        Execute("INSERT INTO [FineFuels_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, Transect, Slope, OneHr, FWDFuConSt) VALUES (@0, @1, 1, 0, 10, 'Default')", Guid.NewGuid(), sampleGuid)
    End Sub

    ''' <summary>Runs a statement on the project file, with the values as @0, @1, ...</summary>
    Private Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        ' Each call opens its own connection to the current instance's file. The rows go straight
        ' into the file, while the dataset rows added elsewhere stay in memory.
        Using connection As New SqlCeConnection(App.CurrentPELTALINDataInstance.ConnectionString())
            connection.Open()
            Dim command As New SqlCeCommand(sql, connection)
            For index As Integer = 0 To values.Length - 1
                ' Values are bound by position, so the first value is @0, the second @1, and so
                ' on. AddWithValue takes each parameter's type from its value.
                command.Parameters.AddWithValue("@" & index, values(index))
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>A method of the protocol with its sample and attribute fields (numbers, except the texts), and its tables in the project file.</summary>
    Private Shared Sub AddMethod(ByVal methodGuid As String, ByVal name As String, ByVal sampleFields() As String, ByVal fields() As String, ByVal texts() As String)
        ' Adds the method's rows to the current instance's protocol dataset.
        ' InitializeDatabaseProtocolStructure then builds the project file's tables from them.
        Dim pm = App.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
        ' Constraints are off because the method and field rows refer to rows this helper does not
        ' add.
        pm.EnforceConstraints = False
        ' Each new method gets the next order number after those already in the table.
        Dim method = pm.Method.AddMethodRow(New Guid(methodGuid), Nothing, name, "", 0, False, "English", True, False, pm.Method.Count + 1)
        Dim float As New Guid("8afa371f-6e79-44e2-aa53-a07d8c4e4bc9"), text As New Guid("575c7c4c-a734-4fb7-bc5b-84344741b9f2")
        ' One counter numbers the sample fields and then the attribute fields. With Trees' two
        ' sample fields, MacroPlotSize gets 1, SnagPlotSize 2, and Index starts the attribute
        ' fields at 3.
        Dim order As Integer = 0
        For Each field In sampleFields
            Dim sampleField = pm.SampleAttribute.NewSampleAttributeRow()
            sampleField.SampleAtt_GUID = Guid.NewGuid() : sampleField.SampleAtt_Method_GUID = method.Method_GUID : sampleField.SampleAtt_FieldName = field
            sampleField.SampleAtt_DataType_GUID = float : order += 1 : sampleField.SampleAtt_Order = order
            pm.SampleAttribute.AddSampleAttributeRow(sampleField)
        Next
        For Each field In fields
            Dim methodField = pm.MethodAttribute.NewMethodAttributeRow()
            methodField.MethodAtt_GUID = Guid.NewGuid() : methodField.MethodAtt_Method_GUID = method.Method_GUID : methodField.MethodAtt_FieldName = field
            ' Fields named in texts get the text type. Spp_GUID and Index each get their own type,
            ' and every other field gets the float type. New Guid reads the upper-case Index GUID
            ' the same as lower case.
            methodField.MethodAtt_DataType_GUID = If(texts.Contains(field), text, If(field = "Spp_GUID", New Guid("5a0dc27b-59d1-4488-9d34-04d52c158c9a"), If(field = "Index", New Guid("6D218207-F099-4061-B051-6E30108F0E70"), float)))
            order += 1 : methodField.MethodAtt_Order = order
            pm.MethodAttribute.AddMethodAttributeRow(methodField)
        Next
        ' This must run after the fields are added. The insert statements that follow AddMethod in
        ' the tests write to the _Sample and _Attribute tables it creates, and a result of 0 is
        ' required.
        Assert.Equal(0, App.CurrentPELTALINDataInstance.InitializeDatabaseProtocolStructure())
    End Sub

    ''' <summary>The values of the column in the rows of the CSV file that Save as CSV writes (after its units line and a blank line).</summary>
    Private Shared Function SavedAsCSV(ByVal builder As Analysis_Builder, ByVal column As String) As List(Of Double)
        Dim csvFile As String = Path.Combine(Path.GetTempPath(), "Summary_" & Guid.NewGuid().ToString("N") & ".csv")
        ' Chooses csvFile in the file dialog that the CSV menu opens, then runs the save.
        ReportsTests.AnsweringFileDialog(builder, csvFile, AddressOf builder.mndCSV_Activate)
        ' The hidden report window that wrote the file stays open under Mono.
        Application.OpenForms.OfType(Of ReportDisplay)().ToList().ForEach(Sub(hidden) hidden.Dispose())
        Dim lines = File.ReadAllLines(csvFile)
        Dim index = Array.IndexOf(lines(2).Split(","c), column)
        ' Every line after the header is a data row. Each value is read with CDbl in the current
        ' culture.
        Return lines.Skip(3).Select(Function(line) CDbl(line.Split(","c)(index))).ToList()
    End Function

    <Fact>
    Public Sub PlotDescriptionAsCSV_OfASampleWithTwoRecords_WritesBothRecords()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim builder = ShowBuilder(NewProject(visit))
        ' The plot description method with the fields its summary reads.
        Dim photos = Enumerable.Range(1, 10).SelectMany(Function(i) {"Photo" & i, "Photo" & i & "Az", "Photo" & i & "Comm"})
        ' The texts list is empty, so every field except Index and the species GUIDs gets the
        ' float type.
        AddMethod("eafdb640-b0be-46c4-8063-53226c629134", "PlotDescription", {"SiteIndex", "SiteIndSpp"}, {"Index", "Landform", "VShape", "HShape", "Geol1", "Geol2", "SoilTex", "EType", "ESev",
            "TreeC", "SeedC", "SapC", "PoleC", "MedC", "LTreeC", "VLTreeC", "ShrubC", "LShrubC", "MShrubC", "TShrubC", "GramC", "ForbC", "FernC", "MossC", "USpp1_GUID", "USpp2_GUID",
            "MSpp1_GUID", "MSpp2_GUID", "LSpp1_GUID", "LSpp2_GUID", "PotForm", "CanopyC", "SHT", "CBH", "BVegGC", "BSoilGC", "RockGC", "GravelGC", "DuffGC", "MossGC", "WoodGC", "WaterGC",
            "AshGC", "CharGC", "FSCVeg", "FSCSub", "FBFM", "FBFMCode", "FireID", "FLength", "SRate", "FBehavPic", "PVTId", "PhotoId", "Comment", "UV1", "UV2", "UV3"}.Concat(photos).ToArray(), {})
        ' One sample record of the visit with two records, of stand heights 10 and 20 ft.
        Dim sampleGuid As Guid = Guid.NewGuid()
        Execute("INSERT INTO [PlotDescription_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID) VALUES (@0, @1)", sampleGuid, visit.SampleEvent_GUID)
        ' Two attribute records under one sample, with stand heights 10 and 20.
        For Each height In {10, 20}
            Execute("INSERT INTO [PlotDescription_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, SHT) VALUES (@0, @1, @2)", Guid.NewGuid(), sampleGuid, height)
        Next

        builder.chkBoxPlotDescription.Checked = True
        ' The heights are sorted, so the check does not depend on the order of the rows in the
        ' CSV.
        Assert.Equal({10.0, 20.0}, SavedAsCSV(builder, "SHT").OrderBy(Function(height) height))
        builder.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub FireBehaviorAsCSV_InMetricUnits_WritesTheTemperatureOfTheEnglishMethodInCelsius()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim builder = ShowBuilder(NewProject(visit))
        ' The fire behavior method entered in English units (the protocol has no metric one), with
        ' the fields its summary reads.
        AddMethod("861b7eb0-aa45-41d7-b861-ffb4ab1472f5", "FireBehavior", {"FireID"}, {"Index", "FDate", "FTime", "FName", "RefId", "LocDesc", "Lat", "Long", "UTMNorth", "UTMEast", "Datum",
            "UTMZone", "GPSErr", "GPSErrUnits", "FBFM", "FBFMCode", "PrimFireCarr", "FuelCont", "Slope", "Aspect", "Elev", "CanCov", "DaysRain", "POI", "DryBulb", "WetBulb", "DewPoint", "RH",
            "WindDir", "WindSp", "GustSp", "StabIdx", "Cloud", "FFShad", "W1Hr", "W10Hr", "W100Hr", "W1000HrSnd", "W1000HrRot", "Litter", "Duff", "Soil", "Moss", "FireType", "FireAct", "Srate",
            "FireSprAz", "Flength", "FlameHt", "FDepth", "Spot", "SpotMin", "SpotMax", "Plume", "PlumeHt", "PlumeAz", "Comment", "UV1", "UV2", "UV3"}, {})
        ' A dry bulb temperature of 68 F.
        Dim sampleGuid As Guid = Guid.NewGuid()
        Execute("INSERT INTO [FireBehavior_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID) VALUES (@0, @1)", sampleGuid, visit.SampleEvent_GUID)
        Execute("INSERT INTO [FireBehavior_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, DryBulb) VALUES (@0, @1, 68)", Guid.NewGuid(), sampleGuid)

        ' Metric is chosen before the report box is checked and the CSV is saved.
        builder.radMetric.Checked = True
        builder.chkBoxFireBehavior.Checked = True
        Assert.Equal(20.0, SavedAsCSV(builder, "DryBulb").Single(), 6)
        builder.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub FVSExport_OfTreesWithNoSpecies_WritesEveryTreeIntoTheSQLiteFile()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim builder = ShowBuilder(NewProject(visit))
        AddTwoLiveTrees(visit)
        ' A tree with no species is written as "None", with no scientific name.
        Assert.Equal(2L, ExportedFVSTrees(builder, "AND Species = 'None' AND SciName IS NULL"))
        builder.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub FVSExport_OfATreeWithNoStatusAfterADeadTree_WritesBothTrees()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim builder = ShowBuilder(NewProject(visit))
        AddTwoLiveTrees(visit)
        Execute("UPDATE [Trees_Attribute] SET Status = 'D' WHERE TagNo = 1")
        Execute("UPDATE [Trees_Attribute] SET Status = NULL, CrwnCl = 'CUS' WHERE TagNo = 2")
        Assert.Equal(2L, ExportedFVSTrees(builder, ""))
        builder.ParentForm.Close()
    End Sub

    ''' <summary>Exports the visit as one stand into a new FVS file and counts its trees that meet the condition.</summary>
    Private Shared Function ExportedFVSTrees(ByVal builder As Analysis_Builder, ByVal condition As String) As Long
        builder.tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab = builder.tabFVS
        Dim dbFile As String = Path.Combine(Path.GetTempPath(), "FVS_" & Guid.NewGuid().ToString("N") & ".db")
        builder.txtFileDirectory.Text = dbFile
        builder.cboVariant.SelectedItem = "KT"
        builder.cboForest.SelectedItem = "103 - Bitterroot"
        builder.cboHabitatType.Text = "260 - PSME/PHMA"
        builder.radFVSOneStand.Checked = True
        AnsweringMessages(builder, AddressOf builder.btnFVSExport.PerformClick)
        Using connection As New SQLiteConnection("Data Source=" & dbFile & ";Version=3;")
            connection.Open()
            Using command As New SQLiteCommand("SELECT COUNT(*) FROM FVS_TreeInit WHERE Stand_ID = 'OneStand' " & condition, connection)
                Return CLng(command.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>Plots stratified by UV 1 into "Unit1" (visited under status order 12) and "Unit11" (order 2): each stratum holds one plot.</summary>
    <Fact>
    Public Sub StratifiedTreesReport_OfStrataWhoseNameAndStatusOrderReadAlike_CountsEachStratumPlot()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim projectUnit = NewProject(visit)
        Dim data As PELTALINDataSet = App.CurrentPELTALINDataInstance.DataSet
        ' Plot 1's status now has order 12 and its stratum is "Unit1".
        data.MonitoringStatus(0).MonitoringStatus_Order = 12
        data.MacroPlot(0).MacroPlot_UV1 = "Unit1"
        Dim status = data.MonitoringStatus.NewMonitoringStatusRow()
        status.MonitoringStatus_GUID = Guid.NewGuid() : status.MonitoringStatus_ProjectUnit_GUID = projectUnit.ProjectUnit_GUID
        ' Written one after the other, "Unit1" with 12 and "Unit11" with 2 both read "Unit112".
        ' The test expects the two strata to stay apart.
        status.MonitoringStatus_Name = "PostBurn" : status.MonitoringStatus_Order = 2
        data.MonitoringStatus.AddMonitoringStatusRow(status)
        Dim plot = data.MacroPlot.NewMacroPlotRow()
        plot.MacroPlot_GUID = Guid.NewGuid() : plot.MacroPlot_Name = "Plot 2" : plot.MacroPlot_UV1 = "Unit11"
        ' Plot 2 uses Plot 1's registration unit, so both plots belong to the same unit.
        plot.MacroPlot_RegistrationUnit_GUID = data.MacroPlot(0).MacroPlot_RegistrationUnit_GUID
        data.MacroPlot.AddMacroPlotRow(plot)
        data.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(projectUnit, plot)
        Dim visit2 = data.SampleEvent.NewSampleEventRow()
        visit2.SampleEvent_GUID = Guid.NewGuid() : visit2.SampleEvent_Plot_GUID = plot.MacroPlot_GUID : visit2.SampleEvent_Date = New Date(2021, 7, 1)
        data.SampleEvent.AddSampleEventRow(visit2)
        data.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(status, visit2, projectUnit.ProjectUnit_GUID, plot.MacroPlot_GUID.ToString)
        ' Plot 1's visit gets two live trees, and Plot 2's visit gets one below.
        AddTwoLiveTrees(visit)
        Dim sampleGuid As Guid = Guid.NewGuid()
        Execute("INSERT INTO [Trees_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID, MacroPlotSize, SnagPlotSize) VALUES (@0, @1, 0.1, 0.1)", sampleGuid, visit2.SampleEvent_GUID)
        Execute("INSERT INTO [Trees_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, TagNo, Status, SubFrac, DBH) VALUES (@0, @1, 1, 'L', 1, 10)", Guid.NewGuid(), sampleGuid)
        ' The builder is shown only after both plots and statuses exist, so its Load lists them.
        Dim builder = ShowBuilder(projectUnit)
        builder.cboStratification.SelectedItem = "UV 1"
        builder.chkBoxTrees.Checked = True
        builder.mndReportsReport_Activate(Nothing, EventArgs.Empty)

        Dim shown = Application.OpenForms.OfType(Of ReportDisplay)().Last()
        Dim viewer = shown.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().Single()
        Dim strata = CType(viewer.LocalReport.DataSources(0).Value, DataTable)
        ' Exactly the two strata are expected, sorted by name.
        Assert.Equal({"Unit1", "Unit11"}, strata.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Strata"))).OrderBy(Function(n) n))
        ' Each stratum is expected to report a plot count of 1.
        Assert.All(strata.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(1, CInt(r("PlotCount"))))
        shown.Close()
        builder.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub SurfaceFuelsReport_WithASecondPlotWhoseTransectCountIsBlank_ShowsTheFineFuelsOfTheFirst()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim projectUnit = NewProject(visit)
        ' Plot 2 is visited on the same day and under the same status as Plot 1.
        Dim visit2 = AddPlot2(projectUnit, visit)
        Dim builder = ShowBuilder(projectUnit)
        AddFineFuels(visit)
        ' Plot 2's one-hour pieces were counted, its number of transects left blank.
        Dim sampleGuid As Guid = Guid.NewGuid()
        ' NumTran is left out of the insert, so Plot 2's number of transects is empty.
        Execute("INSERT INTO [FineFuels_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID, OneHrTranLen, TenHrTranLen, HunHrTranLen) VALUES (@0, @1, 6, 6, 12)", sampleGuid, visit2.SampleEvent_GUID)
        ' Plot 2 has 4 one-hour pieces on transect 1.
        Execute("INSERT INTO [FineFuels_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, Transect, Slope, OneHr, FWDFuConSt) VALUES (@0, @1, 1, 0, 4, 'Default')", Guid.NewGuid(), sampleGuid)

        builder.chkBoxSurfaceFuels.Checked = True
        AnsweringMessages(builder, Sub() builder.mndReportsReport_Activate(Nothing, EventArgs.Empty))

        Dim shown = Application.OpenForms.OfType(Of ReportDisplay)().Last()
        Dim viewer = shown.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().Single()
        Dim fuels = CType(viewer.LocalReport.DataSources(0).Value, PELTALINSummaryDataSet.DataSumFLDataTable)
        ' 11.64 x 10 pieces x QMD 0.1 x SG 0.5 / 6 ft of transect.
        Assert.Equal(0.97, fuels.Single(Function(row) row.Macroplot = "Plot 1").OneHr, 6)
        shown.Close()
        builder.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub StratifiedAlaskaSurfaceFuelsReport_OfTwoPlotsWithTwoLayers_TotalsTheLoadsAndDepthsOfItsLayers()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim projectUnit = NewProject(visit)
        Dim visit2 = AddPlot2(projectUnit, visit)
        Dim builder = ShowBuilder(projectUnit)
        AddMethod("2655ea3b-f727-48c2-994b-f9b97792cb53", "AlaskaFuels", {"NumTran"}, {"Index", "Transect", "SampLoc", "LittDep", "LiveMoss", "DeadMoss", "UppDuffDep", "LowDuffDep", "LichDep", "FuelBedDep", "ExpDLFuConSt"}, {"ExpDLFuConSt"})
        ' The "Default" row is the one each Alaska fuels record names in ExpDLFuConSt.
        App.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL.AddFuelConstants_ExpDLRow("Default", 1, 1, 1, 2, 2, 1)
        ' On each plot one transect with 1 in of litter and 1 in of upper duff.
        For Each plotVisit In {visit, visit2}
            Dim sampleGuid As Guid = Guid.NewGuid()
            Execute("INSERT INTO [AlaskaFuels_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID, NumTran) VALUES (@0, @1, 1)", sampleGuid, plotVisit.SampleEvent_GUID)
            Execute("INSERT INTO [AlaskaFuels_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, Transect, LittDep, UppDuffDep, ExpDLFuConSt) VALUES (@0, @1, 1, 1, 1, 'Default')", Guid.NewGuid(), sampleGuid)
        Next

        ' All selected plots form one stratum, so both plots fall in it.
        builder.cboStratification.SelectedItem = "All Selected Macroplots"
        builder.chkBoxSurfaceFuelsAK.Checked = True
        AnsweringMessages(builder, Sub() builder.mndReportsReport_Activate(Nothing, EventArgs.Empty))

        Dim shown = Application.OpenForms.OfType(Of ReportDisplay)().Last()
        Dim viewer = shown.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().Single()
        ' The stratum table holds a row for each plot, its share of the stratum.
        Dim shares = CType(viewer.LocalReport.DataSources(0).Value, PELTALINSummaryDataSet.DataSumExpDuffLitt_StrataDataTable)
        Assert.NotEmpty(shares)
        ' Each row's total load must equal its litter plus upper duff load, and its total depth
        ' must equal the two depths added together.
        For Each share In shares
            Assert.Equal(share.Litter + share.UpperDuff, share.Total, 6)
            Assert.Equal(share.LittDep + share.UppDuffDep, share.TotalDep, 6)
        Next
        shown.Close()
        builder.ParentForm.Close()
    End Sub

    ''' <summary>Plot 2 of the project unit, visited on the day of the given visit under the same status.</summary>
    Private Shared Function AddPlot2(ByVal projectUnit As PELTALINDataSet.ProjectUnitRow, ByVal visit As PELTALINDataSet.SampleEventRow) As PELTALINDataSet.SampleEventRow
        Dim data As PELTALINDataSet = App.CurrentPELTALINDataInstance.DataSet
        Dim plot = data.MacroPlot.NewMacroPlotRow()
        plot.MacroPlot_GUID = Guid.NewGuid() : plot.MacroPlot_Name = "Plot 2" : plot.MacroPlot_RegistrationUnit_GUID = projectUnit.ProjectUnit_RegistrationUnitGUID
        data.MacroPlot.AddMacroPlotRow(plot)
        data.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(projectUnit, plot)
        Dim visit2 = data.SampleEvent.NewSampleEventRow()
        visit2.SampleEvent_GUID = Guid.NewGuid() : visit2.SampleEvent_Plot_GUID = plot.MacroPlot_GUID : visit2.SampleEvent_Date = visit.SampleEvent_Date
        data.SampleEvent.AddSampleEventRow(visit2)
        ' The plot GUID is passed as text, as NewProject does.
        data.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(data.MonitoringStatus(0), visit2, projectUnit.ProjectUnit_GUID, plot.MacroPlot_GUID.ToString)
        Return visit2
    End Function

    ''' <summary>Plot 1 in stratum "Unit1" has variable radius trees but no fixed-area trees: with the tree report checked too, the plot count of that stratum comes from the tree method and is 0.</summary>
    <Fact>
    Public Sub StratifiedVariableRadiusReport_BesideTheTreeReport_LeavesTheBasalAreaOfAStratumWithNoCountedPlotUnset()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim projectUnit = NewProject(visit)
        App.CurrentPELTALINDataInstance.DataSet.MacroPlot(0).MacroPlot_UV1 = "Unit1"
        ' The tree method is added but gets no records, so Plot 1 has no fixed-area trees.
        AddMethod("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea", "Trees", {"MacroPlotSize", "SnagPlotSize"}, {"Index", "TagNo", "Spp_GUID", "Status", "CrwnCl", "SubFrac", "DBH"}, {"Status", "CrwnCl"})
        AddMethod("3875d0a0-727a-44e3-8e9c-bdf924028a05", "VRTrees", {"BAF"}, {"Index", "TagNo", "Spp_GUID", "Status", "CrwnCl", "DBH", "Ht", "LiCrBHt", "CrFuBHt", "CrScPct", "ScorchHt", "CharHt", "NuLiStems"}, {"Status", "CrwnCl"})
        Dim sampleGuid As Guid = Guid.NewGuid()
        Execute("INSERT INTO [VRTrees_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID, BAF) VALUES (@0, @1, 10)", sampleGuid, visit.SampleEvent_GUID)
        ' One live tree of DBH 10 with one live stem, on a point with BAF 10.
        Execute("INSERT INTO [VRTrees_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, TagNo, Status, DBH, NuLiStems) VALUES (@0, @1, 1, 'L', 10, 1)", Guid.NewGuid(), sampleGuid)
        Dim builder = ShowBuilder(projectUnit)
        builder.cboStratification.SelectedItem = "UV 1"
        builder.chkBoxTrees.Checked = True
        builder.chkBoxTreesVariableRadius.Checked = True
        AnsweringMessages(builder, Sub() builder.mndReportsReport_Activate(Nothing, EventArgs.Empty))

        Dim shown = Application.OpenForms.OfType(Of ReportDisplay)().ToList()
        ' Of all the open report windows, exactly one must show the variable radius strata table.
        Dim strata = shown.Select(Function(r) r.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().Single().LocalReport.DataSources(0).Value).OfType(Of PELTALINSummaryDataSet.DataSum_VRTree_StrataDataTable)().Single()
        ' The stratum's plot count comes from the empty tree method, so it is 0. BA and Mature
        ' must then be left unset.
        Assert.Equal(0, strata.Single().PlotCount)
        Assert.True(strata.Single().IsBANull)
        Assert.True(strata.Single().IsMatureNull)
        ' Every open report window is closed, not just the last one.
        shown.ForEach(Sub(r) r.Close())
        builder.ParentForm.Close()
    End Sub

    ''' <summary>One live tree of 10 in on a BAF 10 point stands for 10 / (100 x 0.00545415) = 18.3347 trees per acre, of DBH² 100 each.</summary>
    <Fact>
    Public Sub VariableRadiusReport_OfOneLiveTree_SumsItsDBHSquaredOnce()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim projectUnit = NewProject(visit)
        AddMethod("3875d0a0-727a-44e3-8e9c-bdf924028a05", "VRTrees", {"BAF"}, {"Index", "TagNo", "Spp_GUID", "Status", "CrwnCl", "DBH", "Ht", "LiCrBHt", "CrFuBHt", "CrScPct", "ScorchHt", "CharHt", "NuLiStems"}, {"Status", "CrwnCl"})
        Dim sampleGuid As Guid = Guid.NewGuid()
        Execute("INSERT INTO [VRTrees_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID, BAF) VALUES (@0, @1, 10)", sampleGuid, visit.SampleEvent_GUID)
        Execute("INSERT INTO [VRTrees_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, TagNo, Status, DBH, NuLiStems) VALUES (@0, @1, 1, 'L', 10, 1)", Guid.NewGuid(), sampleGuid)
        Dim builder = ShowBuilder(projectUnit)
        builder.chkBoxTreesVariableRadius.Checked = True
        AnsweringMessages(builder, Sub() builder.mndReportsReport_Activate(Nothing, EventArgs.Empty))

        Dim shown = Application.OpenForms.OfType(Of ReportDisplay)().Last()
        Dim trees = CType(shown.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().Single().LocalReport.DataSources(0).Value, PELTALINSummaryDataSet.DataSum_VRTreeDataTable).Single()
        ' The count equals trees per acre for one tree.
        Assert.Equal(18.3347, trees.DBH2SumCount, 4)
        ' 18.3347 trees per acre × DBH² of 100 = 1833.47, which shows the tree was summed only
        ' once.
        Assert.Equal(1833.47, trees.DBH2Sum, 2)
        shown.Close()
        builder.ParentForm.Close()
    End Sub

    ''' <summary>
    ''' The custom tree report's CSV of the default classes for the stratum of Plot 1 (two live trees of
    ''' 10 in) and Plot 2 (one), each visit recorded with the tree protocol: the fields of each line by
    ''' class name.
    ''' </summary>
    Private Shared Function CustomTreeReportOfTwoPlots(ByVal eachClass As Boolean, ByVal metric As Boolean) As Dictionary(Of String, String())
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim projectUnit = NewProject(visit)
        Dim visit2 = AddPlot2(projectUnit, visit)
        AddTwoLiveTrees(visit)
        Dim sampleGuid As Guid = Guid.NewGuid()
        Execute("INSERT INTO [Trees_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID, MacroPlotSize, SnagPlotSize) VALUES (@0, @1, 0.1, 0.1)", sampleGuid, visit2.SampleEvent_GUID)
        Execute("INSERT INTO [Trees_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, TagNo, Status, SubFrac, DBH) VALUES (@0, @1, 1, 'L', 1, 10)", Guid.NewGuid(), sampleGuid)
        For Each plotVisit In {visit, visit2}
            ' Both visits are linked to the same protocol GUID.
            App.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(plotVisit, New Guid("cabe8884-ddfa-40e2-b2bc-70c92540314a"))
        Next
        Dim builder = ShowBuilder(projectUnit)
        builder.cboStratification.SelectedItem = "All Selected Macroplots"
        builder.tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab = builder.SizeClassReport
        builder.SCW_Load_Species()
        builder.SCW_Load_Controls()
        builder.SCW_Load_Default()
        builder.rb_GroupMacroplots.Checked = True
        builder.rb_RowEach.Checked = eachClass
        builder.rb_AvgAll.Checked = Not eachClass
        builder.radMetric.Checked = metric
        builder.ch_IncludeSapling.Checked = False
        builder.ch_IncludeSeedling.Checked = False
        Dim file As String = Path.Combine(Path.GetTempPath(), "CTR_" & Guid.NewGuid().ToString("N") & ".csv")
        ReportsTests.AnsweringFileDialog(builder, file, AddressOf builder.mndCSV_Activate)
        ' The CSV is already written, so the builder can be closed before the file is read.
        builder.ParentForm.Close()
        ' The first two lines come before the header. Every field is trimmed.
        Dim lines = IO.File.ReadAllLines(file).Skip(2).Select(Function(line) line.Split(","c).Select(Function(field) field.Trim()).ToArray())
        Dim header = lines.First()
        ' Each line is keyed by its ClassName value, and a repeated class name would make
        ' ToDictionary fail.
        Return lines.Skip(1).ToDictionary(Function(fields) fields(Array.IndexOf(header, "ClassName")), Function(fields) header.Zip(fields, Function(name, value) name & "=" & value).ToArray())
    End Function

    <Fact>
    Public Sub CustomTreeReport_AveragedOverTheClassesOfAStratumOfTwoPlots_GivesTheQMDOfItsTrees()
        ' Three trees of 10 in give QMD = √((100 + 100 + 100) / 3) = 10.
        Assert.Contains("QMD=10", CustomTreeReportOfTwoPlots(False, False)("All Classes"))
    End Sub

    <Fact>
    Public Sub CustomTreeReport_InMetricUnits_AveragedOverTheClasses_GivesTheQMDInCentimetres()
        ' 10 in × 2.54 = 25.4 cm.
        Assert.Contains("QMD=25.4", CustomTreeReportOfTwoPlots(False, True)("All Classes"))
    End Sub

    <Fact>
    Public Sub CustomTreeReport_ForEachClassOfAStratumOfTwoPlots_GivesTheQMDOfItsTreesAndZeroForAnEmptyClass()
        Dim classes = CustomTreeReportOfTwoPlots(True, False)
        Assert.Contains("QMD=10", classes("Large"))
        ' The Small class holds none of the 10 in trees, so its DBH is 0.
        Assert.Contains("DBH=0", classes("Small"))
    End Sub

    <Fact>
    Public Sub CustomTreeReport_InMetricUnits_ForEachClass_GivesTheQMDInCentimetres()
        Assert.Contains("QMD=25.4", CustomTreeReportOfTwoPlots(True, True)("Large"))
    End Sub

    <Fact>
    Public Sub CustomTreeReportTab_MoveAllOfMoreThan51Species_SelectsEveryOne()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim builder = ShowBuilder(NewProject(visit))
        ' Sixty species, more than 51, are added straight to the master list.
        For index As Integer = 1 To 60 : builder.lb_SpeciesMaster.Items.Add("SP" & index) : Next
        builder.SCW_SpeciesMoveAll()
        Assert.Equal(60, builder.lb_SpeciesSelected.Items.Count)
        builder.ParentForm.Close()
    End Sub

    <Fact>
    Public Sub CustomTreeReportTab_RemoveAllOfMoreThan51Species_LeavesNoneSelected()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim builder = ShowBuilder(NewProject(visit))
        ' Sixty species are added straight to the selected list.
        For index As Integer = 1 To 60 : builder.lb_SpeciesSelected.Items.Add("SP" & index) : Next
        builder.SCW_SpeciesRemoveAll()
        Assert.Empty(builder.lb_SpeciesSelected.Items)
        builder.ParentForm.Close()
    End Sub

    ''' <summary>The piles report of the visit's one machine pile, a half sphere 4 ft wide and 2 ft high of packing ratio 0.2 and specific gravity 0.5, on 1 acre sampled: the table it shows.</summary>
    Private Shared Function PilesReportOfAHalfSphere(ByVal stratification As String) As DataTable
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim projectUnit = NewProject(visit)
        AddMethod("f26dc2cd-5727-4608-af56-5a106a6c4759", "Piles", {"NumPlotsAc"}, {"Index", "PileNum", "PileType", "PileShp", "PileCnt", "Width1", "Width2", "Height1", "Height2", "Length1", "Length2", "PackRatio", "SpecGrav", "PileComp", "SoilCont"}, {"PileType", "PileShp", "PileComp", "SoilCont"})
        Dim sampleGuid As Guid = Guid.NewGuid()
        Execute("INSERT INTO [Piles_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID, NumPlotsAc) VALUES (@0, @1, 1)", sampleGuid, visit.SampleEvent_GUID)
        ' One machine pile of shape 'HS', with width 4 ft and height 2 ft. The second width,
        ' second height and lengths are left empty.
        Execute("INSERT INTO [Piles_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, PileNum, PileType, PileShp, PileCnt, Width1, Height1, PackRatio, SpecGrav) VALUES (@0, @1, 1, 'Machine', 'HS', 1, 4, 2, 0.2, 0.5)", Guid.NewGuid(), sampleGuid)
        Dim builder = ShowBuilder(projectUnit)
        builder.cboStratification.SelectedItem = stratification
        builder.chkBoxSurfaceFuelsPiles.Checked = True
        AnsweringMessages(builder, Sub() builder.mndReportsReport_Activate(Nothing, EventArgs.Empty))

        Dim shown = Application.OpenForms.OfType(Of ReportDisplay)().Last()
        Dim piles = CType(shown.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().Single().LocalReport.DataSources(0).Value, DataTable)
        shown.Close()
        builder.ParentForm.Close()
        Return piles
    End Function

    ''' <summary>Volume 3.1416 x 2 x 16 / 6 = 16.755 cu ft, x 0.2 x 0.5 / 0.016026 lb / 2000 = 0.05228 t.</summary>
    <Fact>
    Public Sub StratifiedPilesReport_OfAHalfSpherePile_GivesTheMassOfHalfAnEllipsoid()
        ' The mass is read from MachinePileMass because the pile type is 'Machine'. It is compared
        ' to 4 decimal places.
        Assert.Equal(0.05228, CDbl(PilesReportOfAHalfSphere("All Selected Macroplots").Rows(0)("MachinePileMass")), 4)
    End Sub

    <Fact>
    Public Sub PilesReport_OfAHalfSpherePile_GivesTheMassOfHalfAnEllipsoid()
        ' Without stratification the same mass is expected as with all plots in one stratum.
        Assert.Equal(0.05228, CDbl(PilesReportOfAHalfSphere("No Stratification").Rows(0)("MachinePileMass")), 4)
    End Sub

End Class
