Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MethodAttributeDataTable
        Inherits Global.System.Data.TypedTableBase(Of MethodAttributeRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeRowDeleted As MethodAttributeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMethodAttributeRow(ByVal row As MethodAttributeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMethodAttributeRow( _
                    ByVal MethodAtt_GUID As Global.System.Guid,  _
                    ByVal MethodAtt_Method_GUID As Global.System.Guid,  _
                    ByVal MethodAtt_FieldName As String,  _
                    ByVal MethodAtt_Caption As String,  _
                    ByVal MethodAtt_Order As Double,  _
                    ByVal MethodAtt_Unit_GUID As Global.System.Guid,  _
                    ByVal MethodAtt_DataType_GUID As Global.System.Guid,  _
                    ByVal MethodAtt_DecimalPlaces As Integer,  _
                    ByVal MethodAtt_Calculation As String,  _
                    ByVal MethodAtt_Rolldown As Boolean,  _
                    ByVal MethodAtt_Value_Default As String,  _
                    ByVal MethodAtt_Value_Minimum As String,  _
                    ByVal MethodAtt_Value_Maximum As String,  _
                    ByVal MethodAtt_Value_Length As Integer,  _
                    ByVal MethodAtt_DisplayLength As Integer,  _
                    ByVal MethodAtt_AllowNull As Boolean,  _
                    ByVal MethodAtt_Visible As Boolean,  _
                    ByVal MethodAtt_Description As String,  _
                    ByVal MethodAtt_DataLevel_GUID As Global.System.Guid,  _
                    ByVal MethodAtt_LimitToList As Boolean,  _
                    ByVal MethodAtt_Method_ID As Integer,  _
                    ByVal MethodAtt_ID As Integer) As MethodAttributeRow
            Dim rowMethodAttributeRow As MethodAttributeRow = CType(Me.NewRow,MethodAttributeRow)
            Dim columnValuesArray() As Object = New Object() {MethodAtt_GUID, MethodAtt_Method_GUID, MethodAtt_FieldName, MethodAtt_Caption, MethodAtt_Order, MethodAtt_Unit_GUID, MethodAtt_DataType_GUID, MethodAtt_DecimalPlaces, MethodAtt_Calculation, MethodAtt_Rolldown, MethodAtt_Value_Default, MethodAtt_Value_Minimum, MethodAtt_Value_Maximum, MethodAtt_Value_Length, MethodAtt_DisplayLength, MethodAtt_AllowNull, MethodAtt_Visible, MethodAtt_Description, MethodAtt_DataLevel_GUID, MethodAtt_LimitToList, MethodAtt_Method_ID, MethodAtt_ID}
            rowMethodAttributeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMethodAttributeRow)
            Return rowMethodAttributeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MethodAttributeDataTable = CType(MyBase.Clone,MethodAttributeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MethodAttributeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMethodAtt_GUID = MyBase.Columns("MethodAtt_GUID")
            Me.columnMethodAtt_Method_GUID = MyBase.Columns("MethodAtt_Method_GUID")
            Me.columnMethodAtt_FieldName = MyBase.Columns("MethodAtt_FieldName")
            Me.columnMethodAtt_Caption = MyBase.Columns("MethodAtt_Caption")
            Me.columnMethodAtt_Order = MyBase.Columns("MethodAtt_Order")
            Me.columnMethodAtt_Unit_GUID = MyBase.Columns("MethodAtt_Unit_GUID")
            Me.columnMethodAtt_DataType_GUID = MyBase.Columns("MethodAtt_DataType_GUID")
            Me.columnMethodAtt_DecimalPlaces = MyBase.Columns("MethodAtt_DecimalPlaces")
            Me.columnMethodAtt_Calculation = MyBase.Columns("MethodAtt_Calculation")
            Me.columnMethodAtt_Rolldown = MyBase.Columns("MethodAtt_Rolldown")
            Me.columnMethodAtt_Value_Default = MyBase.Columns("MethodAtt_Value_Default")
            Me.columnMethodAtt_Value_Minimum = MyBase.Columns("MethodAtt_Value_Minimum")
            Me.columnMethodAtt_Value_Maximum = MyBase.Columns("MethodAtt_Value_Maximum")
            Me.columnMethodAtt_Value_Length = MyBase.Columns("MethodAtt_Value_Length")
            Me.columnMethodAtt_DisplayLength = MyBase.Columns("MethodAtt_DisplayLength")
            Me.columnMethodAtt_AllowNull = MyBase.Columns("MethodAtt_AllowNull")
            Me.columnMethodAtt_Visible = MyBase.Columns("MethodAtt_Visible")
            Me.columnMethodAtt_Description = MyBase.Columns("MethodAtt_Description")
            Me.columnMethodAtt_DataLevel_GUID = MyBase.Columns("MethodAtt_DataLevel_GUID")
            Me.columnMethodAtt_LimitToList = MyBase.Columns("MethodAtt_LimitToList")
            Me.columnMethodAtt_Method_ID = MyBase.Columns("MethodAtt_Method_ID")
            Me.columnMethodAtt_ID = MyBase.Columns("MethodAtt_ID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMethodAtt_GUID = New Global.System.Data.DataColumn("MethodAtt_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_GUID)
            Me.columnMethodAtt_Method_GUID = New Global.System.Data.DataColumn("MethodAtt_Method_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Method_GUID)
            Me.columnMethodAtt_FieldName = New Global.System.Data.DataColumn("MethodAtt_FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_FieldName)
            Me.columnMethodAtt_Caption = New Global.System.Data.DataColumn("MethodAtt_Caption", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Caption)
            Me.columnMethodAtt_Order = New Global.System.Data.DataColumn("MethodAtt_Order", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Order)
            Me.columnMethodAtt_Unit_GUID = New Global.System.Data.DataColumn("MethodAtt_Unit_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Unit_GUID)
            Me.columnMethodAtt_DataType_GUID = New Global.System.Data.DataColumn("MethodAtt_DataType_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_DataType_GUID)
            Me.columnMethodAtt_DecimalPlaces = New Global.System.Data.DataColumn("MethodAtt_DecimalPlaces", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_DecimalPlaces)
            Me.columnMethodAtt_Calculation = New Global.System.Data.DataColumn("MethodAtt_Calculation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Calculation)
            Me.columnMethodAtt_Rolldown = New Global.System.Data.DataColumn("MethodAtt_Rolldown", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Rolldown)
            Me.columnMethodAtt_Value_Default = New Global.System.Data.DataColumn("MethodAtt_Value_Default", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Value_Default)
            Me.columnMethodAtt_Value_Minimum = New Global.System.Data.DataColumn("MethodAtt_Value_Minimum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Value_Minimum)
            Me.columnMethodAtt_Value_Maximum = New Global.System.Data.DataColumn("MethodAtt_Value_Maximum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Value_Maximum)
            Me.columnMethodAtt_Value_Length = New Global.System.Data.DataColumn("MethodAtt_Value_Length", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Value_Length)
            Me.columnMethodAtt_DisplayLength = New Global.System.Data.DataColumn("MethodAtt_DisplayLength", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_DisplayLength)
            Me.columnMethodAtt_AllowNull = New Global.System.Data.DataColumn("MethodAtt_AllowNull", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_AllowNull)
            Me.columnMethodAtt_Visible = New Global.System.Data.DataColumn("MethodAtt_Visible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Visible)
            Me.columnMethodAtt_Description = New Global.System.Data.DataColumn("MethodAtt_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Description)
            Me.columnMethodAtt_DataLevel_GUID = New Global.System.Data.DataColumn("MethodAtt_DataLevel_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_DataLevel_GUID)
            Me.columnMethodAtt_LimitToList = New Global.System.Data.DataColumn("MethodAtt_LimitToList", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_LimitToList)
            Me.columnMethodAtt_Method_ID = New Global.System.Data.DataColumn("MethodAtt_Method_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_Method_ID)
            Me.columnMethodAtt_ID = New Global.System.Data.DataColumn("MethodAtt_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAtt_ID)
            Me.columnMethodAtt_GUID.AllowDBNull = false
            Me.columnMethodAtt_Method_GUID.AllowDBNull = false
            Me.columnMethodAtt_FieldName.MaxLength = 50
            Me.columnMethodAtt_Caption.MaxLength = 100
            Me.columnMethodAtt_Unit_GUID.AllowDBNull = false
            Me.columnMethodAtt_DataType_GUID.AllowDBNull = false
            Me.columnMethodAtt_Calculation.MaxLength = 1073741823
            Me.columnMethodAtt_Rolldown.AllowDBNull = false
            Me.columnMethodAtt_Value_Default.MaxLength = 50
            Me.columnMethodAtt_Value_Minimum.MaxLength = 50
            Me.columnMethodAtt_Value_Maximum.MaxLength = 50
            Me.columnMethodAtt_AllowNull.AllowDBNull = false
            Me.columnMethodAtt_Visible.AllowDBNull = false
            Me.columnMethodAtt_Description.MaxLength = 4000
            Me.columnMethodAtt_DataLevel_GUID.AllowDBNull = false
            Me.columnMethodAtt_LimitToList.AllowDBNull = false
            Me.columnMethodAtt_Method_ID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMethodAttributeRow() As MethodAttributeRow
            Return CType(Me.NewRow,MethodAttributeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MethodAttributeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MethodAttributeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MethodAttributeRowChanged(Me, New MethodAttributeRowChangeEvent(CType(e.Row,MethodAttributeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MethodAttributeRowChanging(Me, New MethodAttributeRowChangeEvent(CType(e.Row,MethodAttributeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MethodAttributeRowDeleted(Me, New MethodAttributeRowChangeEvent(CType(e.Row,MethodAttributeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MethodAttributeRowDeleting(Me, New MethodAttributeRowChangeEvent(CType(e.Row,MethodAttributeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMethodAttributeRow(ByVal row As MethodAttributeRow)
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
            attribute2.FixedValue = "MethodAttributeDataTable"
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
    Partial Public Class AttributeRowDataTable
        Inherits Global.System.Data.TypedTableBase(Of AttributeRowRow)
        
        Private columnAttributeRow_DataRow_GUID As Global.System.Data.DataColumn
        
        Private columnAttributeRow_Original_GUID As Global.System.Data.DataColumn
        
        Private columnAttributeRow_ID As Global.System.Data.DataColumn
        
        Private columnAttributeRow_CreatedBy As Global.System.Data.DataColumn
        
        Private columnAttributeRow_CreatedDate As Global.System.Data.DataColumn
        
        Private columnAttributeRow_ModifiedBy As Global.System.Data.DataColumn
        
        Private columnAttributeRow_ModifiedDate As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "AttributeRow"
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
        Public ReadOnly Property AttributeRow_DataRow_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeRow_DataRow_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AttributeRow_Original_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeRow_Original_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AttributeRow_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeRow_ID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AttributeRow_CreatedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeRow_CreatedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AttributeRow_CreatedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeRow_CreatedDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AttributeRow_ModifiedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeRow_ModifiedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AttributeRow_ModifiedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttributeRow_ModifiedDate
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As AttributeRowRow
            Get
                Return CType(Me.Rows(index),AttributeRowRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AttributeRowRowChanging As AttributeRowRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AttributeRowRowChanged As AttributeRowRowChangeEventHandler
        
    End Class
    
End Class
