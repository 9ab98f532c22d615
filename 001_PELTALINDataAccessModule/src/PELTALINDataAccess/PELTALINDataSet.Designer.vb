Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("AuxSpecies")) Is Nothing) Then
                MyBase.Tables.Add(New AuxSpeciesDataTable(ds.Tables("AuxSpecies")))
            End If
            If (Not (ds.Tables("SpeciesPickList")) Is Nothing) Then
                MyBase.Tables.Add(New SpeciesPickListDataTable(ds.Tables("SpeciesPickList")))
            End If
            If (Not (ds.Tables("CandidatePlot")) Is Nothing) Then
                MyBase.Tables.Add(New CandidatePlotDataTable(ds.Tables("CandidatePlot")))
            End If
            If (Not (ds.Tables("LocalSpecies")) Is Nothing) Then
                MyBase.Tables.Add(New LocalSpeciesDataTable(ds.Tables("LocalSpecies")))
            End If
            If (Not (ds.Tables("LU_LifeCycle")) Is Nothing) Then
                MyBase.Tables.Add(New LU_LifeCycleDataTable(ds.Tables("LU_LifeCycle")))
            End If
            If (Not (ds.Tables("LU_LifeForm")) Is Nothing) Then
                MyBase.Tables.Add(New LU_LifeFormDataTable(ds.Tables("LU_LifeForm")))
            End If
            If (Not (ds.Tables("LU_MacroPlot_Type")) Is Nothing) Then
                MyBase.Tables.Add(New LU_MacroPlot_TypeDataTable(ds.Tables("LU_MacroPlot_Type")))
            End If
            If (Not (ds.Tables("MacroPlot")) Is Nothing) Then
                MyBase.Tables.Add(New MacroPlotDataTable(ds.Tables("MacroPlot")))
            End If
            If (Not (ds.Tables("MasterSpecies")) Is Nothing) Then
                MyBase.Tables.Add(New MasterSpeciesDataTable(ds.Tables("MasterSpecies")))
            End If
            If (Not (ds.Tables("MetaData")) Is Nothing) Then
                MyBase.Tables.Add(New MetaDataDataTable(ds.Tables("MetaData")))
            End If
            If (Not (ds.Tables("MM_LocalSpecies_SpeciesPickList")) Is Nothing) Then
                MyBase.Tables.Add(New MM_LocalSpecies_SpeciesPickListDataTable(ds.Tables("MM_LocalSpecies_SpeciesPickList")))
            End If
            If (Not (ds.Tables("MM_MonitoringStatus_SampleEvent")) Is Nothing) Then
                MyBase.Tables.Add(New MM_MonitoringStatus_SampleEventDataTable(ds.Tables("MM_MonitoringStatus_SampleEvent")))
            End If
            If (Not (ds.Tables("MM_ProjectUnit_MacroPlot")) Is Nothing) Then
                MyBase.Tables.Add(New MM_ProjectUnit_MacroPlotDataTable(ds.Tables("MM_ProjectUnit_MacroPlot")))
            End If
            If (Not (ds.Tables("MonitoringStatus")) Is Nothing) Then
                MyBase.Tables.Add(New MonitoringStatusDataTable(ds.Tables("MonitoringStatus")))
            End If
            If (Not (ds.Tables("ProjectUnit")) Is Nothing) Then
                MyBase.Tables.Add(New ProjectUnitDataTable(ds.Tables("ProjectUnit")))
            End If
            If (Not (ds.Tables("RegistrationUnit")) Is Nothing) Then
                MyBase.Tables.Add(New RegistrationUnitDataTable(ds.Tables("RegistrationUnit")))
            End If
            If (Not (ds.Tables("SampleEvent")) Is Nothing) Then
                MyBase.Tables.Add(New SampleEventDataTable(ds.Tables("SampleEvent")))
            End If
            If (Not (ds.Tables("Schema_Version")) Is Nothing) Then
                MyBase.Tables.Add(New Schema_VersionDataTable(ds.Tables("Schema_Version")))
            End If
            If (Not (ds.Tables("MM_SampleEvent_Protocol")) Is Nothing) Then
                MyBase.Tables.Add(New MM_SampleEvent_ProtocolDataTable(ds.Tables("MM_SampleEvent_Protocol")))
            End If
            If (Not (ds.Tables("FuelConstants_CWD")) Is Nothing) Then
                MyBase.Tables.Add(New FuelConstants_CWDDataTable(ds.Tables("FuelConstants_CWD")))
            End If
            If (Not (ds.Tables("FuelConstants_DL")) Is Nothing) Then
                MyBase.Tables.Add(New FuelConstants_DLDataTable(ds.Tables("FuelConstants_DL")))
            End If
            If (Not (ds.Tables("FuelConstants_ExpDL")) Is Nothing) Then
                MyBase.Tables.Add(New FuelConstants_ExpDLDataTable(ds.Tables("FuelConstants_ExpDL")))
            End If
            If (Not (ds.Tables("FuelConstants_FWD")) Is Nothing) Then
                MyBase.Tables.Add(New FuelConstants_FWDDataTable(ds.Tables("FuelConstants_FWD")))
            End If
            If (Not (ds.Tables("FuelConstants_Veg")) Is Nothing) Then
                MyBase.Tables.Add(New FuelConstants_VegDataTable(ds.Tables("FuelConstants_Veg")))
            End If
            If (Not (ds.Tables("DataGridViewSettings")) Is Nothing) Then
                MyBase.Tables.Add(New DataGridViewSettingsDataTable(ds.Tables("DataGridViewSettings")))
            End If
            If (Not (ds.Tables("Settings")) Is Nothing) Then
                MyBase.Tables.Add(New SettingsDataTable(ds.Tables("Settings")))
            End If
            If (Not (ds.Tables("MasterSpecies_LastModified")) Is Nothing) Then
                MyBase.Tables.Add(New MasterSpecies_LastModifiedDataTable(ds.Tables("MasterSpecies_LastModified")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableAuxSpecies = CType(MyBase.Tables("AuxSpecies"),AuxSpeciesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAuxSpecies) Is Nothing) Then
                Me.tableAuxSpecies.InitVars
            End If
        End If
        Me.tableSpeciesPickList = CType(MyBase.Tables("SpeciesPickList"),SpeciesPickListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSpeciesPickList) Is Nothing) Then
                Me.tableSpeciesPickList.InitVars
            End If
        End If
        Me.tableCandidatePlot = CType(MyBase.Tables("CandidatePlot"),CandidatePlotDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCandidatePlot) Is Nothing) Then
                Me.tableCandidatePlot.InitVars
            End If
        End If
        Me.tableLocalSpecies = CType(MyBase.Tables("LocalSpecies"),LocalSpeciesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLocalSpecies) Is Nothing) Then
                Me.tableLocalSpecies.InitVars
            End If
        End If
        Me.tableLU_LifeCycle = CType(MyBase.Tables("LU_LifeCycle"),LU_LifeCycleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_LifeCycle) Is Nothing) Then
                Me.tableLU_LifeCycle.InitVars
            End If
        End If
        Me.tableLU_LifeForm = CType(MyBase.Tables("LU_LifeForm"),LU_LifeFormDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_LifeForm) Is Nothing) Then
                Me.tableLU_LifeForm.InitVars
            End If
        End If
        Me.tableLU_MacroPlot_Type = CType(MyBase.Tables("LU_MacroPlot_Type"),LU_MacroPlot_TypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_MacroPlot_Type) Is Nothing) Then
                Me.tableLU_MacroPlot_Type.InitVars
            End If
        End If
        Me.tableMacroPlot = CType(MyBase.Tables("MacroPlot"),MacroPlotDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMacroPlot) Is Nothing) Then
                Me.tableMacroPlot.InitVars
            End If
        End If
        Me.tableMasterSpecies = CType(MyBase.Tables("MasterSpecies"),MasterSpeciesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMasterSpecies) Is Nothing) Then
                Me.tableMasterSpecies.InitVars
            End If
        End If
        Me.tableMetaData = CType(MyBase.Tables("MetaData"),MetaDataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMetaData) Is Nothing) Then
                Me.tableMetaData.InitVars
            End If
        End If
        Me.tableMM_LocalSpecies_SpeciesPickList = CType(MyBase.Tables("MM_LocalSpecies_SpeciesPickList"),MM_LocalSpecies_SpeciesPickListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_LocalSpecies_SpeciesPickList) Is Nothing) Then
                Me.tableMM_LocalSpecies_SpeciesPickList.InitVars
            End If
        End If
        Me.tableMM_MonitoringStatus_SampleEvent = CType(MyBase.Tables("MM_MonitoringStatus_SampleEvent"),MM_MonitoringStatus_SampleEventDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_MonitoringStatus_SampleEvent) Is Nothing) Then
                Me.tableMM_MonitoringStatus_SampleEvent.InitVars
            End If
        End If
        Me.tableMM_ProjectUnit_MacroPlot = CType(MyBase.Tables("MM_ProjectUnit_MacroPlot"),MM_ProjectUnit_MacroPlotDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_ProjectUnit_MacroPlot) Is Nothing) Then
                Me.tableMM_ProjectUnit_MacroPlot.InitVars
            End If
        End If
        Me.tableMonitoringStatus = CType(MyBase.Tables("MonitoringStatus"),MonitoringStatusDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMonitoringStatus) Is Nothing) Then
                Me.tableMonitoringStatus.InitVars
            End If
        End If
        Me.tableProjectUnit = CType(MyBase.Tables("ProjectUnit"),ProjectUnitDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProjectUnit) Is Nothing) Then
                Me.tableProjectUnit.InitVars
            End If
        End If
        Me.tableRegistrationUnit = CType(MyBase.Tables("RegistrationUnit"),RegistrationUnitDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRegistrationUnit) Is Nothing) Then
                Me.tableRegistrationUnit.InitVars
            End If
        End If
        Me.tableSampleEvent = CType(MyBase.Tables("SampleEvent"),SampleEventDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSampleEvent) Is Nothing) Then
                Me.tableSampleEvent.InitVars
            End If
        End If
        Me.tableSchema_Version = CType(MyBase.Tables("Schema_Version"),Schema_VersionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSchema_Version) Is Nothing) Then
                Me.tableSchema_Version.InitVars
            End If
        End If
        Me.tableMM_SampleEvent_Protocol = CType(MyBase.Tables("MM_SampleEvent_Protocol"),MM_SampleEvent_ProtocolDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_SampleEvent_Protocol) Is Nothing) Then
                Me.tableMM_SampleEvent_Protocol.InitVars
            End If
        End If
        Me.tableFuelConstants_CWD = CType(MyBase.Tables("FuelConstants_CWD"),FuelConstants_CWDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFuelConstants_CWD) Is Nothing) Then
                Me.tableFuelConstants_CWD.InitVars
            End If
        End If
        Me.tableFuelConstants_DL = CType(MyBase.Tables("FuelConstants_DL"),FuelConstants_DLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFuelConstants_DL) Is Nothing) Then
                Me.tableFuelConstants_DL.InitVars
            End If
        End If
        Me.tableFuelConstants_ExpDL = CType(MyBase.Tables("FuelConstants_ExpDL"),FuelConstants_ExpDLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFuelConstants_ExpDL) Is Nothing) Then
                Me.tableFuelConstants_ExpDL.InitVars
            End If
        End If
        Me.tableFuelConstants_FWD = CType(MyBase.Tables("FuelConstants_FWD"),FuelConstants_FWDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFuelConstants_FWD) Is Nothing) Then
                Me.tableFuelConstants_FWD.InitVars
            End If
        End If
        Me.tableFuelConstants_Veg = CType(MyBase.Tables("FuelConstants_Veg"),FuelConstants_VegDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFuelConstants_Veg) Is Nothing) Then
                Me.tableFuelConstants_Veg.InitVars
            End If
        End If
        Me.tableDataGridViewSettings = CType(MyBase.Tables("DataGridViewSettings"),DataGridViewSettingsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataGridViewSettings) Is Nothing) Then
                Me.tableDataGridViewSettings.InitVars
            End If
        End If
        Me.tableSettings = CType(MyBase.Tables("Settings"),SettingsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSettings) Is Nothing) Then
                Me.tableSettings.InitVars
            End If
        End If
        Me.tableMasterSpecies_LastModified = CType(MyBase.Tables("MasterSpecies_LastModified"),MasterSpecies_LastModifiedDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMasterSpecies_LastModified) Is Nothing) Then
                Me.tableMasterSpecies_LastModified.InitVars
            End If
        End If
        Me.relationMacroPlot_MM_ProjectUnit_MacroPlot_FK = Me.Relations("MacroPlot_MM_ProjectUnit_MacroPlot_FK")
        Me.relationProjectUnit_MM_ProjectUnit_MacroPlot_FK = Me.Relations("ProjectUnit_MM_ProjectUnit_MacroPlot_FK")
        Me.relationProjectUnit_MonitoringStatus_FK = Me.Relations("ProjectUnit_MonitoringStatus_FK")
        Me.relationMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK = Me.Relations("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK")
        Me.relationMacroPlot_SampleEvent_FK = Me.Relations("MacroPlot_SampleEvent_FK")
        Me.relationSampleEvent_MM_MonitoringStatus_SampleEvent_FK = Me.Relations("SampleEvent_MM_MonitoringStatus_SampleEvent_FK")
        Me.relationProjectUnit_MetaData_FK = Me.Relations("ProjectUnit_MetaData_FK")
        Me.relationProjectUnit_CandidatePlot_FK = Me.Relations("ProjectUnit_CandidatePlot_FK")
        Me.relationRegistrationUnit_ProjectUnit_FK = Me.Relations("RegistrationUnit_ProjectUnit_FK")
        Me.relationRegistrationUnit_CandidatePlot_FK = Me.Relations("RegistrationUnit_CandidatePlot_FK")
        Me.relationRegistrationUnit_LocalSpecies_FK = Me.Relations("RegistrationUnit_LocalSpecies_FK")
        Me.relationLocalSpecies_MM_LocalSpecies_SpeciesPickList_FK = Me.Relations("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK")
        Me.relationSpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK = Me.Relations("SpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK")
        Me.relationAuxSpecies_LocalSpecies_FK = Me.Relations("AuxSpecies_LocalSpecies_FK")
        Me.relationLU_LifeForm_LocalSpecies_FK = Me.Relations("LU_LifeForm_LocalSpecies_FK")
        Me.relationLU_LifeForm_AuxSpecies_FK = Me.Relations("LU_LifeForm_AuxSpecies_FK")
        Me.relationLU_LifeForm_MasterSpecies_FK = Me.Relations("LU_LifeForm_MasterSpecies_FK")
        Me.relationMasterSpecies_LocalSpecies_FK = Me.Relations("MasterSpecies_LocalSpecies_FK")
        Me.relationSampleEvent_MM_SampleEvent_Protocol_FK = Me.Relations("SampleEvent_MM_SampleEvent_Protocol_FK")
        Me.relationRegistrationUnit_SpeciesPickList_FK = Me.Relations("RegistrationUnit_SpeciesPickList_FK")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "PELTALINDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/PELTALINDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableAuxSpecies = New AuxSpeciesDataTable
        MyBase.Tables.Add(Me.tableAuxSpecies)
        Me.tableSpeciesPickList = New SpeciesPickListDataTable
        MyBase.Tables.Add(Me.tableSpeciesPickList)
        Me.tableCandidatePlot = New CandidatePlotDataTable
        MyBase.Tables.Add(Me.tableCandidatePlot)
        Me.tableLocalSpecies = New LocalSpeciesDataTable
        MyBase.Tables.Add(Me.tableLocalSpecies)
        Me.tableLU_LifeCycle = New LU_LifeCycleDataTable
        MyBase.Tables.Add(Me.tableLU_LifeCycle)
        Me.tableLU_LifeForm = New LU_LifeFormDataTable
        MyBase.Tables.Add(Me.tableLU_LifeForm)
        Me.tableLU_MacroPlot_Type = New LU_MacroPlot_TypeDataTable
        MyBase.Tables.Add(Me.tableLU_MacroPlot_Type)
        Me.tableMacroPlot = New MacroPlotDataTable
        MyBase.Tables.Add(Me.tableMacroPlot)
        Me.tableMasterSpecies = New MasterSpeciesDataTable
        MyBase.Tables.Add(Me.tableMasterSpecies)
        Me.tableMetaData = New MetaDataDataTable
        MyBase.Tables.Add(Me.tableMetaData)
        Me.tableMM_LocalSpecies_SpeciesPickList = New MM_LocalSpecies_SpeciesPickListDataTable
        MyBase.Tables.Add(Me.tableMM_LocalSpecies_SpeciesPickList)
        Me.tableMM_MonitoringStatus_SampleEvent = New MM_MonitoringStatus_SampleEventDataTable(false)
        MyBase.Tables.Add(Me.tableMM_MonitoringStatus_SampleEvent)
        Me.tableMM_ProjectUnit_MacroPlot = New MM_ProjectUnit_MacroPlotDataTable
        MyBase.Tables.Add(Me.tableMM_ProjectUnit_MacroPlot)
        Me.tableMonitoringStatus = New MonitoringStatusDataTable
        MyBase.Tables.Add(Me.tableMonitoringStatus)
        Me.tableProjectUnit = New ProjectUnitDataTable
        MyBase.Tables.Add(Me.tableProjectUnit)
        Me.tableRegistrationUnit = New RegistrationUnitDataTable
        MyBase.Tables.Add(Me.tableRegistrationUnit)
        Me.tableSampleEvent = New SampleEventDataTable
        MyBase.Tables.Add(Me.tableSampleEvent)
        Me.tableSchema_Version = New Schema_VersionDataTable
        MyBase.Tables.Add(Me.tableSchema_Version)
        Me.tableMM_SampleEvent_Protocol = New MM_SampleEvent_ProtocolDataTable
        MyBase.Tables.Add(Me.tableMM_SampleEvent_Protocol)
        Me.tableFuelConstants_CWD = New FuelConstants_CWDDataTable
        MyBase.Tables.Add(Me.tableFuelConstants_CWD)
        Me.tableFuelConstants_DL = New FuelConstants_DLDataTable
        MyBase.Tables.Add(Me.tableFuelConstants_DL)
        Me.tableFuelConstants_ExpDL = New FuelConstants_ExpDLDataTable
        MyBase.Tables.Add(Me.tableFuelConstants_ExpDL)
        Me.tableFuelConstants_FWD = New FuelConstants_FWDDataTable
        MyBase.Tables.Add(Me.tableFuelConstants_FWD)
        Me.tableFuelConstants_Veg = New FuelConstants_VegDataTable
        MyBase.Tables.Add(Me.tableFuelConstants_Veg)
        Me.tableDataGridViewSettings = New DataGridViewSettingsDataTable
        MyBase.Tables.Add(Me.tableDataGridViewSettings)
        Me.tableSettings = New SettingsDataTable
        MyBase.Tables.Add(Me.tableSettings)
        Me.tableMasterSpecies_LastModified = New MasterSpecies_LastModifiedDataTable
        MyBase.Tables.Add(Me.tableMasterSpecies_LastModified)
        Me.relationMacroPlot_MM_ProjectUnit_MacroPlot_FK = New Global.System.Data.DataRelation("MacroPlot_MM_ProjectUnit_MacroPlot_FK", New Global.System.Data.DataColumn() {Me.tableMacroPlot.MacroPlot_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_ProjectUnit_MacroPlot.MM_MacroPlot_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMacroPlot_MM_ProjectUnit_MacroPlot_FK)
        Me.relationProjectUnit_MM_ProjectUnit_MacroPlot_FK = New Global.System.Data.DataRelation("ProjectUnit_MM_ProjectUnit_MacroPlot_FK", New Global.System.Data.DataColumn() {Me.tableProjectUnit.ProjectUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProjectUnit_MM_ProjectUnit_MacroPlot_FK)
        Me.relationProjectUnit_MonitoringStatus_FK = New Global.System.Data.DataRelation("ProjectUnit_MonitoringStatus_FK", New Global.System.Data.DataColumn() {Me.tableProjectUnit.ProjectUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProjectUnit_MonitoringStatus_FK)
        Me.relationMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK = New Global.System.Data.DataRelation("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK", New Global.System.Data.DataColumn() {Me.tableMonitoringStatus.MonitoringStatus_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK)
        Me.relationMacroPlot_SampleEvent_FK = New Global.System.Data.DataRelation("MacroPlot_SampleEvent_FK", New Global.System.Data.DataColumn() {Me.tableMacroPlot.MacroPlot_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableSampleEvent.SampleEvent_Plot_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMacroPlot_SampleEvent_FK)
        Me.relationSampleEvent_MM_MonitoringStatus_SampleEvent_FK = New Global.System.Data.DataRelation("SampleEvent_MM_MonitoringStatus_SampleEvent_FK", New Global.System.Data.DataColumn() {Me.tableSampleEvent.SampleEvent_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn}, false)
        Me.Relations.Add(Me.relationSampleEvent_MM_MonitoringStatus_SampleEvent_FK)
        Me.relationProjectUnit_MetaData_FK = New Global.System.Data.DataRelation("ProjectUnit_MetaData_FK", New Global.System.Data.DataColumn() {Me.tableProjectUnit.ProjectUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMetaData.MetaData_ProjectUnit_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProjectUnit_MetaData_FK)
        Me.relationProjectUnit_CandidatePlot_FK = New Global.System.Data.DataRelation("ProjectUnit_CandidatePlot_FK", New Global.System.Data.DataColumn() {Me.tableProjectUnit.ProjectUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableCandidatePlot.CandidatePlot_ProjectUnit_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProjectUnit_CandidatePlot_FK)
        Me.relationRegistrationUnit_ProjectUnit_FK = New Global.System.Data.DataRelation("RegistrationUnit_ProjectUnit_FK", New Global.System.Data.DataColumn() {Me.tableRegistrationUnit.RegistrationUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProjectUnit.ProjectUnit_RegistrationUnitGUIDColumn}, false)
        Me.Relations.Add(Me.relationRegistrationUnit_ProjectUnit_FK)
        Me.relationRegistrationUnit_CandidatePlot_FK = New Global.System.Data.DataRelation("RegistrationUnit_CandidatePlot_FK", New Global.System.Data.DataColumn() {Me.tableRegistrationUnit.RegistrationUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableCandidatePlot.CandidatePlot_RegistrationUnitGUIDColumn}, false)
        Me.Relations.Add(Me.relationRegistrationUnit_CandidatePlot_FK)
        Me.relationRegistrationUnit_LocalSpecies_FK = New Global.System.Data.DataRelation("RegistrationUnit_LocalSpecies_FK", New Global.System.Data.DataColumn() {Me.tableRegistrationUnit.RegistrationUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableLocalSpecies.LocalSpecies_RegistrationUnitGUIDColumn}, false)
        Me.Relations.Add(Me.relationRegistrationUnit_LocalSpecies_FK)
        Me.relationLocalSpecies_MM_LocalSpecies_SpeciesPickList_FK = New Global.System.Data.DataRelation("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK", New Global.System.Data.DataColumn() {Me.tableLocalSpecies.LocalSpecies_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_LocalSpecies_SpeciesPickList.MM_LocalSpecies_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLocalSpecies_MM_LocalSpecies_SpeciesPickList_FK)
        Me.relationSpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK = New Global.System.Data.DataRelation("SpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK", New Global.System.Data.DataColumn() {Me.tableSpeciesPickList.SpeciesPickList_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn}, false)
        Me.Relations.Add(Me.relationSpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK)
        Me.relationAuxSpecies_LocalSpecies_FK = New Global.System.Data.DataRelation("AuxSpecies_LocalSpecies_FK", New Global.System.Data.DataColumn() {Me.tableAuxSpecies.AuxSpecies_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableLocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn}, false)
        Me.Relations.Add(Me.relationAuxSpecies_LocalSpecies_FK)
        Me.relationLU_LifeForm_LocalSpecies_FK = New Global.System.Data.DataRelation("LU_LifeForm_LocalSpecies_FK", New Global.System.Data.DataColumn() {Me.tableLU_LifeForm.LU_LifeForm_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableLocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_LifeForm_LocalSpecies_FK)
        Me.relationLU_LifeForm_AuxSpecies_FK = New Global.System.Data.DataRelation("LU_LifeForm_AuxSpecies_FK", New Global.System.Data.DataColumn() {Me.tableLU_LifeForm.LU_LifeForm_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableAuxSpecies.AuxSpecies_DefaultLifeFormGUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_LifeForm_AuxSpecies_FK)
        Me.relationLU_LifeForm_MasterSpecies_FK = New Global.System.Data.DataRelation("LU_LifeForm_MasterSpecies_FK", New Global.System.Data.DataColumn() {Me.tableLU_LifeForm.LU_LifeForm_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMasterSpecies.MasterSpecies_DefaultLifeFormGUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_LifeForm_MasterSpecies_FK)
        Me.relationMasterSpecies_LocalSpecies_FK = New Global.System.Data.DataRelation("MasterSpecies_LocalSpecies_FK", New Global.System.Data.DataColumn() {Me.tableMasterSpecies.MasterSpecies_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableLocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn}, false)
        Me.Relations.Add(Me.relationMasterSpecies_LocalSpecies_FK)
        Me.relationSampleEvent_MM_SampleEvent_Protocol_FK = New Global.System.Data.DataRelation("SampleEvent_MM_SampleEvent_Protocol_FK", New Global.System.Data.DataColumn() {Me.tableSampleEvent.SampleEvent_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn}, false)
        Me.Relations.Add(Me.relationSampleEvent_MM_SampleEvent_Protocol_FK)
        Me.relationRegistrationUnit_SpeciesPickList_FK = New Global.System.Data.DataRelation("RegistrationUnit_SpeciesPickList_FK", New Global.System.Data.DataColumn() {Me.tableRegistrationUnit.RegistrationUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableSpeciesPickList.SpeciesPickList_RegistrationUnitGUIDColumn}, false)
        Me.Relations.Add(Me.relationRegistrationUnit_SpeciesPickList_FK)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeAuxSpecies() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeSpeciesPickList() As Boolean
        Return false
    End Function
    
End Class
End Namespace
