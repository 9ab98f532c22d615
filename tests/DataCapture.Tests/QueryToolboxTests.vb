Imports System.IO
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataCapture.WinControls.BaseControls
Imports PELTALIN.DataCapture.WinControls.Querying
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' The Query and Toolbox areas on a small local project: one visit to one macro plot of project
''' unit "Burn 7", whose "Tree Count" method (protocol "Veg") holds one tree 12.5 high.
''' </summary>
Public Class QueryToolboxTests

    Private Shared Function NewProjectWithTree(ByRef protocolGuid As Guid) As PELTALINDataSet
        Dim file As String = Path.Combine(Path.GetTempPath(), "Query_" & Guid.NewGuid().ToString("N") & ".sdf")
        Assert.True(SqlCeTools.CreateDatabase(file))
        Dim info As New SqlCEDatabaseInfoObject(file)
        Dim unitGuid As Guid = Guid.NewGuid()
        Dim units As New PELTALINDataSet.RegistrationUnitDataTable
        Dim unit = units.AddRegistrationUnitRow(unitGuid, "Unit", Nothing, Nothing, Nothing, Nothing)
        Dim factory = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE)
        Assert.True(factory.CreateNew(info, Nothing, False).UpdateRegistrationUnit(units, info.ConnectionString))
        App.CurrentPELTALINDataInstance = factory.CreateNew(info, unit, True)
        App.InstanceType = DatabaseInstanceType.SQLCE
        App.gbl_SqlDatabaseInfoObject = info
        App.gbl_RegistrationUnitGUID = unitGuid
        Dim data As PELTALINDataSet = App.CurrentPELTALINDataInstance.DataSet
        App.gbl_RegistrationUnitRow = data.RegistrationUnit.FindByRegistrationUnit_GUID(unitGuid)

        Dim pm As PMDataSet = App.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
        pm.EnforceConstraints = False
        For Each dataType In {"Boolean|429a3dd5-ffc9-48a9-9598-0a6abbc37e1c", "Long|6d218207-f099-4061-b051-6e30108f0e70", "Float|8afa371f-6e79-44e2-aa53-a07d8c4e4bc9"}
            Dim typeRow = pm.LU_DataType.NewLU_DataTypeRow()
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
        Dim method = pm.Method.NewMethodRow()
        method.Method_GUID = Guid.NewGuid() : method.Method_ID = 1 : method.Method_Name = "Tree Count" : method("Method_Shape_GUID") = Guid.NewGuid()
        method("Method_Production") = True : method("Method_Retired") = False : method("Method_SingleRecord") = False
        pm.Method.AddMethodRow(method)
        Dim link = pm.MM_Protocol_Method.NewMM_Protocol_MethodRow()
        link.MM_Protocol_GUID = protocol.Protocol_GUID : link.MM_Method_GUID = method.Method_GUID : link.MM_Method_ID = 1
        pm.MM_Protocol_Method.AddMM_Protocol_MethodRow(link)
        For Each field In {"SampleAtt_|Visited|429a3dd5-ffc9-48a9-9598-0a6abbc37e1c", "MethodAtt_|Index|6d218207-f099-4061-b051-6e30108f0e70", "MethodAtt_|Height|8afa371f-6e79-44e2-aa53-a07d8c4e4bc9"}
            Dim parts() As String = field.Split("|"c)
            Dim table As DataTable = If(parts(0) = "SampleAtt_", CType(pm.SampleAttribute, DataTable), pm.MethodAttribute)
            Dim row As DataRow = table.NewRow()
            row(parts(0) & "GUID") = Guid.NewGuid() : row(parts(0) & "Method_GUID") = method.Method_GUID : row(parts(0) & "Method_ID") = 1
            row(parts(0) & "FieldName") = parts(1) : row(parts(0) & "Caption") = parts(1) : row(parts(0) & "DataType_GUID") = New Guid(parts(2))
            row(parts(0) & "Order") = table.Rows.Count + 1 : row(parts(0) & "DataLevel_GUID") = Guid.NewGuid() : row(parts(0) & "Unit_GUID") = Guid.NewGuid()
            For Each flag As String In {"AllowNull", "LimitToList", "Visible", "Rolldown", "ReadOnly"}
                If table.Columns.Contains(parts(0) & flag) Then row(parts(0) & flag) = (flag = "AllowNull" OrElse flag = "Visible")
            Next
            table.Rows.Add(row)
        Next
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
        data.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(projectUnit, plot)
        Dim visit = data.SampleEvent.NewSampleEventRow()
        visit.SampleEvent_GUID = Guid.NewGuid() : visit.SampleEvent_Plot_GUID = plot.MacroPlot_GUID : visit.SampleEvent_Date = New Date(2020, 7, 1)
        data.SampleEvent.AddSampleEventRow(visit)
        data.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(status, visit, projectUnit.ProjectUnit_GUID, plot.MacroPlot_GUID.ToString)
        data.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(visit, protocol.Protocol_GUID)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())

        Dim instance = App.CurrentPELTALINDataInstance
        Dim adapter = instance.DataTableFactory.GetDataTableTableAdapter(instance.ProtocolDataInstance, method, visit, instance)
        adapter.SampleAttributeDataTable.Rows.Add(adapter.SampleAttributeDataTable.NewRow())
        Dim tree As DataRow = adapter.MethodAttributeDataTable.NewRow()
        tree("Height") = 12.5
        adapter.MethodAttributeDataTable.Rows.Add(tree)
        Assert.True(adapter.updateDataTables())
        Return data
    End Function

    <Fact>
    Public Sub QueryBuilder_ShowsTheMethodDataOfTheChosenProtocolAndMethod()
        Dim protocolGuid As Guid
        NewProjectWithTree(protocolGuid)
        Using form As New Form With {.Size = New Size(1200, 900)}
            Dim builder As New QueryBuilder(New TD.SandBar.ComboBoxItem) With {.Dock = DockStyle.Fill}
            form.Controls.Add(builder)
            form.Show()
            builder.cboProtocol.SelectedValue = protocolGuid
            builder.lstFilterMethod_Method.SelectedIndex = 0
            builder.QueryData()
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
        App.gbl_SavedQueriesFolder = Path.Combine(Path.GetTempPath(), "SavedQueries_" & Guid.NewGuid().ToString("N"))
        Using form As New Form With {.Size = New Size(1200, 900)}
            Dim master As New QueryingMaster, detail As New QueryingDetail With {.Dock = DockStyle.Fill}
            master.BuddyDetailControl = detail
            form.Controls.Add(detail)
            form.Controls.Add(master)
            form.Show()
            detail.setQueryingMaster(master)
            Assert.True(detail.BuildQuery())
            Dim builder = CType(detail.Controls("pnlBase").Controls("QueryBuilder"), QueryBuilder)
            builder.cboProtocol.SelectedValue = protocolGuid
            builder.lstFilterMethod_Method.SelectedIndex = 0
            Dim methodGuid As Guid = builder.GetMethodGUID()
            detail.cboQueryFiles.ComboBox.Text = "Tree plots"
            GetType(QueryingDetail).GetMethod("btnSaveQuery_Activate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(detail, {Nothing, EventArgs.Empty})
            Assert.True(File.Exists(Path.Combine(App.gbl_SavedQueriesFolder, App.gbl_RegistrationUnitGUID.ToString.Replace("-", "_").ToUpper & "_Tree_plots.fsq")))

            detail.Clear()
            builder = CType(detail.Controls("pnlBase").Controls("QueryBuilder"), QueryBuilder)
            Assert.Equal(Guid.Empty, builder.GetMethodGUID())
            detail.cboQueryFiles.ComboBox.SelectedItem = "Tree plots"
            builder = CType(detail.Controls("pnlBase").Controls("QueryBuilder"), QueryBuilder)
            Assert.Equal(methodGuid, builder.GetMethodGUID())
            Assert.Equal(2, builder.dtgFilter.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        End Using
    End Sub

End Class
