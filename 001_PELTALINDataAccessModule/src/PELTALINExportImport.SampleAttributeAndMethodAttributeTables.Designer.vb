Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SampleAttributeDataTable
        Inherits Global.System.Data.TypedTableBase(Of SampleAttributeRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSampleAtt_GUID = New Global.System.Data.DataColumn("SampleAtt_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_GUID)
            Me.columnSampleAtt_Method_GUID = New Global.System.Data.DataColumn("SampleAtt_Method_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Method_GUID)
            Me.columnSampleAtt_FieldName = New Global.System.Data.DataColumn("SampleAtt_FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_FieldName)
            Me.columnSampleAtt_Caption = New Global.System.Data.DataColumn("SampleAtt_Caption", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Caption)
            Me.columnSampleAtt_Order = New Global.System.Data.DataColumn("SampleAtt_Order", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Order)
            Me.columnSampleAtt_ReadOnly = New Global.System.Data.DataColumn("SampleAtt_ReadOnly", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_ReadOnly)
            Me.columnSampleAtt_Unit_GUID = New Global.System.Data.DataColumn("SampleAtt_Unit_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Unit_GUID)
            Me.columnSampleAtt_DataType_GUID = New Global.System.Data.DataColumn("SampleAtt_DataType_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_DataType_GUID)
            Me.columnSampleAtt_DecimalPlaces = New Global.System.Data.DataColumn("SampleAtt_DecimalPlaces", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_DecimalPlaces)
            Me.columnSampleAtt_Calculation = New Global.System.Data.DataColumn("SampleAtt_Calculation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Calculation)
            Me.columnSampleAtt_Value_Default = New Global.System.Data.DataColumn("SampleAtt_Value_Default", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Value_Default)
            Me.columnSampleAtt_Value_Minimum = New Global.System.Data.DataColumn("SampleAtt_Value_Minimum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Value_Minimum)
            Me.columnSampleAtt_Value_Length = New Global.System.Data.DataColumn("SampleAtt_Value_Length", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Value_Length)
            Me.columnSampleAtt_DisplayLength = New Global.System.Data.DataColumn("SampleAtt_DisplayLength", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_DisplayLength)
            Me.columnSampleAtt_AllowNull = New Global.System.Data.DataColumn("SampleAtt_AllowNull", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_AllowNull)
            Me.columnSampleAtt_Visible = New Global.System.Data.DataColumn("SampleAtt_Visible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Visible)
            Me.columnSampleAtt_Description = New Global.System.Data.DataColumn("SampleAtt_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Description)
            Me.columnSampleAtt_DataLevel_GUID = New Global.System.Data.DataColumn("SampleAtt_DataLevel_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_DataLevel_GUID)
            Me.columnSampleAtt_LimitToList = New Global.System.Data.DataColumn("SampleAtt_LimitToList", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_LimitToList)
            Me.columnSampleAtt_Method_ID = New Global.System.Data.DataColumn("SampleAtt_Method_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Method_ID)
            Me.columnSampleAtt_ID = New Global.System.Data.DataColumn("SampleAtt_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_ID)
            Me.columnSampleAtt_GUID.AllowDBNull = false
            Me.columnSampleAtt_Method_GUID.AllowDBNull = false
            Me.columnSampleAtt_FieldName.MaxLength = 50
            Me.columnSampleAtt_Caption.MaxLength = 100
            Me.columnSampleAtt_ReadOnly.AllowDBNull = false
            Me.columnSampleAtt_Unit_GUID.AllowDBNull = false
            Me.columnSampleAtt_DataType_GUID.AllowDBNull = false
            Me.columnSampleAtt_Calculation.MaxLength = 1073741823
            Me.columnSampleAtt_Value_Default.MaxLength = 50
            Me.columnSampleAtt_Value_Minimum.MaxLength = 50
            Me.columnSampleAtt_AllowNull.AllowDBNull = false
            Me.columnSampleAtt_Visible.AllowDBNull = false
            Me.columnSampleAtt_Description.MaxLength = 4000
            Me.columnSampleAtt_DataLevel_GUID.AllowDBNull = false
            Me.columnSampleAtt_LimitToList.AllowDBNull = false
            Me.columnSampleAtt_Method_ID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSampleAttributeRow() As SampleAttributeRow
            Return CType(Me.NewRow,SampleAttributeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SampleAttributeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SampleAttributeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SampleAttributeRowChangedEvent) Is Nothing) Then
                RaiseEvent SampleAttributeRowChanged(Me, New SampleAttributeRowChangeEvent(CType(e.Row,SampleAttributeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SampleAttributeRowChangingEvent) Is Nothing) Then
                RaiseEvent SampleAttributeRowChanging(Me, New SampleAttributeRowChangeEvent(CType(e.Row,SampleAttributeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SampleAttributeRowDeletedEvent) Is Nothing) Then
                RaiseEvent SampleAttributeRowDeleted(Me, New SampleAttributeRowChangeEvent(CType(e.Row,SampleAttributeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SampleAttributeRowDeletingEvent) Is Nothing) Then
                RaiseEvent SampleAttributeRowDeleting(Me, New SampleAttributeRowChangeEvent(CType(e.Row,SampleAttributeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSampleAttributeRow(ByVal row As SampleAttributeRow)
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
            attribute2.FixedValue = "SampleAttributeDataTable"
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
    Partial Public Class MethodAttributeDataTable
        Inherits Global.System.Data.TypedTableBase(Of MethodAttributeRow)
        
        Private columnMethodAtt_GUID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Method_GUID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_FieldName As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Caption As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Order As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Unit_GUID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_DataType_GUID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_DecimalPlaces As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Calculation As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Rolldown As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Value_Default As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Value_Minimum As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Value_Maximum As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Value_Length As Global.System.Data.DataColumn
        
        Private columnMethodAtt_DisplayLength As Global.System.Data.DataColumn
        
        Private columnMethodAtt_AllowNull As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Visible As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Description As Global.System.Data.DataColumn
        
        Private columnMethodAtt_DataLevel_GUID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_LimitToList As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Method_ID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_ID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MethodAttribute"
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
        Public ReadOnly Property MethodAtt_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Method_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Method_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_FieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_CaptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Caption
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_OrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Unit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Unit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_DataType_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_DataType_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_DecimalPlacesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_DecimalPlaces
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_CalculationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Calculation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_RolldownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Rolldown
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Value_DefaultColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Value_Default
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Value_MinimumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Value_Minimum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Value_MaximumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Value_Maximum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Value_LengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Value_Length
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_DisplayLengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_DisplayLength
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_AllowNullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_AllowNull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_VisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Visible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_DataLevel_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_DataLevel_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_LimitToListColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_LimitToList
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Method_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Method_ID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_ID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MethodAttributeRow
            Get
                Return CType(Me.Rows(index),MethodAttributeRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeRowChanging As MethodAttributeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeRowChanged As MethodAttributeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeRowDeleting As MethodAttributeRowChangeEventHandler
        
    End Class
    
End Class
