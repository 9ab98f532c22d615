Option Strict Off
Option Explicit On

Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    

    Partial Public Class MM_MonitoringStatus_SampleEventDataTable
        Inherits Global.System.Data.TypedTableBase(Of MM_MonitoringStatus_SampleEventRow)
        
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
        Public Overloads Function AddMM_MonitoringStatus_SampleEventRow(ByVal parentMonitoringStatusRowByMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK As MonitoringStatusRow, ByVal parentSampleEventRowBySampleEvent_MM_MonitoringStatus_SampleEvent_FK As SampleEventRow, ByVal MM_ProjectUnit_GUID As System.Guid, ByVal MM_Macroplot_GUID As String) As MM_MonitoringStatus_SampleEventRow
            Dim rowMM_MonitoringStatus_SampleEventRow As MM_MonitoringStatus_SampleEventRow = CType(Me.NewRow,MM_MonitoringStatus_SampleEventRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, MM_ProjectUnit_GUID, MM_Macroplot_GUID}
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
        Public Overloads Function AddMM_MonitoringStatus_SampleEventRow(ByVal parentMonitoringStatusRowByMonitoringStatus_MM_MonitoringStatus_SampleEvent_FK As MonitoringStatusRow, ByVal parentSampleEventRowBySampleEvent_MM_MonitoringStatus_SampleEvent_FK As SampleEventRow) As MM_MonitoringStatus_SampleEventRow
            Dim rowMM_MonitoringStatus_SampleEventRow As MM_MonitoringStatus_SampleEventRow = CType(Me.NewRow,MM_MonitoringStatus_SampleEventRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, Nothing, Nothing}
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
            Me.columnMM_ProjectUnit_GUID = MyBase.Columns("MM_ProjectUnit_GUID")
            Me.columnMM_Macroplot_GUID = MyBase.Columns("MM_Macroplot_GUID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMM_MonitoringStatus_GUID = New Global.System.Data.DataColumn("MM_MonitoringStatus_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_MonitoringStatus_GUID)
            Me.columnMM_SampleEvent_GUID = New Global.System.Data.DataColumn("MM_SampleEvent_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_SampleEvent_GUID)
            Me.columnMM_ProjectUnit_GUID = New Global.System.Data.DataColumn("MM_ProjectUnit_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_ProjectUnit_GUID)
            Me.columnMM_Macroplot_GUID = New Global.System.Data.DataColumn("MM_Macroplot_GUID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_Macroplot_GUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMM_MonitoringStatus_GUID, Me.columnMM_SampleEvent_GUID}, true))
            Me.columnMM_MonitoringStatus_GUID.AllowDBNull = false
            Me.columnMM_SampleEvent_GUID.AllowDBNull = false
            Me.columnMM_ProjectUnit_GUID.ReadOnly = true
            Me.columnMM_Macroplot_GUID.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMM_MonitoringStatus_SampleEventRow() As MM_MonitoringStatus_SampleEventRow
            Return CType(Me.NewRow,MM_MonitoringStatus_SampleEventRow)
        End Function
        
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
        Private Sub InitExpressions()
            Me.MM_ProjectUnit_GUIDColumn.Expression = "Parent(MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK).MonitoringStatus_Proje"& _ 
                "ctUnit_GUID"
            Me.MM_Macroplot_GUIDColumn.Expression = "Parent(SampleEvent_MM_MonitoringStatus_SampleEvent_FK).SampleEvent_Plot_GUID"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MM_MonitoringStatus_SampleEventRowChangedEvent) Is Nothing) Then
                RaiseEvent MM_MonitoringStatus_SampleEventRowChanged(Me, New MM_MonitoringStatus_SampleEventRowChangeEvent(CType(e.Row,MM_MonitoringStatus_SampleEventRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MM_MonitoringStatus_SampleEventRowChangingEvent) Is Nothing) Then
                RaiseEvent MM_MonitoringStatus_SampleEventRowChanging(Me, New MM_MonitoringStatus_SampleEventRowChangeEvent(CType(e.Row,MM_MonitoringStatus_SampleEventRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MM_MonitoringStatus_SampleEventRowDeletedEvent) Is Nothing) Then
                RaiseEvent MM_MonitoringStatus_SampleEventRowDeleted(Me, New MM_MonitoringStatus_SampleEventRowChangeEvent(CType(e.Row,MM_MonitoringStatus_SampleEventRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MM_MonitoringStatus_SampleEventRowDeletingEvent) Is Nothing) Then
                RaiseEvent MM_MonitoringStatus_SampleEventRowDeleting(Me, New MM_MonitoringStatus_SampleEventRowChangeEvent(CType(e.Row,MM_MonitoringStatus_SampleEventRow), e.Action))
            End If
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
    Partial Public Class MM_ProjectUnit_MacroPlotDataTable
        Inherits Global.System.Data.TypedTableBase(Of MM_ProjectUnit_MacroPlotRow)
        
        Private columnMM_ProjectUnit_GUID As Global.System.Data.DataColumn
        
        Private columnMM_MacroPlot_GUID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MM_ProjectUnit_MacroPlot"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Private Sub MM_ProjectUnit_MacroPlotDataTable_ColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try 
                Dim strColName As String = e.Column.ColumnName
                
                If (strColName = Me.MM_ProjectUnit_GUIDColumn.ColumnName) Then
                    Me.MM_ProjectUnit_GUIDValidation(sender, e)
                ElseIf (strColName = Me.MM_MacroPlot_GUIDColumn.ColumnName) Then 
                    Me.MM_MacroPlot_GUIDValidation(sender, e)
                End If
                
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub MM_ProjectUnit_MacroPlotDataTable_MM_ProjectUnit_MacroPlotRowChanged(ByVal sender As Object, ByVal e As MM_ProjectUnit_MacroPlotRowChangeEvent) Handles Me.MM_ProjectUnit_MacroPlotRowChanged
            Try 
                
                If (Me.IsInitialized = False) Then
                    Exit Sub
                End If
                
                'VALIDATE ROW
                If ((e.Action = Global.System.Data.DataRowAction.Rollback)  _
                            = False)  _
                            And ((e.Row.RowState = Global.System.Data.DataRowState.Deleted)  _
                            = False)  _
                            And ((e.Row.RowState = Global.System.Data.DataRowState.Detached)  _
                            = False) Then
                    
                    For Each colCurrent As Data.DataColumn In e.Row.Table.Columns
                        Me.MM_ProjectUnit_MacroPlotDataTable_ColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, colCurrent, e.Row(colCurrent)))
                    Next
                    
                End If
                
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub MM_ProjectUnit_GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try 
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MM_MacroPlot_GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try 
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
    End Class
    
End Class
End Namespace
