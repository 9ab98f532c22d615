Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MM_SampleEvent_ProtocolDataTable
        Inherits Global.System.Data.TypedTableBase(Of MM_SampleEvent_ProtocolRow)
        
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
        Public ReadOnly Property MM_SampleEvent_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_SampleEvent_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MM_Protocol_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_Protocol_GUID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MM_SampleEvent_ProtocolRow
            Get
                Return CType(Me.Rows(index),MM_SampleEvent_ProtocolRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_SampleEvent_ProtocolRowChanging As MM_SampleEvent_ProtocolRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_SampleEvent_ProtocolRowChanged As MM_SampleEvent_ProtocolRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_SampleEvent_ProtocolRowDeleting As MM_SampleEvent_ProtocolRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_SampleEvent_ProtocolRowDeleted As MM_SampleEvent_ProtocolRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMM_SampleEvent_ProtocolRow(ByVal row As MM_SampleEvent_ProtocolRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMM_SampleEvent_ProtocolRow(ByVal parentSampleEventRowBySampleEvent_MM_SampleEvent_Protocol_FK As SampleEventRow, ByVal MM_Protocol_GUID As System.Guid) As MM_SampleEvent_ProtocolRow
            Dim rowMM_SampleEvent_ProtocolRow As MM_SampleEvent_ProtocolRow = CType(Me.NewRow,MM_SampleEvent_ProtocolRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, MM_Protocol_GUID}
            If (Not (parentSampleEventRowBySampleEvent_MM_SampleEvent_Protocol_FK) Is Nothing) Then
                columnValuesArray(0) = parentSampleEventRowBySampleEvent_MM_SampleEvent_Protocol_FK(0)
            End If
            rowMM_SampleEvent_ProtocolRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMM_SampleEvent_ProtocolRow)
            Return rowMM_SampleEvent_ProtocolRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMM_SampleEvent_GUIDMM_Protocol_GUID(ByVal MM_SampleEvent_GUID As System.Guid, ByVal MM_Protocol_GUID As System.Guid) As MM_SampleEvent_ProtocolRow
            Return CType(Me.Rows.Find(New Object() {MM_SampleEvent_GUID, MM_Protocol_GUID}),MM_SampleEvent_ProtocolRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MM_SampleEvent_ProtocolDataTable = CType(MyBase.Clone,MM_SampleEvent_ProtocolDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MM_SampleEvent_ProtocolDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMM_SampleEvent_GUID = MyBase.Columns("MM_SampleEvent_GUID")
            Me.columnMM_Protocol_GUID = MyBase.Columns("MM_Protocol_GUID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMM_SampleEvent_GUID = New Global.System.Data.DataColumn("MM_SampleEvent_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_SampleEvent_GUID)
            Me.columnMM_Protocol_GUID = New Global.System.Data.DataColumn("MM_Protocol_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_Protocol_GUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMM_SampleEvent_GUID, Me.columnMM_Protocol_GUID}, true))
            Me.columnMM_SampleEvent_GUID.AllowDBNull = false
            Me.columnMM_Protocol_GUID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMM_SampleEvent_ProtocolRow() As MM_SampleEvent_ProtocolRow
            Return CType(Me.NewRow,MM_SampleEvent_ProtocolRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MM_SampleEvent_ProtocolRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MM_SampleEvent_ProtocolRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MM_SampleEvent_ProtocolRowChangedEvent) Is Nothing) Then
                RaiseEvent MM_SampleEvent_ProtocolRowChanged(Me, New MM_SampleEvent_ProtocolRowChangeEvent(CType(e.Row,MM_SampleEvent_ProtocolRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MM_SampleEvent_ProtocolRowChangingEvent) Is Nothing) Then
                RaiseEvent MM_SampleEvent_ProtocolRowChanging(Me, New MM_SampleEvent_ProtocolRowChangeEvent(CType(e.Row,MM_SampleEvent_ProtocolRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MM_SampleEvent_ProtocolRowDeletedEvent) Is Nothing) Then
                RaiseEvent MM_SampleEvent_ProtocolRowDeleted(Me, New MM_SampleEvent_ProtocolRowChangeEvent(CType(e.Row,MM_SampleEvent_ProtocolRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MM_SampleEvent_ProtocolRowDeletingEvent) Is Nothing) Then
                RaiseEvent MM_SampleEvent_ProtocolRowDeleting(Me, New MM_SampleEvent_ProtocolRowChangeEvent(CType(e.Row,MM_SampleEvent_ProtocolRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMM_SampleEvent_ProtocolRow(ByVal row As MM_SampleEvent_ProtocolRow)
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
            attribute2.FixedValue = "MM_SampleEvent_ProtocolDataTable"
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
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonitoringStatusRowChanging As MonitoringStatusRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonitoringStatusRowChanged As MonitoringStatusRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonitoringStatusRowDeleting As MonitoringStatusRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MonitoringStatusRowDeleted As MonitoringStatusRowChangeEventHandler
        
        Private Sub MonitoringStatusDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                Select Case e.Column.ColumnName
                    Case Me.MonitoringStatus_GUIDColumn.ColumnName
                        Me.MonitoringStatus_GUIDValidation(sender, e)
                    Case Me.MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName
                        Me.MonitoringStatus_ProjectUnit_GUIDValidation(sender, e)
                    Case Me.MonitoringStatus_PrefixColumn.ColumnName
                        Me.MonitoringStatus_PrefixValidation(sender, e)
                    Case Me.MonitoringStatus_BaseColumn.ColumnName
                        Me.MonitoringStatus_BaseValidation(sender, e)
                    Case Me.MonitoringStatus_SuffixColumn.ColumnName
                        Me.MonitoringStatus_SuffixValidation(sender, e)
                    Case Me.MonitoringStatus_OrderColumn.ColumnName
                        Me.MonitoringStatus_OrderValidation(sender, e)
                    Case Me.MonitoringStatus_CommentColumn.ColumnName
                        Me.MonitoringStatus_CommentValidation(sender, e)
                    Case Me.MonitoringStatus_UV1Column.ColumnName
                        Me.MonitoringStatus_UV1Validation(sender, e)
                    Case Me.MonitoringStatus_UV2Column.ColumnName
                        Me.MonitoringStatus_UV2Validation(sender, e)
                    Case Me.MonitoringStatus_UV3Column.ColumnName
                        Me.MonitoringStatus_UV3Validation(sender, e)
                End Select
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub MonitoringStatusDataTable_MonitoringStatusRowChanged(ByVal sender As Object, ByVal e As MonitoringStatusRowChangeEvent) Handles Me.MonitoringStatusRowChanged
            Try
                If Not Me.IsInitialized Then
                    Exit Sub
                End If
                If (e.Action <> System.Data.DataRowAction.Rollback) And (e.Row.RowState <> System.Data.DataRowState.Deleted) And (e.Row.RowState <> System.Data.DataRowState.Detached) Then
                    For Each col As System.Data.DataColumn In e.Row.Table.Columns
                        MonitoringStatusDataTable_ColumnChanging(sender, New System.Data.DataColumnChangeEventArgs(e.Row, col, e.Row.Item(col)))
                    Next
                End If
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
    End Class
    
End Class
End Namespace
