Option Strict Off
Option Explicit On

Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RegistrationUnitDataTable
        Inherits Global.System.Data.TypedTableBase(Of RegistrationUnitRow)
        
        Private columnRegistrationUnit_GUID As Global.System.Data.DataColumn
        
        Private columnRegistrationUnit_Name As Global.System.Data.DataColumn
        
        Private columnRegistrationUnit_Comment As Global.System.Data.DataColumn
        
        Private columnRegistrationUnit_UV1 As Global.System.Data.DataColumn
        
        Private columnRegistrationUnit_UV2 As Global.System.Data.DataColumn
        
        Private columnRegistrationUnit_UV3 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnRegistrationUnit_GUID = New Global.System.Data.DataColumn("RegistrationUnit_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_GUID)
            Me.columnRegistrationUnit_Name = New Global.System.Data.DataColumn("RegistrationUnit_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_Name)
            Me.columnRegistrationUnit_Comment = New Global.System.Data.DataColumn("RegistrationUnit_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_Comment)
            Me.columnRegistrationUnit_UV1 = New Global.System.Data.DataColumn("RegistrationUnit_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_UV1)
            Me.columnRegistrationUnit_UV2 = New Global.System.Data.DataColumn("RegistrationUnit_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_UV2)
            Me.columnRegistrationUnit_UV3 = New Global.System.Data.DataColumn("RegistrationUnit_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRegistrationUnit_UV3)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnRegistrationUnit_GUID}, true))
            Me.columnRegistrationUnit_GUID.AllowDBNull = false
            Me.columnRegistrationUnit_GUID.Unique = true
            Me.columnRegistrationUnit_Name.AllowDBNull = false
            Me.columnRegistrationUnit_Name.MaxLength = 50
            Me.columnRegistrationUnit_Comment.MaxLength = 4000
            Me.columnRegistrationUnit_UV1.MaxLength = 255
            Me.columnRegistrationUnit_UV2.MaxLength = 255
            Me.columnRegistrationUnit_UV3.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewRegistrationUnitRow() As RegistrationUnitRow
            Return CType(Me.NewRow,RegistrationUnitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RegistrationUnitRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RegistrationUnitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RegistrationUnitRowChangedEvent) Is Nothing) Then
                RaiseEvent RegistrationUnitRowChanged(Me, New RegistrationUnitRowChangeEvent(CType(e.Row,RegistrationUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RegistrationUnitRowChangingEvent) Is Nothing) Then
                RaiseEvent RegistrationUnitRowChanging(Me, New RegistrationUnitRowChangeEvent(CType(e.Row,RegistrationUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RegistrationUnitRowDeletedEvent) Is Nothing) Then
                RaiseEvent RegistrationUnitRowDeleted(Me, New RegistrationUnitRowChangeEvent(CType(e.Row,RegistrationUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RegistrationUnitRowDeletingEvent) Is Nothing) Then
                RaiseEvent RegistrationUnitRowDeleting(Me, New RegistrationUnitRowChangeEvent(CType(e.Row,RegistrationUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveRegistrationUnitRow(ByVal row As RegistrationUnitRow)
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
            attribute2.FixedValue = "RegistrationUnitDataTable"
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
        
        '''<summary>
        '''Usato per fare il check della riga se è tutto ok
        '''</summary>
        '''<param name="sender"></param>
        '''<param name="e"></param>
        '''<remarks></remarks>
        Private Sub SampleEventDataTable_ColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                Select Case e.Column.ColumnName
                
                    'GUID della riga
                    Case SampleEvent_GUIDColumn.ColumnName
                        SampleEvent_GUIDValidation(sender, e)
                        
                    'GUI della plot (che sta su un'altra tabella)
                    Case SampleEvent_Plot_GUIDColumn.ColumnName
                        SampleEvent_Plot_GUIDValidation(sender, e)
                        
                    'Data dell'evento di campionamento
                    Case SampleEvent_DateColumn.ColumnName
                        SampleEvent_DateValidation(sender, e)
                        
                    'Monitoring status di default all'interno della riga di monitoraggio
                    Case SampleEvent_DefaultMonitoringStatusColumn.ColumnName
                        SampleEvent_DefaultMonitoringStatusValidation(sender, e)
                    
                    'chi ha fatto il campionamento
                    Case SampleEvent_WhoColumn.ColumnName
                        SampleEvent_WhoValidation(sender, e)
                        
                    'commento
                    Case SampleEvent_CommentColumn.ColumnName
                        SampleEvent_CommentValidation(sender, e)
                        
                    'Campo varable usate per usi vari
                    Case SampleEvent_UV1Column.ColumnName
                        SampleEvent_UV1Validation(sender, e)
                        
                    Case SampleEvent_UV2Column.ColumnName
                        SampleEvent_UV2Validation(sender, e)
                        
                    Case SampleEvent_UV3Column.ColumnName
                        SampleEvent_UV3Validation(sender, e)
                    
                    End Select
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        '''<summary>
        '''capita quando il record	è cambiato	all'interno del datagrid
        '''</summary>
        '''<param name="sender"></param>
        '''<param name="e"></param>
        '''<remarks></remarks>
        Private Sub SampleEventDataTable_SampleEventRowChanged(ByVal sender As Object, ByVal e As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRowChangeEvent) Handles Me.SampleEventRowChanged
            Try
                
                'check se la tabella è stata inizializzata
                If Not (Me.IsInitialized) Then Exit Sub
                
                If e.Action <> DataRowAction.Rollback And e.Row.RowState <> DataRowState.Deleted And e.Row.RowState <> DataRowState.Detached Then
                
                    'vaildazione dell'evento
                    For Each col As DataColumn In e.Row.Table.Columns
                        Call SampleEventDataTable_ColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, col, e.Row.Item(col)))
                    Next
                    
                End If
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        '''<summary>
        '''vaildate the GUID column of the row
        '''</summary>
        Private Sub SampleEvent_GUIDValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try

                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        '''<summary>
        '''vaildate the Plot GUID column of the row
        '''</summary>
        Private Sub SampleEvent_Plot_GUIDValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try

                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        '''<summary>
        '''vaildate the Date column of the row
        '''</summary>
        Private Sub SampleEvent_DateValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try

                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        '''<summary>
        '''vaildate the DefaultMonitoringStatus column of the row
        '''</summary>
        Private Sub SampleEvent_DefaultMonitoringStatusValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try

                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        '''<summary>
        '''vaildate the Who column of the row
        '''</summary>
        Private Sub SampleEvent_WhoValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try

                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        '''<summary>
        '''vaildate the Comment column of the row
        '''</summary>
        Private Sub SampleEvent_CommentValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try

                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        '''<summary>
        '''vaildate the UV1 column of the row
        '''</summary>
        Private Sub SampleEvent_UV1Validation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try

                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        '''<summary>
        '''vaildate the UV2 column of the row
        '''</summary>
        Private Sub SampleEvent_UV2Validation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try

                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        '''<summary>
        '''vaildate the UV3 column of the row
        '''</summary>
        Private Sub SampleEvent_UV3Validation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try

                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
    End Class
    
End Class
End Namespace
