Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("PELTALINExportImport"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Private tableRegistrationUnit As RegistrationUnitDataTable
    
    Private tableProjectUnit As ProjectUnitDataTable
    
    Private tableLocalSpecies As LocalSpeciesDataTable
    
    Private tableAuxSpecies As AuxSpeciesDataTable
    
    Private tableMasterSpecies As MasterSpeciesDataTable
    
    Private tableLU_LifeForm As LU_LifeFormDataTable
    
    Private tableMM_LocalSpecies_SpeciesPickList As MM_LocalSpecies_SpeciesPickListDataTable
    
    Private tableSpeciesPickList As SpeciesPickListDataTable
    
    Private tableCandidatePlot As CandidatePlotDataTable
    
    Private tableMM_ProjectUnit_MacroPlot As MM_ProjectUnit_MacroPlotDataTable
    
    Private tableMacroPlot As MacroPlotDataTable
    
    Private tableMetaData As MetaDataDataTable
    
    Private tableMonitoringStatus As MonitoringStatusDataTable
    
    Private tableMM_MonitoringStatus_SampleEvent As MM_MonitoringStatus_SampleEventDataTable
    
    Private tableSampleEvent As SampleEventDataTable
    
    Private tableLU_DataLevel As LU_DataLevelDataTable
    
    Private tableLU_Unit As LU_UnitDataTable
    
    Private tableLU_DataType As LU_DataTypeDataTable
    
    Private tableMethodAttributeCode As MethodAttributeCodeDataTable
    
    Private tableSampleAttributeCode As SampleAttributeCodeDataTable
    
    Private tableMM_SampleEvent_Protocol As MM_SampleEvent_ProtocolDataTable
    
    Private tableOrganization As OrganizationDataTable
    
    Private tableOrganizationGroup As OrganizationGroupDataTable
    
    Private tableProgram As ProgramDataTable
    
    Private tableProject As ProjectDataTable
    
    Private tableMM_Project_Protocol As MM_Project_ProtocolDataTable
    
    Private tableProtocol As ProtocolDataTable
    
    Private tableLU_Contact As LU_ContactDataTable
    
    Private tableProtocolVersion As ProtocolVersionDataTable
    
    Private tableReference_Book As Reference_BookDataTable
    
    Private tableReference_Journal As Reference_JournalDataTable
    
    Private tableReference_WebSite As Reference_WebSiteDataTable
    
    Private tableSchema_Version As Schema_VersionDataTable
    
    Private tableDataGridViewSettings As DataGridViewSettingsDataTable
    
    Private tableFuelConstants_CWD As FuelConstants_CWDDataTable
    
    Private tableFuelConstants_ExpDL As FuelConstants_ExpDLDataTable
    
    Private tableFuelConstants_DL As FuelConstants_DLDataTable
    
    Private tableFuelConstants_FWD As FuelConstants_FWDDataTable
    
    Private tableFuelConstants_Veg As FuelConstants_VegDataTable
    
    Private tableLU_LifeCycle As LU_LifeCycleDataTable
    
    Private tableLU_MacroPlot_Type As LU_MacroPlot_TypeDataTable
    
    Private tableLU_Shape As LU_ShapeDataTable
    
    Private tableMasterSpecies_LastModified As MasterSpecies_LastModifiedDataTable
    
    Private tableSettings As SettingsDataTable
    
    Private tableMethodVersion As MethodVersionDataTable
    
    Private tableMM_Method_Reference As MM_Method_ReferenceDataTable
    
    Private tableMM_Organization_Method As MM_Organization_MethodDataTable
    
    Private tableMM_Protocol_Method As MM_Protocol_MethodDataTable
    
    Private tableMethod As MethodDataTable
    
    Private tableSampleAttribute As SampleAttributeDataTable
    
    Private tableMethodAttribute As MethodAttributeDataTable
    
    Private tableAttributeRow As AttributeRowDataTable
    
    Private tableSampleRow As SampleRowDataTable
    
    Private tableSampleData As SampleDataDataTable
    
    Private tableAttributeData As AttributeDataDataTable
    
    Private relationRegistrationUnit_ProjectUnit_FK As Global.System.Data.DataRelation
    
    Private relationRegistrationUnit_LocalSpecies_FK As Global.System.Data.DataRelation
    
    Private relationAuxSpecies_LocalSpecies_FK As Global.System.Data.DataRelation
    
    Private relationMasterSpecies_LocalSpecies_FK As Global.System.Data.DataRelation
    
    Private relationLU_LifeForm_LocalSpecies_FK As Global.System.Data.DataRelation
    
    Private relationLU_LifeForm_AuxSpecies_FK As Global.System.Data.DataRelation
    
    Private relationLocalSpecies_MM_LocalSpecies_SpeciesPickList_FK As Global.System.Data.DataRelation
    
    Private relationSpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK As Global.System.Data.DataRelation
    
    Private relationProjectUnit_CandidatePlot_FK As Global.System.Data.DataRelation
    
    Private relationRegistrationUnit_CandidatePlot_FK As Global.System.Data.DataRelation
    
    Private relationProjectUnit_MM_ProjectUnit_MacroPlot_FK As Global.System.Data.DataRelation
    
    Private relationProjectUnit_MetaData_FK As Global.System.Data.DataRelation
    
    Private relationProjectUnit_MonitoringStatus_FK As Global.System.Data.DataRelation
    
    Private relationMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK As Global.System.Data.DataRelation
    
    Private relationOrganizationGroup_Organization_FK1 As Global.System.Data.DataRelation
    
    Private relationProgram_Project_FK1 As Global.System.Data.DataRelation
    
    Private relationProject_MM_Project_Protocol_FK1 As Global.System.Data.DataRelation
    
    Private relationProtocol_MM_Project_Protocol_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_Contact_Program_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_Contact_Project_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_Contact_Protocol_FK1 As Global.System.Data.DataRelation
    
    Private relationProtocol_ProtocolVersion_FK1 As Global.System.Data.DataRelation
    
    Private relationMacroPlot_MM_ProjectUnit_MacroPlot_FK As Global.System.Data.DataRelation
    
    Private relationSampleEvent_MM_SampleEvent_Protocol_FK As Global.System.Data.DataRelation
    
    Private relationSampleEvent_MM_MonitoringStatus_SampleEvent_FK As Global.System.Data.DataRelation
    
    Private relationMacroPlot_SampleEvent_FK As Global.System.Data.DataRelation
    
    Private relationOrganization_MM_Organization_Method_FK1 As Global.System.Data.DataRelation
    
    Private relationSampleData_SampleRow As Global.System.Data.DataRelation
    
    Private relationSampleRow_AttributeData As Global.System.Data.DataRelation
    
    Private relationAttributeRow_AttributeData As Global.System.Data.DataRelation
    
    Private relationSampleEvent_SampleData As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("RegistrationUnit")) Is Nothing) Then
                MyBase.Tables.Add(New RegistrationUnitDataTable(ds.Tables("RegistrationUnit")))
            End If
            If (Not (ds.Tables("ProjectUnit")) Is Nothing) Then
                MyBase.Tables.Add(New ProjectUnitDataTable(ds.Tables("ProjectUnit")))
            End If
            If (Not (ds.Tables("LocalSpecies")) Is Nothing) Then
                MyBase.Tables.Add(New LocalSpeciesDataTable(ds.Tables("LocalSpecies")))
            End If
            If (Not (ds.Tables("AuxSpecies")) Is Nothing) Then
                MyBase.Tables.Add(New AuxSpeciesDataTable(ds.Tables("AuxSpecies")))
            End If
            If (Not (ds.Tables("MasterSpecies")) Is Nothing) Then
                MyBase.Tables.Add(New MasterSpeciesDataTable(ds.Tables("MasterSpecies")))
            End If
            If (Not (ds.Tables("LU_LifeForm")) Is Nothing) Then
                MyBase.Tables.Add(New LU_LifeFormDataTable(ds.Tables("LU_LifeForm")))
            End If
            If (Not (ds.Tables("MM_LocalSpecies_SpeciesPickList")) Is Nothing) Then
                MyBase.Tables.Add(New MM_LocalSpecies_SpeciesPickListDataTable(ds.Tables("MM_LocalSpecies_SpeciesPickList")))
            End If
            If (Not (ds.Tables("SpeciesPickList")) Is Nothing) Then
                MyBase.Tables.Add(New SpeciesPickListDataTable(ds.Tables("SpeciesPickList")))
            End If
            If (Not (ds.Tables("CandidatePlot")) Is Nothing) Then
                MyBase.Tables.Add(New CandidatePlotDataTable(ds.Tables("CandidatePlot")))
            End If
            If (Not (ds.Tables("MM_ProjectUnit_MacroPlot")) Is Nothing) Then
                MyBase.Tables.Add(New MM_ProjectUnit_MacroPlotDataTable(ds.Tables("MM_ProjectUnit_MacroPlot")))
            End If
            If (Not (ds.Tables("MacroPlot")) Is Nothing) Then
                MyBase.Tables.Add(New MacroPlotDataTable(ds.Tables("MacroPlot")))
            End If
            If (Not (ds.Tables("MetaData")) Is Nothing) Then
                MyBase.Tables.Add(New MetaDataDataTable(ds.Tables("MetaData")))
            End If
            If (Not (ds.Tables("MonitoringStatus")) Is Nothing) Then
                MyBase.Tables.Add(New MonitoringStatusDataTable(ds.Tables("MonitoringStatus")))
            End If
            If (Not (ds.Tables("MM_MonitoringStatus_SampleEvent")) Is Nothing) Then
                MyBase.Tables.Add(New MM_MonitoringStatus_SampleEventDataTable(ds.Tables("MM_MonitoringStatus_SampleEvent")))
            End If
            If (Not (ds.Tables("SampleEvent")) Is Nothing) Then
                MyBase.Tables.Add(New SampleEventDataTable(ds.Tables("SampleEvent")))
            End If
            If (Not (ds.Tables("LU_DataLevel")) Is Nothing) Then
                MyBase.Tables.Add(New LU_DataLevelDataTable(ds.Tables("LU_DataLevel")))
            End If
            If (Not (ds.Tables("LU_Unit")) Is Nothing) Then
                MyBase.Tables.Add(New LU_UnitDataTable(ds.Tables("LU_Unit")))
            End If
            If (Not (ds.Tables("LU_DataType")) Is Nothing) Then
                MyBase.Tables.Add(New LU_DataTypeDataTable(ds.Tables("LU_DataType")))
            End If
            If (Not (ds.Tables("MethodAttributeCode")) Is Nothing) Then
                MyBase.Tables.Add(New MethodAttributeCodeDataTable(ds.Tables("MethodAttributeCode")))
            End If
            If (Not (ds.Tables("SampleAttributeCode")) Is Nothing) Then
                MyBase.Tables.Add(New SampleAttributeCodeDataTable(ds.Tables("SampleAttributeCode")))
            End If
            If (Not (ds.Tables("MM_SampleEvent_Protocol")) Is Nothing) Then
                MyBase.Tables.Add(New MM_SampleEvent_ProtocolDataTable(ds.Tables("MM_SampleEvent_Protocol")))
            End If
            If (Not (ds.Tables("Organization")) Is Nothing) Then
                MyBase.Tables.Add(New OrganizationDataTable(ds.Tables("Organization")))
            End If
            If (Not (ds.Tables("OrganizationGroup")) Is Nothing) Then
                MyBase.Tables.Add(New OrganizationGroupDataTable(ds.Tables("OrganizationGroup")))
            End If
            If (Not (ds.Tables("Program")) Is Nothing) Then
                MyBase.Tables.Add(New ProgramDataTable(ds.Tables("Program")))
            End If
            If (Not (ds.Tables("Project")) Is Nothing) Then
                MyBase.Tables.Add(New ProjectDataTable(ds.Tables("Project")))
            End If
            If (Not (ds.Tables("MM_Project_Protocol")) Is Nothing) Then
                MyBase.Tables.Add(New MM_Project_ProtocolDataTable(ds.Tables("MM_Project_Protocol")))
            End If
            If (Not (ds.Tables("Protocol")) Is Nothing) Then
                MyBase.Tables.Add(New ProtocolDataTable(ds.Tables("Protocol")))
            End If
            If (Not (ds.Tables("LU_Contact")) Is Nothing) Then
                MyBase.Tables.Add(New LU_ContactDataTable(ds.Tables("LU_Contact")))
            End If
            If (Not (ds.Tables("ProtocolVersion")) Is Nothing) Then
                MyBase.Tables.Add(New ProtocolVersionDataTable(ds.Tables("ProtocolVersion")))
            End If
            If (Not (ds.Tables("Reference_Book")) Is Nothing) Then
                MyBase.Tables.Add(New Reference_BookDataTable(ds.Tables("Reference_Book")))
            End If
            If (Not (ds.Tables("Reference_Journal")) Is Nothing) Then
                MyBase.Tables.Add(New Reference_JournalDataTable(ds.Tables("Reference_Journal")))
            End If
            If (Not (ds.Tables("Reference_WebSite")) Is Nothing) Then
                MyBase.Tables.Add(New Reference_WebSiteDataTable(ds.Tables("Reference_WebSite")))
            End If
            If (Not (ds.Tables("Schema_Version")) Is Nothing) Then
                MyBase.Tables.Add(New Schema_VersionDataTable(ds.Tables("Schema_Version")))
            End If
            If (Not (ds.Tables("DataGridViewSettings")) Is Nothing) Then
                MyBase.Tables.Add(New DataGridViewSettingsDataTable(ds.Tables("DataGridViewSettings")))
            End If
            If (Not (ds.Tables("FuelConstants_CWD")) Is Nothing) Then
                MyBase.Tables.Add(New FuelConstants_CWDDataTable(ds.Tables("FuelConstants_CWD")))
            End If
            If (Not (ds.Tables("FuelConstants_ExpDL")) Is Nothing) Then
                MyBase.Tables.Add(New FuelConstants_ExpDLDataTable(ds.Tables("FuelConstants_ExpDL")))
            End If
            If (Not (ds.Tables("FuelConstants_DL")) Is Nothing) Then
                MyBase.Tables.Add(New FuelConstants_DLDataTable(ds.Tables("FuelConstants_DL")))
            End If
            If (Not (ds.Tables("FuelConstants_FWD")) Is Nothing) Then
                MyBase.Tables.Add(New FuelConstants_FWDDataTable(ds.Tables("FuelConstants_FWD")))
            End If
            If (Not (ds.Tables("FuelConstants_Veg")) Is Nothing) Then
                MyBase.Tables.Add(New FuelConstants_VegDataTable(ds.Tables("FuelConstants_Veg")))
            End If
            If (Not (ds.Tables("LU_LifeCycle")) Is Nothing) Then
                MyBase.Tables.Add(New LU_LifeCycleDataTable(ds.Tables("LU_LifeCycle")))
            End If
            If (Not (ds.Tables("LU_MacroPlot_Type")) Is Nothing) Then
                MyBase.Tables.Add(New LU_MacroPlot_TypeDataTable(ds.Tables("LU_MacroPlot_Type")))
            End If
            If (Not (ds.Tables("LU_Shape")) Is Nothing) Then
                MyBase.Tables.Add(New LU_ShapeDataTable(ds.Tables("LU_Shape")))
            End If
            If (Not (ds.Tables("MasterSpecies_LastModified")) Is Nothing) Then
                MyBase.Tables.Add(New MasterSpecies_LastModifiedDataTable(ds.Tables("MasterSpecies_LastModified")))
            End If
            If (Not (ds.Tables("Settings")) Is Nothing) Then
                MyBase.Tables.Add(New SettingsDataTable(ds.Tables("Settings")))
            End If
            If (Not (ds.Tables("MethodVersion")) Is Nothing) Then
                MyBase.Tables.Add(New MethodVersionDataTable(ds.Tables("MethodVersion")))
            End If
            If (Not (ds.Tables("MM_Method_Reference")) Is Nothing) Then
                MyBase.Tables.Add(New MM_Method_ReferenceDataTable(ds.Tables("MM_Method_Reference")))
            End If
            If (Not (ds.Tables("MM_Organization_Method")) Is Nothing) Then
                MyBase.Tables.Add(New MM_Organization_MethodDataTable(ds.Tables("MM_Organization_Method")))
            End If
            If (Not (ds.Tables("MM_Protocol_Method")) Is Nothing) Then
                MyBase.Tables.Add(New MM_Protocol_MethodDataTable(ds.Tables("MM_Protocol_Method")))
            End If
            If (Not (ds.Tables("Method")) Is Nothing) Then
                MyBase.Tables.Add(New MethodDataTable(ds.Tables("Method")))
            End If
            If (Not (ds.Tables("SampleAttribute")) Is Nothing) Then
                MyBase.Tables.Add(New SampleAttributeDataTable(ds.Tables("SampleAttribute")))
            End If
            If (Not (ds.Tables("MethodAttribute")) Is Nothing) Then
                MyBase.Tables.Add(New MethodAttributeDataTable(ds.Tables("MethodAttribute")))
            End If
            If (Not (ds.Tables("AttributeRow")) Is Nothing) Then
                MyBase.Tables.Add(New AttributeRowDataTable(ds.Tables("AttributeRow")))
            End If
            If (Not (ds.Tables("SampleRow")) Is Nothing) Then
                MyBase.Tables.Add(New SampleRowDataTable(ds.Tables("SampleRow")))
            End If
            If (Not (ds.Tables("SampleData")) Is Nothing) Then
                MyBase.Tables.Add(New SampleDataDataTable(ds.Tables("SampleData")))
            End If
            If (Not (ds.Tables("AttributeData")) Is Nothing) Then
                MyBase.Tables.Add(New AttributeDataDataTable(ds.Tables("AttributeData")))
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
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RegistrationUnit() As RegistrationUnitDataTable
        Get
            Return Me.tableRegistrationUnit
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ProjectUnit() As ProjectUnitDataTable
        Get
            Return Me.tableProjectUnit
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LocalSpecies() As LocalSpeciesDataTable
        Get
            Return Me.tableLocalSpecies
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AuxSpecies() As AuxSpeciesDataTable
        Get
            Return Me.tableAuxSpecies
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MasterSpecies() As MasterSpeciesDataTable
        Get
            Return Me.tableMasterSpecies
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LU_LifeForm() As LU_LifeFormDataTable
        Get
            Return Me.tableLU_LifeForm
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MM_LocalSpecies_SpeciesPickList() As MM_LocalSpecies_SpeciesPickListDataTable
        Get
            Return Me.tableMM_LocalSpecies_SpeciesPickList
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SpeciesPickList() As SpeciesPickListDataTable
        Get
            Return Me.tableSpeciesPickList
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CandidatePlot() As CandidatePlotDataTable
        Get
            Return Me.tableCandidatePlot
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MM_ProjectUnit_MacroPlot() As MM_ProjectUnit_MacroPlotDataTable
        Get
            Return Me.tableMM_ProjectUnit_MacroPlot
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MacroPlot() As MacroPlotDataTable
        Get
            Return Me.tableMacroPlot
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MetaData() As MetaDataDataTable
        Get
            Return Me.tableMetaData
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MonitoringStatus() As MonitoringStatusDataTable
        Get
            Return Me.tableMonitoringStatus
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MM_MonitoringStatus_SampleEvent() As MM_MonitoringStatus_SampleEventDataTable
        Get
            Return Me.tableMM_MonitoringStatus_SampleEvent
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SampleEvent() As SampleEventDataTable
        Get
            Return Me.tableSampleEvent
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LU_DataLevel() As LU_DataLevelDataTable
        Get
            Return Me.tableLU_DataLevel
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LU_Unit() As LU_UnitDataTable
        Get
            Return Me.tableLU_Unit
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LU_DataType() As LU_DataTypeDataTable
        Get
            Return Me.tableLU_DataType
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MethodAttributeCode() As MethodAttributeCodeDataTable
        Get
            Return Me.tableMethodAttributeCode
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SampleAttributeCode() As SampleAttributeCodeDataTable
        Get
            Return Me.tableSampleAttributeCode
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MM_SampleEvent_Protocol() As MM_SampleEvent_ProtocolDataTable
        Get
            Return Me.tableMM_SampleEvent_Protocol
        End Get
    End Property
    
End Class
