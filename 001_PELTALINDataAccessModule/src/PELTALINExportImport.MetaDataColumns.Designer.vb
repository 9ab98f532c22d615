Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MacroPlotDataTable
        Inherits Global.System.Data.TypedTableBase(Of MacroPlotRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MacroPlotRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MacroPlotRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MacroPlotRowChanged(Me, New MacroPlotRowChangeEvent(CType(e.Row,MacroPlotRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MacroPlotRowChanging(Me, New MacroPlotRowChangeEvent(CType(e.Row,MacroPlotRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MacroPlotRowDeleted(Me, New MacroPlotRowChangeEvent(CType(e.Row,MacroPlotRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MacroPlotRowDeleting(Me, New MacroPlotRowChangeEvent(CType(e.Row,MacroPlotRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMacroPlotRow(ByVal row As MacroPlotRow)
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
            attribute2.FixedValue = "MacroPlotDataTable"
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MetaData"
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
        Public ReadOnly Property MetaData_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_ProjectUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_ProjectUnit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_Code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_BurnPrescribeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_BurnPrescribe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_ManageObjColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_ManageObj
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_MonitoringObjColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_MonitoringObj
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_ObjVarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_ObjVar
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_PysDescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_PysDesc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_BioDescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_BioDesc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_RejectCriteriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_RejectCriteria
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_FieldInstColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_FieldInst
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_Comment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_HyperlinkDocsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_HyperlinkDocs
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_lockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_lock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_Original_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_Original_GUID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MetaDataRow
            Get
                Return CType(Me.Rows(index),MetaDataRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MetaDataRowChanging As MetaDataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MetaDataRowChanged As MetaDataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MetaDataRowDeleting As MetaDataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MetaDataRowDeleted As MetaDataRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub AddMetaDataRow(ByVal row As MetaDataRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function AddMetaDataRow( _
                    ByVal MetaData_GUID As System.Guid,  _
                    ByVal parentProjectUnitRowByProjectUnit_MetaData_FK As ProjectUnitRow,  _
                    ByVal MetaData_Code As String,  _
                    ByVal MetaData_Name As String,  _
                    ByVal MetaData_BurnPrescribe As String,  _
                    ByVal MetaData_ManageObj As String,  _
                    ByVal MetaData_MonitoringObj As String,  _
                    ByVal MetaData_ObjVar As String,  _
                    ByVal MetaData_PysDesc As String,  _
                    ByVal MetaData_BioDesc As String,  _
                    ByVal MetaData_RejectCriteria As String,  _
                    ByVal MetaData_FieldInst As String,  _
                    ByVal MetaData_Date As Date,  _
                    ByVal MetaData_Comment As String,  _
                    ByVal MetaData_HyperlinkDocs As String,  _
                    ByVal MetaData_lock As Boolean,  _
                    ByVal MetaData_Original_GUID As System.Guid) As MetaDataRow
            Dim rowMetaDataRow As MetaDataRow = CType(Me.NewRow,MetaDataRow)
            Dim columnValuesArray() As Object = New Object() {MetaData_GUID, Nothing, MetaData_Code, MetaData_Name, MetaData_BurnPrescribe, MetaData_ManageObj, MetaData_MonitoringObj, MetaData_ObjVar, MetaData_PysDesc, MetaData_BioDesc, MetaData_RejectCriteria, MetaData_FieldInst, MetaData_Date, MetaData_Comment, MetaData_HyperlinkDocs, MetaData_lock, MetaData_Original_GUID}
            If (Not (parentProjectUnitRowByProjectUnit_MetaData_FK) Is Nothing) Then
                columnValuesArray(1) = parentProjectUnitRowByProjectUnit_MetaData_FK(0)
            End If
            rowMetaDataRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMetaDataRow)
            Return rowMetaDataRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMetaData_GUID(ByVal MetaData_GUID As System.Guid) As MetaDataRow
            Return CType(Me.Rows.Find(New Object() {MetaData_GUID}),MetaDataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MetaDataDataTable = CType(MyBase.Clone,MetaDataDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MetaDataDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMetaData_GUID = MyBase.Columns("MetaData_GUID")
            Me.columnMetaData_ProjectUnit_GUID = MyBase.Columns("MetaData_ProjectUnit_GUID")
            Me.columnMetaData_Code = MyBase.Columns("MetaData_Code")
            Me.columnMetaData_Name = MyBase.Columns("MetaData_Name")
            Me.columnMetaData_BurnPrescribe = MyBase.Columns("MetaData_BurnPrescribe")
            Me.columnMetaData_ManageObj = MyBase.Columns("MetaData_ManageObj")
            Me.columnMetaData_MonitoringObj = MyBase.Columns("MetaData_MonitoringObj")
            Me.columnMetaData_ObjVar = MyBase.Columns("MetaData_ObjVar")
            Me.columnMetaData_PysDesc = MyBase.Columns("MetaData_PysDesc")
            Me.columnMetaData_BioDesc = MyBase.Columns("MetaData_BioDesc")
            Me.columnMetaData_RejectCriteria = MyBase.Columns("MetaData_RejectCriteria")
            Me.columnMetaData_FieldInst = MyBase.Columns("MetaData_FieldInst")
            Me.columnMetaData_Date = MyBase.Columns("MetaData_Date")
            Me.columnMetaData_Comment = MyBase.Columns("MetaData_Comment")
            Me.columnMetaData_HyperlinkDocs = MyBase.Columns("MetaData_HyperlinkDocs")
            Me.columnMetaData_lock = MyBase.Columns("MetaData_lock")
            Me.columnMetaData_Original_GUID = MyBase.Columns("MetaData_Original_GUID")
        End Sub
        
    End Class
    
End Class
