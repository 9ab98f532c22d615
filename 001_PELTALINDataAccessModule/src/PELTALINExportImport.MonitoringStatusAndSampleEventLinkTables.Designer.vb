Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MonitoringStatusDataTable
        Inherits Global.System.Data.TypedTableBase(Of MonitoringStatusRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMonitoringStatus_GUID = MyBase.Columns("MonitoringStatus_GUID")
            Me.columnMonitoringStatus_ProjectUnit_GUID = MyBase.Columns("MonitoringStatus_ProjectUnit_GUID")
            Me.columnMonitoringStatus_Prefix = MyBase.Columns("MonitoringStatus_Prefix")
            Me.columnMonitoringStatus_Base = MyBase.Columns("MonitoringStatus_Base")
            Me.columnMonitoringStatus_Suffix = MyBase.Columns("MonitoringStatus_Suffix")
            Me.columnMonitoringStatus_Order = MyBase.Columns("MonitoringStatus_Order")
            Me.columnMonitoringStatus_Comment = MyBase.Columns("MonitoringStatus_Comment")
            Me.columnMonitoringStatus_UV1 = MyBase.Columns("MonitoringStatus_UV1")
            Me.columnMonitoringStatus_UV2 = MyBase.Columns("MonitoringStatus_UV2")
            Me.columnMonitoringStatus_UV3 = MyBase.Columns("MonitoringStatus_UV3")
            Me.columnMonitoringStatus_Name = MyBase.Columns("MonitoringStatus_Name")
            Me.columnMonitoringStatus_Original_GUID = MyBase.Columns("MonitoringStatus_Original_GUID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMonitoringStatus_GUID = New Global.System.Data.DataColumn("MonitoringStatus_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_GUID)
            Me.columnMonitoringStatus_ProjectUnit_GUID = New Global.System.Data.DataColumn("MonitoringStatus_ProjectUnit_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_ProjectUnit_GUID)
            Me.columnMonitoringStatus_Prefix = New Global.System.Data.DataColumn("MonitoringStatus_Prefix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Prefix)
            Me.columnMonitoringStatus_Base = New Global.System.Data.DataColumn("MonitoringStatus_Base", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Base)
            Me.columnMonitoringStatus_Suffix = New Global.System.Data.DataColumn("MonitoringStatus_Suffix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Suffix)
            Me.columnMonitoringStatus_Order = New Global.System.Data.DataColumn("MonitoringStatus_Order", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Order)
            Me.columnMonitoringStatus_Comment = New Global.System.Data.DataColumn("MonitoringStatus_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Comment)
            Me.columnMonitoringStatus_UV1 = New Global.System.Data.DataColumn("MonitoringStatus_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_UV1)
            Me.columnMonitoringStatus_UV2 = New Global.System.Data.DataColumn("MonitoringStatus_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_UV2)
            Me.columnMonitoringStatus_UV3 = New Global.System.Data.DataColumn("MonitoringStatus_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_UV3)
            Me.columnMonitoringStatus_Name = New Global.System.Data.DataColumn("MonitoringStatus_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Name)
            Me.columnMonitoringStatus_Original_GUID = New Global.System.Data.DataColumn("MonitoringStatus_Original_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Original_GUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMonitoringStatus_GUID}, true))
            Me.columnMonitoringStatus_GUID.AllowDBNull = false
            Me.columnMonitoringStatus_GUID.Unique = true
            Me.columnMonitoringStatus_ProjectUnit_GUID.AllowDBNull = false
            Me.columnMonitoringStatus_Prefix.MaxLength = 50
            Me.columnMonitoringStatus_Base.MaxLength = 50
            Me.columnMonitoringStatus_Suffix.MaxLength = 50
            Me.columnMonitoringStatus_Comment.MaxLength = 4000
            Me.columnMonitoringStatus_UV1.MaxLength = 255
            Me.columnMonitoringStatus_UV2.MaxLength = 255
            Me.columnMonitoringStatus_UV3.MaxLength = 255
            Me.columnMonitoringStatus_Name.MaxLength = 150
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMonitoringStatusRow() As MonitoringStatusRow
            Return CType(Me.NewRow,MonitoringStatusRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MonitoringStatusRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MonitoringStatusRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MonitoringStatusRowChangedEvent) Is Nothing) Then
                RaiseEvent MonitoringStatusRowChanged(Me, New MonitoringStatusRowChangeEvent(CType(e.Row,MonitoringStatusRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MonitoringStatusRowChangingEvent) Is Nothing) Then
                RaiseEvent MonitoringStatusRowChanging(Me, New MonitoringStatusRowChangeEvent(CType(e.Row,MonitoringStatusRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MonitoringStatusRowDeletedEvent) Is Nothing) Then
                RaiseEvent MonitoringStatusRowDeleted(Me, New MonitoringStatusRowChangeEvent(CType(e.Row,MonitoringStatusRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MonitoringStatusRowDeletingEvent) Is Nothing) Then
                RaiseEvent MonitoringStatusRowDeleting(Me, New MonitoringStatusRowChangeEvent(CType(e.Row,MonitoringStatusRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMonitoringStatusRow(ByVal row As MonitoringStatusRow)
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
            attribute2.FixedValue = "MonitoringStatusDataTable"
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
    Partial Public Class MM_MonitoringStatus_SampleEventDataTable
        Inherits Global.System.Data.TypedTableBase(Of MM_MonitoringStatus_SampleEventRow)
        
        Private columnMM_MonitoringStatus_GUID As Global.System.Data.DataColumn
        
        Private columnMM_SampleEvent_GUID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MM_MonitoringStatus_SampleEvent"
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
        Public ReadOnly Property MM_MonitoringStatus_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_MonitoringStatus_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MM_SampleEvent_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_SampleEvent_GUID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MM_MonitoringStatus_SampleEventRow
            Get
                Return CType(Me.Rows(index),MM_MonitoringStatus_SampleEventRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_MonitoringStatus_SampleEventRowChanging As MM_MonitoringStatus_SampleEventRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_MonitoringStatus_SampleEventRowChanged As MM_MonitoringStatus_SampleEventRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_MonitoringStatus_SampleEventRowDeleting As MM_MonitoringStatus_SampleEventRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_MonitoringStatus_SampleEventRowDeleted As MM_MonitoringStatus_SampleEventRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMM_MonitoringStatus_SampleEventRow(ByVal row As MM_MonitoringStatus_SampleEventRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMM_MonitoringStatus_SampleEventRow(ByVal parentMonitoringStatusRowByMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK As MonitoringStatusRow, ByVal parentSampleEventRowBySampleEvent_MM_MonitoringStatus_SampleEvent_FK As SampleEventRow) As MM_MonitoringStatus_SampleEventRow
            Dim rowMM_MonitoringStatus_SampleEventRow As MM_MonitoringStatus_SampleEventRow = CType(Me.NewRow,MM_MonitoringStatus_SampleEventRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing}
            If (Not (parentMonitoringStatusRowByMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK) Is Nothing) Then
                columnValuesArray(0) = parentMonitoringStatusRowByMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK(0)
            End If
            If (Not (parentSampleEventRowBySampleEvent_MM_MonitoringStatus_SampleEvent_FK) Is Nothing) Then
                columnValuesArray(1) = parentSampleEventRowBySampleEvent_MM_MonitoringStatus_SampleEvent_FK(0)
            End If
            rowMM_MonitoringStatus_SampleEventRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMM_MonitoringStatus_SampleEventRow)
            Return rowMM_MonitoringStatus_SampleEventRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMM_MonitoringStatus_GUIDMM_SampleEvent_GUID(ByVal MM_MonitoringStatus_GUID As System.Guid, ByVal MM_SampleEvent_GUID As System.Guid) As MM_MonitoringStatus_SampleEventRow
            Return CType(Me.Rows.Find(New Object() {MM_MonitoringStatus_GUID, MM_SampleEvent_GUID}),MM_MonitoringStatus_SampleEventRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MM_MonitoringStatus_SampleEventDataTable = CType(MyBase.Clone,MM_MonitoringStatus_SampleEventDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MM_MonitoringStatus_SampleEventDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMM_MonitoringStatus_GUID = MyBase.Columns("MM_MonitoringStatus_GUID")
            Me.columnMM_SampleEvent_GUID = MyBase.Columns("MM_SampleEvent_GUID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMM_MonitoringStatus_GUID = New Global.System.Data.DataColumn("MM_MonitoringStatus_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_MonitoringStatus_GUID)
            Me.columnMM_SampleEvent_GUID = New Global.System.Data.DataColumn("MM_SampleEvent_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_SampleEvent_GUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMM_MonitoringStatus_GUID, Me.columnMM_SampleEvent_GUID}, true))
            Me.columnMM_MonitoringStatus_GUID.AllowDBNull = false
            Me.columnMM_SampleEvent_GUID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMM_MonitoringStatus_SampleEventRow() As MM_MonitoringStatus_SampleEventRow
            Return CType(Me.NewRow,MM_MonitoringStatus_SampleEventRow)
        End Function
        
    End Class
    
End Class
