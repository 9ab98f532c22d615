Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MasterSpeciesDataTable
        Inherits Global.System.Data.TypedTableBase(Of MasterSpeciesRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMasterSpeciesRow(ByVal row As MasterSpeciesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMasterSpeciesRow(ByVal MasterSpecies_GUID As System.Guid, ByVal MasterSpecies_PLANTS_GUID As System.Guid, ByVal MasterSpecies_SymbolKey As String, ByVal MasterSpecies_Synonym_SymbolKey As String, ByVal MasterSpecies_Symbol As String, ByVal parentLU_LifeFormRowByLU_LifeForm_MasterSpecies_FK As LU_LifeFormRow, ByVal MasterSpecies_ScientificName As String, ByVal MasterSpecies_CommonName As String, ByVal MasterSpecies_ITIS_TSN As Double, ByVal MasterSpecies_Genus As String, ByVal MasterSpecies_Family As String, ByVal MasterSpecies_LifeForm1GUID As System.Guid, ByVal MasterSpecies_LifeForm2GUID As System.Guid, ByVal MasterSpecies_LifeForm3GUID As System.Guid, ByVal MasterSpecies_NotBiological As Boolean, ByVal MasterSpecies_Nativity As Boolean, ByVal MasterSpecies_PreferredName As Boolean, ByVal MasterSpecies_Lifecycle As String) As MasterSpeciesRow
            Dim rowMasterSpeciesRow As MasterSpeciesRow = CType(Me.NewRow,MasterSpeciesRow)
            Dim columnValuesArray() As Object = New Object() {MasterSpecies_GUID, MasterSpecies_PLANTS_GUID, MasterSpecies_SymbolKey, MasterSpecies_Synonym_SymbolKey, MasterSpecies_Symbol, Nothing, MasterSpecies_ScientificName, MasterSpecies_CommonName, MasterSpecies_ITIS_TSN, MasterSpecies_Genus, MasterSpecies_Family, MasterSpecies_LifeForm1GUID, MasterSpecies_LifeForm2GUID, MasterSpecies_LifeForm3GUID, MasterSpecies_NotBiological, MasterSpecies_Nativity, MasterSpecies_PreferredName, MasterSpecies_Lifecycle}
            If (Not (parentLU_LifeFormRowByLU_LifeForm_MasterSpecies_FK) Is Nothing) Then
                columnValuesArray(5) = parentLU_LifeFormRowByLU_LifeForm_MasterSpecies_FK(0)
            End If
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
            Me.columnMasterSpecies_PreferredName = MyBase.Columns("MasterSpecies_PreferredName")
            Me.columnMasterSpecies_Lifecycle = MyBase.Columns("MasterSpecies_Lifecycle")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMasterSpecies_GUID = New Global.System.Data.DataColumn("MasterSpecies_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_GUID)
            Me.columnMasterSpecies_PLANTS_GUID = New Global.System.Data.DataColumn("MasterSpecies_PLANTS_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_PLANTS_GUID)
            Me.columnMasterSpecies_SymbolKey = New Global.System.Data.DataColumn("MasterSpecies_SymbolKey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_SymbolKey)
            Me.columnMasterSpecies_Synonym_SymbolKey = New Global.System.Data.DataColumn("MasterSpecies_Synonym_SymbolKey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_Synonym_SymbolKey)
            Me.columnMasterSpecies_Symbol = New Global.System.Data.DataColumn("MasterSpecies_Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_Symbol)
            Me.columnMasterSpecies_DefaultLifeFormGUID = New Global.System.Data.DataColumn("MasterSpecies_DefaultLifeFormGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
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
            Me.columnMasterSpecies_LifeForm1GUID = New Global.System.Data.DataColumn("MasterSpecies_LifeForm1GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_LifeForm1GUID)
            Me.columnMasterSpecies_LifeForm2GUID = New Global.System.Data.DataColumn("MasterSpecies_LifeForm2GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_LifeForm2GUID)
            Me.columnMasterSpecies_LifeForm3GUID = New Global.System.Data.DataColumn("MasterSpecies_LifeForm3GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_LifeForm3GUID)
            Me.columnMasterSpecies_NotBiological = New Global.System.Data.DataColumn("MasterSpecies_NotBiological", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_NotBiological)
            Me.columnMasterSpecies_Nativity = New Global.System.Data.DataColumn("MasterSpecies_Nativity", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_Nativity)
            Me.columnMasterSpecies_PreferredName = New Global.System.Data.DataColumn("MasterSpecies_PreferredName", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_PreferredName)
            Me.columnMasterSpecies_Lifecycle = New Global.System.Data.DataColumn("MasterSpecies_Lifecycle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMasterSpecies_Lifecycle)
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
            Me.columnMasterSpecies_PreferredName.AllowDBNull = false
            Me.columnMasterSpecies_Lifecycle.MaxLength = 50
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
            If (Not (Me.MasterSpeciesRowChangedEvent) Is Nothing) Then
                RaiseEvent MasterSpeciesRowChanged(Me, New MasterSpeciesRowChangeEvent(CType(e.Row,MasterSpeciesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MasterSpeciesRowChangingEvent) Is Nothing) Then
                RaiseEvent MasterSpeciesRowChanging(Me, New MasterSpeciesRowChangeEvent(CType(e.Row,MasterSpeciesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MasterSpeciesRowDeletedEvent) Is Nothing) Then
                RaiseEvent MasterSpeciesRowDeleted(Me, New MasterSpeciesRowChangeEvent(CType(e.Row,MasterSpeciesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MasterSpeciesRowDeletingEvent) Is Nothing) Then
                RaiseEvent MasterSpeciesRowDeleting(Me, New MasterSpeciesRowChangeEvent(CType(e.Row,MasterSpeciesRow), e.Action))
            End If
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
            Dim ds As PELTALINDataSet = New PELTALINDataSet()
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
    Partial Public Class MetaDataDataTable
        Inherits Global.System.Data.TypedTableBase(Of MetaDataRow)
        
        Private columnMetaData_GUID As Global.System.Data.DataColumn
        
        Private columnMetaData_ProjectUnit_GUID As Global.System.Data.DataColumn
        
        Private columnMetaData_Code As Global.System.Data.DataColumn
        
        Private columnMetaData_Name As Global.System.Data.DataColumn
        
        Private columnMetaData_BurnPrescribe As Global.System.Data.DataColumn
        
        Private columnMetaData_ManageObj As Global.System.Data.DataColumn
        
        Private columnMetaData_MonitoringObj As Global.System.Data.DataColumn
        
        Private columnMetaData_ObjVar As Global.System.Data.DataColumn
        
        Private columnMetaData_PysDesc As Global.System.Data.DataColumn
        
        Private columnMetaData_BioDesc As Global.System.Data.DataColumn
        
        Private columnMetaData_RejectCriteria As Global.System.Data.DataColumn
        
        Private columnMetaData_FieldInst As Global.System.Data.DataColumn
        
        Private columnMetaData_Date As Global.System.Data.DataColumn
        
        Private columnMetaData_Comment As Global.System.Data.DataColumn
        
        Private columnMetaData_HyperlinkDocs As Global.System.Data.DataColumn
        
        Private columnMetaData_lock As Global.System.Data.DataColumn
        
        Private columnMetaData_Original_GUID As Global.System.Data.DataColumn
        
    End Class
    
End Class
End Namespace
