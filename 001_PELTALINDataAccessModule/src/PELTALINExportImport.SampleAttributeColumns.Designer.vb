Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MethodDataTable
        Inherits Global.System.Data.TypedTableBase(Of MethodRow)
        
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
            attribute2.FixedValue = "MethodDataTable"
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
    Partial Public Class SampleAttributeDataTable
        Inherits Global.System.Data.TypedTableBase(Of SampleAttributeRow)
        
        Private columnSampleAtt_GUID As Global.System.Data.DataColumn
        
        Private columnSampleAtt_Method_GUID As Global.System.Data.DataColumn
        
        Private columnSampleAtt_FieldName As Global.System.Data.DataColumn
        
        Private columnSampleAtt_Caption As Global.System.Data.DataColumn
        
        Private columnSampleAtt_Order As Global.System.Data.DataColumn
        
        Private columnSampleAtt_ReadOnly As Global.System.Data.DataColumn
        
        Private columnSampleAtt_Unit_GUID As Global.System.Data.DataColumn
        
        Private columnSampleAtt_DataType_GUID As Global.System.Data.DataColumn
        
        Private columnSampleAtt_DecimalPlaces As Global.System.Data.DataColumn
        
        Private columnSampleAtt_Calculation As Global.System.Data.DataColumn
        
        Private columnSampleAtt_Value_Default As Global.System.Data.DataColumn
        
        Private columnSampleAtt_Value_Minimum As Global.System.Data.DataColumn
        
        Private columnSampleAtt_Value_Length As Global.System.Data.DataColumn
        
        Private columnSampleAtt_DisplayLength As Global.System.Data.DataColumn
        
        Private columnSampleAtt_AllowNull As Global.System.Data.DataColumn
        
        Private columnSampleAtt_Visible As Global.System.Data.DataColumn
        
        Private columnSampleAtt_Description As Global.System.Data.DataColumn
        
        Private columnSampleAtt_DataLevel_GUID As Global.System.Data.DataColumn
        
        Private columnSampleAtt_LimitToList As Global.System.Data.DataColumn
        
        Private columnSampleAtt_Method_ID As Global.System.Data.DataColumn
        
        Private columnSampleAtt_ID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SampleAttribute"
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
        Public ReadOnly Property SampleAtt_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_Method_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_Method_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_FieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_CaptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_Caption
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_OrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_Order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_ReadOnlyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_ReadOnly
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_Unit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_Unit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_DataType_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_DataType_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_DecimalPlacesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_DecimalPlaces
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_CalculationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_Calculation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_Value_DefaultColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_Value_Default
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_Value_MinimumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_Value_Minimum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_Value_LengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_Value_Length
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_DisplayLengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_DisplayLength
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_AllowNullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_AllowNull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_VisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_Visible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_DataLevel_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_DataLevel_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_LimitToListColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_LimitToList
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_Method_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_Method_ID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAtt_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAtt_ID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SampleAttributeRow
            Get
                Return CType(Me.Rows(index),SampleAttributeRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleAttributeRowChanging As SampleAttributeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleAttributeRowChanged As SampleAttributeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleAttributeRowDeleting As SampleAttributeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleAttributeRowDeleted As SampleAttributeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSampleAttributeRow(ByVal row As SampleAttributeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSampleAttributeRow( _
                    ByVal SampleAtt_GUID As System.Guid,  _
                    ByVal SampleAtt_Method_GUID As System.Guid,  _
                    ByVal SampleAtt_FieldName As String,  _
                    ByVal SampleAtt_Caption As String,  _
                    ByVal SampleAtt_Order As Double,  _
                    ByVal SampleAtt_ReadOnly As Boolean,  _
                    ByVal SampleAtt_Unit_GUID As System.Guid,  _
                    ByVal SampleAtt_DataType_GUID As System.Guid,  _
                    ByVal SampleAtt_DecimalPlaces As Integer,  _
                    ByVal SampleAtt_Calculation As String,  _
                    ByVal SampleAtt_Value_Default As String,  _
                    ByVal SampleAtt_Value_Minimum As String,  _
                    ByVal SampleAtt_Value_Length As Integer,  _
                    ByVal SampleAtt_DisplayLength As Integer,  _
                    ByVal SampleAtt_AllowNull As Boolean,  _
                    ByVal SampleAtt_Visible As Boolean,  _
                    ByVal SampleAtt_Description As String,  _
                    ByVal SampleAtt_DataLevel_GUID As System.Guid,  _
                    ByVal SampleAtt_LimitToList As Boolean,  _
                    ByVal SampleAtt_Method_ID As Integer,  _
                    ByVal SampleAtt_ID As Integer) As SampleAttributeRow
            Dim rowSampleAttributeRow As SampleAttributeRow = CType(Me.NewRow,SampleAttributeRow)
            Dim columnValuesArray() As Object = New Object() {SampleAtt_GUID, SampleAtt_Method_GUID, SampleAtt_FieldName, SampleAtt_Caption, SampleAtt_Order, SampleAtt_ReadOnly, SampleAtt_Unit_GUID, SampleAtt_DataType_GUID, SampleAtt_DecimalPlaces, SampleAtt_Calculation, SampleAtt_Value_Default, SampleAtt_Value_Minimum, SampleAtt_Value_Length, SampleAtt_DisplayLength, SampleAtt_AllowNull, SampleAtt_Visible, SampleAtt_Description, SampleAtt_DataLevel_GUID, SampleAtt_LimitToList, SampleAtt_Method_ID, SampleAtt_ID}
            rowSampleAttributeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSampleAttributeRow)
            Return rowSampleAttributeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SampleAttributeDataTable = CType(MyBase.Clone,SampleAttributeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SampleAttributeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSampleAtt_GUID = MyBase.Columns("SampleAtt_GUID")
            Me.columnSampleAtt_Method_GUID = MyBase.Columns("SampleAtt_Method_GUID")
            Me.columnSampleAtt_FieldName = MyBase.Columns("SampleAtt_FieldName")
            Me.columnSampleAtt_Caption = MyBase.Columns("SampleAtt_Caption")
            Me.columnSampleAtt_Order = MyBase.Columns("SampleAtt_Order")
            Me.columnSampleAtt_ReadOnly = MyBase.Columns("SampleAtt_ReadOnly")
            Me.columnSampleAtt_Unit_GUID = MyBase.Columns("SampleAtt_Unit_GUID")
            Me.columnSampleAtt_DataType_GUID = MyBase.Columns("SampleAtt_DataType_GUID")
            Me.columnSampleAtt_DecimalPlaces = MyBase.Columns("SampleAtt_DecimalPlaces")
            Me.columnSampleAtt_Calculation = MyBase.Columns("SampleAtt_Calculation")
            Me.columnSampleAtt_Value_Default = MyBase.Columns("SampleAtt_Value_Default")
            Me.columnSampleAtt_Value_Minimum = MyBase.Columns("SampleAtt_Value_Minimum")
            Me.columnSampleAtt_Value_Length = MyBase.Columns("SampleAtt_Value_Length")
            Me.columnSampleAtt_DisplayLength = MyBase.Columns("SampleAtt_DisplayLength")
            Me.columnSampleAtt_AllowNull = MyBase.Columns("SampleAtt_AllowNull")
            Me.columnSampleAtt_Visible = MyBase.Columns("SampleAtt_Visible")
            Me.columnSampleAtt_Description = MyBase.Columns("SampleAtt_Description")
            Me.columnSampleAtt_DataLevel_GUID = MyBase.Columns("SampleAtt_DataLevel_GUID")
            Me.columnSampleAtt_LimitToList = MyBase.Columns("SampleAtt_LimitToList")
            Me.columnSampleAtt_Method_ID = MyBase.Columns("SampleAtt_Method_ID")
            Me.columnSampleAtt_ID = MyBase.Columns("SampleAtt_ID")
        End Sub
        
    End Class
    
End Class
