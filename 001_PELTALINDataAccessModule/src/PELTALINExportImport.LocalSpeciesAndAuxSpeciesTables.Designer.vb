Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class LocalSpeciesDataTable
        Inherits Global.System.Data.TypedTableBase(Of LocalSpeciesRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LocalSpeciesRowDeleted As LocalSpeciesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddLocalSpeciesRow(ByVal row As LocalSpeciesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddLocalSpeciesRow( _
                    ByVal LocalSpecies_GUID As System.Guid,  _
                    ByVal parentRegistrationUnitRowByRegistrationUnit_LocalSpecies_FK As RegistrationUnitRow,  _
                    ByVal parentMasterSpeciesRowByMasterSpecies_LocalSpecies_FK As MasterSpeciesRow,  _
                    ByVal parentAuxSpeciesRowByAuxSpecies_LocalSpecies_FK As AuxSpeciesRow,  _
                    ByVal LocalSpecies_Symbol As String,  _
                    ByVal LocalSpecies_Description As String,  _
                    ByVal parentLU_LifeFormRowByLU_LifeForm_LocalSpecies_FK As LU_LifeFormRow,  _
                    ByVal LocalSpecies_CommonName As String,  _
                    ByVal LocalSpecies_LifeCycle As String,  _
                    ByVal LocalSpecies_UserAdded As Boolean,  _
                    ByVal LocalSpecies_Nativity As Boolean,  _
                    ByVal LocalSpecies_Invasive As Boolean,  _
                    ByVal LocalSpecies_Cultural As Boolean,  _
                    ByVal LocalSpecies_Concern As Boolean,  _
                    ByVal LocalSpecies_Retired As Boolean,  _
                    ByVal LocalSpecies_Comment As String,  _
                    ByVal LocalSpecies_UV1 As String,  _
                    ByVal LocalSpecies_UV2 As String,  _
                    ByVal LocalSpecies_UV3 As String) As LocalSpeciesRow
            Dim rowLocalSpeciesRow As LocalSpeciesRow = CType(Me.NewRow,LocalSpeciesRow)
            Dim columnValuesArray() As Object = New Object() {LocalSpecies_GUID, Nothing, Nothing, Nothing, LocalSpecies_Symbol, LocalSpecies_Description, Nothing, LocalSpecies_CommonName, LocalSpecies_LifeCycle, LocalSpecies_UserAdded, LocalSpecies_Nativity, LocalSpecies_Invasive, LocalSpecies_Cultural, LocalSpecies_Concern, LocalSpecies_Retired, LocalSpecies_Comment, LocalSpecies_UV1, LocalSpecies_UV2, LocalSpecies_UV3}
            If (Not (parentRegistrationUnitRowByRegistrationUnit_LocalSpecies_FK) Is Nothing) Then
                columnValuesArray(1) = parentRegistrationUnitRowByRegistrationUnit_LocalSpecies_FK(0)
            End If
            If (Not (parentMasterSpeciesRowByMasterSpecies_LocalSpecies_FK) Is Nothing) Then
                columnValuesArray(2) = parentMasterSpeciesRowByMasterSpecies_LocalSpecies_FK(0)
            End If
            If (Not (parentAuxSpeciesRowByAuxSpecies_LocalSpecies_FK) Is Nothing) Then
                columnValuesArray(3) = parentAuxSpeciesRowByAuxSpecies_LocalSpecies_FK(0)
            End If
            If (Not (parentLU_LifeFormRowByLU_LifeForm_LocalSpecies_FK) Is Nothing) Then
                columnValuesArray(6) = parentLU_LifeFormRowByLU_LifeForm_LocalSpecies_FK(0)
            End If
            rowLocalSpeciesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowLocalSpeciesRow)
            Return rowLocalSpeciesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByLocalSpecies_GUID(ByVal LocalSpecies_GUID As System.Guid) As LocalSpeciesRow
            Return CType(Me.Rows.Find(New Object() {LocalSpecies_GUID}),LocalSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LocalSpeciesDataTable = CType(MyBase.Clone,LocalSpeciesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LocalSpeciesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnLocalSpecies_GUID = MyBase.Columns("LocalSpecies_GUID")
            Me.columnLocalSpecies_RegistrationUnitGUID = MyBase.Columns("LocalSpecies_RegistrationUnitGUID")
            Me.columnLocalSpecies_MasterSpeciesGUID = MyBase.Columns("LocalSpecies_MasterSpeciesGUID")
            Me.columnLocalSpecies_AuxSpeciesGUID = MyBase.Columns("LocalSpecies_AuxSpeciesGUID")
            Me.columnLocalSpecies_Symbol = MyBase.Columns("LocalSpecies_Symbol")
            Me.columnLocalSpecies_Description = MyBase.Columns("LocalSpecies_Description")
            Me.columnLocalSpecies_PreferedLifeForm_GUID = MyBase.Columns("LocalSpecies_PreferedLifeForm_GUID")
            Me.columnLocalSpecies_CommonName = MyBase.Columns("LocalSpecies_CommonName")
            Me.columnLocalSpecies_LifeCycle = MyBase.Columns("LocalSpecies_LifeCycle")
            Me.columnLocalSpecies_UserAdded = MyBase.Columns("LocalSpecies_UserAdded")
            Me.columnLocalSpecies_Nativity = MyBase.Columns("LocalSpecies_Nativity")
            Me.columnLocalSpecies_Invasive = MyBase.Columns("LocalSpecies_Invasive")
            Me.columnLocalSpecies_Cultural = MyBase.Columns("LocalSpecies_Cultural")
            Me.columnLocalSpecies_Concern = MyBase.Columns("LocalSpecies_Concern")
            Me.columnLocalSpecies_Retired = MyBase.Columns("LocalSpecies_Retired")
            Me.columnLocalSpecies_Comment = MyBase.Columns("LocalSpecies_Comment")
            Me.columnLocalSpecies_UV1 = MyBase.Columns("LocalSpecies_UV1")
            Me.columnLocalSpecies_UV2 = MyBase.Columns("LocalSpecies_UV2")
            Me.columnLocalSpecies_UV3 = MyBase.Columns("LocalSpecies_UV3")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnLocalSpecies_GUID = New Global.System.Data.DataColumn("LocalSpecies_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_GUID)
            Me.columnLocalSpecies_RegistrationUnitGUID = New Global.System.Data.DataColumn("LocalSpecies_RegistrationUnitGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_RegistrationUnitGUID)
            Me.columnLocalSpecies_MasterSpeciesGUID = New Global.System.Data.DataColumn("LocalSpecies_MasterSpeciesGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_MasterSpeciesGUID)
            Me.columnLocalSpecies_AuxSpeciesGUID = New Global.System.Data.DataColumn("LocalSpecies_AuxSpeciesGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_AuxSpeciesGUID)
            Me.columnLocalSpecies_Symbol = New Global.System.Data.DataColumn("LocalSpecies_Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_Symbol)
            Me.columnLocalSpecies_Description = New Global.System.Data.DataColumn("LocalSpecies_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_Description)
            Me.columnLocalSpecies_PreferedLifeForm_GUID = New Global.System.Data.DataColumn("LocalSpecies_PreferedLifeForm_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_PreferedLifeForm_GUID)
            Me.columnLocalSpecies_CommonName = New Global.System.Data.DataColumn("LocalSpecies_CommonName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_CommonName)
            Me.columnLocalSpecies_LifeCycle = New Global.System.Data.DataColumn("LocalSpecies_LifeCycle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_LifeCycle)
            Me.columnLocalSpecies_UserAdded = New Global.System.Data.DataColumn("LocalSpecies_UserAdded", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_UserAdded)
            Me.columnLocalSpecies_Nativity = New Global.System.Data.DataColumn("LocalSpecies_Nativity", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_Nativity)
            Me.columnLocalSpecies_Invasive = New Global.System.Data.DataColumn("LocalSpecies_Invasive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_Invasive)
            Me.columnLocalSpecies_Cultural = New Global.System.Data.DataColumn("LocalSpecies_Cultural", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_Cultural)
            Me.columnLocalSpecies_Concern = New Global.System.Data.DataColumn("LocalSpecies_Concern", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_Concern)
            Me.columnLocalSpecies_Retired = New Global.System.Data.DataColumn("LocalSpecies_Retired", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_Retired)
            Me.columnLocalSpecies_Comment = New Global.System.Data.DataColumn("LocalSpecies_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_Comment)
            Me.columnLocalSpecies_UV1 = New Global.System.Data.DataColumn("LocalSpecies_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_UV1)
            Me.columnLocalSpecies_UV2 = New Global.System.Data.DataColumn("LocalSpecies_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_UV2)
            Me.columnLocalSpecies_UV3 = New Global.System.Data.DataColumn("LocalSpecies_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalSpecies_UV3)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnLocalSpecies_GUID}, true))
            Me.columnLocalSpecies_GUID.AllowDBNull = false
            Me.columnLocalSpecies_GUID.Unique = true
            Me.columnLocalSpecies_RegistrationUnitGUID.AllowDBNull = false
            Me.columnLocalSpecies_Symbol.MaxLength = 10
            Me.columnLocalSpecies_Description.MaxLength = 255
            Me.columnLocalSpecies_CommonName.MaxLength = 255
            Me.columnLocalSpecies_LifeCycle.MaxLength = 50
            Me.columnLocalSpecies_UserAdded.AllowDBNull = false
            Me.columnLocalSpecies_Nativity.AllowDBNull = false
            Me.columnLocalSpecies_Invasive.AllowDBNull = false
            Me.columnLocalSpecies_Cultural.AllowDBNull = false
            Me.columnLocalSpecies_Concern.AllowDBNull = false
            Me.columnLocalSpecies_Retired.AllowDBNull = false
            Me.columnLocalSpecies_Comment.MaxLength = 4000
            Me.columnLocalSpecies_UV1.MaxLength = 255
            Me.columnLocalSpecies_UV2.MaxLength = 255
            Me.columnLocalSpecies_UV3.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewLocalSpeciesRow() As LocalSpeciesRow
            Return CType(Me.NewRow,LocalSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LocalSpeciesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LocalSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.LocalSpeciesRowChangedEvent) Is Nothing) Then
                RaiseEvent LocalSpeciesRowChanged(Me, New LocalSpeciesRowChangeEvent(CType(e.Row,LocalSpeciesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.LocalSpeciesRowChangingEvent) Is Nothing) Then
                RaiseEvent LocalSpeciesRowChanging(Me, New LocalSpeciesRowChangeEvent(CType(e.Row,LocalSpeciesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.LocalSpeciesRowDeletedEvent) Is Nothing) Then
                RaiseEvent LocalSpeciesRowDeleted(Me, New LocalSpeciesRowChangeEvent(CType(e.Row,LocalSpeciesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.LocalSpeciesRowDeletingEvent) Is Nothing) Then
                RaiseEvent LocalSpeciesRowDeleting(Me, New LocalSpeciesRowChangeEvent(CType(e.Row,LocalSpeciesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveLocalSpeciesRow(ByVal row As LocalSpeciesRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
            attribute2.FixedValue = "LocalSpeciesDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class AuxSpeciesDataTable
        Inherits Global.System.Data.TypedTableBase(Of AuxSpeciesRow)
        
        Private columnAuxSpecies_GUID As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_RegistrationUnitGUID As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_DefaultLifeFormGUID As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_Symbol As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_ScientificName As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_ITIS_TSN As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_Family As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_Genus As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_IsUnknown As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_IsUnlisted As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_NotBiological As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "AuxSpecies"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_RegistrationUnitGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_RegistrationUnitGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_DefaultLifeFormGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_DefaultLifeFormGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_Symbol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_ScientificNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_ScientificName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_ITIS_TSNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_ITIS_TSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_FamilyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_Family
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_GenusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_Genus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_IsUnknownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_IsUnknown
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_IsUnlistedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_IsUnlisted
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_NotBiologicalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_NotBiological
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As AuxSpeciesRow
            Get
                Return CType(Me.Rows(index),AuxSpeciesRow)
            End Get
        End Property
        
    End Class
    
End Class
