Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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
        Me.tableRegistrationUnit = CType(MyBase.Tables("RegistrationUnit"),RegistrationUnitDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRegistrationUnit) Is Nothing) Then
                Me.tableRegistrationUnit.InitVars
            End If
        End If
        Me.tableProjectUnit = CType(MyBase.Tables("ProjectUnit"),ProjectUnitDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProjectUnit) Is Nothing) Then
                Me.tableProjectUnit.InitVars
            End If
        End If
        Me.tableLocalSpecies = CType(MyBase.Tables("LocalSpecies"),LocalSpeciesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLocalSpecies) Is Nothing) Then
                Me.tableLocalSpecies.InitVars
            End If
        End If
        Me.tableAuxSpecies = CType(MyBase.Tables("AuxSpecies"),AuxSpeciesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAuxSpecies) Is Nothing) Then
                Me.tableAuxSpecies.InitVars
            End If
        End If
        Me.tableMasterSpecies = CType(MyBase.Tables("MasterSpecies"),MasterSpeciesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMasterSpecies) Is Nothing) Then
                Me.tableMasterSpecies.InitVars
            End If
        End If
        Me.tableLU_LifeForm = CType(MyBase.Tables("LU_LifeForm"),LU_LifeFormDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_LifeForm) Is Nothing) Then
                Me.tableLU_LifeForm.InitVars
            End If
        End If
        Me.tableMM_LocalSpecies_SpeciesPickList = CType(MyBase.Tables("MM_LocalSpecies_SpeciesPickList"),MM_LocalSpecies_SpeciesPickListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_LocalSpecies_SpeciesPickList) Is Nothing) Then
                Me.tableMM_LocalSpecies_SpeciesPickList.InitVars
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
        Me.tableMM_ProjectUnit_MacroPlot = CType(MyBase.Tables("MM_ProjectUnit_MacroPlot"),MM_ProjectUnit_MacroPlotDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_ProjectUnit_MacroPlot) Is Nothing) Then
                Me.tableMM_ProjectUnit_MacroPlot.InitVars
            End If
        End If
        Me.tableMacroPlot = CType(MyBase.Tables("MacroPlot"),MacroPlotDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMacroPlot) Is Nothing) Then
                Me.tableMacroPlot.InitVars
            End If
        End If
        Me.tableMetaData = CType(MyBase.Tables("MetaData"),MetaDataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMetaData) Is Nothing) Then
                Me.tableMetaData.InitVars
            End If
        End If
        Me.tableMonitoringStatus = CType(MyBase.Tables("MonitoringStatus"),MonitoringStatusDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMonitoringStatus) Is Nothing) Then
                Me.tableMonitoringStatus.InitVars
            End If
        End If
        Me.tableMM_MonitoringStatus_SampleEvent = CType(MyBase.Tables("MM_MonitoringStatus_SampleEvent"),MM_MonitoringStatus_SampleEventDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_MonitoringStatus_SampleEvent) Is Nothing) Then
                Me.tableMM_MonitoringStatus_SampleEvent.InitVars
            End If
        End If
        Me.tableSampleEvent = CType(MyBase.Tables("SampleEvent"),SampleEventDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSampleEvent) Is Nothing) Then
                Me.tableSampleEvent.InitVars
            End If
        End If
        Me.tableLU_DataLevel = CType(MyBase.Tables("LU_DataLevel"),LU_DataLevelDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_DataLevel) Is Nothing) Then
                Me.tableLU_DataLevel.InitVars
            End If
        End If
        Me.tableLU_Unit = CType(MyBase.Tables("LU_Unit"),LU_UnitDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_Unit) Is Nothing) Then
                Me.tableLU_Unit.InitVars
            End If
        End If
        Me.tableLU_DataType = CType(MyBase.Tables("LU_DataType"),LU_DataTypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_DataType) Is Nothing) Then
                Me.tableLU_DataType.InitVars
            End If
        End If
        Me.tableMethodAttributeCode = CType(MyBase.Tables("MethodAttributeCode"),MethodAttributeCodeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMethodAttributeCode) Is Nothing) Then
                Me.tableMethodAttributeCode.InitVars
            End If
        End If
        Me.tableSampleAttributeCode = CType(MyBase.Tables("SampleAttributeCode"),SampleAttributeCodeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSampleAttributeCode) Is Nothing) Then
                Me.tableSampleAttributeCode.InitVars
            End If
        End If
        Me.tableMM_SampleEvent_Protocol = CType(MyBase.Tables("MM_SampleEvent_Protocol"),MM_SampleEvent_ProtocolDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_SampleEvent_Protocol) Is Nothing) Then
                Me.tableMM_SampleEvent_Protocol.InitVars
            End If
        End If
        Me.tableOrganization = CType(MyBase.Tables("Organization"),OrganizationDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOrganization) Is Nothing) Then
                Me.tableOrganization.InitVars
            End If
        End If
        Me.tableOrganizationGroup = CType(MyBase.Tables("OrganizationGroup"),OrganizationGroupDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOrganizationGroup) Is Nothing) Then
                Me.tableOrganizationGroup.InitVars
            End If
        End If
        Me.tableProgram = CType(MyBase.Tables("Program"),ProgramDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProgram) Is Nothing) Then
                Me.tableProgram.InitVars
            End If
        End If
        Me.tableProject = CType(MyBase.Tables("Project"),ProjectDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProject) Is Nothing) Then
                Me.tableProject.InitVars
            End If
        End If
        Me.tableMM_Project_Protocol = CType(MyBase.Tables("MM_Project_Protocol"),MM_Project_ProtocolDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_Project_Protocol) Is Nothing) Then
                Me.tableMM_Project_Protocol.InitVars
            End If
        End If
        Me.tableProtocol = CType(MyBase.Tables("Protocol"),ProtocolDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProtocol) Is Nothing) Then
                Me.tableProtocol.InitVars
            End If
        End If
        Me.tableLU_Contact = CType(MyBase.Tables("LU_Contact"),LU_ContactDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_Contact) Is Nothing) Then
                Me.tableLU_Contact.InitVars
            End If
        End If
        Me.tableProtocolVersion = CType(MyBase.Tables("ProtocolVersion"),ProtocolVersionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProtocolVersion) Is Nothing) Then
                Me.tableProtocolVersion.InitVars
            End If
        End If
        Me.tableReference_Book = CType(MyBase.Tables("Reference_Book"),Reference_BookDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReference_Book) Is Nothing) Then
                Me.tableReference_Book.InitVars
            End If
        End If
        Me.tableReference_Journal = CType(MyBase.Tables("Reference_Journal"),Reference_JournalDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReference_Journal) Is Nothing) Then
                Me.tableReference_Journal.InitVars
            End If
        End If
        Me.tableReference_WebSite = CType(MyBase.Tables("Reference_WebSite"),Reference_WebSiteDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReference_WebSite) Is Nothing) Then
                Me.tableReference_WebSite.InitVars
            End If
        End If
        Me.tableSchema_Version = CType(MyBase.Tables("Schema_Version"),Schema_VersionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSchema_Version) Is Nothing) Then
                Me.tableSchema_Version.InitVars
            End If
        End If
        Me.tableDataGridViewSettings = CType(MyBase.Tables("DataGridViewSettings"),DataGridViewSettingsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataGridViewSettings) Is Nothing) Then
                Me.tableDataGridViewSettings.InitVars
            End If
        End If
        Me.tableFuelConstants_CWD = CType(MyBase.Tables("FuelConstants_CWD"),FuelConstants_CWDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFuelConstants_CWD) Is Nothing) Then
                Me.tableFuelConstants_CWD.InitVars
            End If
        End If
        Me.tableFuelConstants_ExpDL = CType(MyBase.Tables("FuelConstants_ExpDL"),FuelConstants_ExpDLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFuelConstants_ExpDL) Is Nothing) Then
                Me.tableFuelConstants_ExpDL.InitVars
            End If
        End If
        Me.tableFuelConstants_DL = CType(MyBase.Tables("FuelConstants_DL"),FuelConstants_DLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFuelConstants_DL) Is Nothing) Then
                Me.tableFuelConstants_DL.InitVars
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
        Me.tableLU_LifeCycle = CType(MyBase.Tables("LU_LifeCycle"),LU_LifeCycleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_LifeCycle) Is Nothing) Then
                Me.tableLU_LifeCycle.InitVars
            End If
        End If
        Me.tableLU_MacroPlot_Type = CType(MyBase.Tables("LU_MacroPlot_Type"),LU_MacroPlot_TypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_MacroPlot_Type) Is Nothing) Then
                Me.tableLU_MacroPlot_Type.InitVars
            End If
        End If
        Me.tableLU_Shape = CType(MyBase.Tables("LU_Shape"),LU_ShapeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLU_Shape) Is Nothing) Then
                Me.tableLU_Shape.InitVars
            End If
        End If
        Me.tableMasterSpecies_LastModified = CType(MyBase.Tables("MasterSpecies_LastModified"),MasterSpecies_LastModifiedDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMasterSpecies_LastModified) Is Nothing) Then
                Me.tableMasterSpecies_LastModified.InitVars
            End If
        End If
        Me.tableSettings = CType(MyBase.Tables("Settings"),SettingsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSettings) Is Nothing) Then
                Me.tableSettings.InitVars
            End If
        End If
        Me.tableMethodVersion = CType(MyBase.Tables("MethodVersion"),MethodVersionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMethodVersion) Is Nothing) Then
                Me.tableMethodVersion.InitVars
            End If
        End If
        Me.tableMM_Method_Reference = CType(MyBase.Tables("MM_Method_Reference"),MM_Method_ReferenceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_Method_Reference) Is Nothing) Then
                Me.tableMM_Method_Reference.InitVars
            End If
        End If
        Me.tableMM_Organization_Method = CType(MyBase.Tables("MM_Organization_Method"),MM_Organization_MethodDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_Organization_Method) Is Nothing) Then
                Me.tableMM_Organization_Method.InitVars
            End If
        End If
        Me.tableMM_Protocol_Method = CType(MyBase.Tables("MM_Protocol_Method"),MM_Protocol_MethodDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMM_Protocol_Method) Is Nothing) Then
                Me.tableMM_Protocol_Method.InitVars
            End If
        End If
        Me.tableMethod = CType(MyBase.Tables("Method"),MethodDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMethod) Is Nothing) Then
                Me.tableMethod.InitVars
            End If
        End If
        Me.tableSampleAttribute = CType(MyBase.Tables("SampleAttribute"),SampleAttributeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSampleAttribute) Is Nothing) Then
                Me.tableSampleAttribute.InitVars
            End If
        End If
        Me.tableMethodAttribute = CType(MyBase.Tables("MethodAttribute"),MethodAttributeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMethodAttribute) Is Nothing) Then
                Me.tableMethodAttribute.InitVars
            End If
        End If
        Me.tableAttributeRow = CType(MyBase.Tables("AttributeRow"),AttributeRowDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAttributeRow) Is Nothing) Then
                Me.tableAttributeRow.InitVars
            End If
        End If
        Me.tableSampleRow = CType(MyBase.Tables("SampleRow"),SampleRowDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSampleRow) Is Nothing) Then
                Me.tableSampleRow.InitVars
            End If
        End If
        Me.tableSampleData = CType(MyBase.Tables("SampleData"),SampleDataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSampleData) Is Nothing) Then
                Me.tableSampleData.InitVars
            End If
        End If
        Me.tableAttributeData = CType(MyBase.Tables("AttributeData"),AttributeDataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAttributeData) Is Nothing) Then
                Me.tableAttributeData.InitVars
            End If
        End If
        Me.relationRegistrationUnit_ProjectUnit_FK = Me.Relations("RegistrationUnit_ProjectUnit_FK")
        Me.relationRegistrationUnit_LocalSpecies_FK = Me.Relations("RegistrationUnit_LocalSpecies_FK")
        Me.relationAuxSpecies_LocalSpecies_FK = Me.Relations("AuxSpecies_LocalSpecies_FK")
        Me.relationMasterSpecies_LocalSpecies_FK = Me.Relations("MasterSpecies_LocalSpecies_FK")
        Me.relationLU_LifeForm_LocalSpecies_FK = Me.Relations("LU_LifeForm_LocalSpecies_FK")
        Me.relationLU_LifeForm_AuxSpecies_FK = Me.Relations("LU_LifeForm_AuxSpecies_FK")
        Me.relationLocalSpecies_MM_LocalSpecies_SpeciesPickList_FK = Me.Relations("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK")
        Me.relationSpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK = Me.Relations("SpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK")
        Me.relationProjectUnit_CandidatePlot_FK = Me.Relations("ProjectUnit_CandidatePlot_FK")
        Me.relationRegistrationUnit_CandidatePlot_FK = Me.Relations("RegistrationUnit_CandidatePlot_FK")
        Me.relationProjectUnit_MM_ProjectUnit_MacroPlot_FK = Me.Relations("ProjectUnit_MM_ProjectUnit_MacroPlot_FK")
        Me.relationProjectUnit_MetaData_FK = Me.Relations("ProjectUnit_MetaData_FK")
        Me.relationProjectUnit_MonitoringStatus_FK = Me.Relations("ProjectUnit_MonitoringStatus_FK")
        Me.relationMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK = Me.Relations("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK")
        Me.relationOrganizationGroup_Organization_FK1 = Me.Relations("OrganizationGroup_Organization_FK1")
        Me.relationProgram_Project_FK1 = Me.Relations("Program_Project_FK1")
        Me.relationProject_MM_Project_Protocol_FK1 = Me.Relations("Project_MM_Project_Protocol_FK1")
        Me.relationProtocol_MM_Project_Protocol_FK1 = Me.Relations("Protocol_MM_Project_Protocol_FK1")
        Me.relationLU_Contact_Program_FK1 = Me.Relations("LU_Contact_Program_FK1")
        Me.relationLU_Contact_Project_FK1 = Me.Relations("LU_Contact_Project_FK1")
        Me.relationLU_Contact_Protocol_FK1 = Me.Relations("LU_Contact_Protocol_FK1")
        Me.relationProtocol_ProtocolVersion_FK1 = Me.Relations("Protocol_ProtocolVersion_FK1")
        Me.relationMacroPlot_MM_ProjectUnit_MacroPlot_FK = Me.Relations("MacroPlot_MM_ProjectUnit_MacroPlot_FK")
        Me.relationSampleEvent_MM_SampleEvent_Protocol_FK = Me.Relations("SampleEvent_MM_SampleEvent_Protocol_FK")
        Me.relationSampleEvent_MM_MonitoringStatus_SampleEvent_FK = Me.Relations("SampleEvent_MM_MonitoringStatus_SampleEvent_FK")
        Me.relationMacroPlot_SampleEvent_FK = Me.Relations("MacroPlot_SampleEvent_FK")
        Me.relationOrganization_MM_Organization_Method_FK1 = Me.Relations("Organization_MM_Organization_Method_FK1")
        Me.relationSampleData_SampleRow = Me.Relations("SampleData_SampleRow")
        Me.relationSampleRow_AttributeData = Me.Relations("SampleRow_AttributeData")
        Me.relationAttributeRow_AttributeData = Me.Relations("AttributeRow_AttributeData")
        Me.relationSampleEvent_SampleData = Me.Relations("SampleEvent_SampleData")
    End Sub
    
End Class
