Imports System.IO
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataCapture
Imports PELTALIN.DataCapture.WinControls.BaseControls
Imports PELTALIN.DataCapture.WinControls.Querying
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' The Query and Toolbox areas on a small local project: one visit to one macro plot of project
''' unit "Burn 7", whose "Tree Count" method (protocol "Veg") holds one tree 12.5 high.
''' </summary>
Public Class QueryToolboxTests

    ''' <summary>
    ''' These three GUIDs become the keys of the LU_DataType rows that NewProjectWithTree adds as
    ''' Boolean, Long and Float. AddMethod copies the third part of each field spec into
    ''' DataType_GUID, so a field's type is set by which constant its spec string carries.
    ''' </summary>
    Private Const BoolType As String = "429a3dd5-ffc9-48a9-9598-0a6abbc37e1c", LongType As String = "6d218207-f099-4061-b051-6e30108f0e70", FloatType As String = "8afa371f-6e79-44e2-aa53-a07d8c4e4bc9"

    ''' <summary>Adds a method whose fields are given as "SampleAtt_|name|type" or "MethodAtt_|name|type".</summary>
    Private Shared Function AddMethod(ByVal pm As PMDataSet, ByVal methodGuid As Guid, ByVal name As String, ByVal id As Integer, ByVal ParamArray fields() As String) As PMDataSet.MethodRow
        ' The method row gets a random shape GUID and is marked production, not retired and not
        ' single-record. It is added before its fields, and each field row repeats its GUID and
        ' ID.
        Dim method = pm.Method.NewMethodRow()
        method.Method_GUID = methodGuid : method.Method_ID = id : method.Method_Name = name : method("Method_Shape_GUID") = Guid.NewGuid()
        method("Method_Production") = True : method("Method_Retired") = False : method("Method_SingleRecord") = False
        pm.Method.AddMethodRow(method)
        For Each field In fields
            ' A spec such as "MethodAtt_|Height|<type>" splits into the column prefix
            ' "MethodAtt_", the field name "Height" and the type GUID. The prefix is reused to
            ' build every column name, for example "MethodAtt_FieldName", because both attribute
            ' tables prefix their columns this way.
            Dim parts() As String = field.Split("|"c)
            ' Only the exact prefix "SampleAtt_" selects SampleAttribute. Any other prefix goes to
            ' MethodAttribute, and its column names must then exist there.
            Dim table As DataTable = If(parts(0) = "SampleAtt_", CType(pm.SampleAttribute, DataTable), pm.MethodAttribute)
            Dim row As DataRow = table.NewRow()
            row(parts(0) & "GUID") = Guid.NewGuid() : row(parts(0) & "Method_GUID") = method.Method_GUID : row(parts(0) & "Method_ID") = id
            row(parts(0) & "FieldName") = parts(1) : row(parts(0) & "Caption") = parts(1) : row(parts(0) & "DataType_GUID") = New Guid(parts(2))
            ' Order counts every row already in the table, including other methods' fields, so it
            ' keeps rising across methods rather than restarting at 1. In the CBI test, Tree
            ' Count's three method fields take 1 to 3 and CBI2's Index, Sum and NRated take 4 to
            ' 6.
            row(parts(0) & "Order") = table.Rows.Count + 1 : row(parts(0) & "DataLevel_GUID") = Guid.NewGuid() : row(parts(0) & "Unit_GUID") = Guid.NewGuid()
            ' Only flag columns that the target table actually has are set. AllowNull and Visible
            ' become True and the other three become False, so no flag is left as DBNull.
            For Each flag As String In {"AllowNull", "LimitToList", "Visible", "Rolldown", "ReadOnly"}
                If table.Columns.Contains(parts(0) & flag) Then row(parts(0) & flag) = (flag = "AllowNull" OrElse flag = "Visible")
            Next
            table.Rows.Add(row)
        Next
        ' The row is returned so the caller can link it to a protocol or hand it to the
        ' table-adapter factory.
        Return method
    End Function

    ''' <summary>
    ''' Each call builds a fresh SQL CE file with a unique name in the temp folder and points the
    ''' App globals at it. It then defines protocol "Veg" with method "Tree Count", stores the
    ''' project, plot and visit, and writes one tree record. The protocol's GUID comes back through
    ''' protocolGuid.
    ''' </summary>
    Private Shared Function NewProjectWithTree(ByRef protocolGuid As Guid) As PELTALINDataSet
        Dim file As String = Path.Combine(Path.GetTempPath(), "Query_" & Guid.NewGuid().ToString("N") & ".sdf")
        Assert.True(SqlCeTools.CreateDatabase(file))
        Dim info As New SqlCEDatabaseInfoObject(file)
        Dim unitGuid As Guid = Guid.NewGuid()
        Dim units As New PELTALINDataSet.RegistrationUnitDataTable
        Dim unit = units.AddRegistrationUnitRow(unitGuid, "Unit", Nothing, Nothing, Nothing, Nothing)
        Dim factory = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE)
        ' A first instance with no unit only writes the unit row to the new file. The instance the
        ' app then uses is created with that unit, and the FindByRegistrationUnit_GUID lookup
        ' below relies on the row having been saved first.
        Assert.True(factory.CreateNew(info, Nothing, False).UpdateRegistrationUnit(units, info.ConnectionString))
        App.CurrentPELTALINDataInstance = factory.CreateNew(info, unit, True)
        App.InstanceType = DatabaseInstanceType.SQLCE
        App.gbl_SqlDatabaseInfoObject = info
        ' The access level is worked out from the new database, so it must come after
        ' gbl_SqlDatabaseInfoObject points at it.
        App.gbl_UserAccessLevel = Permissions.gbl_CheckPermissions(info)
        App.gbl_RegistrationUnitGUID = unitGuid
        Dim data As PELTALINDataSet = App.CurrentPELTALINDataInstance.DataSet
        App.gbl_RegistrationUnitRow = data.RegistrationUnit.FindByRegistrationUnit_GUID(unitGuid)

        Dim pm As PMDataSet = App.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
        ' Constraints are switched off while lookup, protocol and method rows are added by hand.
        ' This lets rows such as those carrying random shape, data-level and unit GUIDs go in
        ' without the dataset checking them against related tables.
        pm.EnforceConstraints = False
        ' Each entry is "Name|GUID". The fourth registers the type used by the Spp_GUID field
        ' below.
        For Each dataType In {"Boolean|" & BoolType, "Long|" & LongType, "Float|" & FloatType, "Species|80859f74-8b8d-4d47-9110-bf154e06f5f1"}
            Dim typeRow = pm.LU_DataType.NewLU_DataTypeRow()
            ' Every Boolean column is preset to False so that no flag column is left as DBNull;
            ' only the GUID and name are set afterwards.
            For Each column As DataColumn In pm.LU_DataType.Columns
                If column.DataType Is GetType(Boolean) Then typeRow(column) = False
            Next
            typeRow.LU_DataType_GUID = New Guid(dataType.Split("|"c)(1)) : typeRow.LU_DataType_Name = dataType.Split("|"c)(0)
            pm.LU_DataType.AddLU_DataTypeRow(typeRow)
        Next
        Dim protocol = pm.Protocol.NewProtocolRow()
        protocol.Protocol_GUID = Guid.NewGuid() : protocol.Protocol_Name = "Veg" : protocol("Protocol_Production") = True : protocol("Protocol_Retired") = False
        pm.Protocol.AddProtocolRow(protocol)
        protocolGuid = protocol.Protocol_GUID
        ' The method ID 1 given here must match MM_Method_ID in the protocol link below.
        Dim method = AddMethod(pm, Guid.NewGuid(), "Tree Count", 1, "SampleAtt_|Visited|" & BoolType, "MethodAtt_|Index|" & LongType, "MethodAtt_|Height|" & FloatType, "MethodAtt_|Spp_GUID|80859f74-8b8d-4d47-9110-bf154e06f5f1")
        Dim link = pm.MM_Protocol_Method.NewMM_Protocol_MethodRow()
        link.MM_Protocol_GUID = protocol.Protocol_GUID : link.MM_Method_GUID = method.Method_GUID : link.MM_Method_ID = 1
        pm.MM_Protocol_Method.AddMM_Protocol_MethodRow(link)
        ' The structure step returns 0 on success and must run before UpdateEntireDataset and
        ' before any data is written. The tests later read TreeCount_Sample and
        ' TreeCount_Attribute, the tables holding this method's data.
        Assert.Equal(0, App.CurrentPELTALINDataInstance.InitializeDatabaseProtocolStructure())
        Assert.True(App.CurrentPELTALINDataInstance.ProtocolDataInstance.UpdateEntireDataset())

        Dim projectUnit = data.ProjectUnit.NewProjectUnitRow()
        projectUnit.ProjectUnit_GUID = Guid.NewGuid() : projectUnit.ProjectUnit_RegistrationUnitGUID = unitGuid : projectUnit.ProjectUnit_Name = "Burn 7"
        data.ProjectUnit.AddProjectUnitRow(projectUnit)
        Dim status = data.MonitoringStatus.NewMonitoringStatusRow()
        status.MonitoringStatus_GUID = Guid.NewGuid() : status.MonitoringStatus_ProjectUnit_GUID = projectUnit.ProjectUnit_GUID
        status.MonitoringStatus_Base = "PreBurn" : status.MonitoringStatus_Name = "PreBurn" : status.MonitoringStatus_Order = 1
        data.MonitoringStatus.AddMonitoringStatusRow(status)
        Dim plot = data.MacroPlot.NewMacroPlotRow()
        plot.MacroPlot_GUID = Guid.NewGuid() : plot.MacroPlot_Name = "Plot 1" : plot.MacroPlot_RegistrationUnit_GUID = unitGuid
        data.MacroPlot.AddMacroPlotRow(plot)
        ' The project-unit-to-plot link ties "Plot 1" to "Burn 7", while the plot itself belongs
        ' only to the registration unit.
        data.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(projectUnit, plot)
        Dim visit = data.SampleEvent.NewSampleEventRow()
        visit.SampleEvent_GUID = Guid.NewGuid() : visit.SampleEvent_Plot_GUID = plot.MacroPlot_GUID : visit.SampleEvent_Date = New Date(2020, 7, 1)
        data.SampleEvent.AddSampleEventRow(visit)
        ' The visit is linked to the "PreBurn" status together with its project unit and its plot,
        ' and the plot GUID is passed as a string.
        data.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(status, visit, projectUnit.ProjectUnit_GUID, plot.MacroPlot_GUID.ToString)
        ' Linking the visit to the protocol gives the visit the protocol's methods.
        data.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(visit, protocol.Protocol_GUID)
        ' The species is added before UpdateDatabase so that it is saved in the same write as the
        ' project rows.
        Dim speciesGuid As Guid = AddSpecies(data, "PIPO")
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        Dim instance = App.CurrentPELTALINDataInstance
        ' The adapter serves one method for one visit. Its sample table receives one default row,
        ' the visit's "Visited" record, and its attribute table receives the tree. That is why the
        ' queries below expect two rows for this visit.
        Dim adapter = instance.DataTableFactory.GetDataTableTableAdapter(instance.ProtocolDataInstance, method, visit, instance)
        adapter.SampleAttributeDataTable.Rows.Add(adapter.SampleAttributeDataTable.NewRow())
        Dim tree As DataRow = adapter.MethodAttributeDataTable.NewRow()
        tree("Height") = 12.5
        tree("Spp_GUID") = speciesGuid
        adapter.MethodAttributeDataTable.Rows.Add(tree)
        ' updateDataTables writes both rows to the method's tables and must return True for the
        ' setup to count.
        Assert.True(adapter.updateDataTables())
        Return data
    End Function

    ''' <summary>Adds a local species of the unit with the given symbol.</summary>
    Friend Shared Function AddSpecies(ByVal data As PELTALINDataSet, ByVal symbol As String) As Guid
        Dim species = data.LocalSpecies.NewLocalSpeciesRow()
        For Each column As DataColumn In data.LocalSpecies.Columns
            If column.DataType Is GetType(Boolean) Then species(column) = False
        Next
        ' The species is tied to App.gbl_RegistrationUnitGUID, so this must run after
        ' NewProjectWithTree has set that global. The row is only added to the dataset, and
        ' callers save it with UpdateDatabase.
        species.LocalSpecies_GUID = Guid.NewGuid() : species.LocalSpecies_RegistrationUnitGUID = App.gbl_RegistrationUnitGUID : species.LocalSpecies_Symbol = symbol
        data.LocalSpecies.AddLocalSpeciesRow(species)
        Return species.LocalSpecies_GUID
    End Function

    <Fact>
    Public Sub QueryBuilder_ShowsTheMethodDataOfTheChosenProtocolAndMethod()
        Dim protocolGuid As Guid
        NewProjectWithTree(protocolGuid)
        Using form As New Form With {.Size = New Size(1200, 900)}
            Dim builder As New QueryBuilder(New TD.SandBar.ComboBoxItem) With {.Dock = DockStyle.Fill}
            form.Controls.Add(builder)
            ' The form is shown before any selection is made, so the builder's controls exist and
            ' react to SelectedValue and SelectedIndex.
            form.Show()
            builder.cboProtocol.SelectedValue = protocolGuid
            ' Index 0 is "Tree Count", the only method of "Veg".
            builder.lstFilterMethod_Method.SelectedIndex = 0
            builder.QueryData()
            ' The grid's blank new-row line is left out, so only query rows are counted.
            Dim rows = builder.dtgFilter.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList()
            ' The UNION gives the visit's sample row (no tree fields) and its tree row.
            Assert.Equal({DBNull.Value, CObj(12.5)}, rows.Select(Function(r) r.Cells("Height").Value).OrderBy(Function(v) If(TypeOf v Is Double, 1, 0)))
            Assert.True(rows.All(Function(r) CStr(r.Cells("MacroPlot_Name").Value) = "Plot 1"))
        End Using
    End Sub

    <Fact>
    Public Sub SavedQuery_IsWrittenToTheSavedQueriesFolder_AndChoosingItRestoresTheMethod()
        Dim protocolGuid As Guid
        NewProjectWithTree(protocolGuid)
        ' Each run saves into a new folder, so no earlier .fsq file can satisfy the File.Exists
        ' check.
        App.gbl_SavedQueriesFolder = Path.Combine(Path.GetTempPath(), "SavedQueries_" & Guid.NewGuid().ToString("N"))
        Using form As New Form With {.Size = New Size(1200, 900)}
            Dim master As New QueryingMaster, detail As New QueryingDetail With {.Dock = DockStyle.Fill}
            master.BuddyDetailControl = detail
            form.Controls.Add(detail)
            form.Controls.Add(master)
            form.Show()
            ' The detail gets its master after both are on a shown form, and BuildQuery then puts
            ' a QueryBuilder named "QueryBuilder" into pnlBase.
            detail.setQueryingMaster(master)
            Assert.True(detail.BuildQuery())
            Dim builder = CType(detail.Controls("pnlBase").Controls("QueryBuilder"), QueryBuilder)
            builder.cboProtocol.SelectedValue = protocolGuid
            builder.lstFilterMethod_Method.SelectedIndex = 0
            ' The chosen method's GUID is kept so the reloaded query can be compared against it.
            Dim methodGuid As Guid = builder.GetMethodGUID()
            detail.cboQueryFiles.ComboBox.Text = "Tree plots"
            ' The private save handler is invoked by reflection, as a click would run it, and
            ' saves under the text typed in cboQueryFiles.
            GetType(QueryingDetail).GetMethod("btnSaveQuery_Activate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(detail, {Nothing, EventArgs.Empty})
            ' The expected name is the registration unit GUID in upper case with dashes turned to
            ' underscores, then "_", then the query name with its space turned to an underscore.
            ' "Tree plots" therefore gives "<UNIT>_Tree_plots.fsq".
            Assert.True(File.Exists(Path.Combine(App.gbl_SavedQueriesFolder, App.gbl_RegistrationUnitGUID.ToString.Replace("-", "_").ToUpper & "_Tree_plots.fsq")))

            ' After Clear the builder is looked up again. An empty method GUID shows that the
            ' choice of method has gone.
            detail.Clear()
            builder = CType(detail.Controls("pnlBase").Controls("QueryBuilder"), QueryBuilder)
            Assert.Equal(Guid.Empty, builder.GetMethodGUID())
            ' Choosing the saved name is enough to reload it. The builder is fetched once more,
            ' and two grid rows, the sample row and the tree row, show that the query ran again.
            detail.cboQueryFiles.ComboBox.SelectedItem = "Tree plots"
            builder = CType(detail.Controls("pnlBase").Controls("QueryBuilder"), QueryBuilder)
            Assert.Equal(methodGuid, builder.GetMethodGUID())
            Assert.Equal(2, builder.dtgFilter.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        End Using
    End Sub

    ''' <summary>The tool the toolbox shows for the node of that name, as the user's click on it shows it.</summary>
    Private Shared Function OpenTool(ByVal form As Form, ByVal nodeName As String) As Control
        ' The detail must be the master's buddy before the node is selected. Selecting a node of
        ' trvTools puts that node's tool into the detail's pnlBase, and the first control there is
        ' returned.
        Dim master As New ToolboxMaster, detail As New ToolboxDetail With {.Dock = DockStyle.Fill}
        master.BuddyDetailControl = detail
        form.Controls.Add(detail)
        form.Controls.Add(master)
        form.Show()
        master.trvTools.SelectedNode = master.trvTools.Nodes(nodeName)
        Return detail.Controls("pnlBase").Controls(0)
    End Function

    ''' <summary>Runs the job, answering OK to each message it shows.</summary>
    Private Shared Sub AnsweringOK(ByVal job As Action)
        ' The timer ticks on the UI thread every 200 ms while job runs, and it keeps ticking while
        ' a message loop runs. Disposing it at the end of Using stops it once job returns.
        Using user As New Timer With {.Interval = 200}
            AddHandler user.Tick, Sub()
                                      ' The last form in Application.OpenForms is taken as the one
                                      ' on top. If it is not modal, no dialog is waiting yet and
                                      ' the tick does nothing.
                                      Dim top As Form = Application.OpenForms.Cast(Of Form).Last()
                                      If Not top.Modal Then Return
                                      Dim ok = top.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK")
                                      ' The button text is compared without "&", so "&OK" also
                                      ' matches. A modal form with no OK button is simply closed.
                                      If ok IsNot Nothing Then ok.PerformClick() Else top.Close()
                                  End Sub
            user.Start()
            job()
        End Using
    End Sub

    ''' <summary>
    ''' Only the first column of the first row is returned, so a query that returns no rows throws
    ''' instead of giving Nothing.
    ''' </summary>
    Private Shared Function ReadColumn(ByVal sql As String) As Object
        Return App.CurrentPELTALINDataInstance.ExecuteSQLAgainstDatabaseGetDataTable(sql, App.CurrentPELTALINDataInstance.ConnectionString).Rows(0)(0)
    End Function

    <Fact>
    Public Sub SpeciesReplacementTool_ReplacesTheSpeciesInTheMethodData()
        ' The protocol GUID is not needed here, so Nothing is passed for the ByRef argument.
        Dim data As PELTALINDataSet = NewProjectWithTree(Nothing)
        Dim newSpecies As Guid = AddSpecies(data, "PSME")
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        Using form As New Form With {.Size = New Size(900, 600)}
            Dim tool = Assert.IsType(Of PELTALIN.DataCapture.WinControls.Species.GlobalSpeciesUtil)(OpenTool(form, "tndSpeciesReplace"))
            ' The two combo boxes are taken in the order of the tool's first child's controls: the
            ' first picks the species to replace and the second its replacement.
            Dim combos = tool.Controls(0).Controls.OfType(Of ComboBox).ToList()
            combos(0).SelectedIndex = combos(0).FindStringExact("PIPO")
            combos(1).SelectedIndex = combos(1).FindStringExact("PSME")
            AnsweringOK(AddressOf tool.Controls(0).Controls.OfType(Of Button).Single().PerformClick)
        End Using
        ' There is only one tree row, so the first Spp_GUID read must now be PSME's GUID instead
        ' of PIPO's.
        Assert.Equal(newSpecies, ReadColumn("SELECT Spp_GUID FROM TreeCount_Attribute"))
    End Sub

    <Fact>
    Public Sub ProtocolManagementTool_SavesAnEditedMethodDescription()
        NewProjectWithTree(Nothing)
        Using form As New Form With {.Size = New Size(900, 600)}
            Dim tool = Assert.IsType(Of MethodManagement)(OpenTool(form, "tndMethodManagement"))
            Dim grids = tool.Controls.OfType(Of SplitContainer).Single()
            Dim methods = grids.Panel2.Controls.OfType(Of DataGridView).Single()
            ' Only these five columns, in this display order, may be visible in the methods grid.
            Assert.Equal({"Name", "Description", "UnitSystem", "Production", "Retired"}, methods.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.HeaderText))
            ' The description cell is made current before it is changed, and the first button of
            ' the flow panel saves.
            methods.CurrentCell = methods.Rows(0).Cells("Method_Description")
            methods.CurrentCell.Value = "Live trees"
            AnsweringOK(AddressOf CType(tool.Controls.OfType(Of FlowLayoutPanel).Single().Controls(0), Button).PerformClick)
        End Using
        ' The Method table holds only "Tree Count", so the first description read is the edited
        ' one.
        Assert.Equal("Live trees", ReadColumn("SELECT Method_Description FROM Method"))
    End Sub

    <Fact>
    Public Sub ExternalDataAnalysis_ReadsAPlotValueFileIntoTheReportMatrix()
        Dim file As String = Path.Combine(Path.GetTempPath(), "External_" & Guid.NewGuid().ToString("N") & ".csv")
        ' Two statuses with two plots each; the last value is written in quotes, so ReadCsv has to
        ' strip them to get 7.
        IO.File.WriteAllText(file, "Order,Status,Plot,Cover" & vbLf & "1,Pre,P1,10" & vbLf & "1,Pre,P2,12" & vbLf & "2,Post,P1,5" & vbLf & "2,Post,P2,""7""" & vbLf)
        Dim data As New Dictionary(Of String, Double(,)), maxPlots As New Dictionary(Of String, Integer), plots As New Dictionary(Of String, Integer())
        Dim methods As New List(Of String), strata As New List(Of String), statuses As New Dictionary(Of String, String()), plotNames As New Dictionary(Of String, String())
        Dim missing As New Dictionary(Of String, Boolean)
        ' "(None)" is given as the strata column, so every row falls in one stratum, which the
        ' result names "NoStrata".
        Dim matrix As New StatisticsReports.DataFormat.ImportDataMatrix(ExternalDataAnalyzer.ReadCsv(file), "(None)", "Order", "Status", "Plot", "Cover", "external.csv", "External Data", "Cover", "", "")
        matrix.FormatExternalData(data, maxPlots, plots, methods, strata, statuses, plotNames, missing, False)
        Assert.Equal({"NoStrata"}, strata)
        ' Each status label is its order, padded to two digits, then "-" and the status name:
        ' order 1 and "Pre" give "01-Pre".
        Assert.Equal({"01-Pre", "02-Post"}, statuses("NoStrata"))
        ' The first index is the plot and the second the status. P1 gives 10 before and 5 after,
        ' and P2 gives 12 and 7.
        Assert.Equal({10.0, 5.0, 12.0, 7.0}, {data("NoStrata")(0, 0), data("NoStrata")(0, 1), data("NoStrata")(1, 0), data("NoStrata")(1, 1)})
    End Sub

    <Fact>
    Public Sub CbiSummaryTool_WritesTheUnderstoryOverstoryAndPlotTotals()
        Dim data As PELTALINDataSet = NewProjectWithTree(Nothing)
        Dim instance = App.CurrentPELTALINDataInstance, pm As PMDataSet = instance.ProtocolDataInstance.DataSet
        ' Strata 102 to 106 (sum, number rated) and the plot summary method 107 of one visit.
        Dim strata = {"d5a6e0fb-e2bf-4227-99f2-b90c34b27af3|2.5|1", "7817ce6d-5d54-42b6-ba36-aa15561d34d4|3|2", "12a0b964-b2c4-4a35-95b3-9246a16b4cfa|0|0", "389a6356-5149-4295-8f08-33d42bf878ca|4|2", "dbbb2b8b-b74d-4db3-af45-d78a3487f392|0|0"}
        Dim methods As New List(Of PMDataSet.MethodRow)
        For Each stratum In strata
            ' methods.Count is read before Add, so the five methods are named CBI2 to CBI6 with
            ' IDs 2 to 6. Each gets its fixed GUID from the list rather than a random one.
            methods.Add(AddMethod(pm, New Guid(stratum.Split("|"c)(0)), "CBI" & (methods.Count + 2), methods.Count + 2, "SampleAtt_|Visited|" & BoolType, "MethodAtt_|Index|" & LongType, "MethodAtt_|Sum|" & FloatType, "MethodAtt_|NRated|" & LongType))
        Next
        Dim fields As New List(Of String) From {"SampleAtt_|Visited|" & BoolType, "MethodAtt_|Index|" & LongType}
        For Each total In {"US", "OS", "PT"}
            ' The summary method gets Sum, Nrated and Mean fields for each of US, OS and PT.
            fields.AddRange({"MethodAtt_|" & total & "_Sum|" & FloatType, "MethodAtt_|" & total & "_Nrated|" & LongType, "MethodAtt_|" & total & "_Mean|" & FloatType})
        Next
        ' The method name "CBI Plot" lines up with the CBIPlot_Attribute table read at the end.
        Dim summary = AddMethod(pm, New Guid("10234887-951c-4a78-bfab-5d5969594a62"), "CBI Plot", 7, fields.ToArray)
        ' The protocol structure is built again because the first run in NewProjectWithTree only
        ' knew "Tree Count".
        Assert.Equal(0, instance.InitializeDatabaseProtocolStructure())
        Assert.True(instance.ProtocolDataInstance.UpdateEntireDataset())
        ' Indexes 0 to 4 write each stratum's Sum and NRated for the one visit. Index 5 gives the
        ' summary method only a sample row, so the tool has a visit record to fill.
        For index As Integer = 0 To 5
            Dim adapter = instance.DataTableFactory.GetDataTableTableAdapter(instance.ProtocolDataInstance, If(index < 5, methods(index), summary), data.SampleEvent(0), instance)
            adapter.SampleAttributeDataTable.Rows.Add(adapter.SampleAttributeDataTable.NewRow())
            If index < 5 Then
                Dim values = adapter.MethodAttributeDataTable.NewRow()
                values("Sum") = CDbl(strata(index).Split("|"c)(1)) : values("NRated") = CInt(strata(index).Split("|"c)(2))
                adapter.MethodAttributeDataTable.Rows.Add(values)
            End If
            Assert.True(adapter.updateDataTables())
        Next

        Using form As New Form With {.Size = New Size(900, 600)}
            Dim tool = Assert.IsType(Of CalculateCBISummaryStats)(OpenTool(form, "tndCalcCBI"))
            AnsweringOK(AddressOf tool.Controls.OfType(Of Button).Single().PerformClick)
        End Using
        Dim totals As DataRow = instance.ExecuteSQLAgainstDatabaseGetDataTable("SELECT US_Sum, US_Nrated, OS_Mean, PT_Sum, PT_Mean FROM CBIPlot_Attribute", instance.ConnectionString).Rows(0)
        ' US is the first two strata: 2.5+3=5.5 from 1+2=3 rated. OS is the next three: 4 over 2
        ' rated gives a mean of 2. PT covers all five: 9.5 over 5 gives 1.9.
        Assert.Equal({5.5, 3, 2, 9.5, 1.9}, totals.ItemArray.Select(Function(v) CDbl(v)))
    End Sub

    <Fact>
    Public Sub QueryBuilder_LatestDateFilter_KeepsTheVisitOfThatDay()
        Dim protocolGuid As Guid
        NewProjectWithTree(protocolGuid)
        Using form As New Form With {.Size = New Size(1200, 900)}
            Dim builder As New QueryBuilder(New TD.SandBar.ComboBoxItem) With {.Dock = DockStyle.Fill}
            form.Controls.Add(builder)
            form.Show()
            builder.cboProtocol.SelectedValue = protocolGuid
            builder.lstFilterMethod_Method.SelectedIndex = 0
            ' The value is set before Checked, so the filter is switched on with the visit's own
            ' date already in place.
            builder.dtpSampleEvent_MaxDate.Value = New Date(2020, 7, 1)
            builder.dtpSampleEvent_MaxDate.Checked = True
            builder.QueryData()
            ' The visit of 1 July 2020 is on the latest day chosen, so its sample row and tree row show.
            Assert.Equal(2, builder.dtgFilter.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        End Using
    End Sub

    <Fact>
    Public Sub QueryBuilder_ShowsTheSymbolOfTheOnlyUpperSpeciesSlot()
        Dim data As PELTALINDataSet = NewProjectWithTree(Nothing)
        ' A result whose only species slot is USpp1_GUID, without the other five slots.
        Dim results As New DataTable
        results.Columns.Add("MacroPlot_Name", GetType(String))
        results.Columns.Add("USpp1_GUID", GetType(Guid))
        ' LocalSpecies(0) is the PIPO species added by NewProjectWithTree.
        results.Rows.Add("Plot 1", data.LocalSpecies(0).LocalSpecies_GUID)
        Using builder As New QueryBuilder(New TD.SandBar.ComboBoxItem)
            ' The private step is called by reflection on a table lacking the other five slots. It
            ' must still return a table, with a USpp1 column holding the symbol.
            Dim fixedResults = CType(GetType(QueryBuilder).GetMethod("FixCustomSpeciesFields", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(builder, {results}), DataTable)
            Assert.NotNull(fixedResults)
            Assert.Equal("PIPO", fixedResults.Rows(0)("USpp1"))
        End Using
    End Sub

    ''' <summary>Runs a private calculation step of the query builder on the given result table.</summary>
    Private Shared Function Calculate(ByVal builder As QueryBuilder, ByVal stepName As String, ByVal results As DataTable) As DataTable
        ' GetMethod finds the step by its exact name. A wrong name gives Nothing and so an
        ' exception here, and an error inside the step comes back wrapped by Invoke.
        Return CType(GetType(QueryBuilder).GetMethod(stepName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(builder, {results}), DataTable)
    End Function

    <Fact>
    Public Sub QueryBuilder_DensityWithOnlyACountFieldWhileGroupingBySpecies_KeepsTheResult()
        NewProjectWithTree(Nothing)
        Dim results As New DataTable
        results.Columns.Add("MacroPlot_Name", GetType(String))
        results.Columns.Add("Height", GetType(Double))
        results.Rows.Add("Plot 1", 12.5)
        Using builder As New QueryBuilder(New TD.SandBar.ComboBoxItem)
            builder.radSpeciesGroupBy.Checked = True
            builder.cboDensityConversion.SelectedIndex = 0
            ' Height is used as the count field, with species grouping on and the first conversion
            ' chosen. The result must still come back with a Density_acres column.
            builder.cboDensityCount.Text = "Height"
            Dim density As DataTable = Calculate(builder, "DensityCalculations", results)
            Assert.NotNull(density)
            Assert.True(density.Columns.Contains("Density_acres"))
        End Using
    End Sub

    <Fact>
    Public Sub QueryBuilder_FrequencyBeforeAnySubsampleCount_IsLeftEmpty()
        NewProjectWithTree(Nothing)
        Dim results As New DataTable
        results.Columns.Add("MacroPlot_Name", GetType(String))
        results.Columns.Add("Hits", GetType(Double))
        results.Columns.Add("sum_Quadrats", GetType(Double))
        ' The hits row comes first with no quadrat total, and the total of 10 only arrives in the
        ' next row.
        results.Rows.Add("Plot 1", 4, DBNull.Value)
        results.Rows.Add("Plot 1", DBNull.Value, 10)
        Using builder As New QueryBuilder(New TD.SandBar.ComboBoxItem)
            builder.radSpeciesNothingGroupBy.Checked = True
            builder.cboFrequencyField.Text = "Hits"
            builder.cboFrequencySubSamp.Text = "sum_Quadrats"
            Dim frequency As DataTable = Calculate(builder, "FrequencyCalculations", results)
            ' The first row comes before the row with the number of quadrats, so it has nothing to divide by.
            Assert.True(frequency.Rows(0).IsNull("Frequency"))
        End Using
    End Sub

    <Fact>
    Public Sub QueryBuilder_CoverWithoutSubsampleFieldWhileGroupingBySpecies_KeepsTheResult()
        NewProjectWithTree(Nothing)
        Dim results As New DataTable
        results.Columns.Add("MacroPlot_Name", GetType(String))
        results.Columns.Add("Hits", GetType(Double))
        results.Columns.Add("Height", GetType(Double))
        results.Rows.Add("Plot 1", 4, 12.5)
        Using builder As New QueryBuilder(New TD.SandBar.ComboBoxItem)
            builder.radSpeciesGroupBy.Checked = True
            builder.cboCoverField.Text = "Hits"
            ' No subsample field is set here, only the cover field and Height as the first extra
            ' field.
            builder.cboCoverMA1.Text = "Height"
            Assert.NotNull(Calculate(builder, "CoverCalculations", results))
        End Using
    End Sub

    <Fact>
    Public Sub CopyOfAVisit_RefusedAtItsProtocolLinks_LeavesNoCopiedRows()
        Dim data As PELTALINDataSet = NewProjectWithTree(Nothing)
        Dim visit = data.SampleEvent.Single()
        Dim nextVisit = data.SampleEvent.NewSampleEventRow()
        ' A second visit to the same plot a year later is the copy's target.
        nextVisit.SampleEvent_GUID = Guid.NewGuid() : nextVisit.SampleEvent_Plot_GUID = visit.SampleEvent_Plot_GUID : nextVisit.SampleEvent_Date = New Date(2021, 7, 1)
        data.SampleEvent.AddSampleEventRow(nextVisit)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        ' The database refuses the protocol link, the last step of the copy.
        Assert.True(App.CurrentPELTALINDataInstance.ExecuteSQLAgainstDatabase("CREATE TRIGGER RefuseLink BEFORE INSERT ON MM_SampleEvent_Protocol BEGIN SELECT RAISE(ABORT, 'refused'); END", App.CurrentPELTALINDataInstance.ConnectionString))
        ' The copy is expected to fail. ClosingTheErrorBox is called afterwards, before the
        ' database is checked.
        Assert.ThrowsAny(Of Exception)(Sub() App.CurrentPELTALINDataInstance.CopyPreviousSampleEventData(visit, nextVisit))
        ProjectManagementTests.ClosingTheErrorBox()
        ' No sample row may be left for the new visit, so the rows written before the refused link
        ' must not remain.
        Assert.Equal(0, CInt(ReadColumn("SELECT COUNT(*) FROM TreeCount_Sample WHERE SampleData_SampleEvent_GUID = '" & nextVisit.SampleEvent_GUID.ToString & "'")))
    End Sub

End Class
