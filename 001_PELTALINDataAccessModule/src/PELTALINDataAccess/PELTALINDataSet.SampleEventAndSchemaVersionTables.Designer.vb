Option Strict Off
Option Explicit On

Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SampleEventDataTable
        Inherits Global.System.Data.TypedTableBase(Of SampleEventRow)
        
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSampleEvent_GUID = New Global.System.Data.DataColumn("SampleEvent_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_GUID)
            Me.columnSampleEvent_Plot_GUID = New Global.System.Data.DataColumn("SampleEvent_Plot_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_Plot_GUID)
            Me.columnSampleEvent_Date = New Global.System.Data.DataColumn("SampleEvent_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_Date)
            Me.columnSampleEvent_DefaultMonitoringStatus = New Global.System.Data.DataColumn("SampleEvent_DefaultMonitoringStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_DefaultMonitoringStatus)
            Me.columnSampleEvent_Who = New Global.System.Data.DataColumn("SampleEvent_Who", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_Who)
            Me.columnSampleEvent_Comment = New Global.System.Data.DataColumn("SampleEvent_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_Comment)
            Me.columnSampleEvent_UV1 = New Global.System.Data.DataColumn("SampleEvent_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_UV1)
            Me.columnSampleEvent_UV2 = New Global.System.Data.DataColumn("SampleEvent_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_UV2)
            Me.columnSampleEvent_UV3 = New Global.System.Data.DataColumn("SampleEvent_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_UV3)
            Me.columnSampleEvent_Original_GUID = New Global.System.Data.DataColumn("SampleEvent_Original_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_Original_GUID)
            Me.columnSampleEvent_TreatmentUnit = New Global.System.Data.DataColumn("SampleEvent_TreatmentUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_TreatmentUnit)
            Me.columnSampleEvent_CreatedBy = New Global.System.Data.DataColumn("SampleEvent_CreatedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_CreatedBy)
            Me.columnSampleEvent_CreatedDate = New Global.System.Data.DataColumn("SampleEvent_CreatedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_CreatedDate)
            Me.columnSampleEvent_ModifiedBy = New Global.System.Data.DataColumn("SampleEvent_ModifiedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_ModifiedBy)
            Me.columnSampleEvent_ModifiedDate = New Global.System.Data.DataColumn("SampleEvent_ModifiedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleEvent_ModifiedDate)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("PK_SampleEvent", New Global.System.Data.DataColumn() {Me.columnSampleEvent_GUID}, true))
            Me.columnSampleEvent_GUID.AllowDBNull = false
            Me.columnSampleEvent_GUID.Unique = true
            Me.columnSampleEvent_Plot_GUID.AllowDBNull = false
            Me.columnSampleEvent_Date.AllowDBNull = false
            Me.columnSampleEvent_DefaultMonitoringStatus.MaxLength = 150
            Me.columnSampleEvent_Who.MaxLength = 500
            Me.columnSampleEvent_Comment.MaxLength = 4000
            Me.columnSampleEvent_UV1.MaxLength = 255
            Me.columnSampleEvent_UV2.MaxLength = 255
            Me.columnSampleEvent_UV3.MaxLength = 255
            Me.columnSampleEvent_TreatmentUnit.MaxLength = 150
            Me.columnSampleEvent_CreatedBy.MaxLength = 512
            Me.columnSampleEvent_ModifiedBy.MaxLength = 512
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSampleEventRow() As SampleEventRow
            Return CType(Me.NewRow,SampleEventRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SampleEventRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SampleEventRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SampleEventRowChangedEvent) Is Nothing) Then
                RaiseEvent SampleEventRowChanged(Me, New SampleEventRowChangeEvent(CType(e.Row,SampleEventRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SampleEventRowChangingEvent) Is Nothing) Then
                RaiseEvent SampleEventRowChanging(Me, New SampleEventRowChangeEvent(CType(e.Row,SampleEventRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SampleEventRowDeletedEvent) Is Nothing) Then
                RaiseEvent SampleEventRowDeleted(Me, New SampleEventRowChangeEvent(CType(e.Row,SampleEventRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SampleEventRowDeletingEvent) Is Nothing) Then
                RaiseEvent SampleEventRowDeleting(Me, New SampleEventRowChangeEvent(CType(e.Row,SampleEventRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSampleEventRow(ByVal row As SampleEventRow)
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
            attribute2.FixedValue = "SampleEventDataTable"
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
    Partial Public Class Schema_VersionDataTable
        Inherits Global.System.Data.TypedTableBase(Of Schema_VersionRow)
        
        Private columnSchema_GUID As Global.System.Data.DataColumn
        
        Private columnSchema_Name As Global.System.Data.DataColumn
        
        Private columnSchema_Version As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Schema_Version"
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
        
        Private Sub Schema_VersionDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            
            Try
                Select Case e.Column.ColumnName
                    Case Me.Schema_GUIDColumn.ColumnName
                        Me.Schema_GUIDValidation(sender, e)
                    Case Me.Schema_NameColumn.ColumnName
                        Me.Schema_NameValidation(sender, e)
                    Case Me.Schema_VersionColumn.ColumnName
                        Me.Schema_VersionValidation(sender, e)
                End Select
                
            Catch ex as Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
            
        End Sub
        
        Private Sub Schema_VersionDataTable_Schema_VersionRowChanged(ByVal Sender As System.Object, ByVal e As Schema_VersionRowChangeEvent) Handles Me.Schema_VersionRowChanged
            
            Try
                If  Me.IsInitialized = False Then
                    Exit Sub
                End If
                
                If  e.Action = DataRowAction.Rollback Or e.Row.RowState = DataRowState.Deleted Or e.Row.RowState = DataRowState.Detached Then
                    Exit Sub
                End If
                
                dim col as DataColumn
                For Each col  In e.Row.Table.Columns
                    Me.Schema_VersionDataTable_ColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, col, e.Row(col)))
                Next
                
            Catch ex as Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
            
        End Sub
        
        Private Sub Schema_GUIDValidation(sender as Object, e as DataColumnChangeEventArgs)
            
            Try
                If  e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)                ' Clear the error
                End If
                
            Catch ex as Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            
        End Sub
        
        Private Sub Schema_NameValidation(sender as Object, e as DataColumnChangeEventArgs)
            
            Try
                If  e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)                ' Clear the error
                End If
                
            Catch ex as Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            
        End Sub
        
        Private Sub Schema_VersionValidation(sender as Object, e as DataColumnChangeEventArgs)
            
            Try
                If  e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)                ' Clear the error
                End If
                
            Catch ex as Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            
        End Sub
        
    End Class
    
End Class
End Namespace
