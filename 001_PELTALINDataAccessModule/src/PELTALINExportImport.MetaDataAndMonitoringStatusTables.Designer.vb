Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MetaDataDataTable
        Inherits Global.System.Data.TypedTableBase(Of MetaDataRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMetaData_GUID = New Global.System.Data.DataColumn("MetaData_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_GUID)
            Me.columnMetaData_ProjectUnit_GUID = New Global.System.Data.DataColumn("MetaData_ProjectUnit_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_ProjectUnit_GUID)
            Me.columnMetaData_Code = New Global.System.Data.DataColumn("MetaData_Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_Code)
            Me.columnMetaData_Name = New Global.System.Data.DataColumn("MetaData_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_Name)
            Me.columnMetaData_BurnPrescribe = New Global.System.Data.DataColumn("MetaData_BurnPrescribe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_BurnPrescribe)
            Me.columnMetaData_ManageObj = New Global.System.Data.DataColumn("MetaData_ManageObj", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_ManageObj)
            Me.columnMetaData_MonitoringObj = New Global.System.Data.DataColumn("MetaData_MonitoringObj", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_MonitoringObj)
            Me.columnMetaData_ObjVar = New Global.System.Data.DataColumn("MetaData_ObjVar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_ObjVar)
            Me.columnMetaData_PysDesc = New Global.System.Data.DataColumn("MetaData_PysDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_PysDesc)
            Me.columnMetaData_BioDesc = New Global.System.Data.DataColumn("MetaData_BioDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_BioDesc)
            Me.columnMetaData_RejectCriteria = New Global.System.Data.DataColumn("MetaData_RejectCriteria", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_RejectCriteria)
            Me.columnMetaData_FieldInst = New Global.System.Data.DataColumn("MetaData_FieldInst", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_FieldInst)
            Me.columnMetaData_Date = New Global.System.Data.DataColumn("MetaData_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_Date)
            Me.columnMetaData_Comment = New Global.System.Data.DataColumn("MetaData_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_Comment)
            Me.columnMetaData_HyperlinkDocs = New Global.System.Data.DataColumn("MetaData_HyperlinkDocs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_HyperlinkDocs)
            Me.columnMetaData_lock = New Global.System.Data.DataColumn("MetaData_lock", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_lock)
            Me.columnMetaData_Original_GUID = New Global.System.Data.DataColumn("MetaData_Original_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMetaData_Original_GUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMetaData_GUID}, true))
            Me.columnMetaData_GUID.AllowDBNull = false
            Me.columnMetaData_GUID.Unique = true
            Me.columnMetaData_ProjectUnit_GUID.AllowDBNull = false
            Me.columnMetaData_Code.MaxLength = 255
            Me.columnMetaData_Name.MaxLength = 50
            Me.columnMetaData_BurnPrescribe.MaxLength = 1073741823
            Me.columnMetaData_ManageObj.MaxLength = 1073741823
            Me.columnMetaData_MonitoringObj.MaxLength = 1073741823
            Me.columnMetaData_ObjVar.MaxLength = 1073741823
            Me.columnMetaData_PysDesc.MaxLength = 1073741823
            Me.columnMetaData_BioDesc.MaxLength = 1073741823
            Me.columnMetaData_RejectCriteria.MaxLength = 1073741823
            Me.columnMetaData_FieldInst.MaxLength = 1073741823
            Me.columnMetaData_Comment.MaxLength = 1073741823
            Me.columnMetaData_HyperlinkDocs.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMetaDataRow() As MetaDataRow
            Return CType(Me.NewRow,MetaDataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MetaDataRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MetaDataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MetaDataRowChanged(Me, New MetaDataRowChangeEvent(CType(e.Row,MetaDataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MetaDataRowChanging(Me, New MetaDataRowChangeEvent(CType(e.Row,MetaDataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MetaDataRowDeleted(Me, New MetaDataRowChangeEvent(CType(e.Row,MetaDataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MetaDataRowDeleting(Me, New MetaDataRowChangeEvent(CType(e.Row,MetaDataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMetaDataRow(ByVal row As MetaDataRow)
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
            attribute2.FixedValue = "MetaDataDataTable"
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
    Partial Public Class MonitoringStatusDataTable
        Inherits Global.System.Data.TypedTableBase(Of MonitoringStatusRow)
        
        Private columnMonitoringStatus_GUID As Global.System.Data.DataColumn
        
        Private columnMonitoringStatus_ProjectUnit_GUID As Global.System.Data.DataColumn
        
        Private columnMonitoringStatus_Prefix As Global.System.Data.DataColumn
        
        Private columnMonitoringStatus_Base As Global.System.Data.DataColumn
        
        Private columnMonitoringStatus_Suffix As Global.System.Data.DataColumn
        
        Private columnMonitoringStatus_Order As Global.System.Data.DataColumn
        
        Private columnMonitoringStatus_Comment As Global.System.Data.DataColumn
        
        Private columnMonitoringStatus_UV1 As Global.System.Data.DataColumn
        
        Private columnMonitoringStatus_UV2 As Global.System.Data.DataColumn
        
        Private columnMonitoringStatus_UV3 As Global.System.Data.DataColumn
        
        Private columnMonitoringStatus_Name As Global.System.Data.DataColumn
        
        Private columnMonitoringStatus_Original_GUID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MonitoringStatus"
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
        Public ReadOnly Property MonitoringStatus_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_ProjectUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_ProjectUnit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_PrefixColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Prefix
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_BaseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Base
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_SuffixColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Suffix
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_OrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Comment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_UV1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_UV2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_UV3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_Original_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Original_GUID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MonitoringStatusRow
            Get
                Return CType(Me.Rows(index),MonitoringStatusRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonitoringStatusRowChanging As MonitoringStatusRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonitoringStatusRowChanged As MonitoringStatusRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonitoringStatusRowDeleting As MonitoringStatusRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonitoringStatusRowDeleted As MonitoringStatusRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMonitoringStatusRow(ByVal row As MonitoringStatusRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMonitoringStatusRow( _
                    ByVal MonitoringStatus_GUID As System.Guid,  _
                    ByVal parentProjectUnitRowByProjectUnit_MonitoringStatus_FK As ProjectUnitRow,  _
                    ByVal MonitoringStatus_Prefix As String,  _
                    ByVal MonitoringStatus_Base As String,  _
                    ByVal MonitoringStatus_Suffix As String,  _
                    ByVal MonitoringStatus_Order As Integer,  _
                    ByVal MonitoringStatus_Comment As String,  _
                    ByVal MonitoringStatus_UV1 As String,  _
                    ByVal MonitoringStatus_UV2 As String,  _
                    ByVal MonitoringStatus_UV3 As String,  _
                    ByVal MonitoringStatus_Name As String,  _
                    ByVal MonitoringStatus_Original_GUID As System.Guid) As MonitoringStatusRow
            Dim rowMonitoringStatusRow As MonitoringStatusRow = CType(Me.NewRow,MonitoringStatusRow)
            Dim columnValuesArray() As Object = New Object() {MonitoringStatus_GUID, Nothing, MonitoringStatus_Prefix, MonitoringStatus_Base, MonitoringStatus_Suffix, MonitoringStatus_Order, MonitoringStatus_Comment, MonitoringStatus_UV1, MonitoringStatus_UV2, MonitoringStatus_UV3, MonitoringStatus_Name, MonitoringStatus_Original_GUID}
            If (Not (parentProjectUnitRowByProjectUnit_MonitoringStatus_FK) Is Nothing) Then
                columnValuesArray(1) = parentProjectUnitRowByProjectUnit_MonitoringStatus_FK(0)
            End If
            rowMonitoringStatusRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMonitoringStatusRow)
            Return rowMonitoringStatusRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMonitoringStatus_GUID(ByVal MonitoringStatus_GUID As System.Guid) As MonitoringStatusRow
            Return CType(Me.Rows.Find(New Object() {MonitoringStatus_GUID}),MonitoringStatusRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MonitoringStatusDataTable = CType(MyBase.Clone,MonitoringStatusDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MonitoringStatusDataTable()
        End Function
        
    End Class
    
End Class
