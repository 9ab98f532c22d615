Option Strict Off
Option Explicit On

Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule.ValidationClasses

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class MonitoringStatusDataTable
        Inherits Global.System.Data.TypedTableBase(Of MonitoringStatusRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MonitoringStatusRowChanging(Me, New MonitoringStatusRowChangeEvent(CType(e.Row,MonitoringStatusRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MonitoringStatusRowDeleted(Me, New MonitoringStatusRowChangeEvent(CType(e.Row,MonitoringStatusRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MonitoringStatusRowDeleting(Me, New MonitoringStatusRowChangeEvent(CType(e.Row,MonitoringStatusRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMonitoringStatusRow(ByVal row As MonitoringStatusRow)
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
            attribute2.FixedValue = "MonitoringStatusDataTable"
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
    Partial Public Class ProjectUnitDataTable
        Inherits Global.System.Data.TypedTableBase(Of ProjectUnitRow)
        
        Private columnProjectUnit_GUID As Global.System.Data.DataColumn
        
        Private columnProjectUnit_RegistrationUnitGUID As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Name As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Agency As Global.System.Data.DataColumn
        
        Private columnProjectUnit_DateIn As Global.System.Data.DataColumn
        
        Private columnProjectUnit_DateOut As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Grid As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Description As Global.System.Data.DataColumn
        
        Private columnProjectUnit_CreateCode As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Comment As Global.System.Data.DataColumn
        
        Private columnProjectUnit_UV1 As Global.System.Data.DataColumn
        
        Private columnProjectUnit_UV2 As Global.System.Data.DataColumn
        
        Private columnProjectUnit_UV3 As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Area As Global.System.Data.DataColumn
        
        Private columnProjectUnit_AreaUnits As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Objective As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Original_GUID As Global.System.Data.DataColumn
        
        Private columnProjectUnit_CreatedBy As Global.System.Data.DataColumn
        
        Private columnProjectUnit_CreatedDate As Global.System.Data.DataColumn
        
        Private columnProjectUnit_ModifiedBy As Global.System.Data.DataColumn
        
        Private columnProjectUnit_ModifiedDate As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProjectUnitRowChanging As ProjectUnitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProjectUnitRowChanged As ProjectUnitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProjectUnitRowDeleting As ProjectUnitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProjectUnitRowDeleted As ProjectUnitRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ProjectUnit"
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
        Public ReadOnly Property ProjectUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_RegistrationUnitGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_RegistrationUnitGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_AgencyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Agency
            End Get
        End Property
        
        
        Private Sub ProjectUnitDataTable_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                Select Case e.Column.ColumnName
                    Case Me.ProjectUnit_GUIDColumn.ColumnName
                        ProjectUnit_GUIDValidation(sender, e)
                    Case Me.ProjectUnit_RegistrationUnitGUIDColumn.ColumnName
                        ProjectUnit_RegistrationUnitGUIDValidation(sender, e)
                    Case Me.ProjectUnit_NameColumn.ColumnName
                        ProjectUnit_NameValidation(sender, e)
                    Case Me.ProjectUnit_AgencyColumn.ColumnName
                        ProjectUnit_AgencyValidation(sender, e)
                    Case Me.ProjectUnit_AreaColumn.ColumnName
                        ProjectUnit_AreaValidation(sender, e)
                    Case Me.ProjectUnit_AreaUnitsColumn.ColumnName
                        ProjectUnit_AreaUnitsValidation(sender, e)
                    Case Me.ProjectUnit_DateInColumn.ColumnName
                        ProjectUnit_DateInValidation(sender, e)
                    Case Me.ProjectUnit_DateOutColumn.ColumnName
                        ProjectUnit_DateOutValidation(sender, e)
                    Case Me.ProjectUnit_GridColumn.ColumnName
                        ProjectUnit_GridValidation(sender, e)
                    Case Me.ProjectUnit_ObjectiveColumn.ColumnName
                        ProjectUnit_ObjectiveValidation(sender, e)
                    Case Me.ProjectUnit_DescriptionColumn.ColumnName
                        ProjectUnit_DescriptionValidation(sender, e)
                    Case Me.ProjectUnit_CreateCodeColumn.ColumnName
                        ProjectUnit_CreateCodeValidation(sender, e)
                    Case Me.ProjectUnit_CommentColumn.ColumnName
                        ProjectUnit_CommentValidation(sender, e)
                    Case Me.ProjectUnit_UV1Column.ColumnName
                        ProjectUnit_UV1Validation(sender, e)
                    Case Me.ProjectUnit_UV2Column.ColumnName
                        ProjectUnit_UV2Validation(sender, e)
                    Case Me.ProjectUnit_UV3Column.ColumnName
                        ProjectUnit_UV3Validation(sender, e)
                End Select
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnitDataTable_ProjectUnitRowChanged(ByVal sender As Object, ByVal e As ProjectUnitRowChangeEvent) Handles Me.ProjectUnitRowChanged
            Try
                If Not Me.IsInitialized Then Exit Sub
                If Not (e.Action = DataRowAction.Rollback) And Not (e.Row.RowState = DataRowState.Deleted) And Not (e.Row.RowState = DataRowState.Detached) Then
                    For Each col As DataColumn In e.Row.Table.Columns
                        ProjectUnitDataTable_ColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, col, e.Row(col)))
                    Next
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_GUIDValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_RegistrationUnitGUIDValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_NameValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
                If GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Project unit must have a name.")
                    Exit Sub
                ElseIf e.ProposedValue.ToString.Length < 1 Then
                    e.Row.SetColumnError(e.Column, "Project unit must have a name.")
                    Exit Sub
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_AgencyValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_AreaValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
                If e.ProposedValue.ToString.Length = 0 Then
                    e.ProposedValue = DBNull.Value
                    Exit Sub
                End If
                If Not IsNumeric(e.ProposedValue) Then
                    e.Row.SetColumnError(e.Column, "Project unit area field must be a numeric value.")
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_AreaUnitsValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_DateInValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_DateOutValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_GridValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_ObjectiveValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_DescriptionValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_CreateCodeValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_CommentValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_UV1Validation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_UV2Validation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ProjectUnit_UV3Validation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> vbNullString Then e.Row.SetColumnError(e.Column, vbNullString)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

    End Class
    
End Class
End Namespace
