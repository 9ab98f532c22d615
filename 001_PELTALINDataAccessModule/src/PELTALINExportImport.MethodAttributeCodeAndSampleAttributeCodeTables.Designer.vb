Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MethodAttributeCodeDataTable
        Inherits Global.System.Data.TypedTableBase(Of MethodAttributeCodeRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_Code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_TextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_ActiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_Active
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_OrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_Order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_MethodAttribute_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_MethodAttribute_ID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MethodAttributeCodeRow
            Get
                Return CType(Me.Rows(index),MethodAttributeCodeRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMethodAttributeCodeRow(ByVal row As MethodAttributeCodeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMethodAttributeCodeRow( _
                    ByVal MethodAttributeCode_GUID As System.Guid,  _
                    ByVal MethodAttributeCode_MethodAttribute_GUID As System.Guid,  _
                    ByVal MethodAttributeCode_Code As String,  _
                    ByVal MethodAttributeCode_Text As String,  _
                    ByVal MethodAttributeCode_Active As Boolean,  _
                    ByVal MethodAttributeCode_Order As Double,  _
                    ByVal MethodAttributeCode_Description As String,  _
                    ByVal MethodAttributeCode_MethodAttribute_ID As Integer) As MethodAttributeCodeRow
            Dim rowMethodAttributeCodeRow As MethodAttributeCodeRow = CType(Me.NewRow,MethodAttributeCodeRow)
            Dim columnValuesArray() As Object = New Object() {MethodAttributeCode_GUID, MethodAttributeCode_MethodAttribute_GUID, MethodAttributeCode_Code, MethodAttributeCode_Text, MethodAttributeCode_Active, MethodAttributeCode_Order, MethodAttributeCode_Description, MethodAttributeCode_MethodAttribute_ID}
            rowMethodAttributeCodeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMethodAttributeCodeRow)
            Return rowMethodAttributeCodeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMethodAttributeCode_GUID(ByVal MethodAttributeCode_GUID As System.Guid) As MethodAttributeCodeRow
            Return CType(Me.Rows.Find(New Object() {MethodAttributeCode_GUID}),MethodAttributeCodeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MethodAttributeCodeDataTable = CType(MyBase.Clone,MethodAttributeCodeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MethodAttributeCodeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMethodAttributeCode_GUID = MyBase.Columns("MethodAttributeCode_GUID")
            Me.columnMethodAttributeCode_MethodAttribute_GUID = MyBase.Columns("MethodAttributeCode_MethodAttribute_GUID")
            Me.columnMethodAttributeCode_Code = MyBase.Columns("MethodAttributeCode_Code")
            Me.columnMethodAttributeCode_Text = MyBase.Columns("MethodAttributeCode_Text")
            Me.columnMethodAttributeCode_Active = MyBase.Columns("MethodAttributeCode_Active")
            Me.columnMethodAttributeCode_Order = MyBase.Columns("MethodAttributeCode_Order")
            Me.columnMethodAttributeCode_Description = MyBase.Columns("MethodAttributeCode_Description")
            Me.columnMethodAttributeCode_MethodAttribute_ID = MyBase.Columns("MethodAttributeCode_MethodAttribute_ID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMethodAttributeCode_GUID = New Global.System.Data.DataColumn("MethodAttributeCode_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_GUID)
            Me.columnMethodAttributeCode_MethodAttribute_GUID = New Global.System.Data.DataColumn("MethodAttributeCode_MethodAttribute_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_MethodAttribute_GUID)
            Me.columnMethodAttributeCode_Code = New Global.System.Data.DataColumn("MethodAttributeCode_Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_Code)
            Me.columnMethodAttributeCode_Text = New Global.System.Data.DataColumn("MethodAttributeCode_Text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_Text)
            Me.columnMethodAttributeCode_Active = New Global.System.Data.DataColumn("MethodAttributeCode_Active", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_Active)
            Me.columnMethodAttributeCode_Order = New Global.System.Data.DataColumn("MethodAttributeCode_Order", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_Order)
            Me.columnMethodAttributeCode_Description = New Global.System.Data.DataColumn("MethodAttributeCode_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_Description)
            Me.columnMethodAttributeCode_MethodAttribute_ID = New Global.System.Data.DataColumn("MethodAttributeCode_MethodAttribute_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_MethodAttribute_ID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMethodAttributeCode_GUID}, true))
            Me.columnMethodAttributeCode_GUID.AllowDBNull = false
            Me.columnMethodAttributeCode_GUID.Unique = true
            Me.columnMethodAttributeCode_MethodAttribute_GUID.AllowDBNull = false
            Me.columnMethodAttributeCode_Code.MaxLength = 50
            Me.columnMethodAttributeCode_Text.MaxLength = 50
            Me.columnMethodAttributeCode_Active.AllowDBNull = false
            Me.columnMethodAttributeCode_Description.MaxLength = 255
            Me.columnMethodAttributeCode_MethodAttribute_ID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMethodAttributeCodeRow() As MethodAttributeCodeRow
            Return CType(Me.NewRow,MethodAttributeCodeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MethodAttributeCodeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MethodAttributeCodeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MethodAttributeCodeRowChangedEvent) Is Nothing) Then
                RaiseEvent MethodAttributeCodeRowChanged(Me, New MethodAttributeCodeRowChangeEvent(CType(e.Row,MethodAttributeCodeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MethodAttributeCodeRowChangingEvent) Is Nothing) Then
                RaiseEvent MethodAttributeCodeRowChanging(Me, New MethodAttributeCodeRowChangeEvent(CType(e.Row,MethodAttributeCodeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MethodAttributeCodeRowDeletedEvent) Is Nothing) Then
                RaiseEvent MethodAttributeCodeRowDeleted(Me, New MethodAttributeCodeRowChangeEvent(CType(e.Row,MethodAttributeCodeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MethodAttributeCodeRowDeletingEvent) Is Nothing) Then
                RaiseEvent MethodAttributeCodeRowDeleting(Me, New MethodAttributeCodeRowChangeEvent(CType(e.Row,MethodAttributeCodeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMethodAttributeCodeRow(ByVal row As MethodAttributeCodeRow)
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
            attribute2.FixedValue = "MethodAttributeCodeDataTable"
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
    Partial Public Class SampleAttributeCodeDataTable
        Inherits Global.System.Data.TypedTableBase(Of SampleAttributeCodeRow)
        
        Private columnSampleAttributeCode_GUID As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_SampleAttribute_GUID As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_Code As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_Text As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_Active As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_Order As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_Description As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_SampleAttribute_ID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SampleAttributeCode"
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
        Public ReadOnly Property SampleAttributeCode_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_SampleAttribute_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_SampleAttribute_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_Code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_TextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_ActiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_Active
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_OrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_Order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_SampleAttribute_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_SampleAttribute_ID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SampleAttributeCodeRow
            Get
                Return CType(Me.Rows(index),SampleAttributeCodeRow)
            End Get
        End Property
        
    End Class
    
End Class
