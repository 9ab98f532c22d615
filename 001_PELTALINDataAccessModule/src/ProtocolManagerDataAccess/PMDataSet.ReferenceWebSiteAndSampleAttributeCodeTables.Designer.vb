Option Strict Off
Option Explicit On

Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Reference_WebSiteDataTable
        Inherits Global.System.Data.TypedTableBase(Of Reference_WebSiteRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnWebSite_GUID = MyBase.Columns("WebSite_GUID")
            Me.columnWebSite_ShortName = MyBase.Columns("WebSite_ShortName")
            Me.columnWebSite_Name = MyBase.Columns("WebSite_Name")
            Me.columnWebSite_Organization = MyBase.Columns("WebSite_Organization")
            Me.columnWebSite_DateViewed = MyBase.Columns("WebSite_DateViewed")
            Me.columnWebSite_URL = MyBase.Columns("WebSite_URL")
            Me.columnWebSite_Authors = MyBase.Columns("WebSite_Authors")
            Me.columnWebSite_Date = MyBase.Columns("WebSite_Date")
            Me.columnWebSite_Notes = MyBase.Columns("WebSite_Notes")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnWebSite_GUID = New Global.System.Data.DataColumn("WebSite_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWebSite_GUID)
            Me.columnWebSite_ShortName = New Global.System.Data.DataColumn("WebSite_ShortName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWebSite_ShortName)
            Me.columnWebSite_Name = New Global.System.Data.DataColumn("WebSite_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWebSite_Name)
            Me.columnWebSite_Organization = New Global.System.Data.DataColumn("WebSite_Organization", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWebSite_Organization)
            Me.columnWebSite_DateViewed = New Global.System.Data.DataColumn("WebSite_DateViewed", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWebSite_DateViewed)
            Me.columnWebSite_URL = New Global.System.Data.DataColumn("WebSite_URL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWebSite_URL)
            Me.columnWebSite_Authors = New Global.System.Data.DataColumn("WebSite_Authors", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWebSite_Authors)
            Me.columnWebSite_Date = New Global.System.Data.DataColumn("WebSite_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWebSite_Date)
            Me.columnWebSite_Notes = New Global.System.Data.DataColumn("WebSite_Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWebSite_Notes)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnWebSite_GUID}, true))
            Me.columnWebSite_GUID.AllowDBNull = false
            Me.columnWebSite_GUID.Unique = true
            Me.columnWebSite_ShortName.MaxLength = 50
            Me.columnWebSite_Name.MaxLength = 500
            Me.columnWebSite_Organization.MaxLength = 1000
            Me.columnWebSite_URL.MaxLength = 4000
            Me.columnWebSite_Authors.MaxLength = 1000
            Me.columnWebSite_Notes.MaxLength = 4000
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewReference_WebSiteRow() As Reference_WebSiteRow
            Return CType(Me.NewRow,Reference_WebSiteRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Reference_WebSiteRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Reference_WebSiteRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent Reference_WebSiteRowChanged(Me, New Reference_WebSiteRowChangeEvent(CType(e.Row,Reference_WebSiteRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent Reference_WebSiteRowChanging(Me, New Reference_WebSiteRowChangeEvent(CType(e.Row,Reference_WebSiteRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent Reference_WebSiteRowDeleted(Me, New Reference_WebSiteRowChangeEvent(CType(e.Row,Reference_WebSiteRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent Reference_WebSiteRowDeleting(Me, New Reference_WebSiteRowChangeEvent(CType(e.Row,Reference_WebSiteRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveReference_WebSiteRow(ByVal row As Reference_WebSiteRow)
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
            attribute2.FixedValue = "Reference_WebSiteDataTable"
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
    Partial Public Class SampleAttributeCodeDataTable
        Inherits Global.System.Data.TypedTableBase(Of SampleAttributeCodeRow)
        
        Private columnSampleAttributeCode_GUID As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_SampleAttribute_GUID As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_Code As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_Text As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_Active As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_Order As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_Description As Global.System.Data.DataColumn
        
        Private columnSampleAttributeCode_SampleAttribute_ID As Global.System.Data.DataColumn

#Region "  Column Changing/Validation Logic "

        Private Sub SampleAttributeCodeDataTable_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                Select Case e.Column.ColumnName
                    Case SampleAttributeCode_GUIDColumn.ColumnName
                        SampleAttributeCode_GUIDValidation(sender, e)
                    Case SampleAttributeCode_SampleAttribute_GUIDColumn.ColumnName
                        SampleAttributeCode_SampleAttribute_GUIDValidation(sender, e)
                    Case SampleAttributeCode_CodeColumn.ColumnName
                        SampleAttributeCode_CodeValidation(sender, e)
                    Case SampleAttributeCode_TextColumn.ColumnName
                        SampleAttributeCode_TextValidation(sender, e)
                    Case SampleAttributeCode_ActiveColumn.ColumnName
                        SampleAttributeCode_ActiveValidation(sender, e)
                    Case SampleAttributeCode_OrderColumn.ColumnName
                        SampleAttributeCode_OrderValidation(sender, e)
                    Case SampleAttributeCode_DescriptionColumn.ColumnName
                        SampleAttributeCode_DescriptionValidation(sender, e)
                End Select
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

#Region "  Type Safety Validation Override "

        Private Sub SampleAttributeCodeDataTable_SampleAttributeCodeRowChanged(ByVal sender As System.Object, ByVal e As PMDataSet.SampleAttributeCodeRowChangeEvent) Handles Me.SampleAttributeCodeRowChanged
            Try
                ' Run the column validation for every column of the changed row
                If (Not e.[Action] = DataRowAction.Rollback And Not e.Row.RowState = DataRowState.Deleted And Not e.Row.RowState = DataRowState.Detached) Then
                    For Each col As DataColumn In e.Row.Table.Columns
                        SampleAttributeCodeDataTable_ColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, col, e.Row(col)))
                    Next
                End If
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

#End Region

#Region "Specific Column Validation"

        Private Sub SampleAttributeCode_GUIDValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then e.Row.SetColumnError(e.Column, Nothing)
                If (ValidationClasses.GenericValidation.isNullOrNothing(e)) Then e.Row.SetColumnError(e.Column, "The Primary Key cannot be null.") : Exit Sub
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub SampleAttributeCode_SampleAttribute_GUIDValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub SampleAttributeCode_CodeValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'Clear Error State
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then e.Row.SetColumnError(e.Column, Nothing)
                'Validate NotNull
                If (ValidationClasses.GenericValidation.isNullOrNothing(e)) Then e.Row.SetColumnError(e.Column, "Code cannot be null.") : Exit Sub
                If (e.ProposedValue.ToString.Length < 1) Then e.Row.SetColumnError(e.Column, "Code cannot be an empty string.") : Exit Sub
                'Validate Attribute value
                Dim att As PMDataSet.SampleAttributeRow = CType(e.Row.Table.DataSet, PMDataSet).SampleAttribute.FindBySampleAtt_GUID(CType(e.Row, PMDataSet.SampleAttributeCodeRow).SampleAttributeCode_SampleAttribute_GUID)
                If (Not att Is Nothing) Then ValidationClasses.AttributeDataValidation.ValidateAttributeValue(att, e)
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub SampleAttributeCode_TextValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'Clear Error State
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then e.Row.SetColumnError(e.Column, Nothing)
                'Validate NotNull
                If (ValidationClasses.GenericValidation.isNullOrNothing(e)) Then e.Row.SetColumnError(e.Column, "Text cannot be null.") : Exit Sub
                If (e.ProposedValue.ToString.Length < 1) Then e.Row.SetColumnError(e.Column, "Text cannot be an empty string.") : Exit Sub
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub SampleAttributeCode_ActiveValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub SampleAttributeCode_OrderValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub SampleAttributeCode_DescriptionValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

#End Region
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SampleAttributeCode"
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
        Public ReadOnly Property SampleAttributeCode_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_SampleAttribute_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_SampleAttribute_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_Code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_TextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_ActiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_Active
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_OrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_Order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SampleAttributeCode_SampleAttribute_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSampleAttributeCode_SampleAttribute_ID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SampleAttributeCodeRow
            Get
                Return CType(Me.Rows(index),SampleAttributeCodeRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleAttributeCodeRowChanging As SampleAttributeCodeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleAttributeCodeRowChanged As SampleAttributeCodeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleAttributeCodeRowDeleting As SampleAttributeCodeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SampleAttributeCodeRowDeleted As SampleAttributeCodeRowChangeEventHandler
        
    End Class
    
End Class
End Namespace
