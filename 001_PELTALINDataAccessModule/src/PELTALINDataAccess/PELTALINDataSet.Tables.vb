Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the AuxSpecies table, returned as-is by the AuxSpecies property. The
    ''' constructors, Clone and SchemaChanged call InitVars whenever the table collection may have
    ''' changed, so this field follows the table now held in Tables and is not left pointing at a
    ''' removed one.
    ''' </summary>
    Private tableAuxSpecies As AuxSpeciesDataTable
    
    ''' <summary>
    ''' Backing field for SpeciesPickList. Like every table field here, nothing in the property
    ''' guards it, so it reads Nothing until InitClass or InitVars has set it.
    ''' </summary>
    Private tableSpeciesPickList As SpeciesPickListDataTable
    
    Private tableCandidatePlot As CandidatePlotDataTable
    
    Private tableLocalSpecies As LocalSpeciesDataTable
    
    Private tableLU_LifeCycle As LU_LifeCycleDataTable
    
    Private tableLU_LifeForm As LU_LifeFormDataTable
    
    Private tableLU_MacroPlot_Type As LU_MacroPlot_TypeDataTable
    
    Private tableMacroPlot As MacroPlotDataTable
    
    Private tableMasterSpecies As MasterSpeciesDataTable
    
    Private tableMetaData As MetaDataDataTable
    
    ''' <summary>
    ''' Backing field for the MM_LocalSpecies_SpeciesPickList table, which is reached through the
    ''' LocalSpecies and SpeciesPickList foreign-key relations declared below.
    ''' </summary>
    Private tableMM_LocalSpecies_SpeciesPickList As MM_LocalSpecies_SpeciesPickListDataTable
    
    ''' <summary>
    ''' Backing field for MM_MonitoringStatus_SampleEvent. Two of its columns are computed by
    ''' InitExpressions from parent rows, so this table depends on two relations existing under
    ''' fixed names.
    ''' </summary>
    Private tableMM_MonitoringStatus_SampleEvent As MM_MonitoringStatus_SampleEventDataTable
    
    Private tableMM_ProjectUnit_MacroPlot As MM_ProjectUnit_MacroPlotDataTable
    
    Private tableMonitoringStatus As MonitoringStatusDataTable
    
    Private tableProjectUnit As ProjectUnitDataTable
    
    Private tableRegistrationUnit As RegistrationUnitDataTable
    
    Private tableSampleEvent As SampleEventDataTable
    
    Private tableSchema_Version As Schema_VersionDataTable
    
    Private tableMM_SampleEvent_Protocol As MM_SampleEvent_ProtocolDataTable
    
    Private tableFuelConstants_CWD As FuelConstants_CWDDataTable
    
    Private tableFuelConstants_DL As FuelConstants_DLDataTable
    
    Private tableFuelConstants_ExpDL As FuelConstants_ExpDLDataTable
    
    Private tableFuelConstants_FWD As FuelConstants_FWDDataTable
    
    Private tableFuelConstants_Veg As FuelConstants_VegDataTable
    
    Private tableDataGridViewSettings As DataGridViewSettingsDataTable
    
    Private tableSettings As SettingsDataTable
    
    Private tableMasterSpecies_LastModified As MasterSpecies_LastModifiedDataTable
    
    ''' <summary>
    ''' Relation fields are held alongside the tables and are refreshed by the same InitVars calls.
    ''' Their names matter beyond this class, because column expressions refer to relations by name.
    ''' </summary>
    Private relationMacroPlot_MM_ProjectUnit_MacroPlot_FK As Global.System.Data.DataRelation
    
    Private relationProjectUnit_MM_ProjectUnit_MacroPlot_FK As Global.System.Data.DataRelation
    
    Private relationProjectUnit_MonitoringStatus_FK As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' InitExpressions names this relation as MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK
    ''' inside a Parent(...) expression. Renaming the relation without changing that string makes
    ''' setting the expression fail.
    ''' </summary>
    Private relationMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK As Global.System.Data.DataRelation
    
    Private relationMacroPlot_SampleEvent_FK As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' Named as SampleEvent_MM_MonitoringStatus_SampleEvent_FK in the second expression of
    ''' InitExpressions, so the same renaming rule applies.
    ''' </summary>
    Private relationSampleEvent_MM_MonitoringStatus_SampleEvent_FK As Global.System.Data.DataRelation
    
    Private relationProjectUnit_MetaData_FK As Global.System.Data.DataRelation
    
    Private relationProjectUnit_CandidatePlot_FK As Global.System.Data.DataRelation
    
    Private relationRegistrationUnit_ProjectUnit_FK As Global.System.Data.DataRelation
    
    Private relationRegistrationUnit_CandidatePlot_FK As Global.System.Data.DataRelation
    
    Private relationRegistrationUnit_LocalSpecies_FK As Global.System.Data.DataRelation
    
    Private relationLocalSpecies_MM_LocalSpecies_SpeciesPickList_FK As Global.System.Data.DataRelation
    
    Private relationSpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK As Global.System.Data.DataRelation
    
    Private relationAuxSpecies_LocalSpecies_FK As Global.System.Data.DataRelation
    
    Private relationLU_LifeForm_LocalSpecies_FK As Global.System.Data.DataRelation
    
    Private relationLU_LifeForm_AuxSpecies_FK As Global.System.Data.DataRelation
    
    Private relationLU_LifeForm_MasterSpecies_FK As Global.System.Data.DataRelation
    
    Private relationMasterSpecies_LocalSpecies_FK As Global.System.Data.DataRelation
    
    Private relationSampleEvent_MM_SampleEvent_Protocol_FK As Global.System.Data.DataRelation
    
    Private relationRegistrationUnit_SpeciesPickList_FK As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' Starts as IncludeSchema, so serialized payloads carry the full schema unless a caller
    ''' switches the mode. Clone copies this value onto the copy.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds the schema from scratch: InitClass inside a BeginInit/EndInit pair, then the
    ''' handlers, then the computed-column expressions.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        ' One delegate is shared by both the Tables and Relations collections. Because it is
        ' attached after InitClass, building the schema never triggers it, and it only acts on
        ' removals.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        ' EndInit closes the init block before InitExpressions runs, so the relations created by
        ' InitClass are fully in place when the expressions are parsed.
        Me.EndInit
        Me.InitExpressions
    End Sub
    
    ''' <summary>
    ''' Deserialization constructor. Passing False to the base stops it from building the schema
    ''' itself, leaving that work to the code below.
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' Binary payload: the base has already restored tables and relations, so only the cached
        ' fields are rebound and the handlers attached. The early Return skips
        ' GetSerializationData and the schema rebuild.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The serialized schema arrives as a string under the "XmlSchema" key and is read in both
        ' branches below.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' IncludeSchema branch. The schema goes into a scratch DataSet first, then each known
        ' table is rebuilt as its typed class, so typed rows and typed columns are used from here
        ' on.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' Each table is wrapped only if the incoming schema contains it by exact name. A table
            ' missing from the payload is simply not added, and no error is raised.
            If (Not (ds.Tables("AuxSpecies")) Is Nothing) Then
                ' The typed table's Friend constructor copies only naming and locale-type
                ' settings, not columns. The columns arrive through the Merge call further down.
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
            ' Dataset-wide settings are copied before Merge so that the merged tables are compared
            ' and keyed with the same case sensitivity and locale as the source.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add fills the empty typed tables with the columns,
            ' constraints and relations from the scratch schema, and adds any table not matched
            ' above. Passing False for preserveChanges lets incoming values win.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Runs after Merge because the columns and relations the fields point to exist only
            ' once the merge has run.
            Me.InitVars
        Else
            ' ExcludeSchema branch: the schema string is read straight into this instance instead
            ' of going through typed wrappers.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized row data into whatever schema the branch above produced, so it must
        ' come after schema construction.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        ' Handlers are attached only after loading, so schema changes made while deserializing
        ' never reach SchemaChanged.
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Typed accessor with no lookup by name. It returns whatever InitVars or InitClass last
    ''' stored, including Nothing.
    ''' </summary>
    Public ReadOnly Property AuxSpecies() As AuxSpeciesDataTable
        Get
            Return Me.tableAuxSpecies
        End Get
    End Property
    
    Public ReadOnly Property SpeciesPickList() As SpeciesPickListDataTable
        Get
            Return Me.tableSpeciesPickList
        End Get
    End Property
    
    Public ReadOnly Property CandidatePlot() As CandidatePlotDataTable
        Get
            Return Me.tableCandidatePlot
        End Get
    End Property
    
    Public ReadOnly Property LocalSpecies() As LocalSpeciesDataTable
        Get
            Return Me.tableLocalSpecies
        End Get
    End Property
    
    Public ReadOnly Property LU_LifeCycle() As LU_LifeCycleDataTable
        Get
            Return Me.tableLU_LifeCycle
        End Get
    End Property
    
    Public ReadOnly Property LU_LifeForm() As LU_LifeFormDataTable
        Get
            Return Me.tableLU_LifeForm
        End Get
    End Property
    
    Public ReadOnly Property LU_MacroPlot_Type() As LU_MacroPlot_TypeDataTable
        Get
            Return Me.tableLU_MacroPlot_Type
        End Get
    End Property
    
    Public ReadOnly Property MacroPlot() As MacroPlotDataTable
        Get
            Return Me.tableMacroPlot
        End Get
    End Property
    
    Public ReadOnly Property MasterSpecies() As MasterSpeciesDataTable
        Get
            Return Me.tableMasterSpecies
        End Get
    End Property
    
    Public ReadOnly Property MetaData() As MetaDataDataTable
        Get
            Return Me.tableMetaData
        End Get
    End Property
    
    Public ReadOnly Property MM_LocalSpecies_SpeciesPickList() As MM_LocalSpecies_SpeciesPickListDataTable
        Get
            Return Me.tableMM_LocalSpecies_SpeciesPickList
        End Get
    End Property
    
    Public ReadOnly Property MM_MonitoringStatus_SampleEvent() As MM_MonitoringStatus_SampleEventDataTable
        Get
            Return Me.tableMM_MonitoringStatus_SampleEvent
        End Get
    End Property
    
    Public ReadOnly Property MM_ProjectUnit_MacroPlot() As MM_ProjectUnit_MacroPlotDataTable
        Get
            Return Me.tableMM_ProjectUnit_MacroPlot
        End Get
    End Property
    
    Public ReadOnly Property MonitoringStatus() As MonitoringStatusDataTable
        Get
            Return Me.tableMonitoringStatus
        End Get
    End Property
    
    Public ReadOnly Property ProjectUnit() As ProjectUnitDataTable
        Get
            Return Me.tableProjectUnit
        End Get
    End Property
    
    Public ReadOnly Property RegistrationUnit() As RegistrationUnitDataTable
        Get
            Return Me.tableRegistrationUnit
        End Get
    End Property
    
    Public ReadOnly Property SampleEvent() As SampleEventDataTable
        Get
            Return Me.tableSampleEvent
        End Get
    End Property
    
    Public ReadOnly Property Schema_Version() As Schema_VersionDataTable
        Get
            Return Me.tableSchema_Version
        End Get
    End Property
    
    Public ReadOnly Property MM_SampleEvent_Protocol() As MM_SampleEvent_ProtocolDataTable
        Get
            Return Me.tableMM_SampleEvent_Protocol
        End Get
    End Property
    
    Public ReadOnly Property FuelConstants_CWD() As FuelConstants_CWDDataTable
        Get
            Return Me.tableFuelConstants_CWD
        End Get
    End Property
    
    Public ReadOnly Property FuelConstants_DL() As FuelConstants_DLDataTable
        Get
            Return Me.tableFuelConstants_DL
        End Get
    End Property
    
    Public ReadOnly Property FuelConstants_ExpDL() As FuelConstants_ExpDLDataTable
        Get
            Return Me.tableFuelConstants_ExpDL
        End Get
    End Property
    
    Public ReadOnly Property FuelConstants_FWD() As FuelConstants_FWDDataTable
        Get
            Return Me.tableFuelConstants_FWD
        End Get
    End Property
    
    Public ReadOnly Property FuelConstants_Veg() As FuelConstants_VegDataTable
        Get
            Return Me.tableFuelConstants_Veg
        End Get
    End Property
    
    Public ReadOnly Property DataGridViewSettings() As DataGridViewSettingsDataTable
        Get
            Return Me.tableDataGridViewSettings
        End Get
    End Property
    
    Public ReadOnly Property Settings() As SettingsDataTable
        Get
            Return Me.tableSettings
        End Get
    End Property
    
    Public ReadOnly Property MasterSpecies_LastModified() As MasterSpecies_LastModifiedDataTable
        Get
            Return Me.tableMasterSpecies_LastModified
        End Get
    End Property
    
    ''' <summary>
    ''' Overrides the base property so that the chosen mode is kept in a field this class controls.
    ''' Clone reads it back from here.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows only to re-expose the base collection. Adds and removes through it still raise
    ''' CollectionChanged and so reach SchemaChanged.
    ''' </summary>
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Returns the base relation collection. Removing a relation through it also triggers
    ''' SchemaChanged and a rebind of the cached fields.
    ''' </summary>
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Builds the schema for a derived instance. Unlike New, InitExpressions runs here before
    ''' EndInit, and no SchemaChanged handlers are attached.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.InitExpressions
        Me.EndInit
    End Sub

    ''' <summary>
    ''' InitClass creates MM_MonitoringStatus_SampleEvent without its expressions, which read the
    ''' relations: they are set once the relations exist.
    ''' </summary>
    Private Sub InitExpressions()
        ' Computed column: each MM_MonitoringStatus_SampleEvent row shows the
        ' MonitoringStatus_ProjectUnit_GUID of its parent MonitoringStatus row. Example: with
        ' parent GUID G, the child reads G. A row with no parent through this relation reads
        ' DBNull.
        Me.MM_MonitoringStatus_SampleEvent.MM_ProjectUnit_GUIDColumn.Expression = "Parent(MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK).MonitoringStatus_ProjectUnit_GUID"
        ' Same pattern through the SampleEvent relation, copying the parent's
        ' SampleEvent_Plot_GUID. Because the column has an expression, it becomes read-only and
        ' cannot be assigned directly.
        Me.MM_MonitoringStatus_SampleEvent.MM_Macroplot_GUIDColumn.Expression = "Parent(SampleEvent_MM_MonitoringStatus_SampleEvent_FK).SampleEvent_Plot_GUID"
    End Sub
    
    ''' <summary>
    ''' The base Clone copies the schema without any rows and creates a new instance of this type,
    ''' but it does not fill this class's fields. The InitVars call binds them to the cloned tables.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As PELTALINDataSet = CType(MyBase.Clone,PELTALINDataSet)
        cln.InitVars
        ' The serialization mode lives in a private field, so the clone would otherwise fall back
        ' to IncludeSchema.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False tells component-model serialization not to persist the Tables collection.
    ''' The schema is rebuilt by InitClass instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Relations are likewise not persisted, because InitClass recreates them.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Found by name by the component model for the CandidatePlot property and always False, so the
    ''' table is never written out as a designer value. The functions that follow work the same way
    ''' for their tables.
    ''' </summary>
    Private Function ShouldSerializeCandidatePlot() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeLocalSpecies() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeLU_LifeCycle() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeLU_LifeForm() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeLU_MacroPlot_Type() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMacroPlot() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMasterSpecies() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMetaData() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMM_LocalSpecies_SpeciesPickList() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMM_MonitoringStatus_SampleEvent() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMM_ProjectUnit_MacroPlot() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMonitoringStatus() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeProjectUnit() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeRegistrationUnit() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeSampleEvent() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeSchema_Version() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMM_SampleEvent_Protocol() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeFuelConstants_CWD() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeFuelConstants_DL() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeFuelConstants_ExpDL() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeFuelConstants_FWD() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeFuelConstants_Veg() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeDataGridViewSettings() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeSettings() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMasterSpecies_LastModified() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Only a Remove action rebinds the cached fields. Example: after Tables.Remove of a table,
    ''' InitVars runs so the typed fields are rebuilt from what remains. Add, and Refresh actions,
    ''' leave the fields as they are.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Builds an XML schema type made of a sequence with one xs:any element in this dataset's
    ''' namespace. The full dataset schema is added to xs so that the element can be resolved.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance, created only to read its Namespace and serializable schema. It
        ' runs the full public constructor, including InitExpressions.
        Dim ds As PELTALINDataSet = New PELTALINDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' Modifies the caller's schema set as a side effect. The returned type refers to that
        ' schema only through the namespace.
        xs.Add(ds.GetSchemaSerializable)
        Return type
    End Function
    
    ''' <summary>
    ''' Typed event signature for AuxSpecies row events. Each delegate below pairs one table with
    ''' its own event-args class, so handlers receive the typed row without casting.
    ''' </summary>
    Public Delegate Sub AuxSpeciesRowChangeEventHandler(ByVal sender As Object, ByVal e As AuxSpeciesRowChangeEvent)
    
    Public Delegate Sub SpeciesPickListRowChangeEventHandler(ByVal sender As Object, ByVal e As SpeciesPickListRowChangeEvent)
    
    Public Delegate Sub CandidatePlotRowChangeEventHandler(ByVal sender As Object, ByVal e As CandidatePlotRowChangeEvent)
    
    Public Delegate Sub LocalSpeciesRowChangeEventHandler(ByVal sender As Object, ByVal e As LocalSpeciesRowChangeEvent)
    
    Public Delegate Sub LU_LifeCycleRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_LifeCycleRowChangeEvent)
    
    Public Delegate Sub LU_LifeFormRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_LifeFormRowChangeEvent)
    
    Public Delegate Sub LU_MacroPlot_TypeRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_MacroPlot_TypeRowChangeEvent)
    
    Public Delegate Sub MacroPlotRowChangeEventHandler(ByVal sender As Object, ByVal e As MacroPlotRowChangeEvent)
    
    Public Delegate Sub MasterSpeciesRowChangeEventHandler(ByVal sender As Object, ByVal e As MasterSpeciesRowChangeEvent)
    
    Public Delegate Sub MetaDataRowChangeEventHandler(ByVal sender As Object, ByVal e As MetaDataRowChangeEvent)
    
    Public Delegate Sub MM_LocalSpecies_SpeciesPickListRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_LocalSpecies_SpeciesPickListRowChangeEvent)
    
    Public Delegate Sub MM_MonitoringStatus_SampleEventRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_MonitoringStatus_SampleEventRowChangeEvent)
    
    Public Delegate Sub MM_ProjectUnit_MacroPlotRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_ProjectUnit_MacroPlotRowChangeEvent)
    
    Public Delegate Sub MonitoringStatusRowChangeEventHandler(ByVal sender As Object, ByVal e As MonitoringStatusRowChangeEvent)
    
    Public Delegate Sub ProjectUnitRowChangeEventHandler(ByVal sender As Object, ByVal e As ProjectUnitRowChangeEvent)
    
    Public Delegate Sub RegistrationUnitRowChangeEventHandler(ByVal sender As Object, ByVal e As RegistrationUnitRowChangeEvent)
    
    Public Delegate Sub SampleEventRowChangeEventHandler(ByVal sender As Object, ByVal e As SampleEventRowChangeEvent)
    
    Public Delegate Sub Schema_VersionRowChangeEventHandler(ByVal sender As Object, ByVal e As Schema_VersionRowChangeEvent)
    
    Public Delegate Sub MM_SampleEvent_ProtocolRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_SampleEvent_ProtocolRowChangeEvent)
    
    Public Delegate Sub FuelConstants_CWDRowChangeEventHandler(ByVal sender As Object, ByVal e As FuelConstants_CWDRowChangeEvent)
    
    Public Delegate Sub FuelConstants_DLRowChangeEventHandler(ByVal sender As Object, ByVal e As FuelConstants_DLRowChangeEvent)
    
    Public Delegate Sub FuelConstants_ExpDLRowChangeEventHandler(ByVal sender As Object, ByVal e As FuelConstants_ExpDLRowChangeEvent)
    
    Public Delegate Sub FuelConstants_FWDRowChangeEventHandler(ByVal sender As Object, ByVal e As FuelConstants_FWDRowChangeEvent)
    
    Public Delegate Sub FuelConstants_VegRowChangeEventHandler(ByVal sender As Object, ByVal e As FuelConstants_VegRowChangeEvent)
    
    Public Delegate Sub DataGridViewSettingsRowChangeEventHandler(ByVal sender As Object, ByVal e As DataGridViewSettingsRowChangeEvent)
    
    Public Delegate Sub SettingsRowChangeEventHandler(ByVal sender As Object, ByVal e As SettingsRowChangeEvent)
    
    Public Delegate Sub MasterSpecies_LastModifiedRowChangeEventHandler(ByVal sender As Object, ByVal e As MasterSpecies_LastModifiedRowChangeEvent)
    
    Partial Public Class DataGridViewSettingsDataTable
        
        ''' <summary>
        ''' Each column field is created by InitClass, or rebound by name in InitVars after a clone
        ''' or deserialization. Nothing else writes to them.
        ''' </summary>
        Private columntable_name As Global.System.Data.DataColumn
        
        Private columncolumn_name As Global.System.Data.DataColumn
        
        Private columndisplay_index As Global.System.Data.DataColumn
        
        Private columnfrozen_yn As Global.System.Data.DataColumn
        
        Private columnvisible_yn As Global.System.Data.DataColumn
        
        Private columncolumn_width As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Raised from OnRowChanging, after the base event. The other three events follow the same
        ''' pattern from their own overrides.
        ''' </summary>
        Public Event DataGridViewSettingsRowChanging As DataGridViewSettingsRowChangeEventHandler
        
        Public Event DataGridViewSettingsRowChanged As DataGridViewSettingsRowChangeEventHandler
        
        Public Event DataGridViewSettingsRowDeleting As DataGridViewSettingsRowChangeEventHandler
        
        Public Event DataGridViewSettingsRowDeleted As DataGridViewSettingsRowChangeEventHandler
        
        ''' <summary>
        ''' The table name is set before InitClass so the columns and Constraint1 are created on a
        ''' table already called DataGridViewSettings.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "DataGridViewSettings"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Used while deserializing to wrap a table read from a schema string. It copies settings
        ''' but adds no columns, and it requires table to belong to a DataSet because table.DataSet
        ''' is read without a check.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Sets CaseSensitive only where it differs from the source dataset. A value left unset
            ' keeps following whichever dataset this table joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through their ToString names. Example: en-US against en-US is
            ' equal, so Locale stays inherited from the dataset.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally, since the dataset level has
            ' no value for them to inherit.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base restores the columns from the serialized data, and InitVars then binds the
        ''' typed column fields to them.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        Public ReadOnly Property table_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntable_name
            End Get
        End Property
        
        Public ReadOnly Property column_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncolumn_name
            End Get
        End Property
        
        Public ReadOnly Property display_indexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndisplay_index
            End Get
        End Property
        
        Public ReadOnly Property frozen_ynColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfrozen_yn
            End Get
        End Property
        
        Public ReadOnly Property visible_ynColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvisible_yn
            End Get
        End Property
        
        Public ReadOnly Property column_widthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncolumn_width
            End Get
        End Property
        
        ''' <summary>
        ''' Includes rows in every state, including rows marked Deleted, because it counts the Rows
        ''' collection directly.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the indexed row to the typed row. An index outside 0 to Count-1 throws from the
        ''' Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As DataGridViewSettingsRow
            Get
                Return CType(Me.Rows(index),DataGridViewSettingsRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Adds a row already created by NewDataGridViewSettingsRow. Adding the same row object
        ''' twice, or a row from another table, makes Rows.Add throw.
        ''' </summary>
        Public Overloads Sub AddDataGridViewSettingsRow(ByVal row As DataGridViewSettingsRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' The values map to the columns by position, in the order InitClass created them. Example:
        ''' ("Plots","Name",2,"N","Y",120) becomes table_name=Plots, column_name=Name,
        ''' display_index=2, frozen_yn=N, visible_yn=Y, column_width=120.
        ''' </summary>
        Public Overloads Function AddDataGridViewSettingsRow(ByVal table_name As String, ByVal column_name As String, ByVal display_index As Integer, ByVal frozen_yn As String, ByVal visible_yn As String, ByVal column_width As Integer) As DataGridViewSettingsRow
            Dim rowDataGridViewSettingsRow As DataGridViewSettingsRow = CType(Me.NewRow,DataGridViewSettingsRow)
            Dim columnValuesArray() As Object = New Object() {table_name, column_name, display_index, frozen_yn, visible_yn, column_width}
            rowDataGridViewSettingsRow.ItemArray = columnValuesArray
            ' Adding enforces Constraint1 and the non-null rules. A repeated (table_name,
            ' column_name) pair or a Nothing key is rejected here, after the row values have been
            ' set.
            Me.Rows.Add(rowDataGridViewSettingsRow)
            Return rowDataGridViewSettingsRow
        End Function
        
        ''' <summary>
        ''' Searches on the primary key set by Constraint1, with the values in its column order:
        ''' table_name, then column_name. It returns Nothing when no row matches.
        ''' </summary>
        Public Function FindBytable_namecolumn_name(ByVal table_name As String, ByVal column_name As String) As DataGridViewSettingsRow
            Return CType(Me.Rows.Find(New Object() {table_name, column_name}),DataGridViewSettingsRow)
        End Function
        
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DataGridViewSettingsDataTable = CType(MyBase.Clone,DataGridViewSettingsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base class uses this override wherever it needs a fresh table of the same kind, so
        ''' copies stay DataGridViewSettingsDataTable rather than plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DataGridViewSettingsDataTable()
        End Function
        
        ''' <summary>
        ''' Looks each column up by its exact name. A column missing from the current schema leaves
        ''' its field as Nothing rather than throwing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columntable_name = MyBase.Columns("table_name")
            Me.columncolumn_name = MyBase.Columns("column_name")
            Me.columndisplay_index = MyBase.Columns("display_index")
            Me.columnfrozen_yn = MyBase.Columns("frozen_yn")
            Me.columnvisible_yn = MyBase.Columns("visible_yn")
            Me.columncolumn_width = MyBase.Columns("column_width")
        End Sub
        
        ''' <summary>
        ''' The order of the Columns.Add calls sets the positions that ItemArray in
        ''' AddDataGridViewSettingsRow depends on. Reordering them changes which value lands in
        ''' which column.
        ''' </summary>
        Private Sub InitClass()
            Me.columntable_name = New Global.System.Data.DataColumn("table_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntable_name)
            Me.columncolumn_name = New Global.System.Data.DataColumn("column_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncolumn_name)
            Me.columndisplay_index = New Global.System.Data.DataColumn("display_index", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndisplay_index)
            Me.columnfrozen_yn = New Global.System.Data.DataColumn("frozen_yn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfrozen_yn)
            Me.columnvisible_yn = New Global.System.Data.DataColumn("visible_yn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvisible_yn)
            Me.columncolumn_width = New Global.System.Data.DataColumn("column_width", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncolumn_width)
            ' The final True makes this unique constraint the primary key. Example: (Plots, Name)
            ' and (Plots, Width) can both exist, but a second (Plots, Name) row is rejected.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columntable_name, Me.columncolumn_name}, true))
            ' Both key columns refuse DBNull, so every row must name a table and a column before
            ' it can be added.
            Me.columntable_name.AllowDBNull = false
            Me.columncolumn_name.AllowDBNull = false
        End Sub
        
        Public Function NewDataGridViewSettingsRow() As DataGridViewSettingsRow
            Return CType(Me.NewRow,DataGridViewSettingsRow)
        End Function
        
        ''' <summary>
        ''' Returning the typed row here makes NewRow, and every row the table creates, a
        ''' DataGridViewSettingsRow, which is what the casts elsewhere in this class rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataGridViewSettingsRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataGridViewSettingsRow)
        End Function
        
        ''' <summary>
        ''' The base runs first, so the generic RowChanged handlers fire before the typed event. The
        ''' null check on the implicit event field avoids building event args when nobody listens.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.DataGridViewSettingsRowChangedEvent) Is Nothing) Then
                RaiseEvent DataGridViewSettingsRowChanged(Me, New DataGridViewSettingsRowChangeEvent(CType(e.Row,DataGridViewSettingsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires before a change is committed. A handler that throws from either the base or the
        ''' typed event stops the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.DataGridViewSettingsRowChangingEvent) Is Nothing) Then
                RaiseEvent DataGridViewSettingsRowChanging(Me, New DataGridViewSettingsRowChangeEvent(CType(e.Row,DataGridViewSettingsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' By this point the row is in the Deleted state, so handlers can still reach it but should
        ''' not read its current values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.DataGridViewSettingsRowDeletedEvent) Is Nothing) Then
                RaiseEvent DataGridViewSettingsRowDeleted(Me, New DataGridViewSettingsRowChangeEvent(CType(e.Row,DataGridViewSettingsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Runs before deletion with the row still intact. This is the last point where its values
        ''' can be read normally.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.DataGridViewSettingsRowDeletingEvent) Is Nothing) Then
                RaiseEvent DataGridViewSettingsRowDeleting(Me, New DataGridViewSettingsRowChangeEvent(CType(e.Row,DataGridViewSettingsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the table entirely instead of leaving it marked
        ''' Deleted, so no deleted row remains for later change tracking to see.
        ''' </summary>
        Public Sub RemoveDataGridViewSettingsRow(ByVal row As DataGridViewSettingsRow)
            Me.Rows.Remove(row)
        End Sub
    End Class
End Class
End Namespace
