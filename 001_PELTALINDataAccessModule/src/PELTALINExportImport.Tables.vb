Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Each table property returns a field cached on the dataset instead of searching Tables by
    ''' name on every access, so the result is only as current as that field; SchemaChanged calls
    ''' InitVars when a removal is reported.
    ''' </summary>
    Public ReadOnly Property Organization() As OrganizationDataTable
        Get
            Return Me.tableOrganization
        End Get
    End Property
    
    Public ReadOnly Property OrganizationGroup() As OrganizationGroupDataTable
        Get
            Return Me.tableOrganizationGroup
        End Get
    End Property
    
    ''' <summary>
    ''' The value comes from the cached field as it stood when last assigned; nothing here checks
    ''' that the table is still in Tables.
    ''' </summary>
    Public ReadOnly Property Program() As ProgramDataTable
        Get
            Return Me.tableProgram
        End Get
    End Property
    
    Public ReadOnly Property Project() As ProjectDataTable
        Get
            Return Me.tableProject
        End Get
    End Property
    
    Public ReadOnly Property MM_Project_Protocol() As MM_Project_ProtocolDataTable
        Get
            Return Me.tableMM_Project_Protocol
        End Get
    End Property
    
    Public ReadOnly Property Protocol() As ProtocolDataTable
        Get
            Return Me.tableProtocol
        End Get
    End Property
    
    Public ReadOnly Property LU_Contact() As LU_ContactDataTable
        Get
            Return Me.tableLU_Contact
        End Get
    End Property
    
    Public ReadOnly Property ProtocolVersion() As ProtocolVersionDataTable
        Get
            Return Me.tableProtocolVersion
        End Get
    End Property
    
    Public ReadOnly Property Reference_Book() As Reference_BookDataTable
        Get
            Return Me.tableReference_Book
        End Get
    End Property
    
    Public ReadOnly Property Reference_Journal() As Reference_JournalDataTable
        Get
            Return Me.tableReference_Journal
        End Get
    End Property
    
    Public ReadOnly Property Reference_WebSite() As Reference_WebSiteDataTable
        Get
            Return Me.tableReference_WebSite
        End Get
    End Property
    
    Public ReadOnly Property Schema_Version() As Schema_VersionDataTable
        Get
            Return Me.tableSchema_Version
        End Get
    End Property
    
    Public ReadOnly Property DataGridViewSettings() As DataGridViewSettingsDataTable
        Get
            Return Me.tableDataGridViewSettings
        End Get
    End Property
    
    Public ReadOnly Property FuelConstants_CWD() As FuelConstants_CWDDataTable
        Get
            Return Me.tableFuelConstants_CWD
        End Get
    End Property
    
    Public ReadOnly Property FuelConstants_ExpDL() As FuelConstants_ExpDLDataTable
        Get
            Return Me.tableFuelConstants_ExpDL
        End Get
    End Property
    
    Public ReadOnly Property FuelConstants_DL() As FuelConstants_DLDataTable
        Get
            Return Me.tableFuelConstants_DL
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
    
    Public ReadOnly Property LU_LifeCycle() As LU_LifeCycleDataTable
        Get
            Return Me.tableLU_LifeCycle
        End Get
    End Property
    
    Public ReadOnly Property LU_MacroPlot_Type() As LU_MacroPlot_TypeDataTable
        Get
            Return Me.tableLU_MacroPlot_Type
        End Get
    End Property
    
    Public ReadOnly Property LU_Shape() As LU_ShapeDataTable
        Get
            Return Me.tableLU_Shape
        End Get
    End Property
    
    Public ReadOnly Property MasterSpecies_LastModified() As MasterSpecies_LastModifiedDataTable
        Get
            Return Me.tableMasterSpecies_LastModified
        End Get
    End Property
    
    Public ReadOnly Property Settings() As SettingsDataTable
        Get
            Return Me.tableSettings
        End Get
    End Property
    
    Public ReadOnly Property MethodVersion() As MethodVersionDataTable
        Get
            Return Me.tableMethodVersion
        End Get
    End Property
    
    Public ReadOnly Property MM_Method_Reference() As MM_Method_ReferenceDataTable
        Get
            Return Me.tableMM_Method_Reference
        End Get
    End Property
    
    Public ReadOnly Property MM_Organization_Method() As MM_Organization_MethodDataTable
        Get
            Return Me.tableMM_Organization_Method
        End Get
    End Property
    
    Public ReadOnly Property MM_Protocol_Method() As MM_Protocol_MethodDataTable
        Get
            Return Me.tableMM_Protocol_Method
        End Get
    End Property
    
    Public ReadOnly Property Method() As MethodDataTable
        Get
            Return Me.tableMethod
        End Get
    End Property
    
    Public ReadOnly Property SampleAttribute() As SampleAttributeDataTable
        Get
            Return Me.tableSampleAttribute
        End Get
    End Property
    
    Public ReadOnly Property MethodAttribute() As MethodAttributeDataTable
        Get
            Return Me.tableMethodAttribute
        End Get
    End Property
    
    Public ReadOnly Property AttributeRow() As AttributeRowDataTable
        Get
            Return Me.tableAttributeRow
        End Get
    End Property
    
    Public ReadOnly Property SampleRow() As SampleRowDataTable
        Get
            Return Me.tableSampleRow
        End Get
    End Property
    
    Public ReadOnly Property SampleData() As SampleDataDataTable
        Get
            Return Me.tableSampleData
        End Get
    End Property
    
    Public ReadOnly Property AttributeData() As AttributeDataDataTable
        Get
            Return Me.tableAttributeData
        End Get
    End Property
    
    ''' <summary>
    ''' The mode is kept in a private field rather than passed to the base DataSet, which is why
    ''' Clone copies it across by hand; the getter returns whatever was last set, and the setter
    ''' does not validate the value.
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
    ''' Shadows re-exposes the base DataTableCollection unchanged, so the caller gets the dataset's
    ''' live collection, and adding or removing through it alters this dataset directly.
    ''' </summary>
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Same as Tables: the live base DataRelationCollection is returned, with nothing wrapped or
    ''' copied.
    ''' </summary>
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Builds the typed schema inside a BeginInit/EndInit pair, so the dataset is in its
    ''' initializing state while InitClass adds its tables and is taken out of it as a single step
    ''' once InitClass returns.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Clones structure only. The base Clone produces a new instance of this same runtime type with
    ''' the schema but no rows, so the CType cannot fail. The copy's cached members and
    ''' serialization mode are then brought in line with this instance.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As PELTALINExportImport = CType(MyBase.Clone,PELTALINExportImport)
        ' InitVars runs on the copy, not on Me, so whatever cached members it sets belong to the
        ' copy and not to the source dataset.
        cln.InitVars
        ' The mode lives in a private field, not in the copied schema, so without this line the
        ' clone would report the field's initial value instead of the source's mode.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False tells design-time serialization not to write the Tables collection out,
    ''' since the typed class builds its tables itself through InitClass.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Same rule for Relations: the collection is not persisted as designer state.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' A private ShouldSerialize method named after a property follows the component-model
    ''' convention a designer finds by name. Returning False keeps the FuelConstants_ExpDL property
    ''' from being written out, whatever rows the table holds.
    ''' </summary>
    Private Function ShouldSerializeFuelConstants_ExpDL() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeFuelConstants_DL() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeFuelConstants_FWD() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeFuelConstants_Veg() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Same constant False for LU_LifeCycle; the answer never depends on the table's contents or on
    ''' whether it is empty.
    ''' </summary>
    Private Function ShouldSerializeLU_LifeCycle() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeLU_MacroPlot_Type() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeLU_Shape() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMasterSpecies_LastModified() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeSettings() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMethodVersion() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMM_Method_Reference() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMM_Organization_Method() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMM_Protocol_Method() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Same rule for Method: the result is fixed and reads no state.
    ''' </summary>
    Private Function ShouldSerializeMethod() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeSampleAttribute() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeMethodAttribute() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeAttributeRow() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeSampleRow() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeSampleData() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Same rule for AttributeData: it is constant and independent of how many rows the table
    ''' holds.
    ''' </summary>
    Private Function ShouldSerializeAttributeData() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' The handler has the shape of a collection-change handler. Only a Remove action re-runs
    ''' InitVars; Add and Refresh notifications fall through, so this handler does nothing for them.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Schema provider for the dataset as a whole. It returns a complex type whose only content is
    ''' a wildcard in this dataset's namespace. It also registers the dataset's full schema in the
    ''' caller's set, so the wildcard can be matched against real element declarations.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance is created only to read its Namespace and its serializable schema;
        ' it holds no rows and is not returned to the caller.
        Dim ds As PELTALINExportImport = New PELTALINExportImport()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        ' The wildcard keeps XmlSchemaAny's default occurrence bounds, so the sequence expects
        ' exactly one element from the dataset's namespace.
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' Adding to xs is a side effect on the caller's schema set; only the complex type is
        ' returned.
        xs.Add(ds.GetSchemaSerializable)
        Return type
    End Function
    
    ''' <summary>
    ''' Each handler delegate pairs with a per-table RowChangeEvent argument type, so subscribers
    ''' receive a typed row plus its DataRowAction instead of a plain DataRowChangeEventArgs. The
    ''' table classes declare their changing, changed, deleting and deleted events with these
    ''' delegates.
    ''' </summary>
    Public Delegate Sub RegistrationUnitRowChangeEventHandler(ByVal sender As Object, ByVal e As RegistrationUnitRowChangeEvent)
    
    Public Delegate Sub ProjectUnitRowChangeEventHandler(ByVal sender As Object, ByVal e As ProjectUnitRowChangeEvent)
    
    Public Delegate Sub LocalSpeciesRowChangeEventHandler(ByVal sender As Object, ByVal e As LocalSpeciesRowChangeEvent)
    
    Public Delegate Sub AuxSpeciesRowChangeEventHandler(ByVal sender As Object, ByVal e As AuxSpeciesRowChangeEvent)
    
    Public Delegate Sub MasterSpeciesRowChangeEventHandler(ByVal sender As Object, ByVal e As MasterSpeciesRowChangeEvent)
    
    Public Delegate Sub LU_LifeFormRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_LifeFormRowChangeEvent)
    
    Public Delegate Sub MM_LocalSpecies_SpeciesPickListRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_LocalSpecies_SpeciesPickListRowChangeEvent)
    
    Public Delegate Sub SpeciesPickListRowChangeEventHandler(ByVal sender As Object, ByVal e As SpeciesPickListRowChangeEvent)
    
    Public Delegate Sub CandidatePlotRowChangeEventHandler(ByVal sender As Object, ByVal e As CandidatePlotRowChangeEvent)
    
    Public Delegate Sub MM_ProjectUnit_MacroPlotRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_ProjectUnit_MacroPlotRowChangeEvent)
    
    Public Delegate Sub MacroPlotRowChangeEventHandler(ByVal sender As Object, ByVal e As MacroPlotRowChangeEvent)
    
    Public Delegate Sub MetaDataRowChangeEventHandler(ByVal sender As Object, ByVal e As MetaDataRowChangeEvent)
    
    Public Delegate Sub MonitoringStatusRowChangeEventHandler(ByVal sender As Object, ByVal e As MonitoringStatusRowChangeEvent)
    
    Public Delegate Sub MM_MonitoringStatus_SampleEventRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_MonitoringStatus_SampleEventRowChangeEvent)
    
    Public Delegate Sub SampleEventRowChangeEventHandler(ByVal sender As Object, ByVal e As SampleEventRowChangeEvent)
    
    Public Delegate Sub LU_DataLevelRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_DataLevelRowChangeEvent)
    
    Public Delegate Sub LU_UnitRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_UnitRowChangeEvent)
    
    Public Delegate Sub LU_DataTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_DataTypeRowChangeEvent)
    
    Public Delegate Sub MethodAttributeCodeRowChangeEventHandler(ByVal sender As Object, ByVal e As MethodAttributeCodeRowChangeEvent)
    
    Public Delegate Sub SampleAttributeCodeRowChangeEventHandler(ByVal sender As Object, ByVal e As SampleAttributeCodeRowChangeEvent)
    
    Public Delegate Sub MM_SampleEvent_ProtocolRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_SampleEvent_ProtocolRowChangeEvent)
    
    Public Delegate Sub OrganizationRowChangeEventHandler(ByVal sender As Object, ByVal e As OrganizationRowChangeEvent)
    
    Public Delegate Sub OrganizationGroupRowChangeEventHandler(ByVal sender As Object, ByVal e As OrganizationGroupRowChangeEvent)
    
    Public Delegate Sub ProgramRowChangeEventHandler(ByVal sender As Object, ByVal e As ProgramRowChangeEvent)
    
    Public Delegate Sub ProjectRowChangeEventHandler(ByVal sender As Object, ByVal e As ProjectRowChangeEvent)
    
    Public Delegate Sub MM_Project_ProtocolRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_Project_ProtocolRowChangeEvent)
    
    Public Delegate Sub ProtocolRowChangeEventHandler(ByVal sender As Object, ByVal e As ProtocolRowChangeEvent)
    
    Public Delegate Sub LU_ContactRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_ContactRowChangeEvent)
    
    Public Delegate Sub ProtocolVersionRowChangeEventHandler(ByVal sender As Object, ByVal e As ProtocolVersionRowChangeEvent)
    
    Public Delegate Sub Reference_BookRowChangeEventHandler(ByVal sender As Object, ByVal e As Reference_BookRowChangeEvent)
    
    Public Delegate Sub Reference_JournalRowChangeEventHandler(ByVal sender As Object, ByVal e As Reference_JournalRowChangeEvent)
    
    Public Delegate Sub Reference_WebSiteRowChangeEventHandler(ByVal sender As Object, ByVal e As Reference_WebSiteRowChangeEvent)
    
    Public Delegate Sub Schema_VersionRowChangeEventHandler(ByVal sender As Object, ByVal e As Schema_VersionRowChangeEvent)
    
    Public Delegate Sub DataGridViewSettingsRowChangeEventHandler(ByVal sender As Object, ByVal e As DataGridViewSettingsRowChangeEvent)
    
    Public Delegate Sub FuelConstants_CWDRowChangeEventHandler(ByVal sender As Object, ByVal e As FuelConstants_CWDRowChangeEvent)
    
    Public Delegate Sub FuelConstants_ExpDLRowChangeEventHandler(ByVal sender As Object, ByVal e As FuelConstants_ExpDLRowChangeEvent)
    
    Public Delegate Sub FuelConstants_DLRowChangeEventHandler(ByVal sender As Object, ByVal e As FuelConstants_DLRowChangeEvent)
    
    Public Delegate Sub FuelConstants_FWDRowChangeEventHandler(ByVal sender As Object, ByVal e As FuelConstants_FWDRowChangeEvent)
    
    Public Delegate Sub FuelConstants_VegRowChangeEventHandler(ByVal sender As Object, ByVal e As FuelConstants_VegRowChangeEvent)
    
    Public Delegate Sub LU_LifeCycleRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_LifeCycleRowChangeEvent)
    
    Public Delegate Sub LU_MacroPlot_TypeRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_MacroPlot_TypeRowChangeEvent)
    
    Public Delegate Sub LU_ShapeRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_ShapeRowChangeEvent)
    
    Public Delegate Sub MasterSpecies_LastModifiedRowChangeEventHandler(ByVal sender As Object, ByVal e As MasterSpecies_LastModifiedRowChangeEvent)
    
    Public Delegate Sub SettingsRowChangeEventHandler(ByVal sender As Object, ByVal e As SettingsRowChangeEvent)
    
    Public Delegate Sub MethodVersionRowChangeEventHandler(ByVal sender As Object, ByVal e As MethodVersionRowChangeEvent)
    
    Public Delegate Sub MM_Method_ReferenceRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_Method_ReferenceRowChangeEvent)
    
    Public Delegate Sub MM_Organization_MethodRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_Organization_MethodRowChangeEvent)
    
    Public Delegate Sub MM_Protocol_MethodRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_Protocol_MethodRowChangeEvent)
    
    Public Delegate Sub MethodRowChangeEventHandler(ByVal sender As Object, ByVal e As MethodRowChangeEvent)
    
    Public Delegate Sub SampleAttributeRowChangeEventHandler(ByVal sender As Object, ByVal e As SampleAttributeRowChangeEvent)
    
    Public Delegate Sub MethodAttributeRowChangeEventHandler(ByVal sender As Object, ByVal e As MethodAttributeRowChangeEvent)
    
    Public Delegate Sub AttributeRowRowChangeEventHandler(ByVal sender As Object, ByVal e As AttributeRowRowChangeEvent)
    
    Public Delegate Sub SampleRowRowChangeEventHandler(ByVal sender As Object, ByVal e As SampleRowRowChangeEvent)
    
    Public Delegate Sub SampleDataRowChangeEventHandler(ByVal sender As Object, ByVal e As SampleDataRowChangeEvent)
    
    Public Delegate Sub AttributeDataRowChangeEventHandler(ByVal sender As Object, ByVal e As AttributeDataRowChangeEvent)
    
    Partial Public Class RegistrationUnitDataTable
        
        ''' <summary>
        ''' The GUID column is the table's primary key: InitClass makes it non-null and unique and
        ''' names it in Constraint1. The ...Column properties hand the field out directly.
        ''' </summary>
        Private columnRegistrationUnit_GUID As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The Name column is required, since AllowDBNull is False, but unlike the GUID it is not
        ''' unique, so two units may share a name.
        ''' </summary>
        Private columnRegistrationUnit_Name As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The Comment column and the three UV columns are optional strings; InitClass puts no
        ''' rules on them, so they accept null.
        ''' </summary>
        Private columnRegistrationUnit_Comment As Global.System.Data.DataColumn
        
        Private columnRegistrationUnit_UV1 As Global.System.Data.DataColumn
        
        Private columnRegistrationUnit_UV2 As Global.System.Data.DataColumn
        
        Private columnRegistrationUnit_UV3 As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' VB backs each event with a hidden field named after it plus the Event suffix. The OnRow
        ''' overrides test that field, so no typed argument object is built when nobody has
        ''' subscribed.
        ''' </summary>
        Public Event RegistrationUnitRowChanging As RegistrationUnitRowChangeEventHandler
        
        Public Event RegistrationUnitRowChanged As RegistrationUnitRowChangeEventHandler
        
        Public Event RegistrationUnitRowDeleting As RegistrationUnitRowChangeEventHandler
        
        Public Event RegistrationUnitRowDeleted As RegistrationUnitRowChangeEventHandler
        
        ''' <summary>
        ''' Constructor for a standalone table. It sets the table name first and then builds the
        ''' columns and the key inside a BeginInit/EndInit pair. The name is what the table is known
        ''' by in a dataset's Tables collection and in its XML.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "RegistrationUnit"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from another table. CaseSensitive, Locale and Namespace are
        ''' copied only when they differ from the owning dataset's values, while Prefix and
        ''' MinimumCapacity are always copied. No columns are added and no column fields are bound.
        ''' Because table.DataSet is read, the source table must belong to a dataset, or a
        ''' NullReferenceException follows.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString form, which for a CultureInfo is the culture
            ' name. For example, a table in fr-FR inside an en-US dataset gets its own Locale
            ' here, while an en-US table keeps the inherited one.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' Deserialization constructor. The base restores schema and rows from the serialized info,
        ''' and InitVars then binds the column fields by name. A name absent from the restored
        ''' schema leaves its field Nothing, because the string indexer of DataColumnCollection
        ''' returns Nothing for unknown names.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        Public ReadOnly Property RegistrationUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_GUID
            End Get
        End Property
        
        Public ReadOnly Property RegistrationUnit_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_Name
            End Get
        End Property
        
        Public ReadOnly Property RegistrationUnit_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_Comment
            End Get
        End Property
        
        Public ReadOnly Property RegistrationUnit_UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_UV1
            End Get
        End Property
        
        Public ReadOnly Property RegistrationUnit_UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_UV2
            End Get
        End Property
        
        Public ReadOnly Property RegistrationUnit_UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_UV3
            End Get
        End Property
        
        ''' <summary>
        ''' Rows.Count counts every row in the collection, including rows marked Deleted whose
        ''' changes have not yet been accepted, so it can exceed the number of live records.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at that position to the typed row. An index outside 0 to Count-1 throws
        ''' from the Rows indexer. Rows in the Deleted state are returned too, though reading their
        ''' current values then fails.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As RegistrationUnitRow
            Get
                Return CType(Me.Rows(index),RegistrationUnitRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Adds a row already built with NewRegistrationUnitRow. The row must be detached and made
        ''' by this table, and the key and non-null rules are checked as it is added.
        ''' </summary>
        Public Overloads Sub AddRegistrationUnitRow(ByVal row As RegistrationUnitRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds a row from values in the order InitClass adds the columns: GUID, Name, Comment,
        ''' UV1, UV2, UV3. The GUID parameter is a Guid value, so it always supplies a value. A Name
        ''' of Nothing leaves that column null, and the row is rejected when added. A GUID already
        ''' in the table violates Constraint1.
        ''' </summary>
        Public Overloads Function AddRegistrationUnitRow(ByVal RegistrationUnit_GUID As System.Guid, ByVal RegistrationUnit_Name As String, ByVal RegistrationUnit_Comment As String, ByVal RegistrationUnit_UV1 As String, ByVal RegistrationUnit_UV2 As String, ByVal RegistrationUnit_UV3 As String) As RegistrationUnitRow
            Dim rowRegistrationUnitRow As RegistrationUnitRow = CType(Me.NewRow,RegistrationUnitRow)
            ' The array positions must follow the column order exactly. All five string parameters
            ' share one type, so swapping two of them stores each in the other's column without
            ' any error.
            Dim columnValuesArray() As Object = New Object() {RegistrationUnit_GUID, RegistrationUnit_Name, RegistrationUnit_Comment, RegistrationUnit_UV1, RegistrationUnit_UV2, RegistrationUnit_UV3}
            rowRegistrationUnitRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRegistrationUnitRow)
            Return rowRegistrationUnitRow
        End Function
        
        ''' <summary>
        ''' Looks up by the primary key that Constraint1 declares. Rows.Find returns Nothing when no
        ''' row has that GUID, and CType of Nothing stays Nothing, so callers must test the result.
        ''' </summary>
        Public Function FindByRegistrationUnit_GUID(ByVal RegistrationUnit_GUID As System.Guid) As RegistrationUnitRow
            Return CType(Me.Rows.Find(New Object() {RegistrationUnit_GUID}),RegistrationUnitRow)
        End Function
        
        ''' <summary>
        ''' The base Clone copies structure without rows and creates the copy through
        ''' CreateInstance. InitVars then runs on the copy, so its column fields point at the copy's
        ''' own columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RegistrationUnitDataTable = CType(MyBase.Clone,RegistrationUnitDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Returning the typed class here is what makes the base Clone and Copy produce a
        ''' RegistrationUnitDataTable, so the CType in Clone holds.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RegistrationUnitDataTable()
        End Function
        
        ''' <summary>
        ''' Re-binds each column field by looking its column up by name, for the cases where the
        ''' columns exist but the fields were never set, such as after cloning or deserialization.
        ''' If a name in InitClass changes and the string here does not, the field is left Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnRegistrationUnit_GUID = MyBase.Columns("RegistrationUnit_GUID")
            Me.columnRegistrationUnit_Name = MyBase.Columns("RegistrationUnit_Name")
            Me.columnRegistrationUnit_Comment = MyBase.Columns("RegistrationUnit_Comment")
            Me.columnRegistrationUnit_UV1 = MyBase.Columns("RegistrationUnit_UV1")
            Me.columnRegistrationUnit_UV2 = MyBase.Columns("RegistrationUnit_UV2")
            Me.columnRegistrationUnit_UV3 = MyBase.Columns("RegistrationUnit_UV3")
        End Sub
        
        ''' <summary>
        ''' Creates the six columns as XML elements in a fixed order. It then declares Constraint1
        ''' on the GUID with the primary-key flag set to True, which is what
        ''' FindByRegistrationUnit_GUID relies on. After that the key is made non-null and unique,
        ''' and Name is made required.
        ''' </summary>
        Private Sub InitClass()
            Me.columnRegistrationUnit_GUID = New Global.System.Data.DataColumn("RegistrationUnit_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_GUID)
            Me.columnRegistrationUnit_Name = New Global.System.Data.DataColumn("RegistrationUnit_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_Name)
            Me.columnRegistrationUnit_Comment = New Global.System.Data.DataColumn("RegistrationUnit_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_Comment)
            Me.columnRegistrationUnit_UV1 = New Global.System.Data.DataColumn("RegistrationUnit_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_UV1)
            Me.columnRegistrationUnit_UV2 = New Global.System.Data.DataColumn("RegistrationUnit_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_UV2)
            Me.columnRegistrationUnit_UV3 = New Global.System.Data.DataColumn("RegistrationUnit_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_UV3)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnRegistrationUnit_GUID}, true))
            Me.columnRegistrationUnit_GUID.AllowDBNull = false
            Me.columnRegistrationUnit_GUID.Unique = true
            Me.columnRegistrationUnit_Name.AllowDBNull = false
        End Sub
        
        ''' <summary>
        ''' NewRow returns a detached row built through NewRowFromBuilder, so the cast always holds.
        ''' The row has no GUID or Name until the caller sets them, and it is not in the table until
        ''' it is added.
        ''' </summary>
        Public Function NewRegistrationUnitRow() As RegistrationUnitRow
            Return CType(Me.NewRow,RegistrationUnitRow)
        End Function
        
        ''' <summary>
        ''' The base NewRow routes row creation here, which is why every row this table creates is a
        ''' RegistrationUnitRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RegistrationUnitRow(builder)
        End Function
        
        ''' <summary>
        ''' The base class creates its row arrays with this element type, so arrays of rows it
        ''' returns hold RegistrationUnitRow instances.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RegistrationUnitRow)
        End Function
        
        ''' <summary>
        ''' Base handlers run first, then the typed event is raised with the same row, cast to
        ''' RegistrationUnitRow, and the same DataRowAction. For example, an added row reaches
        ''' subscribers as RegistrationUnitRowChanged with action Add.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RegistrationUnitRowChangedEvent) Is Nothing) Then
                RaiseEvent RegistrationUnitRowChanged(Me, New RegistrationUnitRowChangeEvent(CType(e.Row,RegistrationUnitRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' RowChanging fires before the change is applied, with the same base-first order as
        ''' OnRowChanged.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RegistrationUnitRowChangingEvent) Is Nothing) Then
                RaiseEvent RegistrationUnitRowChanging(Me, New RegistrationUnitRowChangeEvent(CType(e.Row,RegistrationUnitRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' RowDeleted fires after the row is marked deleted, so handlers that read its current
        ''' values get DeletedRowInaccessibleException. The original version stays readable until
        ''' changes are accepted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RegistrationUnitRowDeletedEvent) Is Nothing) Then
                RaiseEvent RegistrationUnitRowDeleted(Me, New RegistrationUnitRowChangeEvent(CType(e.Row,RegistrationUnitRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' RowDeleting fires while the row's current values are still readable.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RegistrationUnitRowDeletingEvent) Is Nothing) Then
                RaiseEvent RegistrationUnitRowDeleting(Me, New RegistrationUnitRowChangeEvent(CType(e.Row,RegistrationUnitRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove deletes the row and accepts the deletion in one step. The row leaves the
        ''' collection at once, and no Deleted row remains for a later update to pick up.
        ''' </summary>
        Public Sub RemoveRegistrationUnitRow(ByVal row As RegistrationUnitRow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    
    Partial Public Class MM_ProjectUnit_MacroPlotDataTable
        
        ''' <summary>
        ''' These are the typed Deleting and Deleted events for link rows. The overrides below also
        ''' raise the Changed and Changing events through their hidden Event fields.
        ''' </summary>
        Public Event MM_ProjectUnit_MacroPlotRowDeleting As MM_ProjectUnit_MacroPlotRowChangeEventHandler
        
        Public Event MM_ProjectUnit_MacroPlotRowDeleted As MM_ProjectUnit_MacroPlotRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a prepared detached link row. Both GUID columns must be set, because InitClass
        ''' makes them non-null and jointly the primary key.
        ''' </summary>
        Public Overloads Sub AddMM_ProjectUnit_MacroPlotRow(ByVal row As MM_ProjectUnit_MacroPlotRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Takes the two parent rows rather than raw GUIDs. The value at index 0 of the ProjectUnit
        ''' row goes to position 0, and the value at index 0 of the MacroPlot row goes to position
        ''' 1. A parent of Nothing leaves its slot Nothing, which becomes null and is rejected on
        ''' add, because neither column allows null.
        ''' </summary>
        Public Overloads Function AddMM_ProjectUnit_MacroPlotRow(ByVal parentProjectUnitRowByProjectUnit_MM_ProjectUnit_MacroPlot_FK As ProjectUnitRow, ByVal parentMacroPlotRowByMacroPlot_MM_ProjectUnit_MacroPlot_FK As MacroPlotRow) As MM_ProjectUnit_MacroPlotRow
            Dim rowMM_ProjectUnit_MacroPlotRow As MM_ProjectUnit_MacroPlotRow = CType(Me.NewRow,MM_ProjectUnit_MacroPlotRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing}
            If (Not (parentProjectUnitRowByProjectUnit_MM_ProjectUnit_MacroPlot_FK) Is Nothing) Then
                ' parent(0) reads the parent's first column by position, so the value copied is
                ' whatever sits first in that row; a change in the parent's column order changes
                ' what is stored here.
                columnValuesArray(0) = parentProjectUnitRowByProjectUnit_MM_ProjectUnit_MacroPlot_FK(0)
            End If
            If (Not (parentMacroPlotRowByMacroPlot_MM_ProjectUnit_MacroPlot_FK) Is Nothing) Then
                columnValuesArray(1) = parentMacroPlotRowByMacroPlot_MM_ProjectUnit_MacroPlot_FK(0)
            End If
            rowMM_ProjectUnit_MacroPlotRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMM_ProjectUnit_MacroPlotRow)
            Return rowMM_ProjectUnit_MacroPlotRow
        End Function
        
        ''' <summary>
        ''' The two GUIDs together form the key that Constraint1 declares, and Find takes them in
        ''' that order: project unit first, macro plot second. Swapping them looks up a different
        ''' key, and Find returns Nothing unless that reversed pair also exists.
        ''' </summary>
        Public Function FindByMM_ProjectUnit_GUIDMM_MacroPlot_GUID(ByVal MM_ProjectUnit_GUID As System.Guid, ByVal MM_MacroPlot_GUID As System.Guid) As MM_ProjectUnit_MacroPlotRow
            Return CType(Me.Rows.Find(New Object() {MM_ProjectUnit_GUID, MM_MacroPlot_GUID}),MM_ProjectUnit_MacroPlotRow)
        End Function
        
        ''' <summary>
        ''' Same cloning pattern: the base copies the structure through CreateInstance, and InitVars
        ''' binds the copy's two column fields.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MM_ProjectUnit_MacroPlotDataTable = CType(MyBase.Clone,MM_ProjectUnit_MacroPlotDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Returning this type makes the base Clone and Copy build
        ''' MM_ProjectUnit_MacroPlotDataTable instances.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MM_ProjectUnit_MacroPlotDataTable()
        End Function
        
        ''' <summary>
        ''' Binds the two key column fields by name; each must match the name InitClass gives that
        ''' column, or its field is left Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMM_ProjectUnit_GUID = MyBase.Columns("MM_ProjectUnit_GUID")
            Me.columnMM_MacroPlot_GUID = MyBase.Columns("MM_MacroPlot_GUID")
        End Sub
        
        ''' <summary>
        ''' Composite key: Constraint1 spans both columns as the primary key. The same GUID may
        ''' appear many times in either column, but each pair only once. For example, rows (A,B) and
        ''' (A,C) can coexist, while a second (A,B) violates the constraint.
        ''' </summary>
        Private Sub InitClass()
            Me.columnMM_ProjectUnit_GUID = New Global.System.Data.DataColumn("MM_ProjectUnit_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_ProjectUnit_GUID)
            Me.columnMM_MacroPlot_GUID = New Global.System.Data.DataColumn("MM_MacroPlot_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_MacroPlot_GUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMM_ProjectUnit_GUID, Me.columnMM_MacroPlot_GUID}, true))
            Me.columnMM_ProjectUnit_GUID.AllowDBNull = false
            Me.columnMM_MacroPlot_GUID.AllowDBNull = false
        End Sub
        
        ''' <summary>
        ''' The cast always holds because NewRowFromBuilder builds MM_ProjectUnit_MacroPlotRow; the
        ''' row comes back detached, with both GUIDs unset.
        ''' </summary>
        Public Function NewMM_ProjectUnit_MacroPlotRow() As MM_ProjectUnit_MacroPlotRow
            Return CType(Me.NewRow,MM_ProjectUnit_MacroPlotRow)
        End Function
        
        ''' <summary>
        ''' The base NewRow routes through here, so every row of this table is an
        ''' MM_ProjectUnit_MacroPlotRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MM_ProjectUnit_MacroPlotRow(builder)
        End Function
        
        ''' <summary>
        ''' This element type is used for the row arrays the base class creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MM_ProjectUnit_MacroPlotRow)
        End Function
        
        ''' <summary>
        ''' Base handlers run first, then the typed Changed event is raised with the cast row and
        ''' the same action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MM_ProjectUnit_MacroPlotRowChangedEvent) Is Nothing) Then
                RaiseEvent MM_ProjectUnit_MacroPlotRowChanged(Me, New MM_ProjectUnit_MacroPlotRowChangeEvent(CType(e.Row,MM_ProjectUnit_MacroPlotRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' The typed Changing event is raised before the change is applied, after the base
        ''' handlers.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MM_ProjectUnit_MacroPlotRowChangingEvent) Is Nothing) Then
                RaiseEvent MM_ProjectUnit_MacroPlotRowChanging(Me, New MM_ProjectUnit_MacroPlotRowChangeEvent(CType(e.Row,MM_ProjectUnit_MacroPlotRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after the link row is marked deleted; its current values can no longer be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MM_ProjectUnit_MacroPlotRowDeletedEvent) Is Nothing) Then
                RaiseEvent MM_ProjectUnit_MacroPlotRowDeleted(Me, New MM_ProjectUnit_MacroPlotRowChangeEvent(CType(e.Row,MM_ProjectUnit_MacroPlotRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised while the link row is still readable, after the base handlers.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MM_ProjectUnit_MacroPlotRowDeletingEvent) Is Nothing) Then
                RaiseEvent MM_ProjectUnit_MacroPlotRowDeleting(Me, New MM_ProjectUnit_MacroPlotRowChangeEvent(CType(e.Row,MM_ProjectUnit_MacroPlotRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removing drops the row outright, with no Deleted state left to track.
        ''' </summary>
        Public Sub RemoveMM_ProjectUnit_MacroPlotRow(ByVal row As MM_ProjectUnit_MacroPlotRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for this table type when it is serialized on its own. The returned
        ''' complex type allows any number of XML Schema elements followed by one diffgram element.
        ''' It also carries fixed namespace and tableTypeName attributes naming the dataset's
        ''' namespace and this class.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PELTALINExportImport = New PELTALINExportImport()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' A MinOccurs of 0 and a MaxOccurs of Decimal.MaxValue make the schema-namespace
            ' wildcard optional and unbounded. Lax processing validates content only where a
            ' declaration is known.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' A MinOccurs of 1, with MaxOccurs left at its default of 1, requires exactly one
            ' diffgram-namespace element after the schema elements.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The fixed value is read from a fresh dataset instance, so it follows whatever
            ' Namespace the dataset's schema sets.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            ' The tableTypeName value must match this class's name for the attribute to identify
            ' the table type.
            attribute2.FixedValue = "MM_ProjectUnit_MacroPlotDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The entire dataset schema is added to the caller's set, not only this table's part,
            ' as a side effect of the call.
            xs.Add(ds.GetSchemaSerializable)
            Return type
        End Function
    End Class
    
    Partial Public Class MacroPlotDataTable
        
        ''' <summary>
        ''' Cached column reference behind MacroPlot_GUIDColumn. Each property in this table returns
        ''' its field directly, so no lookup by name happens on access.
        ''' </summary>
        Private columnMacroPlot_GUID As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Holds a reference to a column named after a registration-unit GUID; nothing here
        ''' declares a relation on it.
        ''' </summary>
        Private columnMacroPlot_RegistrationUnit_GUID As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Name As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Purpose As Global.System.Data.DataColumn
        
        Private columnMacroPlot_LocatedBy As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Type As Global.System.Data.DataColumn
        
        Private columnMacroPlot_DD_Lat As Global.System.Data.DataColumn
        
        Private columnMacroPlot_DD_Long As Global.System.Data.DataColumn
        
        Private columnMacroPlot_UTM_X As Global.System.Data.DataColumn
        
        Private columnMacroPlot_UTM_Y As Global.System.Data.DataColumn
        
        Private columnMacroPlot_UTMzone As Global.System.Data.DataColumn
        
        Private columnMacroPlot_PDOP As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Precision As Global.System.Data.DataColumn
        
        Private columnMacroPlot_DateIn As Global.System.Data.DataColumn
        
        Private columnMacroPlot_DateOut As Global.System.Data.DataColumn
        
        Private columnMacroPlot_FutureVisit As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Elevation As Global.System.Data.DataColumn
        
        Private columnMacroPlot_ElevationUnits As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Azimuth As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Aspect As Global.System.Data.DataColumn
        
        Private columnMacroPlot_SlopeHill As Global.System.Data.DataColumn
        
        Private columnMacroPlot_SlopeTransect As Global.System.Data.DataColumn
        
        Private columnMacroPlot_StartPoint As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Directions As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Comment As Global.System.Data.DataColumn
        
        Private columnMacroPlot_UV1 As Global.System.Data.DataColumn
        
        Private columnMacroPlot_UV2 As Global.System.Data.DataColumn
        
        Private columnMacroPlot_UV3 As Global.System.Data.DataColumn
        
        Private columnMacroPlot_UV4 As Global.System.Data.DataColumn
        
        Private columnMacroPlot_UV5 As Global.System.Data.DataColumn
        
        Private columnMacroPlot_UV6 As Global.System.Data.DataColumn
        
        Private columnMacroPlot_UV7 As Global.System.Data.DataColumn
        
        Private columnMacroPlot_UV8 As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Datum As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Metadata As Global.System.Data.DataColumn
        
        Private columnMacroPlot_Original_GUID As Global.System.Data.DataColumn
        
        Private columnMacroPlot_CreatedBy As Global.System.Data.DataColumn
        
        Private columnMacroPlot_CreatedDate As Global.System.Data.DataColumn
        
        Private columnMacroPlot_ModifiedBy As Global.System.Data.DataColumn
        
        Private columnMacroPlot_ModifiedDate As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Constructor for a standalone MacroPlot table. It sets the name, then builds the schema
        ''' inside a BeginInit/EndInit pair.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "MacroPlot"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies CaseSensitive, Locale and Namespace only where they differ from the source's
        ''' dataset, and Prefix and MinimumCapacity always. No columns are created. table.DataSet
        ''' must not be Nothing.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' The locale comparison goes by culture name, so two distinct CultureInfo objects for
            ' the same culture count as equal and nothing is copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' After the base restores schema and rows, InitVars binds the column fields by name, so
        ''' the typed properties below return the restored columns.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns the cached field; it is Nothing if the column was never bound.
        ''' </summary>
        Public ReadOnly Property MacroPlot_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_GUID
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_RegistrationUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_RegistrationUnit_GUID
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Name
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_PurposeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Purpose
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_LocatedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_LocatedBy
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_TypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Type
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_DD_LatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_DD_Lat
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_DD_LongColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_DD_Long
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_UTM_XColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_UTM_X
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_UTM_YColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_UTM_Y
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_UTMzoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_UTMzone
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_PDOPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_PDOP
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_PrecisionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Precision
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_DateInColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_DateIn
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_DateOutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_DateOut
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_FutureVisitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_FutureVisit
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_ElevationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Elevation
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_ElevationUnitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_ElevationUnits
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_AzimuthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Azimuth
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_AspectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Aspect
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_SlopeHillColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_SlopeHill
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_SlopeTransectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_SlopeTransect
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_StartPointColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_StartPoint
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_DirectionsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Directions
            End Get
        End Property
        
        Public ReadOnly Property MacroPlot_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_Comment
            End Get
        End Property
        
        ''' <summary>
        ''' UV1 is the first of eight separate UV columns, each with its own field and property.
        ''' </summary>
        Public ReadOnly Property MacroPlot_UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMacroPlot_UV1
            End Get
        End Property
    End Class
    
    Partial Public Class Reference_BookDataTable
        
        ''' <summary>
        ''' Copies CaseSensitive, Locale and Namespace from the source table only when they differ
        ''' from its dataset's values, and always copies Prefix and MinimumCapacity. Columns and
        ''' column fields are left untouched, and the source table must belong to a dataset.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base restores schema and rows, then InitVars binds the nine column fields by name.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns the cached key column; Find relies on this column being the primary key.
        ''' </summary>
        Public ReadOnly Property Book_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBook_GUID
            End Get
        End Property
        
        Public ReadOnly Property Book_ShortNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBook_ShortName
            End Get
        End Property
        
        Public ReadOnly Property Book_AuthorsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBook_Authors
            End Get
        End Property
        
        Public ReadOnly Property Book_TitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBook_Title
            End Get
        End Property
        
        Public ReadOnly Property Book_EditionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBook_Edition
            End Get
        End Property
        
        Public ReadOnly Property Book_PublisherLocationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBook_PublisherLocation
            End Get
        End Property
        
        Public ReadOnly Property Book_PublisherNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBook_PublisherName
            End Get
        End Property
        
        Public ReadOnly Property Book_PublicationYearColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBook_PublicationYear
            End Get
        End Property
        
        Public ReadOnly Property Book_NotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBook_Notes
            End Get
        End Property
        
        ''' <summary>
        ''' The count includes rows in the Deleted state until their changes are accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the index to Reference_BookRow; an out-of-range index throws, and
        ''' deleted rows are included.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As Reference_BookRow
            Get
                Return CType(Me.Rows(index),Reference_BookRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The detached row is checked against the GUID key as it is added; a duplicate or null
        ''' GUID is rejected.
        ''' </summary>
        Public Overloads Sub AddReference_BookRow(ByVal row As Reference_BookRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Typed add in InitClass column order, with PublicationYear eighth. The year parameter is
        ''' an Integer, so this overload always stores a number. To leave the year null, create a
        ''' row with NewReference_BookRow, set only the wanted fields, and add it with the
        ''' single-row overload.
        ''' </summary>
        Public Overloads Function AddReference_BookRow(ByVal Book_GUID As System.Guid, ByVal Book_ShortName As String, ByVal Book_Authors As String, ByVal Book_Title As String, ByVal Book_Edition As String, ByVal Book_PublisherLocation As String, ByVal Book_PublisherName As String, ByVal Book_PublicationYear As Integer, ByVal Book_Notes As String) As Reference_BookRow
            Dim rowReference_BookRow As Reference_BookRow = CType(Me.NewRow,Reference_BookRow)
            ' Nine values for nine columns. A Nothing string becomes null in its column, which
            ' every column other than the GUID accepts.
            Dim columnValuesArray() As Object = New Object() {Book_GUID, Book_ShortName, Book_Authors, Book_Title, Book_Edition, Book_PublisherLocation, Book_PublisherName, Book_PublicationYear, Book_Notes}
            rowReference_BookRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowReference_BookRow)
            Return rowReference_BookRow
        End Function
        
        ''' <summary>
        ''' Rows.Find uses the primary key from Constraint1 and returns Nothing when no book has
        ''' that GUID.
        ''' </summary>
        Public Function FindByBook_GUID(ByVal Book_GUID As System.Guid) As Reference_BookRow
            Return CType(Me.Rows.Find(New Object() {Book_GUID}),Reference_BookRow)
        End Function
        
        ''' <summary>
        ''' The copy gets its own column fields through InitVars after the base copies the
        ''' structure.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Reference_BookDataTable = CType(MyBase.Clone,Reference_BookDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Returning the typed class keeps clones and copies typed as Reference_BookDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Reference_BookDataTable()
        End Function
        
        ''' <summary>
        ''' Binds each of the nine fields by column name. A name that does not match the one in
        ''' InitClass leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnBook_GUID = MyBase.Columns("Book_GUID")
            Me.columnBook_ShortName = MyBase.Columns("Book_ShortName")
            Me.columnBook_Authors = MyBase.Columns("Book_Authors")
            Me.columnBook_Title = MyBase.Columns("Book_Title")
            Me.columnBook_Edition = MyBase.Columns("Book_Edition")
            Me.columnBook_PublisherLocation = MyBase.Columns("Book_PublisherLocation")
            Me.columnBook_PublisherName = MyBase.Columns("Book_PublisherName")
            Me.columnBook_PublicationYear = MyBase.Columns("Book_PublicationYear")
            Me.columnBook_Notes = MyBase.Columns("Book_Notes")
        End Sub
        
        ''' <summary>
        ''' Only Book_GUID is constrained: it is the primary key, non-null and unique. The other
        ''' eight columns, ShortName and Title included, accept null, so a book row may carry only
        ''' its GUID.
        ''' </summary>
        Private Sub InitClass()
            Me.columnBook_GUID = New Global.System.Data.DataColumn("Book_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBook_GUID)
            Me.columnBook_ShortName = New Global.System.Data.DataColumn("Book_ShortName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBook_ShortName)
            Me.columnBook_Authors = New Global.System.Data.DataColumn("Book_Authors", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBook_Authors)
            Me.columnBook_Title = New Global.System.Data.DataColumn("Book_Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBook_Title)
            Me.columnBook_Edition = New Global.System.Data.DataColumn("Book_Edition", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBook_Edition)
            Me.columnBook_PublisherLocation = New Global.System.Data.DataColumn("Book_PublisherLocation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBook_PublisherLocation)
            Me.columnBook_PublisherName = New Global.System.Data.DataColumn("Book_PublisherName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBook_PublisherName)
            ' PublicationYear is the only Integer column; every other column besides the GUID is a
            ' string.
            Me.columnBook_PublicationYear = New Global.System.Data.DataColumn("Book_PublicationYear", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBook_PublicationYear)
            Me.columnBook_Notes = New Global.System.Data.DataColumn("Book_Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBook_Notes)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnBook_GUID}, true))
            Me.columnBook_GUID.AllowDBNull = false
            Me.columnBook_GUID.Unique = true
        End Sub
        
        ''' <summary>
        ''' The cast always holds because NewRowFromBuilder builds Reference_BookRow; the new row is
        ''' detached, with no GUID set.
        ''' </summary>
        Public Function NewReference_BookRow() As Reference_BookRow
            Return CType(Me.NewRow,Reference_BookRow)
        End Function
        
        ''' <summary>
        ''' Every row this table creates passes through here and is a Reference_BookRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Reference_BookRow(builder)
        End Function
        
        ''' <summary>
        ''' The base class uses this type for the row arrays it creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Reference_BookRow)
        End Function
        
        ''' <summary>
        ''' Base handlers run first, then the typed event carries the cast row and the same action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Reference_BookRowChangedEvent) Is Nothing) Then
                RaiseEvent Reference_BookRowChanged(Me, New Reference_BookRowChangeEvent(CType(e.Row,Reference_BookRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' The typed Changing event fires before the change is applied.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Reference_BookRowChangingEvent) Is Nothing) Then
                RaiseEvent Reference_BookRowChanging(Me, New Reference_BookRowChangeEvent(CType(e.Row,Reference_BookRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires after the row is marked deleted; current values are no longer readable.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Reference_BookRowDeletedEvent) Is Nothing) Then
                RaiseEvent Reference_BookRowDeleted(Me, New Reference_BookRowChangeEvent(CType(e.Row,Reference_BookRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires while the row is still readable.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Reference_BookRowDeletingEvent) Is Nothing) Then
                RaiseEvent Reference_BookRowDeleting(Me, New Reference_BookRowChangeEvent(CType(e.Row,Reference_BookRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' The row is removed and the removal accepted at once, so no Deleted state is left for an
        ''' update to find.
        ''' </summary>
        Public Sub RemoveReference_BookRow(ByVal row As Reference_BookRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Same schema-provider shape as the other tables: an optional, unbounded lax wildcard for
        ''' XML Schema, then exactly one lax diffgram element. The namespace and tableTypeName
        ''' attributes are fixed to the dataset's namespace and this class. The whole dataset schema
        ''' is added to the caller's set.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PELTALINExportImport = New PELTALINExportImport()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The namespace is read from a fresh dataset instance, not from any table the caller
            ' holds.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "Reference_BookDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' A new dataset is built and its schema added on every call, so each call costs a full
            ' schema build.
            xs.Add(ds.GetSchemaSerializable)
            Return type
        End Function
    End Class
    
    Partial Public Class Reference_JournalDataTable
        
        ''' <summary>
        ''' Constructor for a standalone table named Reference_Journal. It builds its schema inside
        ''' a BeginInit/EndInit pair.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "Reference_Journal"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies only the settings that differ from the source's dataset, plus Prefix and
        ''' MinimumCapacity. No columns are created, and table.DataSet must be set.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base restores schema and rows, then InitVars binds the column fields by name.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns the cached GUID column field directly; it is Nothing if the field was never
        ''' bound.
        ''' </summary>
        Public ReadOnly Property Journal_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJournal_GUID
            End Get
        End Property
        
        Public ReadOnly Property Journal_ShortNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJournal_ShortName
            End Get
        End Property
        
        Public ReadOnly Property Journal_AuthorsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJournal_Authors
            End Get
        End Property
        
        Public ReadOnly Property Journal_ArticleTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJournal_ArticleTitle
            End Get
        End Property
        
        Public ReadOnly Property Journal_TitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJournal_Title
            End Get
        End Property
        
        Public ReadOnly Property Journal_PublicationDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJournal_PublicationDate
            End Get
        End Property
        
        Public ReadOnly Property Journal_VolumeNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJournal_VolumeNumber
            End Get
        End Property
        
        Public ReadOnly Property Journal_PagesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJournal_Pages
            End Get
        End Property
        
        Public ReadOnly Property Journal_NotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJournal_Notes
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every row in the collection, including deleted rows whose changes are not yet
        ''' accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the index; an index outside the row range throws from the Rows indexer.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As Reference_JournalRow
            Get
                Return CType(Me.Rows(index),Reference_JournalRow)
            End Get
        End Property
    End Class
    
    Partial Public Class SampleDataDataTable
        
        ''' <summary>
        ''' Schema provider for SampleDataDataTable, with the same wildcard sequence and fixed
        ''' attributes as the other tables. Only the tableTypeName value differs, and the full
        ''' dataset schema is again added to the caller's set.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PELTALINExportImport = New PELTALINExportImport()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "SampleDataDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            xs.Add(ds.GetSchemaSerializable)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class AttributeDataDataTable
        Inherits Global.System.Data.TypedTableBase(Of AttributeDataRow)
        
        ''' <summary>
        ''' MethodAtt_ID and DataRow_ID are required Integer columns, while SampleRow_ID is an
        ''' optional Integer column.
        ''' </summary>
        Private columnAttributeData_MethodAtt_ID As Global.System.Data.DataColumn
        
        Private columnAttributeData_DataRow_ID As Global.System.Data.DataColumn
        
        Private columnAttributeData_SampleRow_ID As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Value is an optional string column with no constraints.
        ''' </summary>
        Private columnAttributeData_Value As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The OnRow overrides raise these events only when the hidden Event field for each is not
        ''' Nothing.
        ''' </summary>
        Public Event AttributeDataRowChanging As AttributeDataRowChangeEventHandler
        
        Public Event AttributeDataRowChanged As AttributeDataRowChangeEventHandler
        
        Public Event AttributeDataRowDeleting As AttributeDataRowChangeEventHandler
        
        Public Event AttributeDataRowDeleted As AttributeDataRowChangeEventHandler
        
        ''' <summary>
        ''' Constructor for a standalone table named AttributeData. It creates its four columns
        ''' inside a BeginInit/EndInit pair.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "AttributeData"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies CaseSensitive, Locale and Namespace where they differ from the source's dataset,
        ''' and Prefix and MinimumCapacity always. It creates no columns, and the source table must
        ''' belong to a dataset.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' After the base restores schema and rows, InitVars binds the four fields by name.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns the cached column field; it is Nothing until InitClass or InitVars has assigned
        ''' it.
        ''' </summary>
        Public ReadOnly Property AttributeData_MethodAtt_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeData_MethodAtt_ID
            End Get
        End Property
        
        Public ReadOnly Property AttributeData_DataRow_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeData_DataRow_ID
            End Get
        End Property
        
        Public ReadOnly Property AttributeData_SampleRow_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeData_SampleRow_ID
            End Get
        End Property
        
        Public ReadOnly Property AttributeData_ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeData_Value
            End Get
        End Property
        
        ''' <summary>
        ''' The count includes rows marked Deleted until their changes are accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the index; deleted rows are returned too, but reading their current
        ''' values fails.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AttributeDataRow
            Get
                Return CType(Me.Rows(index),AttributeDataRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Adds a prepared detached row. MethodAtt_ID and DataRow_ID must be set, or the non-null
        ''' rule rejects it.
        ''' </summary>
        Public Overloads Sub AddAttributeDataRow(ByVal row As AttributeDataRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Mixes raw values and parent rows. MethodAtt_ID and Value are stored as given, while
        ''' DataRow_ID and SampleRow_ID are copied from index 2, the third column, of the
        ''' AttributeRow and SampleRow parents. For example, an AttributeRow whose third column
        ''' holds 7 and a SampleRow whose third column holds 12 give the values (MethodAtt_ID, 7,
        ''' 12, Value).
        ''' </summary>
        Public Overloads Function AddAttributeDataRow(ByVal AttributeData_MethodAtt_ID As Integer, ByVal parentAttributeRowRowByAttributeRow_AttributeData As AttributeRowRow, ByVal parentSampleRowRowBySampleRow_AttributeData As SampleRowRow, ByVal AttributeData_Value As String) As AttributeDataRow
            Dim rowAttributeDataRow As AttributeDataRow = CType(Me.NewRow,AttributeDataRow)
            Dim columnValuesArray() As Object = New Object() {AttributeData_MethodAtt_ID, Nothing, Nothing, AttributeData_Value}
            If (Not (parentAttributeRowRowByAttributeRow_AttributeData) Is Nothing) Then
                ' If the AttributeRow parent is Nothing, DataRow_ID stays null and the row is
                ' rejected when added. If the SampleRow parent is Nothing, the row is still
                ' accepted, because SampleRow_ID allows null.
                columnValuesArray(1) = parentAttributeRowRowByAttributeRow_AttributeData(2)
            End If
            If (Not (parentSampleRowRowBySampleRow_AttributeData) Is Nothing) Then
                columnValuesArray(2) = parentSampleRowRowBySampleRow_AttributeData(2)
            End If
            rowAttributeDataRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAttributeDataRow)
            Return rowAttributeDataRow
        End Function
        
        ''' <summary>
        ''' Same cloning pattern: the structure is copied through CreateInstance, and InitVars then
        ''' binds the copy's four fields.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AttributeDataDataTable = CType(MyBase.Clone,AttributeDataDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Returning the typed class keeps clones and copies typed as AttributeDataDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AttributeDataDataTable()
        End Function
        
        ''' <summary>
        ''' Binds the four fields by column name; a name that does not match the one InitClass used
        ''' leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAttributeData_MethodAtt_ID = MyBase.Columns("AttributeData_MethodAtt_ID")
            Me.columnAttributeData_DataRow_ID = MyBase.Columns("AttributeData_DataRow_ID")
            Me.columnAttributeData_SampleRow_ID = MyBase.Columns("AttributeData_SampleRow_ID")
            Me.columnAttributeData_Value = MyBase.Columns("AttributeData_Value")
        End Sub
        
        ''' <summary>
        ''' Creates the four columns in the order the typed add fills them. No primary key or unique
        ''' constraint is declared, so identical rows can be added repeatedly, and Rows.Find cannot
        ''' be used on this table.
        ''' </summary>
        Private Sub InitClass()
            Me.columnAttributeData_MethodAtt_ID = New Global.System.Data.DataColumn("AttributeData_MethodAtt_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAttributeData_MethodAtt_ID)
            Me.columnAttributeData_DataRow_ID = New Global.System.Data.DataColumn("AttributeData_DataRow_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAttributeData_DataRow_ID)
            Me.columnAttributeData_SampleRow_ID = New Global.System.Data.DataColumn("AttributeData_SampleRow_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAttributeData_SampleRow_ID)
            Me.columnAttributeData_Value = New Global.System.Data.DataColumn("AttributeData_Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAttributeData_Value)
            Me.columnAttributeData_MethodAtt_ID.AllowDBNull = false
            Me.columnAttributeData_DataRow_ID.AllowDBNull = false
        End Sub
        
        ''' <summary>
        ''' The cast always holds because NewRowFromBuilder builds AttributeDataRow; the new row is
        ''' detached and has its required columns unset.
        ''' </summary>
        Public Function NewAttributeDataRow() As AttributeDataRow
            Return CType(Me.NewRow,AttributeDataRow)
        End Function
        
        ''' <summary>
        ''' Every row this table creates comes through here as an AttributeDataRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AttributeDataRow(builder)
        End Function
        
        ''' <summary>
        ''' The base class uses this type for the row arrays it creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AttributeDataRow)
        End Function
        
        ''' <summary>
        ''' Base handlers run first, then the typed Changed event carries the cast row and the same
        ''' action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AttributeDataRowChangedEvent) Is Nothing) Then
                RaiseEvent AttributeDataRowChanged(Me, New AttributeDataRowChangeEvent(CType(e.Row,AttributeDataRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' The typed Changing event fires before the change is applied, after the base handlers.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AttributeDataRowChangingEvent) Is Nothing) Then
                RaiseEvent AttributeDataRowChanging(Me, New AttributeDataRowChangeEvent(CType(e.Row,AttributeDataRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires after the row is marked deleted, when its current values can no longer be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AttributeDataRowDeletedEvent) Is Nothing) Then
                RaiseEvent AttributeDataRowDeleted(Me, New AttributeDataRowChangeEvent(CType(e.Row,AttributeDataRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires while the row's values are still readable.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AttributeDataRowDeletingEvent) Is Nothing) Then
                RaiseEvent AttributeDataRowDeleting(Me, New AttributeDataRowChangeEvent(CType(e.Row,AttributeDataRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' The row is deleted and the deletion accepted in one step, so the row leaves the
        ''' collection with no Deleted state kept.
        ''' </summary>
        Public Sub RemoveAttributeDataRow(ByVal row As AttributeDataRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for AttributeDataDataTable. It allows any number of XML Schema elements
        ''' followed by one diffgram element, both processed laxly, and fixes the namespace and
        ''' tableTypeName attributes. The full dataset schema is added to the caller's set.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PELTALINExportImport = New PELTALINExportImport()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "AttributeDataDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The schema added here is that of a new, empty dataset, so it reflects the schema
            ' built into the class rather than any rows or tables a caller has changed.
            xs.Add(ds.GetSchemaSerializable)
            Return type
        End Function
    End Class
End Class
