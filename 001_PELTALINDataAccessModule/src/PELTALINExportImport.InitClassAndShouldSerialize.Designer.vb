Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "PELTALINExportImport"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/PELTALINExportImport.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableRegistrationUnit = New RegistrationUnitDataTable()
        MyBase.Tables.Add(Me.tableRegistrationUnit)
        Me.tableProjectUnit = New ProjectUnitDataTable()
        MyBase.Tables.Add(Me.tableProjectUnit)
        Me.tableLocalSpecies = New LocalSpeciesDataTable()
        MyBase.Tables.Add(Me.tableLocalSpecies)
        Me.tableAuxSpecies = New AuxSpeciesDataTable()
        MyBase.Tables.Add(Me.tableAuxSpecies)
        Me.tableMasterSpecies = New MasterSpeciesDataTable()
        MyBase.Tables.Add(Me.tableMasterSpecies)
        Me.tableLU_LifeForm = New LU_LifeFormDataTable()
        MyBase.Tables.Add(Me.tableLU_LifeForm)
        Me.tableMM_LocalSpecies_SpeciesPickList = New MM_LocalSpecies_SpeciesPickListDataTable()
        MyBase.Tables.Add(Me.tableMM_LocalSpecies_SpeciesPickList)
        Me.tableSpeciesPickList = New SpeciesPickListDataTable()
        MyBase.Tables.Add(Me.tableSpeciesPickList)
        Me.tableCandidatePlot = New CandidatePlotDataTable()
        MyBase.Tables.Add(Me.tableCandidatePlot)
        Me.tableMM_ProjectUnit_MacroPlot = New MM_ProjectUnit_MacroPlotDataTable()
        MyBase.Tables.Add(Me.tableMM_ProjectUnit_MacroPlot)
        Me.tableMacroPlot = New MacroPlotDataTable()
        MyBase.Tables.Add(Me.tableMacroPlot)
        Me.tableMetaData = New MetaDataDataTable()
        MyBase.Tables.Add(Me.tableMetaData)
        Me.tableMonitoringStatus = New MonitoringStatusDataTable()
        MyBase.Tables.Add(Me.tableMonitoringStatus)
        Me.tableMM_MonitoringStatus_SampleEvent = New MM_MonitoringStatus_SampleEventDataTable()
        MyBase.Tables.Add(Me.tableMM_MonitoringStatus_SampleEvent)
        Me.tableSampleEvent = New SampleEventDataTable()
        MyBase.Tables.Add(Me.tableSampleEvent)
        Me.tableLU_DataLevel = New LU_DataLevelDataTable()
        MyBase.Tables.Add(Me.tableLU_DataLevel)
        Me.tableLU_Unit = New LU_UnitDataTable()
        MyBase.Tables.Add(Me.tableLU_Unit)
        Me.tableLU_DataType = New LU_DataTypeDataTable()
        MyBase.Tables.Add(Me.tableLU_DataType)
        Me.tableMethodAttributeCode = New MethodAttributeCodeDataTable()
        MyBase.Tables.Add(Me.tableMethodAttributeCode)
        Me.tableSampleAttributeCode = New SampleAttributeCodeDataTable()
        MyBase.Tables.Add(Me.tableSampleAttributeCode)
        Me.tableMM_SampleEvent_Protocol = New MM_SampleEvent_ProtocolDataTable()
        MyBase.Tables.Add(Me.tableMM_SampleEvent_Protocol)
        Me.tableOrganization = New OrganizationDataTable()
        MyBase.Tables.Add(Me.tableOrganization)
        Me.tableOrganizationGroup = New OrganizationGroupDataTable()
        MyBase.Tables.Add(Me.tableOrganizationGroup)
        Me.tableProgram = New ProgramDataTable()
        MyBase.Tables.Add(Me.tableProgram)
        Me.tableProject = New ProjectDataTable()
        MyBase.Tables.Add(Me.tableProject)
        Me.tableMM_Project_Protocol = New MM_Project_ProtocolDataTable()
        MyBase.Tables.Add(Me.tableMM_Project_Protocol)
        Me.tableProtocol = New ProtocolDataTable()
        MyBase.Tables.Add(Me.tableProtocol)
        Me.tableLU_Contact = New LU_ContactDataTable()
        MyBase.Tables.Add(Me.tableLU_Contact)
        Me.tableProtocolVersion = New ProtocolVersionDataTable()
        MyBase.Tables.Add(Me.tableProtocolVersion)
        Me.tableReference_Book = New Reference_BookDataTable()
        MyBase.Tables.Add(Me.tableReference_Book)
        Me.tableReference_Journal = New Reference_JournalDataTable()
        MyBase.Tables.Add(Me.tableReference_Journal)
        Me.tableReference_WebSite = New Reference_WebSiteDataTable()
        MyBase.Tables.Add(Me.tableReference_WebSite)
        Me.tableSchema_Version = New Schema_VersionDataTable()
        MyBase.Tables.Add(Me.tableSchema_Version)
        Me.tableDataGridViewSettings = New DataGridViewSettingsDataTable()
        MyBase.Tables.Add(Me.tableDataGridViewSettings)
        Me.tableFuelConstants_CWD = New FuelConstants_CWDDataTable()
        MyBase.Tables.Add(Me.tableFuelConstants_CWD)
        Me.tableFuelConstants_ExpDL = New FuelConstants_ExpDLDataTable()
        MyBase.Tables.Add(Me.tableFuelConstants_ExpDL)
        Me.tableFuelConstants_DL = New FuelConstants_DLDataTable()
        MyBase.Tables.Add(Me.tableFuelConstants_DL)
        Me.tableFuelConstants_FWD = New FuelConstants_FWDDataTable()
        MyBase.Tables.Add(Me.tableFuelConstants_FWD)
        Me.tableFuelConstants_Veg = New FuelConstants_VegDataTable()
        MyBase.Tables.Add(Me.tableFuelConstants_Veg)
        Me.tableLU_LifeCycle = New LU_LifeCycleDataTable()
        MyBase.Tables.Add(Me.tableLU_LifeCycle)
        Me.tableLU_MacroPlot_Type = New LU_MacroPlot_TypeDataTable()
        MyBase.Tables.Add(Me.tableLU_MacroPlot_Type)
        Me.tableLU_Shape = New LU_ShapeDataTable()
        MyBase.Tables.Add(Me.tableLU_Shape)
        Me.tableMasterSpecies_LastModified = New MasterSpecies_LastModifiedDataTable()
        MyBase.Tables.Add(Me.tableMasterSpecies_LastModified)
        Me.tableSettings = New SettingsDataTable()
        MyBase.Tables.Add(Me.tableSettings)
        Me.tableMethodVersion = New MethodVersionDataTable()
        MyBase.Tables.Add(Me.tableMethodVersion)
        Me.tableMM_Method_Reference = New MM_Method_ReferenceDataTable()
        MyBase.Tables.Add(Me.tableMM_Method_Reference)
        Me.tableMM_Organization_Method = New MM_Organization_MethodDataTable()
        MyBase.Tables.Add(Me.tableMM_Organization_Method)
        Me.tableMM_Protocol_Method = New MM_Protocol_MethodDataTable()
        MyBase.Tables.Add(Me.tableMM_Protocol_Method)
        Me.tableMethod = New MethodDataTable()
        MyBase.Tables.Add(Me.tableMethod)
        Me.tableSampleAttribute = New SampleAttributeDataTable()
        MyBase.Tables.Add(Me.tableSampleAttribute)
        Me.tableMethodAttribute = New MethodAttributeDataTable()
        MyBase.Tables.Add(Me.tableMethodAttribute)
        Me.tableAttributeRow = New AttributeRowDataTable()
        MyBase.Tables.Add(Me.tableAttributeRow)
        Me.tableSampleRow = New SampleRowDataTable()
        MyBase.Tables.Add(Me.tableSampleRow)
        Me.tableSampleData = New SampleDataDataTable()
        MyBase.Tables.Add(Me.tableSampleData)
        Me.tableAttributeData = New AttributeDataDataTable()
        MyBase.Tables.Add(Me.tableAttributeData)
        Me.relationRegistrationUnit_ProjectUnit_FK = New Global.System.Data.DataRelation("RegistrationUnit_ProjectUnit_FK", New Global.System.Data.DataColumn() {Me.tableRegistrationUnit.RegistrationUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProjectUnit.ProjectUnit_RegistrationUnitGUIDColumn}, false)
        Me.Relations.Add(Me.relationRegistrationUnit_ProjectUnit_FK)
        Me.relationRegistrationUnit_LocalSpecies_FK = New Global.System.Data.DataRelation("RegistrationUnit_LocalSpecies_FK", New Global.System.Data.DataColumn() {Me.tableRegistrationUnit.RegistrationUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableLocalSpecies.LocalSpecies_RegistrationUnitGUIDColumn}, false)
        Me.Relations.Add(Me.relationRegistrationUnit_LocalSpecies_FK)
        Me.relationAuxSpecies_LocalSpecies_FK = New Global.System.Data.DataRelation("AuxSpecies_LocalSpecies_FK", New Global.System.Data.DataColumn() {Me.tableAuxSpecies.AuxSpecies_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableLocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn}, false)
        Me.Relations.Add(Me.relationAuxSpecies_LocalSpecies_FK)
        Me.relationMasterSpecies_LocalSpecies_FK = New Global.System.Data.DataRelation("MasterSpecies_LocalSpecies_FK", New Global.System.Data.DataColumn() {Me.tableMasterSpecies.MasterSpecies_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableLocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn}, false)
        Me.Relations.Add(Me.relationMasterSpecies_LocalSpecies_FK)
        Me.relationLU_LifeForm_LocalSpecies_FK = New Global.System.Data.DataRelation("LU_LifeForm_LocalSpecies_FK", New Global.System.Data.DataColumn() {Me.tableLU_LifeForm.LU_LifeForm_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableLocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_LifeForm_LocalSpecies_FK)
        Me.relationLU_LifeForm_AuxSpecies_FK = New Global.System.Data.DataRelation("LU_LifeForm_AuxSpecies_FK", New Global.System.Data.DataColumn() {Me.tableLU_LifeForm.LU_LifeForm_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableAuxSpecies.AuxSpecies_DefaultLifeFormGUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_LifeForm_AuxSpecies_FK)
        Me.relationLocalSpecies_MM_LocalSpecies_SpeciesPickList_FK = New Global.System.Data.DataRelation("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK", New Global.System.Data.DataColumn() {Me.tableLocalSpecies.LocalSpecies_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_LocalSpecies_SpeciesPickList.MM_LocalSpecies_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLocalSpecies_MM_LocalSpecies_SpeciesPickList_FK)
        Me.relationSpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK = New Global.System.Data.DataRelation("SpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK", New Global.System.Data.DataColumn() {Me.tableSpeciesPickList.SpeciesPickList_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn}, false)
        Me.Relations.Add(Me.relationSpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK)
        Me.relationProjectUnit_CandidatePlot_FK = New Global.System.Data.DataRelation("ProjectUnit_CandidatePlot_FK", New Global.System.Data.DataColumn() {Me.tableProjectUnit.ProjectUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableCandidatePlot.CandidatePlot_ProjectUnit_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProjectUnit_CandidatePlot_FK)
        Me.relationRegistrationUnit_CandidatePlot_FK = New Global.System.Data.DataRelation("RegistrationUnit_CandidatePlot_FK", New Global.System.Data.DataColumn() {Me.tableRegistrationUnit.RegistrationUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableCandidatePlot.CandidatePlot_RegistrationUnitGUIDColumn}, false)
        Me.Relations.Add(Me.relationRegistrationUnit_CandidatePlot_FK)
        Me.relationProjectUnit_MM_ProjectUnit_MacroPlot_FK = New Global.System.Data.DataRelation("ProjectUnit_MM_ProjectUnit_MacroPlot_FK", New Global.System.Data.DataColumn() {Me.tableProjectUnit.ProjectUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProjectUnit_MM_ProjectUnit_MacroPlot_FK)
        Me.relationProjectUnit_MetaData_FK = New Global.System.Data.DataRelation("ProjectUnit_MetaData_FK", New Global.System.Data.DataColumn() {Me.tableProjectUnit.ProjectUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMetaData.MetaData_ProjectUnit_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProjectUnit_MetaData_FK)
        Me.relationProjectUnit_MonitoringStatus_FK = New Global.System.Data.DataRelation("ProjectUnit_MonitoringStatus_FK", New Global.System.Data.DataColumn() {Me.tableProjectUnit.ProjectUnit_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProjectUnit_MonitoringStatus_FK)
        Me.relationMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK = New Global.System.Data.DataRelation("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK", New Global.System.Data.DataColumn() {Me.tableMonitoringStatus.MonitoringStatus_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK)
        Me.relationOrganizationGroup_Organization_FK1 = New Global.System.Data.DataRelation("OrganizationGroup_Organization_FK1", New Global.System.Data.DataColumn() {Me.tableOrganizationGroup.OrganizationGroup_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableOrganization.Organization_OrganizationGroup_GUIDColumn}, false)
        Me.Relations.Add(Me.relationOrganizationGroup_Organization_FK1)
        Me.relationProgram_Project_FK1 = New Global.System.Data.DataRelation("Program_Project_FK1", New Global.System.Data.DataColumn() {Me.tableProgram.Program_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProject.Project_Program_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProgram_Project_FK1)
        Me.relationProject_MM_Project_Protocol_FK1 = New Global.System.Data.DataRelation("Project_MM_Project_Protocol_FK1", New Global.System.Data.DataColumn() {Me.tableProject.Project_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_Project_Protocol.MM_Project_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProject_MM_Project_Protocol_FK1)
        Me.relationProtocol_MM_Project_Protocol_FK1 = New Global.System.Data.DataRelation("Protocol_MM_Project_Protocol_FK1", New Global.System.Data.DataColumn() {Me.tableProtocol.Protocol_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_Project_Protocol.MM_Protocol_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProtocol_MM_Project_Protocol_FK1)
        Me.relationLU_Contact_Program_FK1 = New Global.System.Data.DataRelation("LU_Contact_Program_FK1", New Global.System.Data.DataColumn() {Me.tableLU_Contact.LU_Contact_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProgram.Program_Contact_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_Contact_Program_FK1)
        Me.relationLU_Contact_Project_FK1 = New Global.System.Data.DataRelation("LU_Contact_Project_FK1", New Global.System.Data.DataColumn() {Me.tableLU_Contact.LU_Contact_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProject.Project_Contact_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_Contact_Project_FK1)
        Me.relationLU_Contact_Protocol_FK1 = New Global.System.Data.DataRelation("LU_Contact_Protocol_FK1", New Global.System.Data.DataColumn() {Me.tableLU_Contact.LU_Contact_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProtocol.Protocol_Contact_GUIDColumn}, false)
        Me.Relations.Add(Me.relationLU_Contact_Protocol_FK1)
        Me.relationProtocol_ProtocolVersion_FK1 = New Global.System.Data.DataRelation("Protocol_ProtocolVersion_FK1", New Global.System.Data.DataColumn() {Me.tableProtocol.Protocol_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableProtocolVersion.ProtocolVersion_Protocol_GUIDColumn}, false)
        Me.Relations.Add(Me.relationProtocol_ProtocolVersion_FK1)
        Me.relationMacroPlot_MM_ProjectUnit_MacroPlot_FK = New Global.System.Data.DataRelation("MacroPlot_MM_ProjectUnit_MacroPlot_FK", New Global.System.Data.DataColumn() {Me.tableMacroPlot.MacroPlot_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_ProjectUnit_MacroPlot.MM_MacroPlot_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMacroPlot_MM_ProjectUnit_MacroPlot_FK)
        Me.relationSampleEvent_MM_SampleEvent_Protocol_FK = New Global.System.Data.DataRelation("SampleEvent_MM_SampleEvent_Protocol_FK", New Global.System.Data.DataColumn() {Me.tableSampleEvent.SampleEvent_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn}, false)
        Me.Relations.Add(Me.relationSampleEvent_MM_SampleEvent_Protocol_FK)
        Me.relationSampleEvent_MM_MonitoringStatus_SampleEvent_FK = New Global.System.Data.DataRelation("SampleEvent_MM_MonitoringStatus_SampleEvent_FK", New Global.System.Data.DataColumn() {Me.tableSampleEvent.SampleEvent_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn}, false)
        Me.Relations.Add(Me.relationSampleEvent_MM_MonitoringStatus_SampleEvent_FK)
        Me.relationMacroPlot_SampleEvent_FK = New Global.System.Data.DataRelation("MacroPlot_SampleEvent_FK", New Global.System.Data.DataColumn() {Me.tableMacroPlot.MacroPlot_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableSampleEvent.SampleEvent_Plot_GUIDColumn}, false)
        Me.Relations.Add(Me.relationMacroPlot_SampleEvent_FK)
        Me.relationOrganization_MM_Organization_Method_FK1 = New Global.System.Data.DataRelation("Organization_MM_Organization_Method_FK1", New Global.System.Data.DataColumn() {Me.tableOrganization.Organization_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableMM_Organization_Method.MM_Organization_GUIDColumn}, false)
        Me.Relations.Add(Me.relationOrganization_MM_Organization_Method_FK1)
        Me.relationSampleData_SampleRow = New Global.System.Data.DataRelation("SampleData_SampleRow", New Global.System.Data.DataColumn() {Me.tableSampleRow.SampleRow_IDColumn}, New Global.System.Data.DataColumn() {Me.tableSampleData.SampleData_SampleRow_IDColumn}, false)
        Me.Relations.Add(Me.relationSampleData_SampleRow)
        Me.relationSampleRow_AttributeData = New Global.System.Data.DataRelation("SampleRow_AttributeData", New Global.System.Data.DataColumn() {Me.tableSampleRow.SampleRow_IDColumn}, New Global.System.Data.DataColumn() {Me.tableAttributeData.AttributeData_SampleRow_IDColumn}, false)
        Me.Relations.Add(Me.relationSampleRow_AttributeData)
        Me.relationAttributeRow_AttributeData = New Global.System.Data.DataRelation("AttributeRow_AttributeData", New Global.System.Data.DataColumn() {Me.tableAttributeRow.AttributeRow_IDColumn}, New Global.System.Data.DataColumn() {Me.tableAttributeData.AttributeData_DataRow_IDColumn}, false)
        Me.Relations.Add(Me.relationAttributeRow_AttributeData)
        Me.relationSampleEvent_SampleData = New Global.System.Data.DataRelation("SampleEvent_SampleData", New Global.System.Data.DataColumn() {Me.tableSampleEvent.SampleEvent_GUIDColumn}, New Global.System.Data.DataColumn() {Me.tableSampleData.SampleData_SampleEvent_GUIDColumn}, false)
        Me.Relations.Add(Me.relationSampleEvent_SampleData)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeRegistrationUnit() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeProjectUnit() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLocalSpecies() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeAuxSpecies() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMasterSpecies() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLU_LifeForm() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMM_LocalSpecies_SpeciesPickList() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeSpeciesPickList() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeCandidatePlot() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMM_ProjectUnit_MacroPlot() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMacroPlot() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMetaData() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMonitoringStatus() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMM_MonitoringStatus_SampleEvent() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeSampleEvent() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLU_DataLevel() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLU_Unit() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLU_DataType() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMethodAttributeCode() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeSampleAttributeCode() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMM_SampleEvent_Protocol() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeOrganization() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeOrganizationGroup() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeProgram() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeProject() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeMM_Project_Protocol() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeProtocol() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeLU_Contact() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeProtocolVersion() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeReference_Book() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeReference_Journal() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeReference_WebSite() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeSchema_Version() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDataGridViewSettings() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeFuelConstants_CWD() As Boolean
        Return false
    End Function
    
End Class
