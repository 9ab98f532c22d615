Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AuxSpeciesDataTable
        Inherits Global.System.Data.TypedTableBase(Of AuxSpeciesRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AuxSpeciesRowChanging As AuxSpeciesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AuxSpeciesRowChanged As AuxSpeciesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AuxSpeciesRowDeleting As AuxSpeciesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AuxSpeciesRowDeleted As AuxSpeciesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddAuxSpeciesRow(ByVal row As AuxSpeciesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddAuxSpeciesRow(ByVal AuxSpecies_GUID As System.Guid, ByVal AuxSpecies_RegistrationUnitGUID As System.Guid, ByVal parentLU_LifeFormRowByLU_LifeForm_AuxSpecies_FK As LU_LifeFormRow, ByVal AuxSpecies_Symbol As String, ByVal AuxSpecies_ScientificName As String, ByVal AuxSpecies_ITIS_TSN As Double, ByVal AuxSpecies_Family As String, ByVal AuxSpecies_Genus As String, ByVal AuxSpecies_IsUnknown As Boolean, ByVal AuxSpecies_IsUnlisted As Boolean, ByVal AuxSpecies_NotBiological As Boolean) As AuxSpeciesRow
            Dim rowAuxSpeciesRow As AuxSpeciesRow = CType(Me.NewRow,AuxSpeciesRow)
            Dim columnValuesArray() As Object = New Object() {AuxSpecies_GUID, AuxSpecies_RegistrationUnitGUID, Nothing, AuxSpecies_Symbol, AuxSpecies_ScientificName, AuxSpecies_ITIS_TSN, AuxSpecies_Family, AuxSpecies_Genus, AuxSpecies_IsUnknown, AuxSpecies_IsUnlisted, AuxSpecies_NotBiological}
            If (Not (parentLU_LifeFormRowByLU_LifeForm_AuxSpecies_FK) Is Nothing) Then
                columnValuesArray(2) = parentLU_LifeFormRowByLU_LifeForm_AuxSpecies_FK(0)
            End If
            rowAuxSpeciesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAuxSpeciesRow)
            Return rowAuxSpeciesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByAuxSpecies_GUID(ByVal AuxSpecies_GUID As System.Guid) As AuxSpeciesRow
            Return CType(Me.Rows.Find(New Object() {AuxSpecies_GUID}),AuxSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AuxSpeciesDataTable = CType(MyBase.Clone,AuxSpeciesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AuxSpeciesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnAuxSpecies_GUID = MyBase.Columns("AuxSpecies_GUID")
            Me.columnAuxSpecies_RegistrationUnitGUID = MyBase.Columns("AuxSpecies_RegistrationUnitGUID")
            Me.columnAuxSpecies_DefaultLifeFormGUID = MyBase.Columns("AuxSpecies_DefaultLifeFormGUID")
            Me.columnAuxSpecies_Symbol = MyBase.Columns("AuxSpecies_Symbol")
            Me.columnAuxSpecies_ScientificName = MyBase.Columns("AuxSpecies_ScientificName")
            Me.columnAuxSpecies_ITIS_TSN = MyBase.Columns("AuxSpecies_ITIS_TSN")
            Me.columnAuxSpecies_Family = MyBase.Columns("AuxSpecies_Family")
            Me.columnAuxSpecies_Genus = MyBase.Columns("AuxSpecies_Genus")
            Me.columnAuxSpecies_IsUnknown = MyBase.Columns("AuxSpecies_IsUnknown")
            Me.columnAuxSpecies_IsUnlisted = MyBase.Columns("AuxSpecies_IsUnlisted")
            Me.columnAuxSpecies_NotBiological = MyBase.Columns("AuxSpecies_NotBiological")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnAuxSpecies_GUID = New Global.System.Data.DataColumn("AuxSpecies_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_GUID)
            Me.columnAuxSpecies_RegistrationUnitGUID = New Global.System.Data.DataColumn("AuxSpecies_RegistrationUnitGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_RegistrationUnitGUID)
            Me.columnAuxSpecies_DefaultLifeFormGUID = New Global.System.Data.DataColumn("AuxSpecies_DefaultLifeFormGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_DefaultLifeFormGUID)
            Me.columnAuxSpecies_Symbol = New Global.System.Data.DataColumn("AuxSpecies_Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_Symbol)
            Me.columnAuxSpecies_ScientificName = New Global.System.Data.DataColumn("AuxSpecies_ScientificName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_ScientificName)
            Me.columnAuxSpecies_ITIS_TSN = New Global.System.Data.DataColumn("AuxSpecies_ITIS_TSN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_ITIS_TSN)
            Me.columnAuxSpecies_Family = New Global.System.Data.DataColumn("AuxSpecies_Family", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_Family)
            Me.columnAuxSpecies_Genus = New Global.System.Data.DataColumn("AuxSpecies_Genus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_Genus)
            Me.columnAuxSpecies_IsUnknown = New Global.System.Data.DataColumn("AuxSpecies_IsUnknown", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_IsUnknown)
            Me.columnAuxSpecies_IsUnlisted = New Global.System.Data.DataColumn("AuxSpecies_IsUnlisted", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_IsUnlisted)
            Me.columnAuxSpecies_NotBiological = New Global.System.Data.DataColumn("AuxSpecies_NotBiological", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_NotBiological)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnAuxSpecies_GUID}, true))
            Me.columnAuxSpecies_GUID.AllowDBNull = false
            Me.columnAuxSpecies_GUID.Unique = true
            Me.columnAuxSpecies_RegistrationUnitGUID.AllowDBNull = false
            Me.columnAuxSpecies_DefaultLifeFormGUID.AllowDBNull = false
            Me.columnAuxSpecies_Symbol.MaxLength = 10
            Me.columnAuxSpecies_ScientificName.MaxLength = 255
            Me.columnAuxSpecies_Family.MaxLength = 255
            Me.columnAuxSpecies_Genus.MaxLength = 255
            Me.columnAuxSpecies_IsUnknown.AllowDBNull = false
            Me.columnAuxSpecies_IsUnlisted.AllowDBNull = false
            Me.columnAuxSpecies_NotBiological.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewAuxSpeciesRow() As AuxSpeciesRow
            Return CType(Me.NewRow,AuxSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AuxSpeciesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AuxSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.AuxSpeciesRowChangedEvent) Is Nothing) Then
                RaiseEvent AuxSpeciesRowChanged(Me, New AuxSpeciesRowChangeEvent(CType(e.Row,AuxSpeciesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.AuxSpeciesRowChangingEvent) Is Nothing) Then
                RaiseEvent AuxSpeciesRowChanging(Me, New AuxSpeciesRowChangeEvent(CType(e.Row,AuxSpeciesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.AuxSpeciesRowDeletedEvent) Is Nothing) Then
                RaiseEvent AuxSpeciesRowDeleted(Me, New AuxSpeciesRowChangeEvent(CType(e.Row,AuxSpeciesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AuxSpeciesRowDeletingEvent) Is Nothing) Then
                RaiseEvent AuxSpeciesRowDeleting(Me, New AuxSpeciesRowChangeEvent(CType(e.Row,AuxSpeciesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveAuxSpeciesRow(ByVal row As AuxSpeciesRow)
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
            attribute2.FixedValue = "AuxSpeciesDataTable"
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
    Partial Public Class MasterSpeciesDataTable
        Inherits Global.System.Data.TypedTableBase(Of MasterSpeciesRow)
        
        Private columnMasterSpecies_GUID As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_PLANTS_GUID As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_SymbolKey As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_Synonym_SymbolKey As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_Symbol As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_DefaultLifeFormGUID As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_ScientificName As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_CommonName As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_ITIS_TSN As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_Genus As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_Family As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_LifeForm1GUID As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_LifeForm2GUID As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_LifeForm3GUID As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_NotBiological As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_Nativity As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_LifeCycle As Global.System.Data.DataColumn
        
        Private columnMasterSpecies_Preferredname As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MasterSpecies"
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
        Public ReadOnly Property MasterSpecies_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_PLANTS_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_PLANTS_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_SymbolKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_SymbolKey
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_Synonym_SymbolKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Synonym_SymbolKey
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Symbol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_DefaultLifeFormGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_DefaultLifeFormGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_ScientificNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_ScientificName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_CommonNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_CommonName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_ITIS_TSNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_ITIS_TSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_GenusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Genus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_FamilyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Family
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_LifeForm1GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_LifeForm1GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_LifeForm2GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_LifeForm2GUID
            End Get
        End Property
        
    End Class
    
End Class
