Option Strict Off
Option Explicit On

Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MM_ProjectUnit_MacroPlotDataTable
        Inherits Global.System.Data.TypedTableBase(Of MM_ProjectUnit_MacroPlotRow)
        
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
        Public ReadOnly Property MM_ProjectUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_ProjectUnit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MM_MacroPlot_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_MacroPlot_GUID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MM_ProjectUnit_MacroPlotRow
            Get
                Return CType(Me.Rows(index),MM_ProjectUnit_MacroPlotRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_ProjectUnit_MacroPlotRowChanging As MM_ProjectUnit_MacroPlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_ProjectUnit_MacroPlotRowChanged As MM_ProjectUnit_MacroPlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_ProjectUnit_MacroPlotRowDeleting As MM_ProjectUnit_MacroPlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_ProjectUnit_MacroPlotRowDeleted As MM_ProjectUnit_MacroPlotRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMM_ProjectUnit_MacroPlotRow(ByVal row As MM_ProjectUnit_MacroPlotRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMM_ProjectUnit_MacroPlotRow(ByVal parentProjectUnitRowByProjectUnit_MM_ProjectUnit_MacroPlot_FK As ProjectUnitRow, ByVal parentMacroPlotRowByMacroPlot_MM_ProjectUnit_MacroPlot_FK As MacroPlotRow) As MM_ProjectUnit_MacroPlotRow
            Dim rowMM_ProjectUnit_MacroPlotRow As MM_ProjectUnit_MacroPlotRow = CType(Me.NewRow,MM_ProjectUnit_MacroPlotRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing}
            If (Not (parentProjectUnitRowByProjectUnit_MM_ProjectUnit_MacroPlot_FK) Is Nothing) Then
                columnValuesArray(0) = parentProjectUnitRowByProjectUnit_MM_ProjectUnit_MacroPlot_FK(0)
            End If
            If (Not (parentMacroPlotRowByMacroPlot_MM_ProjectUnit_MacroPlot_FK) Is Nothing) Then
                columnValuesArray(1) = parentMacroPlotRowByMacroPlot_MM_ProjectUnit_MacroPlot_FK(0)
            End If
            rowMM_ProjectUnit_MacroPlotRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMM_ProjectUnit_MacroPlotRow)
            Return rowMM_ProjectUnit_MacroPlotRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMM_ProjectUnit_GUIDMM_MacroPlot_GUID(ByVal MM_ProjectUnit_GUID As System.Guid, ByVal MM_MacroPlot_GUID As System.Guid) As MM_ProjectUnit_MacroPlotRow
            Return CType(Me.Rows.Find(New Object() {MM_ProjectUnit_GUID, MM_MacroPlot_GUID}),MM_ProjectUnit_MacroPlotRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MM_ProjectUnit_MacroPlotDataTable = CType(MyBase.Clone,MM_ProjectUnit_MacroPlotDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MM_ProjectUnit_MacroPlotDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMM_ProjectUnit_GUID = MyBase.Columns("MM_ProjectUnit_GUID")
            Me.columnMM_MacroPlot_GUID = MyBase.Columns("MM_MacroPlot_GUID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMM_ProjectUnit_GUID = New Global.System.Data.DataColumn("MM_ProjectUnit_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_ProjectUnit_GUID)
            Me.columnMM_MacroPlot_GUID = New Global.System.Data.DataColumn("MM_MacroPlot_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_MacroPlot_GUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMM_ProjectUnit_GUID, Me.columnMM_MacroPlot_GUID}, true))
            Me.columnMM_ProjectUnit_GUID.AllowDBNull = false
            Me.columnMM_MacroPlot_GUID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMM_ProjectUnit_MacroPlotRow() As MM_ProjectUnit_MacroPlotRow
            Return CType(Me.NewRow,MM_ProjectUnit_MacroPlotRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MM_ProjectUnit_MacroPlotRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MM_ProjectUnit_MacroPlotRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MM_ProjectUnit_MacroPlotRowChanged(Me, New MM_ProjectUnit_MacroPlotRowChangeEvent(CType(e.Row,MM_ProjectUnit_MacroPlotRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MM_ProjectUnit_MacroPlotRowChanging(Me, New MM_ProjectUnit_MacroPlotRowChangeEvent(CType(e.Row,MM_ProjectUnit_MacroPlotRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MM_ProjectUnit_MacroPlotRowDeleted(Me, New MM_ProjectUnit_MacroPlotRowChangeEvent(CType(e.Row,MM_ProjectUnit_MacroPlotRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MM_ProjectUnit_MacroPlotRowDeleting(Me, New MM_ProjectUnit_MacroPlotRowChangeEvent(CType(e.Row,MM_ProjectUnit_MacroPlotRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMM_ProjectUnit_MacroPlotRow(ByVal row As MM_ProjectUnit_MacroPlotRow)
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
            attribute2.FixedValue = "MM_ProjectUnit_MacroPlotDataTable"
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
    Partial Public Class MM_SampleEvent_ProtocolDataTable
        Inherits Global.System.Data.TypedTableBase(Of MM_SampleEvent_ProtocolRow)
        
        Private columnMM_SampleEvent_GUID As Global.System.Data.DataColumn
        
        Private columnMM_Protocol_GUID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MM_SampleEvent_Protocol"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Private Sub MM_SampleEvent_ProtocolDataTable_ColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try 
                Dim strColumnName As String = e.Column.ColumnName
                If strColumnName = MM_SampleEvent_GUIDColumn.ColumnName Then
                    MM_SampleEvent_GUIDValidation(sender, e)
                ElseIf strColumnName = MM_Protocol_GUIDColumn.ColumnName Then
                    MM_Protocol_GUIDValidation(sender, e)
                End If
            Catch ex As System.Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub MM_SampleEvent_ProtocolDataTable_MM_SampleEvent_ProtocolDataRowChanged(ByVal sender As Object, ByVal e As MM_SampleEvent_ProtocolRowChangeEvent) Handles Me.MM_SampleEvent_ProtocolRowChanged
            Try 
                If Not Me.IsInitialized Then
                    Return
                End If
                If Not e.Action = DataRowAction.Rollback And Not e.Row.RowState = DataRowState.Deleted And Not e.Row.RowState = DataRowState.Detached Then
                    For Each column As DataColumn In e.Row.Table.Columns
                        MM_SampleEvent_ProtocolDataTable_ColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, column, e.Row(column)))
                    Next
                End If
            Catch ex As System.Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub MM_SampleEvent_GUIDValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try 
                If Not (e.Row.GetColumnError(e.Column) = Nothing) AndAlso Not e.Row.GetColumnError(e.Column) = String.Empty Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As System.Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MM_Protocol_GUIDValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try 
                If Not (e.Row.GetColumnError(e.Column) = Nothing) AndAlso Not e.Row.GetColumnError(e.Column) = String.Empty Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As System.Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
    End Class
    
End Class
End Namespace
