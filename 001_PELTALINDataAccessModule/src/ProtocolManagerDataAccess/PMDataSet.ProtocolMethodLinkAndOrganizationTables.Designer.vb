Option Strict Off
Option Explicit On

Imports PELTALIN.ErrorModule

Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MM_Protocol_MethodDataTable
        Inherits Global.System.Data.TypedTableBase(Of MM_Protocol_MethodRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_Protocol_MethodRowDeleting As MM_Protocol_MethodRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_Protocol_MethodRowDeleted As MM_Protocol_MethodRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMM_Protocol_MethodRow(ByVal row As MM_Protocol_MethodRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMM_Protocol_MethodRow(ByVal parentProtocolRowByProtocol_MM_Protocol_Method_FK1 As ProtocolRow, ByVal parentMethodRowByMethod_MM_Protocol_Method_FK1 As MethodRow, ByVal MM_Method_ID As Integer) As MM_Protocol_MethodRow
            Dim rowMM_Protocol_MethodRow As MM_Protocol_MethodRow = CType(Me.NewRow,MM_Protocol_MethodRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, MM_Method_ID}
            If (Not (parentProtocolRowByProtocol_MM_Protocol_Method_FK1) Is Nothing) Then
                columnValuesArray(0) = parentProtocolRowByProtocol_MM_Protocol_Method_FK1(0)
            End If
            If (Not (parentMethodRowByMethod_MM_Protocol_Method_FK1) Is Nothing) Then
                columnValuesArray(1) = parentMethodRowByMethod_MM_Protocol_Method_FK1(0)
            End If
            rowMM_Protocol_MethodRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMM_Protocol_MethodRow)
            Return rowMM_Protocol_MethodRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMM_Protocol_GUIDMM_Method_GUID(ByVal MM_Protocol_GUID As System.Guid, ByVal MM_Method_GUID As System.Guid) As MM_Protocol_MethodRow
            Return CType(Me.Rows.Find(New Object() {MM_Protocol_GUID, MM_Method_GUID}),MM_Protocol_MethodRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MM_Protocol_MethodDataTable = CType(MyBase.Clone,MM_Protocol_MethodDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MM_Protocol_MethodDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMM_Protocol_GUID = MyBase.Columns("MM_Protocol_GUID")
            Me.columnMM_Method_GUID = MyBase.Columns("MM_Method_GUID")
            Me.columnMM_Method_ID = MyBase.Columns("MM_Method_ID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMM_Protocol_GUID = New Global.System.Data.DataColumn("MM_Protocol_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_Protocol_GUID)
            Me.columnMM_Method_GUID = New Global.System.Data.DataColumn("MM_Method_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_Method_GUID)
            Me.columnMM_Method_ID = New Global.System.Data.DataColumn("MM_Method_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMM_Method_ID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMM_Protocol_GUID, Me.columnMM_Method_GUID}, true))
            Me.columnMM_Protocol_GUID.AllowDBNull = false
            Me.columnMM_Method_GUID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMM_Protocol_MethodRow() As MM_Protocol_MethodRow
            Return CType(Me.NewRow,MM_Protocol_MethodRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MM_Protocol_MethodRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MM_Protocol_MethodRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MM_Protocol_MethodRowChangedEvent) Is Nothing) Then
                RaiseEvent MM_Protocol_MethodRowChanged(Me, New MM_Protocol_MethodRowChangeEvent(CType(e.Row,MM_Protocol_MethodRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MM_Protocol_MethodRowChangingEvent) Is Nothing) Then
                RaiseEvent MM_Protocol_MethodRowChanging(Me, New MM_Protocol_MethodRowChangeEvent(CType(e.Row,MM_Protocol_MethodRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MM_Protocol_MethodRowDeletedEvent) Is Nothing) Then
                RaiseEvent MM_Protocol_MethodRowDeleted(Me, New MM_Protocol_MethodRowChangeEvent(CType(e.Row,MM_Protocol_MethodRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MM_Protocol_MethodRowDeletingEvent) Is Nothing) Then
                RaiseEvent MM_Protocol_MethodRowDeleting(Me, New MM_Protocol_MethodRowChangeEvent(CType(e.Row,MM_Protocol_MethodRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMM_Protocol_MethodRow(ByVal row As MM_Protocol_MethodRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PMDataSet = New PMDataSet()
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
            attribute2.FixedValue = "MM_Protocol_MethodDataTable"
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
    Partial Public Class OrganizationDataTable
        Inherits Global.System.Data.TypedTableBase(Of OrganizationRow)
        
        Private columnOrganization_GUID As Global.System.Data.DataColumn
        
        Private columnOrganization_OrganizationGroup_GUID As Global.System.Data.DataColumn
        
        Private columnOrganization_Name As Global.System.Data.DataColumn
        
        Private columnOrganization_Description As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Organization"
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
        Public ReadOnly Property Organization_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrganization_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Organization_OrganizationGroup_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrganization_OrganizationGroup_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Organization_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrganization_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Organization_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrganization_Description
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As OrganizationRow
            Get
                Return CType(Me.Rows(index),OrganizationRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event OrganizationRowChanging As OrganizationRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event OrganizationRowChanged As OrganizationRowChangeEventHandler
        
        Private Sub OrganizationDataTable_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try 
                Dim columnName As String = e.Column.ColumnName
                
                If (columnName = Organization_GUIDColumn.ColumnName) Then
                    Organization_GUIDValidation(sender, e)
                ElseIf (columnName = Organization_OrganizationGroup_GUIDColumn.ColumnName) Then
                    Organization_OrganizationGroup_GUIDValidation(sender, e)
                ElseIf (columnName = Organization_NameColumn.ColumnName) Then
                    Organization_NameValidation(sender, e)
                ElseIf (columnName = Organization_DescriptionColumn.ColumnName) Then
                    Organization_DescriptionValidation(sender, e)
                End If
            Catch ex As System.Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub OrganizationDataTable_OrganizationRowChanged(sender As System.Object, e As OrganizationRowChangeEvent) Handles Me.OrganizationRowChanged
            Try 
                If  Not e.Action = DataRowAction.Rollback And Not e.Row.RowState = DataRowState.Deleted And Not e.Row.RowState = DataRowState.Detached Then
                    For Each column As DataColumn In e.Row.Table.Columns 
                        Me.OrganizationDataTable_ColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, column, e.Row(column)))
                    Next
                End If
            Catch ex As System.Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub Organization_GUIDValidation(sender As System.Object, e As System.Data.DataColumnChangeEventArgs) 
            Try 
                If  e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As System.Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub Organization_OrganizationGroup_GUIDValidation(sender As System.Object, e As System.Data.DataColumnChangeEventArgs) 
            Try 
                If  e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As System.Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub Organization_NameValidation(sender As System.Object, e As System.Data.DataColumnChangeEventArgs) 
            Try 
                If  e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As System.Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub Organization_DescriptionValidation(sender As System.Object, e As System.Data.DataColumnChangeEventArgs) 
            Try 
                If  e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As System.Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

    End Class
    
End Class
End Namespace
