Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MM_LocalSpecies_SpeciesPickListDataTable
        Inherits Global.System.Data.TypedTableBase(Of MM_LocalSpecies_SpeciesPickListRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_LocalSpecies_SpeciesPickListRowChanged As MM_LocalSpecies_SpeciesPickListRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_LocalSpecies_SpeciesPickListRowDeleting As MM_LocalSpecies_SpeciesPickListRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_LocalSpecies_SpeciesPickListRowDeleted As MM_LocalSpecies_SpeciesPickListRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMM_LocalSpecies_SpeciesPickListRow(ByVal row As MM_LocalSpecies_SpeciesPickListRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMM_LocalSpecies_SpeciesPickListRow(ByVal parentSpeciesPickListRowBySpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK As SpeciesPickListRow, ByVal parentLocalSpeciesRowByLocalSpecies_MM_LocalSpecies_SpeciesPickList_FK As LocalSpeciesRow) As MM_LocalSpecies_SpeciesPickListRow
            Dim rowMM_LocalSpecies_SpeciesPickListRow As MM_LocalSpecies_SpeciesPickListRow = CType(Me.NewRow,MM_LocalSpecies_SpeciesPickListRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing}
            If (Not (parentSpeciesPickListRowBySpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK) Is Nothing) Then
                columnValuesArray(0) = parentSpeciesPickListRowBySpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK(0)
            End If
            If (Not (parentLocalSpeciesRowByLocalSpecies_MM_LocalSpecies_SpeciesPickList_FK) Is Nothing) Then
                columnValuesArray(1) = parentLocalSpeciesRowByLocalSpecies_MM_LocalSpecies_SpeciesPickList_FK(0)
            End If
            rowMM_LocalSpecies_SpeciesPickListRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMM_LocalSpecies_SpeciesPickListRow)
            Return rowMM_LocalSpecies_SpeciesPickListRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMM_SpeciesPickList_GUIDMM_LocalSpecies_GUID(ByVal MM_SpeciesPickList_GUID As Global.System.Guid, ByVal MM_LocalSpecies_GUID As Global.System.Guid) As MM_LocalSpecies_SpeciesPickListRow
            Return CType(Me.Rows.Find(New Object() {MM_SpeciesPickList_GUID, MM_LocalSpecies_GUID}),MM_LocalSpecies_SpeciesPickListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MM_LocalSpecies_SpeciesPickListDataTable = CType(MyBase.Clone,MM_LocalSpecies_SpeciesPickListDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MM_LocalSpecies_SpeciesPickListDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMM_SpeciesPickList_GUID = MyBase.Columns("MM_SpeciesPickList_GUID")
            Me.columnMM_LocalSpecies_GUID = MyBase.Columns("MM_LocalSpecies_GUID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMM_SpeciesPickList_GUID = New Global.System.Data.DataColumn("MM_SpeciesPickList_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_SpeciesPickList_GUID)
            Me.columnMM_LocalSpecies_GUID = New Global.System.Data.DataColumn("MM_LocalSpecies_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_LocalSpecies_GUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMM_SpeciesPickList_GUID, Me.columnMM_LocalSpecies_GUID}, true))
            Me.columnMM_SpeciesPickList_GUID.AllowDBNull = false
            Me.columnMM_LocalSpecies_GUID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMM_LocalSpecies_SpeciesPickListRow() As MM_LocalSpecies_SpeciesPickListRow
            Return CType(Me.NewRow,MM_LocalSpecies_SpeciesPickListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MM_LocalSpecies_SpeciesPickListRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MM_LocalSpecies_SpeciesPickListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MM_LocalSpecies_SpeciesPickListRowChangedEvent) Is Nothing) Then
                RaiseEvent MM_LocalSpecies_SpeciesPickListRowChanged(Me, New MM_LocalSpecies_SpeciesPickListRowChangeEvent(CType(e.Row,MM_LocalSpecies_SpeciesPickListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MM_LocalSpecies_SpeciesPickListRowChangingEvent) Is Nothing) Then
                RaiseEvent MM_LocalSpecies_SpeciesPickListRowChanging(Me, New MM_LocalSpecies_SpeciesPickListRowChangeEvent(CType(e.Row,MM_LocalSpecies_SpeciesPickListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MM_LocalSpecies_SpeciesPickListRowDeletedEvent) Is Nothing) Then
                RaiseEvent MM_LocalSpecies_SpeciesPickListRowDeleted(Me, New MM_LocalSpecies_SpeciesPickListRowChangeEvent(CType(e.Row,MM_LocalSpecies_SpeciesPickListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MM_LocalSpecies_SpeciesPickListRowDeletingEvent) Is Nothing) Then
                RaiseEvent MM_LocalSpecies_SpeciesPickListRowDeleting(Me, New MM_LocalSpecies_SpeciesPickListRowChangeEvent(CType(e.Row,MM_LocalSpecies_SpeciesPickListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMM_LocalSpecies_SpeciesPickListRow(ByVal row As MM_LocalSpecies_SpeciesPickListRow)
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
            attribute2.FixedValue = "MM_LocalSpecies_SpeciesPickListDataTable"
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
        
        Private columnMM_ProjectUnit_GUID As Global.System.Data.DataColumn
        
        Private columnMM_Macroplot_GUID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            Me.New(False)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal initExpressions As Boolean)
            MyBase.New
            Me.TableName = "MM_MonitoringStatus_SampleEvent"
            Me.BeginInit
            Me.InitClass
            If initExpressions Then
                Me.InitExpressions()
            End If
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MM_ProjectUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_ProjectUnit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MM_Macroplot_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_Macroplot_GUID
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As MM_MonitoringStatus_SampleEventRow
            Get
                Return CType(Me.Rows(index),MM_MonitoringStatus_SampleEventRow)
            End Get
        End Property
        
        Private Sub MM_MonitoringStatus_SampleEventDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try 
                Dim columnName As String = e.Column.ColumnName
                If columnName = Me.MM_MonitoringStatus_GUIDColumn.ColumnName Then
                    Me.MM_MonitoringStatus_GUIDValidation(sender, e)
                Else
                    If columnName = Me.MM_SampleEvent_GUIDColumn.ColumnName Then
                        Me.MM_SampleEvent_GUIDValidation(sender, e)
                    End If
                End If
            Catch ex As System.Exception
                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub MM_MonitoringStatus_SampleEventDataTable_MM_MonitoringStatus_SampleEventRowChanged(ByVal sender As System.Object, ByVal e As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MM_MonitoringStatus_SampleEventRowChangeEvent) Handles Me.MM_MonitoringStatus_SampleEventRowChanged
            Try 
                If Me.IsInitialized = False Then
                    Exit Sub
                End If
                If (Not e.Action = System.Data.DataRowAction.Rollback And Not e.Row.RowState = DataRowState.Deleted And Not e.Row.RowState = DataRowState.Detached) Then
                    For Each column As System.Data.DataColumn In e.Row.Table.Columns
                        MM_MonitoringStatus_SampleEventDataTable_ColumnChanging(sender, New System.Data.DataColumnChangeEventArgs(e.Row, column, e.Row(column)))
                    Next
                End If
            Catch ex As System.Exception
                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub MM_MonitoringStatus_GUIDValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try 
                If (e.Row.GetColumnError(e.Column) <> CStr(Nothing)) Then
                    e.Row.SetColumnError(e.Column, CStr(Nothing))
                End If
            Catch ex As System.Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MM_SampleEvent_GUIDValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try 
                If (e.Row.GetColumnError(e.Column) <> CStr(Nothing)) Then
                    e.Row.SetColumnError(e.Column, CStr(Nothing))
                End If
            Catch ex As System.Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
    End Class
    
End Class
End Namespace
