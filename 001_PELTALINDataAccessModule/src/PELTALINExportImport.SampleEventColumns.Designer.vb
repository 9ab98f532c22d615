Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MM_MonitoringStatus_SampleEventDataTable
        Inherits Global.System.Data.TypedTableBase(Of MM_MonitoringStatus_SampleEventRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MM_MonitoringStatus_SampleEventRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MM_MonitoringStatus_SampleEventRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MM_MonitoringStatus_SampleEventRowChanged(Me, New MM_MonitoringStatus_SampleEventRowChangeEvent(CType(e.Row,MM_MonitoringStatus_SampleEventRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MM_MonitoringStatus_SampleEventRowChanging(Me, New MM_MonitoringStatus_SampleEventRowChangeEvent(CType(e.Row,MM_MonitoringStatus_SampleEventRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MM_MonitoringStatus_SampleEventRowDeleted(Me, New MM_MonitoringStatus_SampleEventRowChangeEvent(CType(e.Row,MM_MonitoringStatus_SampleEventRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MM_MonitoringStatus_SampleEventRowDeleting(Me, New MM_MonitoringStatus_SampleEventRowChangeEvent(CType(e.Row,MM_MonitoringStatus_SampleEventRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMM_MonitoringStatus_SampleEventRow(ByVal row As MM_MonitoringStatus_SampleEventRow)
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
            attribute2.FixedValue = "MM_MonitoringStatus_SampleEventDataTable"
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
    Partial Public Class SampleEventDataTable
        Inherits Global.System.Data.TypedTableBase(Of SampleEventRow)
        
        Private columnSampleEvent_GUID As Global.System.Data.DataColumn
        
        Private columnSampleEvent_Plot_GUID As Global.System.Data.DataColumn
        
        Private columnSampleEvent_Date As Global.System.Data.DataColumn
        
        Private columnSampleEvent_DefaultMonitoringStatus As Global.System.Data.DataColumn
        
        Private columnSampleEvent_Who As Global.System.Data.DataColumn
        
        Private columnSampleEvent_Comment As Global.System.Data.DataColumn
        
        Private columnSampleEvent_UV1 As Global.System.Data.DataColumn
        
        Private columnSampleEvent_UV2 As Global.System.Data.DataColumn
        
        Private columnSampleEvent_UV3 As Global.System.Data.DataColumn
        
        Private columnSampleEvent_Original_GUID As Global.System.Data.DataColumn
        
        Private columnSampleEvent_TreatmentUnit As Global.System.Data.DataColumn
        
        Private columnSampleEvent_CreatedBy As Global.System.Data.DataColumn
        
        Private columnSampleEvent_CreatedDate As Global.System.Data.DataColumn
        
        Private columnSampleEvent_ModifiedBy As Global.System.Data.DataColumn
        
        Private columnSampleEvent_ModifiedDate As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SampleEvent"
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
        Public ReadOnly Property SampleEvent_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_Plot_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_Plot_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_DefaultMonitoringStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_DefaultMonitoringStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_WhoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_Who
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_Comment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_UV1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_UV2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_UV3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_Original_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_Original_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_TreatmentUnitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_TreatmentUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_CreatedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_CreatedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_CreatedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_CreatedDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_ModifiedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_ModifiedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleEvent_ModifiedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleEvent_ModifiedDate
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SampleEventRow
            Get
                Return CType(Me.Rows(index),SampleEventRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleEventRowChanging As SampleEventRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleEventRowChanged As SampleEventRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleEventRowDeleting As SampleEventRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleEventRowDeleted As SampleEventRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSampleEventRow(ByVal row As SampleEventRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSampleEventRow( _
                    ByVal SampleEvent_GUID As System.Guid,  _
                    ByVal parentMacroPlotRowByMacroPlot_SampleEvent_FK As MacroPlotRow,  _
                    ByVal SampleEvent_Date As Date,  _
                    ByVal SampleEvent_DefaultMonitoringStatus As String,  _
                    ByVal SampleEvent_Who As String,  _
                    ByVal SampleEvent_Comment As String,  _
                    ByVal SampleEvent_UV1 As String,  _
                    ByVal SampleEvent_UV2 As String,  _
                    ByVal SampleEvent_UV3 As String,  _
                    ByVal SampleEvent_Original_GUID As System.Guid,  _
                    ByVal SampleEvent_TreatmentUnit As String,  _
                    ByVal SampleEvent_CreatedBy As String,  _
                    ByVal SampleEvent_CreatedDate As Date,  _
                    ByVal SampleEvent_ModifiedBy As String,  _
                    ByVal SampleEvent_ModifiedDate As Date) As SampleEventRow
            Dim rowSampleEventRow As SampleEventRow = CType(Me.NewRow,SampleEventRow)
            Dim columnValuesArray() As Object = New Object() {SampleEvent_GUID, Nothing, SampleEvent_Date, SampleEvent_DefaultMonitoringStatus, SampleEvent_Who, SampleEvent_Comment, SampleEvent_UV1, SampleEvent_UV2, SampleEvent_UV3, SampleEvent_Original_GUID, SampleEvent_TreatmentUnit, SampleEvent_CreatedBy, SampleEvent_CreatedDate, SampleEvent_ModifiedBy, SampleEvent_ModifiedDate}
            If (Not (parentMacroPlotRowByMacroPlot_SampleEvent_FK) Is Nothing) Then
                columnValuesArray(1) = parentMacroPlotRowByMacroPlot_SampleEvent_FK(0)
            End If
            rowSampleEventRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSampleEventRow)
            Return rowSampleEventRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindBySampleEvent_GUID(ByVal SampleEvent_GUID As System.Guid) As SampleEventRow
            Return CType(Me.Rows.Find(New Object() {SampleEvent_GUID}),SampleEventRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SampleEventDataTable = CType(MyBase.Clone,SampleEventDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SampleEventDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSampleEvent_GUID = MyBase.Columns("SampleEvent_GUID")
            Me.columnSampleEvent_Plot_GUID = MyBase.Columns("SampleEvent_Plot_GUID")
            Me.columnSampleEvent_Date = MyBase.Columns("SampleEvent_Date")
            Me.columnSampleEvent_DefaultMonitoringStatus = MyBase.Columns("SampleEvent_DefaultMonitoringStatus")
            Me.columnSampleEvent_Who = MyBase.Columns("SampleEvent_Who")
            Me.columnSampleEvent_Comment = MyBase.Columns("SampleEvent_Comment")
            Me.columnSampleEvent_UV1 = MyBase.Columns("SampleEvent_UV1")
            Me.columnSampleEvent_UV2 = MyBase.Columns("SampleEvent_UV2")
            Me.columnSampleEvent_UV3 = MyBase.Columns("SampleEvent_UV3")
            Me.columnSampleEvent_Original_GUID = MyBase.Columns("SampleEvent_Original_GUID")
            Me.columnSampleEvent_TreatmentUnit = MyBase.Columns("SampleEvent_TreatmentUnit")
            Me.columnSampleEvent_CreatedBy = MyBase.Columns("SampleEvent_CreatedBy")
            Me.columnSampleEvent_CreatedDate = MyBase.Columns("SampleEvent_CreatedDate")
            Me.columnSampleEvent_ModifiedBy = MyBase.Columns("SampleEvent_ModifiedBy")
            Me.columnSampleEvent_ModifiedDate = MyBase.Columns("SampleEvent_ModifiedDate")
        End Sub
        
    End Class
    
End Class
