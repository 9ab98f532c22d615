Option Strict Off
Option Explicit On

Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed table fields, one for each table the deserializing constructor knows by name. The
    ''' read-only properties below return these fields directly, so callers get whatever instance
    ''' was last assigned here, not a fresh lookup in Tables by name.
    ''' </summary>
    Private tableLU_Contact As LU_ContactDataTable
    
    Private tableSchema_Version As Schema_VersionDataTable
    
    Private tableLU_DataLevel As LU_DataLevelDataTable
    
    Private tableLU_DataType As LU_DataTypeDataTable
    
    Private tableLU_Shape As LU_ShapeDataTable
    
    Private tableLU_Unit As LU_UnitDataTable
    
    Private tableMethod As MethodDataTable
    
    Private tableMethodAttribute As MethodAttributeDataTable
    
    Private tableMethodAttributeCode As MethodAttributeCodeDataTable
    
    Private tableMethodVersion As MethodVersionDataTable
    
    Private tableMM_Method_Reference As MM_Method_ReferenceDataTable
    
    Private tableMM_Organization_Method As MM_Organization_MethodDataTable
    
    Private tableMM_Project_Protocol As MM_Project_ProtocolDataTable
    
    Private tableMM_Protocol_Method As MM_Protocol_MethodDataTable
    
    Private tableOrganization As OrganizationDataTable
    
    Private tableOrganizationGroup As OrganizationGroupDataTable
    
    Private tableProgram As ProgramDataTable
    
    Private tableProject As ProjectDataTable
    
    Private tableProtocol As ProtocolDataTable
    
    Private tableProtocolVersion As ProtocolVersionDataTable
    
    Private tableReference_Book As Reference_BookDataTable
    
    Private tableReference_Journal As Reference_JournalDataTable
    
    Private tableReference_WebSite As Reference_WebSiteDataTable
    
    Private tableSampleAttribute As SampleAttributeDataTable
    
    Private tableSampleAttributeCode As SampleAttributeCodeDataTable
    
    ''' <summary>
    ''' Relation fields, each named after the two tables it joins. Each MM_ table name appears in
    ''' two relation names, one for each table it links; for example, MM_Protocol_Method appears
    ''' with Method and with Protocol.
    ''' </summary>
    Private relationLU_Shape_Method_FK1 As Global.System.Data.DataRelation
    
    Private relationMethod_MethodVersion_FK1 As Global.System.Data.DataRelation
    
    Private relationMethod_MM_Method_Reference_FK1 As Global.System.Data.DataRelation
    
    Private relationMethod_MM_Organization_Method_FK1 As Global.System.Data.DataRelation
    
    Private relationOrganization_MM_Organization_Method_FK1 As Global.System.Data.DataRelation
    
    Private relationProject_MM_Project_Protocol_FK1 As Global.System.Data.DataRelation
    
    Private relationProtocol_MM_Project_Protocol_FK1 As Global.System.Data.DataRelation
    
    Private relationMethod_MM_Protocol_Method_FK1 As Global.System.Data.DataRelation
    
    Private relationProtocol_MM_Protocol_Method_FK1 As Global.System.Data.DataRelation
    
    Private relationOrganizationGroup_Organization_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_Contact_Program_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_Contact_Project_FK1 As Global.System.Data.DataRelation
    
    Private relationProgram_Project_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_Contact_Protocol_FK1 As Global.System.Data.DataRelation
    
    Private relationProtocol_ProtocolVersion_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_DataLevel_SampleAttribute_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_DataType_SampleAttribute_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_Unit_SampleAttribute_FK1 As Global.System.Data.DataRelation
    
    Private relationMethod_Sample_Attribute_FK1 As Global.System.Data.DataRelation
    
    Private relationSampleAttribute_SampleAttributeCode_FK1 As Global.System.Data.DataRelation
    
    Private relationMethodAttribute_MethodAttributeCode_FK1 As Global.System.Data.DataRelation
    
    Private relationMethod_Method_Attribute_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_Unit_MethodAttribute_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_DataType_MethodAttribute_FK1 As Global.System.Data.DataRelation
    
    Private relationLU_DataLevel_MethodAttribute_FK1 As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' Defaults to IncludeSchema, so an instance that is serialized without changing the mode
    ''' carries its XML schema, and the deserializing constructor takes the branch that rebuilds
    ''' typed tables from that schema.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds the full typed schema for a new, empty data set.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass, so the schema is built as one initialization
        ' step and the additions made inside it are completed together when EndInit runs.
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass. The tables and relations that InitClass
        ' adds therefore do not raise SchemaChanged, but later additions or removals on either
        ' collection do.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Deserialization constructor. Passing False as the base class's constructSchema argument
    ''' stops the base from building the schema itself. This body then handles three kinds of
    ''' payload: binary, XML with the schema included, and XML with the schema excluded.
    ''' </summary>
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' Binary remoting format is left to the base class. Only InitVars(False) and the handlers
        ' remain, and the method returns before the XML schema steps and GetSerializationData
        ' below.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as an XSD string under the "XmlSchema" key, and both remaining
        ' branches read it.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' IncludeSchema: the incoming XSD may differ from the compiled schema. It is first loaded
        ' into a plain DataSet, and each recognised table is then wrapped in its typed class.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' This temporary set only holds the parsed schema and is never returned; its content
            ' reaches this instance through the table wrappers and the Merge below.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' A typed table is added only when the incoming schema has a table with exactly that
            ' name. A missing name is skipped rather than raising an error, and no typed table of
            ' that kind is added.
            If (Not (ds.Tables("LU_Contact")) Is Nothing) Then
                MyBase.Tables.Add(New LU_ContactDataTable(ds.Tables("LU_Contact")))
            End If
            If (Not (ds.Tables("Schema_Version")) Is Nothing) Then
                MyBase.Tables.Add(New Schema_VersionDataTable(ds.Tables("Schema_Version")))
            End If
            If (Not (ds.Tables("LU_DataLevel")) Is Nothing) Then
                MyBase.Tables.Add(New LU_DataLevelDataTable(ds.Tables("LU_DataLevel")))
            End If
            If (Not (ds.Tables("LU_DataType")) Is Nothing) Then
                MyBase.Tables.Add(New LU_DataTypeDataTable(ds.Tables("LU_DataType")))
            End If
            If (Not (ds.Tables("LU_Shape")) Is Nothing) Then
                MyBase.Tables.Add(New LU_ShapeDataTable(ds.Tables("LU_Shape")))
            End If
            If (Not (ds.Tables("LU_Unit")) Is Nothing) Then
                MyBase.Tables.Add(New LU_UnitDataTable(ds.Tables("LU_Unit")))
            End If
            If (Not (ds.Tables("Method")) Is Nothing) Then
                MyBase.Tables.Add(New MethodDataTable(ds.Tables("Method")))
            End If
            If (Not (ds.Tables("MethodAttribute")) Is Nothing) Then
                MyBase.Tables.Add(New MethodAttributeDataTable(ds.Tables("MethodAttribute")))
            End If
            If (Not (ds.Tables("MethodAttributeCode")) Is Nothing) Then
                MyBase.Tables.Add(New MethodAttributeCodeDataTable(ds.Tables("MethodAttributeCode")))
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
            If (Not (ds.Tables("MM_Project_Protocol")) Is Nothing) Then
                MyBase.Tables.Add(New MM_Project_ProtocolDataTable(ds.Tables("MM_Project_Protocol")))
            End If
            If (Not (ds.Tables("MM_Protocol_Method")) Is Nothing) Then
                MyBase.Tables.Add(New MM_Protocol_MethodDataTable(ds.Tables("MM_Protocol_Method")))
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
            If (Not (ds.Tables("Protocol")) Is Nothing) Then
                MyBase.Tables.Add(New ProtocolDataTable(ds.Tables("Protocol")))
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
            If (Not (ds.Tables("SampleAttribute")) Is Nothing) Then
                MyBase.Tables.Add(New SampleAttributeDataTable(ds.Tables("SampleAttribute")))
            End If
            If (Not (ds.Tables("SampleAttributeCode")) Is Nothing) Then
                MyBase.Tables.Add(New SampleAttributeCodeDataTable(ds.Tables("SampleAttributeCode")))
            End If
            ' Data-set-level settings are copied from the deserialized schema, so the rebuilt
            ' instance matches the sender in name, XML prefix and namespace, locale, case
            ' sensitivity and constraint enforcement.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' A Merge with preserveChanges set to False and MissingSchemaAction.Add brings in
            ' whatever the typed tables lack, such as extra columns, unrecognised tables and the
            ' XSD's relations. The typed tables were added first, so matching names merge into
            ' them instead of creating plain DataTables.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Runs only after the Merge, so it sees the completed set of tables and relations.
            Me.InitVars
        Else
            ' ExcludeSchema: the schema is read straight into this instance, without the
            ' wrap-and-merge step.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized rows for both XML branches. It must come after the schema steps,
        ' because rows can only be placed into tables and columns that already exist.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, so the table and relation additions made during
        ' deserialization do not raise SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Returns the stored field rather than searching Tables by name, as does every table property
    ''' that follows.
    ''' </summary>
    Public ReadOnly Property LU_Contact() As LU_ContactDataTable
        Get
            Return Me.tableLU_Contact
        End Get
    End Property
    
    Public ReadOnly Property Schema_Version() As Schema_VersionDataTable
        Get
            Return Me.tableSchema_Version
        End Get
    End Property
    
    Public ReadOnly Property LU_DataLevel() As LU_DataLevelDataTable
        Get
            Return Me.tableLU_DataLevel
        End Get
    End Property
    
    Public ReadOnly Property LU_DataType() As LU_DataTypeDataTable
        Get
            Return Me.tableLU_DataType
        End Get
    End Property
    
    Public ReadOnly Property LU_Shape() As LU_ShapeDataTable
        Get
            Return Me.tableLU_Shape
        End Get
    End Property
    
    Public ReadOnly Property LU_Unit() As LU_UnitDataTable
        Get
            Return Me.tableLU_Unit
        End Get
    End Property
    
    Public ReadOnly Property Method() As MethodDataTable
        Get
            Return Me.tableMethod
        End Get
    End Property
    
    Public ReadOnly Property MethodAttribute() As MethodAttributeDataTable
        Get
            Return Me.tableMethodAttribute
        End Get
    End Property
    
    Public ReadOnly Property MethodAttributeCode() As MethodAttributeCodeDataTable
        Get
            Return Me.tableMethodAttributeCode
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
    
    Public ReadOnly Property MM_Project_Protocol() As MM_Project_ProtocolDataTable
        Get
            Return Me.tableMM_Project_Protocol
        End Get
    End Property
    
    Public ReadOnly Property MM_Protocol_Method() As MM_Protocol_MethodDataTable
        Get
            Return Me.tableMM_Protocol_Method
        End Get
    End Property
    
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
    
    Public ReadOnly Property Protocol() As ProtocolDataTable
        Get
            Return Me.tableProtocol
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
    
    Public ReadOnly Property SampleAttribute() As SampleAttributeDataTable
        Get
            Return Me.tableSampleAttribute
        End Get
    End Property
    
    Public ReadOnly Property SampleAttributeCode() As SampleAttributeCodeDataTable
        Get
            Return Me.tableSampleAttributeCode
        End Get
    End Property
    
    ''' <summary>
    ''' Overridden with a backing field so the mode can be set on this typed set. Clone copies the
    ''' field explicitly, because it is not part of the schema that the base class clones.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            ' Only stores the value; it affects the next serialization of this set.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows hides the base member but returns the same collection, so changes made through it
    ''' still reach the CollectionChanged handlers attached in the constructors.
    ''' </summary>
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Like Tables, this returns the base relation collection, which the same SchemaChanged handler
    ''' watches.
    ''' </summary>
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Repeats the public constructor's BeginInit, InitClass and EndInit sequence, but attaches no
    ''' SchemaChanged handlers.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Returns a copy of the schema, with the typed fields and serialization mode carried over to
    ''' the copy.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The cast relies on the base Clone creating an instance of the runtime type, that is, a
        ' PMDataSet.
        Dim cln As PMDataSet = CType(MyBase.Clone,PMDataSet)
        ' Called on the clone, not on this instance, so it is the clone's own fields that are
        ' initialized.
        cln.InitVars
        ' Without this copy the clone keeps the field default of IncludeSchema. For example,
        ' cloning a set switched to ExcludeSchema would otherwise give a clone that serializes its
        ' schema again.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False stops designers from persisting the Tables collection, because InitClass
    ''' rebuilds it whenever the set is constructed.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' The same applies to Relations, which InitClass also rebuilds.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' One delegate per table. Each takes the sender and that table's own row-change event type, so
    ''' handlers for different tables cannot be mixed up.
    ''' </summary>
    Public Delegate Sub LU_ContactRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_ContactRowChangeEvent)
    
    Public Delegate Sub Schema_VersionRowChangeEventHandler(ByVal sender As Object, ByVal e As Schema_VersionRowChangeEvent)
    
    Public Delegate Sub LU_DataLevelRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_DataLevelRowChangeEvent)
    
    Public Delegate Sub LU_DataTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_DataTypeRowChangeEvent)
    
    Public Delegate Sub LU_ShapeRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_ShapeRowChangeEvent)
    
    Public Delegate Sub LU_UnitRowChangeEventHandler(ByVal sender As Object, ByVal e As LU_UnitRowChangeEvent)
    
    Public Delegate Sub MethodRowChangeEventHandler(ByVal sender As Object, ByVal e As MethodRowChangeEvent)
    
    Public Delegate Sub MethodAttributeRowChangeEventHandler(ByVal sender As Object, ByVal e As MethodAttributeRowChangeEvent)
    
    Public Delegate Sub MethodAttributeCodeRowChangeEventHandler(ByVal sender As Object, ByVal e As MethodAttributeCodeRowChangeEvent)
    
    Public Delegate Sub MethodVersionRowChangeEventHandler(ByVal sender As Object, ByVal e As MethodVersionRowChangeEvent)
    
    Public Delegate Sub MM_Method_ReferenceRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_Method_ReferenceRowChangeEvent)
    
    Public Delegate Sub MM_Organization_MethodRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_Organization_MethodRowChangeEvent)
    
    Public Delegate Sub MM_Project_ProtocolRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_Project_ProtocolRowChangeEvent)
    
    Public Delegate Sub MM_Protocol_MethodRowChangeEventHandler(ByVal sender As Object, ByVal e As MM_Protocol_MethodRowChangeEvent)
    
    Public Delegate Sub OrganizationRowChangeEventHandler(ByVal sender As Object, ByVal e As OrganizationRowChangeEvent)
    
    Public Delegate Sub OrganizationGroupRowChangeEventHandler(ByVal sender As Object, ByVal e As OrganizationGroupRowChangeEvent)
    
    Public Delegate Sub ProgramRowChangeEventHandler(ByVal sender As Object, ByVal e As ProgramRowChangeEvent)
    
    Public Delegate Sub ProjectRowChangeEventHandler(ByVal sender As Object, ByVal e As ProjectRowChangeEvent)
    
    Public Delegate Sub ProtocolRowChangeEventHandler(ByVal sender As Object, ByVal e As ProtocolRowChangeEvent)
    
    Public Delegate Sub ProtocolVersionRowChangeEventHandler(ByVal sender As Object, ByVal e As ProtocolVersionRowChangeEvent)
    
    Public Delegate Sub Reference_BookRowChangeEventHandler(ByVal sender As Object, ByVal e As Reference_BookRowChangeEvent)
    
    Public Delegate Sub Reference_JournalRowChangeEventHandler(ByVal sender As Object, ByVal e As Reference_JournalRowChangeEvent)
    
    Public Delegate Sub Reference_WebSiteRowChangeEventHandler(ByVal sender As Object, ByVal e As Reference_WebSiteRowChangeEvent)
    
    Public Delegate Sub SampleAttributeRowChangeEventHandler(ByVal sender As Object, ByVal e As SampleAttributeRowChangeEvent)
    
    ''' <summary>
    ''' A table added to this set without a matching If block in the deserializing constructor would
    ''' arrive through the Merge as a plain DataTable rather than in its typed class.
    ''' </summary>
    Public Delegate Sub SampleAttributeCodeRowChangeEventHandler(ByVal sender As Object, ByVal e As SampleAttributeCodeRowChangeEvent)
    
End Class
End Namespace
