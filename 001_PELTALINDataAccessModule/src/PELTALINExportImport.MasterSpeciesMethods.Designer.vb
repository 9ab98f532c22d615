Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MasterSpeciesDataTable
        Inherits Global.System.Data.TypedTableBase(Of MasterSpeciesRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MasterSpeciesRowChanging As MasterSpeciesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MasterSpeciesRowChanged As MasterSpeciesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MasterSpeciesRowDeleting As MasterSpeciesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MasterSpeciesRowDeleted As MasterSpeciesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_LifeForm3GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_LifeForm3GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_NotBiologicalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_NotBiological
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_NativityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Nativity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_LifeCycleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_LifeCycle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_PreferrednameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Preferredname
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MasterSpeciesRow
            Get
                Return CType(Me.Rows(index),MasterSpeciesRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMasterSpeciesRow(ByVal row As MasterSpeciesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMasterSpeciesRow( _
                    ByVal MasterSpecies_GUID As System.Guid,  _
                    ByVal MasterSpecies_PLANTS_GUID As System.Guid,  _
                    ByVal MasterSpecies_SymbolKey As String,  _
                    ByVal MasterSpecies_Synonym_SymbolKey As String,  _
                    ByVal MasterSpecies_Symbol As String,  _
                    ByVal MasterSpecies_DefaultLifeFormGUID As System.Guid,  _
                    ByVal MasterSpecies_ScientificName As String,  _
                    ByVal MasterSpecies_CommonName As String,  _
                    ByVal MasterSpecies_ITIS_TSN As Double,  _
                    ByVal MasterSpecies_Genus As String,  _
                    ByVal MasterSpecies_Family As String,  _
                    ByVal MasterSpecies_LifeForm1GUID As System.Guid,  _
                    ByVal MasterSpecies_LifeForm2GUID As System.Guid,  _
                    ByVal MasterSpecies_LifeForm3GUID As System.Guid,  _
                    ByVal MasterSpecies_NotBiological As Boolean,  _
                    ByVal MasterSpecies_Nativity As Boolean,  _
                    ByVal MasterSpecies_LifeCycle As String,  _
                    ByVal MasterSpecies_Preferredname As Boolean) As MasterSpeciesRow
            Dim rowMasterSpeciesRow As MasterSpeciesRow = CType(Me.NewRow,MasterSpeciesRow)
            Dim columnValuesArray() As Object = New Object() {MasterSpecies_GUID, MasterSpecies_PLANTS_GUID, MasterSpecies_SymbolKey, MasterSpecies_Synonym_SymbolKey, MasterSpecies_Symbol, MasterSpecies_DefaultLifeFormGUID, MasterSpecies_ScientificName, MasterSpecies_CommonName, MasterSpecies_ITIS_TSN, MasterSpecies_Genus, MasterSpecies_Family, MasterSpecies_LifeForm1GUID, MasterSpecies_LifeForm2GUID, MasterSpecies_LifeForm3GUID, MasterSpecies_NotBiological, MasterSpecies_Nativity, MasterSpecies_LifeCycle, MasterSpecies_Preferredname}
            rowMasterSpeciesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMasterSpeciesRow)
            Return rowMasterSpeciesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMasterSpecies_GUID(ByVal MasterSpecies_GUID As System.Guid) As MasterSpeciesRow
            Return CType(Me.Rows.Find(New Object() {MasterSpecies_GUID}),MasterSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MasterSpeciesDataTable = CType(MyBase.Clone,MasterSpeciesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MasterSpeciesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMasterSpecies_GUID = MyBase.Columns("MasterSpecies_GUID")
            Me.columnMasterSpecies_PLANTS_GUID = MyBase.Columns("MasterSpecies_PLANTS_GUID")
            Me.columnMasterSpecies_SymbolKey = MyBase.Columns("MasterSpecies_SymbolKey")
            Me.columnMasterSpecies_Synonym_SymbolKey = MyBase.Columns("MasterSpecies_Synonym_SymbolKey")
            Me.columnMasterSpecies_Symbol = MyBase.Columns("MasterSpecies_Symbol")
            Me.columnMasterSpecies_DefaultLifeFormGUID = MyBase.Columns("MasterSpecies_DefaultLifeFormGUID")
            Me.columnMasterSpecies_ScientificName = MyBase.Columns("MasterSpecies_ScientificName")
            Me.columnMasterSpecies_CommonName = MyBase.Columns("MasterSpecies_CommonName")
            Me.columnMasterSpecies_ITIS_TSN = MyBase.Columns("MasterSpecies_ITIS_TSN")
            Me.columnMasterSpecies_Genus = MyBase.Columns("MasterSpecies_Genus")
            Me.columnMasterSpecies_Family = MyBase.Columns("MasterSpecies_Family")
            Me.columnMasterSpecies_LifeForm1GUID = MyBase.Columns("MasterSpecies_LifeForm1GUID")
            Me.columnMasterSpecies_LifeForm2GUID = MyBase.Columns("MasterSpecies_LifeForm2GUID")
            Me.columnMasterSpecies_LifeForm3GUID = MyBase.Columns("MasterSpecies_LifeForm3GUID")
            Me.columnMasterSpecies_NotBiological = MyBase.Columns("MasterSpecies_NotBiological")
            Me.columnMasterSpecies_Nativity = MyBase.Columns("MasterSpecies_Nativity")
            Me.columnMasterSpecies_LifeCycle = MyBase.Columns("MasterSpecies_LifeCycle")
            Me.columnMasterSpecies_Preferredname = MyBase.Columns("MasterSpecies_Preferredname")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMasterSpecies_GUID = New Global.System.Data.DataColumn("MasterSpecies_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_GUID)
            Me.columnMasterSpecies_PLANTS_GUID = New Global.System.Data.DataColumn("MasterSpecies_PLANTS_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_PLANTS_GUID)
            Me.columnMasterSpecies_SymbolKey = New Global.System.Data.DataColumn("MasterSpecies_SymbolKey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_SymbolKey)
            Me.columnMasterSpecies_Synonym_SymbolKey = New Global.System.Data.DataColumn("MasterSpecies_Synonym_SymbolKey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_Synonym_SymbolKey)
            Me.columnMasterSpecies_Symbol = New Global.System.Data.DataColumn("MasterSpecies_Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_Symbol)
            Me.columnMasterSpecies_DefaultLifeFormGUID = New Global.System.Data.DataColumn("MasterSpecies_DefaultLifeFormGUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_DefaultLifeFormGUID)
            Me.columnMasterSpecies_ScientificName = New Global.System.Data.DataColumn("MasterSpecies_ScientificName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_ScientificName)
            Me.columnMasterSpecies_CommonName = New Global.System.Data.DataColumn("MasterSpecies_CommonName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_CommonName)
            Me.columnMasterSpecies_ITIS_TSN = New Global.System.Data.DataColumn("MasterSpecies_ITIS_TSN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_ITIS_TSN)
            Me.columnMasterSpecies_Genus = New Global.System.Data.DataColumn("MasterSpecies_Genus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_Genus)
            Me.columnMasterSpecies_Family = New Global.System.Data.DataColumn("MasterSpecies_Family", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_Family)
            Me.columnMasterSpecies_LifeForm1GUID = New Global.System.Data.DataColumn("MasterSpecies_LifeForm1GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_LifeForm1GUID)
            Me.columnMasterSpecies_LifeForm2GUID = New Global.System.Data.DataColumn("MasterSpecies_LifeForm2GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_LifeForm2GUID)
            Me.columnMasterSpecies_LifeForm3GUID = New Global.System.Data.DataColumn("MasterSpecies_LifeForm3GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_LifeForm3GUID)
            Me.columnMasterSpecies_NotBiological = New Global.System.Data.DataColumn("MasterSpecies_NotBiological", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_NotBiological)
            Me.columnMasterSpecies_Nativity = New Global.System.Data.DataColumn("MasterSpecies_Nativity", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_Nativity)
            Me.columnMasterSpecies_LifeCycle = New Global.System.Data.DataColumn("MasterSpecies_LifeCycle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_LifeCycle)
            Me.columnMasterSpecies_Preferredname = New Global.System.Data.DataColumn("MasterSpecies_Preferredname", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_Preferredname)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMasterSpecies_GUID}, true))
            Me.columnMasterSpecies_GUID.AllowDBNull = false
            Me.columnMasterSpecies_GUID.Unique = true
            Me.columnMasterSpecies_PLANTS_GUID.AllowDBNull = false
            Me.columnMasterSpecies_SymbolKey.MaxLength = 10
            Me.columnMasterSpecies_Synonym_SymbolKey.MaxLength = 10
            Me.columnMasterSpecies_Symbol.MaxLength = 10
            Me.columnMasterSpecies_ScientificName.MaxLength = 255
            Me.columnMasterSpecies_CommonName.MaxLength = 255
            Me.columnMasterSpecies_Genus.MaxLength = 255
            Me.columnMasterSpecies_Family.MaxLength = 255
            Me.columnMasterSpecies_NotBiological.AllowDBNull = false
            Me.columnMasterSpecies_Nativity.AllowDBNull = false
            Me.columnMasterSpecies_LifeCycle.MaxLength = 50
            Me.columnMasterSpecies_Preferredname.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMasterSpeciesRow() As MasterSpeciesRow
            Return CType(Me.NewRow,MasterSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MasterSpeciesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MasterSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MasterSpeciesRowChanged(Me, New MasterSpeciesRowChangeEvent(CType(e.Row,MasterSpeciesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MasterSpeciesRowChanging(Me, New MasterSpeciesRowChangeEvent(CType(e.Row,MasterSpeciesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MasterSpeciesRowDeleted(Me, New MasterSpeciesRowChangeEvent(CType(e.Row,MasterSpeciesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MasterSpeciesRowDeleting(Me, New MasterSpeciesRowChangeEvent(CType(e.Row,MasterSpeciesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMasterSpeciesRow(ByVal row As MasterSpeciesRow)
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
            attribute2.FixedValue = "MasterSpeciesDataTable"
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
    Partial Public Class LU_LifeFormDataTable
        Inherits Global.System.Data.TypedTableBase(Of LU_LifeFormRow)
        
        Private columnLU_LifeForm_GUID As Global.System.Data.DataColumn
        
        Private columnLU_LifeForm_Name As Global.System.Data.DataColumn
        
        Private columnLU_LifeForm_Description As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "LU_LifeForm"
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
        
    End Class
    
End Class
