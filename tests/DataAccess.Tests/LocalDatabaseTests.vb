Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports Xunit

''' <summary>
''' The local edition's data layer on a new project file (SQL Server Compact stand-in).
''' </summary>
Public Class LocalDatabaseTests

    ''' <summary>
    ''' Shared constructor, so it runs once before the first test touches the class and every test
    ''' starts with a species file in place. A species file already present is left as it is; only a
    ''' missing one is filled in.
    ''' </summary>
    Shared Sub New()
        ' The program reads the master species list from its own file; a fresh machine gets the
        ' one shipped beside the program (here beside the tests).
        Dim speciesFile As String = PELTALIN.Utilities.FileSystemTools.GetSpeciesFilePath
        ' The source copy is found in the folder the test assembly was loaded from. File.Copy is
        ' only reached when the target is absent, so it never meets an existing file.
        If Not File.Exists(speciesFile) Then File.Copy(Path.Combine(Path.GetDirectoryName(GetType(LocalDatabaseTests).Assembly.Location), "MasterSpecies.SDF"), speciesFile)
    End Sub

    ''' <summary>
    ''' Each call gives a new, uniquely named .sdf in the temp folder, so no two tests share a file
    ''' or its rows. The creation result is asserted, so a failed create stops the test here instead
    ''' of failing later on a missing file.
    ''' </summary>
    Private Shared Function NewProjectFile() As SqlCEDatabaseInfoObject
        ' Format "N" writes the GUID as 32 hex digits without hyphens or braces, which keeps the
        ' file name to plain characters.
        Dim file As String = Path.Combine(Path.GetTempPath(), "DataAccessTest_" & Guid.NewGuid().ToString("N") & ".sdf")
        Assert.True(SqlCeTools.CreateDatabase(file))
        Return New SqlCEDatabaseInfoObject(file)
    End Function

    ''' <summary>
    ''' A registration unit saved into the file, and the local data instance made for it.
    ''' </summary>
    Private Shared Function OpenWithUnit(ByVal info As SqlCEDatabaseInfoObject, ByVal unitName As String) As IDataInstance
        ' Both instances below come from the same SQLCE factory, so they use the same local data
        ' layer that the tests then check.
        Dim factory As DataInstanceFactory = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE)
        Dim units As New PELTALINDataSet.RegistrationUnitDataTable
        Dim unit As PELTALINDataSet.RegistrationUnitRow = units.NewRegistrationUnitRow()
        unit.RegistrationUnit_GUID = Guid.NewGuid()
        unit.RegistrationUnit_Name = unitName
        units.AddRegistrationUnitRow(unit)
        ' The unit is written to the file by a first instance made with no unit and False, before
        ' the returned instance is made with the row and True. The tests rely on that second
        ' instance finding the unit already stored in DataSet.RegistrationUnit.
        Assert.True(factory.CreateNew(info, Nothing, False).UpdateRegistrationUnit(units, info.ConnectionString))
        Return factory.CreateNew(info, unit, True)
    End Function

    <Fact>
    Public Sub DataInstanceFactory_OpensALocalDatabaseWithItsRegistrationUnit()
        Dim instance As IDataInstance = OpenWithUnit(NewProjectFile(), "Unit A")

        ' The SQLCE factory must hand back the local concrete class, not just any IDataInstance.
        Assert.IsType(Of PELTALINLiteDataInstance)(instance)
        Assert.Equal("SQLCE", instance.DataInstanceType)
        ' Single() also proves exactly one unit was loaded; zero or two rows would throw here.
        Assert.Equal("Unit A", instance.DataSet.RegistrationUnit.Single().RegistrationUnit_Name)
    End Sub

    <Fact>
    Public Sub ProjectUnitRow_IsSavedAndReadBack()
        Dim info As SqlCEDatabaseInfoObject = NewProjectFile()
        Dim instance As IDataInstance = OpenWithUnit(info, "Unit B")
        Dim unit As PELTALINDataSet.RegistrationUnitRow = instance.DataSet.RegistrationUnit.Single()

        Dim projectUnit As PELTALINDataSet.ProjectUnitRow = instance.DataSet.ProjectUnit.NewProjectUnitRow()
        projectUnit.ProjectUnit_GUID = Guid.NewGuid()
        projectUnit.ProjectUnit_RegistrationUnitGUID = unit.RegistrationUnit_GUID
        projectUnit.ProjectUnit_Name = "Burn unit 7"
        projectUnit.ProjectUnit_Area = 12.5
        instance.DataSet.ProjectUnit.AddProjectUnitRow(projectUnit)
        ' The save result is asserted before the read-back, so a False return fails here and not
        ' as a missing row below.
        Assert.True(instance.UpdateProjectUnit())

        ' A second instance on the same file reads from disk, so the checks below test what was
        ' stored, not the row still held in memory.
        Dim reopened As IDataInstance = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE).CreateNew(info, unit, True)
        Dim stored As PELTALINDataSet.ProjectUnitRow = reopened.DataSet.ProjectUnit.FindByProjectUnit_GUID(projectUnit.ProjectUnit_GUID)
        Assert.NotNull(stored)
        Assert.Equal("Burn unit 7", stored.ProjectUnit_Name)
        ' 12.5 is exactly representable as a Double, so an exact equality check holds once the
        ' stored value is converted with CDbl.
        Assert.Equal(12.5, CDbl(stored.ProjectUnit_Area))
        Assert.Equal(unit.RegistrationUnit_GUID, stored.ProjectUnit_RegistrationUnitGUID)
    End Sub

    <Fact>
    Public Sub DeletedRegistrationUnit_IsDeletedFromTheFile()
        Dim info As SqlCEDatabaseInfoObject = NewProjectFile()
        Dim instance As IDataInstance = OpenWithUnit(info, "Unit D")

        ' Delete only marks the row Deleted in the dataset; UpdateDatabase has to turn that into a
        ' DELETE in the file.
        instance.DataSet.RegistrationUnit.Single().Delete()
        Assert.True(instance.UpdateDatabase())

        ' The count comes from a direct query on a separate connection, so it does not depend on
        ' the data layer reading its own delete correctly.
        Using connection As New SqlCeConnection(info.ConnectionString)
            connection.Open()
            Assert.Equal(0, CInt(New SqlCeCommand("SELECT COUNT(*) FROM RegistrationUnit", connection).ExecuteScalar()))
        End Using
    End Sub

    <Fact>
    Public Sub ProjectUnitRow_StaysToBeSaved_WhenALaterTableOfItsSaveFails()
        Dim info As SqlCEDatabaseInfoObject = NewProjectFile()
        Dim instance As IDataInstance = OpenWithUnit(info, "Unit E")
        Dim unit As PELTALINDataSet.RegistrationUnitRow = instance.DataSet.RegistrationUnit.Single()
        ' A plot already in the file under the key of the plot added below.
        Dim plotGuid As Guid = Guid.NewGuid()
        ' Inserted straight into the file, bypassing the dataset, so the plot added below collides
        ' with an existing key when saved.
        Using connection As New SqlCeConnection(info.ConnectionString)
            connection.Open()
            Dim command As New SqlCeCommand("INSERT INTO MacroPlot (MacroPlot_GUID, MacroPlot_RegistrationUnit_GUID, MacroPlot_Name) VALUES (@0, @1, 'Plot 1')", connection)
            command.Parameters.AddWithValue("@0", plotGuid)
            command.Parameters.AddWithValue("@1", unit.RegistrationUnit_GUID)
            command.ExecuteNonQuery()
        End Using

        Dim projectUnit As PELTALINDataSet.ProjectUnitRow = instance.DataSet.ProjectUnit.NewProjectUnitRow()
        projectUnit.ProjectUnit_GUID = Guid.NewGuid() : projectUnit.ProjectUnit_RegistrationUnitGUID = unit.RegistrationUnit_GUID : projectUnit.ProjectUnit_Name = "Burn unit 8"
        instance.DataSet.ProjectUnit.AddProjectUnitRow(projectUnit)
        Dim plot As PELTALINDataSet.MacroPlotRow = instance.DataSet.MacroPlot.NewMacroPlotRow()
        plot.MacroPlot_GUID = plotGuid : plot.MacroPlot_RegistrationUnit_GUID = unit.RegistrationUnit_GUID : plot.MacroPlot_Name = "Plot 1"
        instance.DataSet.MacroPlot.AddMacroPlotRow(plot)
        ' The project unit itself is valid; the expected False can only come from the MacroPlot
        ' key clash, so this save covers the plots as well as the project units.
        Assert.False(instance.UpdateProjectUnit())

        ' Still Added means the changes were not accepted after the failed save, so a later save
        ' will insert the project unit again and it is not lost.
        Assert.Equal(DataRowState.Added, projectUnit.RowState)
    End Sub

    <Fact>
    Public Sub Export_ThatFailsMidway_IsNotReturnedAsComplete()
        Dim info As SqlCEDatabaseInfoObject = NewProjectFile()
        Dim instance As IDataInstance = OpenWithUnit(info, "Unit F")
        ' The settings are the last table an export reads; the units and plots are read before.
        Using connection As New SqlCeConnection(info.ConnectionString)
            connection.Open()
            Call New SqlCeCommand("DROP TABLE Settings", connection).ExecuteNonQuery()
        End Using

        ' Any exception type passes; the test only requires that GetExport does not return a
        ' partial result as though it had finished.
        Assert.ThrowsAny(Of Exception)(Function() instance.GetExport(info.ConnectionString, Nothing, Nothing, Nothing, Nothing))
    End Sub

    <Fact>
    Public Sub DeletedMonitoringStatus_StaysToBeDeleted_WhenALaterBatchOfItsSaveFails()
        Dim info As SqlCEDatabaseInfoObject = NewProjectFile()
        Dim instance As IDataInstance = OpenWithUnit(info, "Unit G")
        Dim data As PELTALINDataSet = instance.DataSet
        Dim projectUnit As PELTALINDataSet.ProjectUnitRow = data.ProjectUnit.NewProjectUnitRow()
        projectUnit.ProjectUnit_GUID = Guid.NewGuid() : projectUnit.ProjectUnit_RegistrationUnitGUID = data.RegistrationUnit.Single().RegistrationUnit_GUID : projectUnit.ProjectUnit_Name = "Burn unit 9"
        data.ProjectUnit.AddProjectUnitRow(projectUnit)
        Dim preBurn As PELTALINDataSet.MonitoringStatusRow = data.MonitoringStatus.NewMonitoringStatusRow()
        preBurn.MonitoringStatus_GUID = Guid.NewGuid() : preBurn.MonitoringStatus_ProjectUnit_GUID = projectUnit.ProjectUnit_GUID : preBurn.MonitoringStatus_Name = "PreBurn"
        data.MonitoringStatus.AddMonitoringStatusRow(preBurn)
        ' This first save commits the project unit and PreBurn, so the delete made further down
        ' targets a row that exists in the file.
        Assert.True(instance.UpdateDatabase())
        ' A status already in the file under the key of the status added below.
        Dim postBurnGuid As Guid = Guid.NewGuid()
        ' The PostBurn key is written into the file directly, so adding the same key through the
        ' dataset below fails on save.
        Using connection As New SqlCeConnection(info.ConnectionString)
            connection.Open()
            Dim command As New SqlCeCommand("INSERT INTO MonitoringStatus (MonitoringStatus_GUID, MonitoringStatus_ProjectUnit_GUID, MonitoringStatus_Name) VALUES (@0, @1, 'PostBurn')", connection)
            command.Parameters.AddWithValue("@0", postBurnGuid)
            command.Parameters.AddWithValue("@1", projectUnit.ProjectUnit_GUID)
            command.ExecuteNonQuery()
        End Using

        preBurn.Delete()
        Dim postBurn As PELTALINDataSet.MonitoringStatusRow = data.MonitoringStatus.NewMonitoringStatusRow()
        postBurn.MonitoringStatus_GUID = postBurnGuid : postBurn.MonitoringStatus_ProjectUnit_GUID = projectUnit.ProjectUnit_GUID : postBurn.MonitoringStatus_Name = "PostBurn"
        data.MonitoringStatus.AddMonitoringStatusRow(postBurn)
        ' One save now carries a delete of PreBurn and an insert of PostBurn; the insert fails on
        ' the duplicate key, so the whole call must report False.
        Assert.False(instance.UpdateMonitoringStatus())

        ' PreBurn must still be marked Deleted, so the delete is tried again on the next save
        ' rather than dropped with the failed batch.
        Assert.Equal(DataRowState.Deleted, preBurn.RowState)
    End Sub

    ''' <summary>
    ''' Builds one attribute row by column names joined to a prefix, so the same code fills
    ''' SampleAttribute ("SampleAtt_") and MethodAttribute ("MethodAtt_"), which share their layout.
    ''' DataLevel and Unit keys are fresh GUIDs that point nowhere, which only works while the
    ''' dataset's constraints are off.
    ''' </summary>
    Private Shared Sub AddAttribute(ByVal table As DataTable, ByVal prefix As String, ByVal methodGuid As Guid, ByVal fieldName As String, ByVal dataType As String, ByVal order As Integer)
        Dim row As DataRow = table.NewRow()
        row(prefix & "GUID") = Guid.NewGuid()
        row(prefix & "Method_GUID") = methodGuid
        row(prefix & "FieldName") = fieldName
        row(prefix & "Caption") = fieldName
        ' New Guid(String) throws a FormatException if the text is not a valid GUID.
        row(prefix & "DataType_GUID") = New Guid(dataType)
        row(prefix & "Order") = order
        For Each flag As String In {"AllowNull", "LimitToList", "Visible", "Rolldown", "ReadOnly"}
            ' Flags are set only when the table has that column. The comparison makes AllowNull
            ' and Visible True and the other three False.
            If table.Columns.Contains(prefix & flag) Then row(prefix & flag) = (flag = "AllowNull" OrElse flag = "Visible")
        Next
        row(prefix & "DataLevel_GUID") = Guid.NewGuid()
        row(prefix & "Unit_GUID") = Guid.NewGuid()
        table.Rows.Add(row)
    End Sub

    <Fact>
    Public Sub MethodData_IsSavedAndReadBackThroughTheTableAdapter()
        Dim instance As IDataInstance = OpenWithUnit(NewProjectFile(), "Unit C")
        Dim protocol As PMDataSet = instance.ProtocolDataInstance.DataSet
        ' With constraint checks off, rows pointing at GUIDs absent from their parent tables can
        ' be added.
        protocol.EnforceConstraints = False
        Dim method As PMDataSet.MethodRow = protocol.Method.NewMethodRow()
        method.Method_GUID = Guid.NewGuid()
        method.Method_Name = "Tree Count"
        ' Set through the row's indexer by column name rather than through typed properties.
        method("Method_Production") = True
        method("Method_Retired") = False
        method("Method_Shape_GUID") = Guid.NewGuid()
        method("Method_SingleRecord") = False
        protocol.Method.AddMethodRow(method)
        AddAttribute(protocol.SampleAttribute, "SampleAtt_", method.Method_GUID, "Visited", "429a3dd5-ffc9-48a9-9598-0a6abbc37e1c", 1)
        AddAttribute(protocol.MethodAttribute, "MethodAtt_", method.Method_GUID, "Index", "6d218207-f099-4061-b051-6e30108f0e70", 1)
        AddAttribute(protocol.MethodAttribute, "MethodAtt_", method.Method_GUID, "Height", "8afa371f-6e79-44e2-aa53-a07d8c4e4bc9", 2)
        ' Builds the method's tables in the file from the protocol rows above; the test treats 0
        ' as success.
        Assert.Equal(0, instance.InitializeDatabaseProtocolStructure())
        ' The event row is never added to a table; only its GUID is used to scope the adapter's
        ' data.
        Dim sampleEvent As PELTALINDataSet.SampleEventRow = New PELTALINDataSet().SampleEvent.NewSampleEventRow()
        sampleEvent.SampleEvent_GUID = Guid.NewGuid()

        ' A new sample row is tagged with its event and visited; a new tree row is linked to it.
        Dim adapter As DataTableTableAdapter = instance.DataTableFactory.GetDataTableTableAdapter(instance.ProtocolDataInstance, method, sampleEvent, instance)
        Dim sample As DataRow = adapter.SampleAttributeDataTable.NewRow()
        ' The sample row gets no values here; the adapter is expected to fill in its event key and
        ' its visited flag.
        adapter.SampleAttributeDataTable.Rows.Add(sample)
        Dim tree As DataRow = adapter.MethodAttributeDataTable.NewRow()
        tree("Height") = 12.5
        adapter.MethodAttributeDataTable.Rows.Add(tree)
        Assert.True(adapter.updateDataTables())

        ' A second adapter for the same method and event re-reads from the file, so the checks
        ' below see stored values.
        Dim reread As DataTableTableAdapter = instance.DataTableFactory.GetDataTableTableAdapter(instance.ProtocolDataInstance, method, sampleEvent, instance)
        Dim storedSample As DataRow = reread.SampleAttributeDataTable.Rows.Cast(Of DataRow).Single()
        Assert.Equal(sampleEvent.SampleEvent_GUID, storedSample("SampleData_SampleEvent_GUID"))
        Assert.True(CBool(storedSample("Visited")))
        Dim storedTree As DataRow = reread.MethodAttributeDataTable.Rows.Cast(Of DataRow).Single()
        Assert.Equal(12.5, CDbl(storedTree("Height")))
        ' The link is checked through the key column names the instance reports, not hard-coded
        ' names.
        Assert.Equal(storedSample(instance.SampleDataPrimaryKeyName), storedTree(instance.AttributeSampleForeignKeyName))
    End Sub

    <Fact>
    Public Sub CalculatedAttribute_TakesProductsFirstAndOperatorsLeftToRight()
        Dim instance As IDataInstance = OpenWithUnit(NewProjectFile(), "Unit F")
        Dim protocol As PMDataSet = instance.ProtocolDataInstance.DataSet
        protocol.EnforceConstraints = False
        Dim method As PMDataSet.MethodRow = protocol.Method.NewMethodRow()
        method.Method_GUID = Guid.NewGuid()
        method.Method_Name = "Fuel Load"
        method("Method_Production") = True
        method("Method_Retired") = False
        method("Method_Shape_GUID") = Guid.NewGuid()
        method("Method_SingleRecord") = False
        protocol.Method.AddMethodRow(method)
        AddAttribute(protocol.SampleAttribute, "SampleAtt_", method.Method_GUID, "Visited", "429a3dd5-ffc9-48a9-9598-0a6abbc37e1c", 1)
        AddAttribute(protocol.MethodAttribute, "MethodAtt_", method.Method_GUID, "Index", "6d218207-f099-4061-b051-6e30108f0e70", 1)
        For Each field As String In {"A", "B", "C", "Net", "Load"}
            ' Orders continue from the table's count. Index has order 1, so A gets 2, B 3, C 4,
            ' Net 5 and Load 6.
            AddAttribute(protocol.MethodAttribute, "MethodAtt_", method.Method_GUID, field, "8afa371f-6e79-44e2-aa53-a07d8c4e4bc9", protocol.MethodAttribute.Count + 1)
        Next
        ' Calculated fields of the method, as its protocol defines them.
        Dim fields As String = "[" & method.Method_GUID.ToString("N") & "."
        ' Net = A-B-C. Left to right with A=10, B=3, C=2 gives (10-3)-2 = 5; grouping from the
        ' right would give 10-(3-2) = 9.
        protocol.MethodAttribute.Single(Function(r) r.MethodAtt_FieldName = "Net").MethodAtt_Calculation = fields & "A]-" & fields & "B]-" & fields & "C]"
        ' Load = A*B+C. Multiplying first gives 10*3+2 = 32; adding first would give 10*(3+2) =
        ' 50.
        protocol.MethodAttribute.Single(Function(r) r.MethodAtt_FieldName = "Load").MethodAtt_Calculation = fields & "A]*" & fields & "B]+" & fields & "C]"
        Assert.Equal(0, instance.InitializeDatabaseProtocolStructure())
        Dim sampleEvent As PELTALINDataSet.SampleEventRow = New PELTALINDataSet().SampleEvent.NewSampleEventRow()
        sampleEvent.SampleEvent_GUID = Guid.NewGuid()

        ' A row entered through the method's table adapter gets its calculated fields.
        Dim adapter As DataTableTableAdapter = instance.DataTableFactory.GetDataTableTableAdapter(instance.ProtocolDataInstance, method, sampleEvent, instance)
        Dim row As DataRow = adapter.MethodAttributeDataTable.NewRow()
        row("A") = 10
        row("B") = 3
        row("C") = 2
        ' Nothing is saved after this; both calculated fields must already be filled when the row
        ' is added to the table.
        adapter.MethodAttributeDataTable.Rows.Add(row)

        Assert.Equal(5.0, row("Net"))
        Assert.Equal(32.0, row("Load"))
    End Sub

    <Fact>
    Public Sub PatchChain_GoesOnPastAVersionPartOfOneDigit()
        Dim info As SqlCEDatabaseInfoObject = NewProjectFile()
        Using connection As New SqlCeConnection(info.ConnectionString)
            connection.Open()
            Call New SqlCeCommand("UPDATE Schema_Version SET Schema_Version = '1.9.0.0'", connection).ExecuteNonQuery()
        End Using
        ' The file's patch folder holds the chain 1.9.0.0 to 1.10.0.0 to 1.11.0.0.
        Dim scripts As String = Path.Combine(Path.GetTempPath(), "Scripts_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Dim patches As String = Path.Combine(scripts, "PELTALIN", "Patches")
        Directory.CreateDirectory(patches)
        For Each versions As String() In {({"1.9.0.0", "1.10.0.0"}), ({"1.10.0.0", "1.11.0.0"})}
            ' Each script is named Patch_<from>-<to>.sql and only sets the stored version to its
            ' target, so every applied step shows in the file.
            File.WriteAllText(Path.Combine(patches, "Patch_" & versions(0) & "-" & versions(1) & ".sql"), "UPDATE Schema_Version SET Schema_Version = '" & versions(1) & "'")
        Next
        Dim patched As New SqlCEDatabaseInfoObject(info.DatabaseName)
        ' The private _scriptsDirectory field is set by reflection so that patch lookup reads the
        ' temp folder. The field name must match exactly; otherwise GetField returns Nothing and
        ' SetValue throws.
        GetType(SqlCEDatabaseInfoObject).GetField("_scriptsDirectory", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(patched, scripts)

        ' Two patches, 1.9→1.10 and 1.10→1.11, must both be applied in one call.
        Assert.Equal(2, DatabaseTools.PatchDatabase(patched, True))
        ' A fresh info object reads the version back from the file rather than from the patched
        ' instance.
        Assert.Equal("1.11.0.0", New SqlCEDatabaseInfoObject(info.DatabaseName).SchemaVersion)
    End Sub

    <Fact>
    Public Sub SampleDataSaveFailure_LogsItsOwnErrorAfterTheCommit()
        Dim instance As IDataInstance = OpenWithUnit(NewProjectFile(), "Unit H")
        Dim data As PELTALINDataSet = instance.DataSet
        Dim plot As PELTALINDataSet.MacroPlotRow = data.MacroPlot.NewMacroPlotRow()
        plot.MacroPlot_GUID = Guid.NewGuid() : plot.MacroPlot_RegistrationUnit_GUID = data.RegistrationUnit.Single().RegistrationUnit_GUID : plot.MacroPlot_Name = "Plot 2"
        data.MacroPlot.AddMacroPlotRow(plot)
        Dim sampleEvent As PELTALINDataSet.SampleEventRow = data.SampleEvent.NewSampleEventRow()
        sampleEvent.SampleEvent_GUID = Guid.NewGuid() : sampleEvent.SampleEvent_Plot_GUID = plot.MacroPlot_GUID : sampleEvent.SampleEvent_Date = Date.Today
        data.SampleEvent.AddSampleEventRow(sampleEvent)
        ' The event's protocol is not among those the protocol data instance holds, so saving its
        ' sample data fails after the main tables are committed.
        data.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(sampleEvent, Guid.NewGuid())
        ' The log lives under the user's application data folder, in PELTALIN\ErrorLogs, named
        ' after the entry assembly followed by "Log.txt".
        Dim log As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "PELTALIN", "ErrorLogs", Assembly.GetEntryAssembly().GetName().Name & "Log.txt")
        ' The log's current length is kept, or 0 if there is no log yet, so only text written by
        ' this save is checked.
        Dim before As Integer = If(File.Exists(log), File.ReadAllText(log).Length, 0)

        Assert.False(instance.UpdateDatabase())

        ' Substring(before) keeps only what this save appended to the log.
        Dim entry As String = File.ReadAllText(log).Substring(before)
        ' The logged entry must name the sample-data failure's own NullReferenceException and not
        ' an InvalidOperationException.
        Assert.Contains("TYPE: System.NullReferenceException", entry)
        Assert.DoesNotContain("TYPE: System.InvalidOperationException", entry)
    End Sub

End Class
