Option Strict Off
Option Explicit On

Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MethodAttributeCodeDataTable
        Inherits Global.System.Data.TypedTableBase(Of MethodAttributeCodeRow)
        
        Private Sub MethodAttributeCode_MethodAttribute_GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
                If Global.PELTALIN.DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Method Attribute relationship GUID cannot be null.")
                    Return
                End If
            Catch ex As Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MethodAttributeCode_CodeValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
                If Global.PELTALIN.DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Code cannot be null.")
                    Return
                End If
                If e.ProposedValue.ToString().Length < 1 Then
                    e.Row.SetColumnError(e.Column, "Code cannot be an empty string.")
                    Return
                End If
                Dim attributeRow As MethodAttributeRow = CType(e.Row.Table.DataSet, PMDataSet).MethodAttribute.FindByMethodAtt_GUID(CType(e.Row, MethodAttributeCodeRow).MethodAttributeCode_MethodAttribute_GUID)
                If attributeRow IsNot Nothing Then Global.PELTALIN.DataAccessModule.ValidationClasses.AttributeDataValidation.ValidateAttributeValue(attributeRow, e)
            Catch ex As Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MethodAttributeCode_TextValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
                If Global.PELTALIN.DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Text cannot be null.")
                    Return
                End If
                If e.ProposedValue.ToString().Length < 1 Then
                    e.Row.SetColumnError(e.Column, "Text cannot be an empty string.")
                    Return
                End If
            Catch ex As Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MethodAttributeCode_ActiveValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MethodAttributeCode_OrderValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MethodAttributeCode_DescriptionValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MethodAttributeCode"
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
        Public ReadOnly Property MethodAttributeCode_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_MethodAttribute_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_MethodAttribute_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_Code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_TextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_ActiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_Active
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_OrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_Order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAttributeCode_MethodAttribute_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAttributeCode_MethodAttribute_ID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MethodAttributeCodeRow
            Get
                Return CType(Me.Rows(index),MethodAttributeCodeRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeCodeRowChanging As MethodAttributeCodeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeCodeRowChanged As MethodAttributeCodeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeCodeRowDeleting As MethodAttributeCodeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeCodeRowDeleted As MethodAttributeCodeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMethodAttributeCodeRow(ByVal row As MethodAttributeCodeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMethodAttributeCodeRow(ByVal MethodAttributeCode_GUID As System.Guid, ByVal parentMethodAttributeRowByMethodAttribute_MethodAttributeCode_FK1 As MethodAttributeRow, ByVal MethodAttributeCode_Code As String, ByVal MethodAttributeCode_Text As String, ByVal MethodAttributeCode_Active As Boolean, ByVal MethodAttributeCode_Order As Double, ByVal MethodAttributeCode_Description As String, ByVal MethodAttributeCode_MethodAttribute_ID As Integer) As MethodAttributeCodeRow
            Dim rowMethodAttributeCodeRow As MethodAttributeCodeRow = CType(Me.NewRow,MethodAttributeCodeRow)
            Dim columnValuesArray() As Object = New Object() {MethodAttributeCode_GUID, Nothing, MethodAttributeCode_Code, MethodAttributeCode_Text, MethodAttributeCode_Active, MethodAttributeCode_Order, MethodAttributeCode_Description, MethodAttributeCode_MethodAttribute_ID}
            If (Not (parentMethodAttributeRowByMethodAttribute_MethodAttributeCode_FK1) Is Nothing) Then
                columnValuesArray(1) = parentMethodAttributeRowByMethodAttribute_MethodAttributeCode_FK1(0)
            End If
            rowMethodAttributeCodeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMethodAttributeCodeRow)
            Return rowMethodAttributeCodeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMethodAttributeCode_GUID(ByVal MethodAttributeCode_GUID As System.Guid) As MethodAttributeCodeRow
            Return CType(Me.Rows.Find(New Object() {MethodAttributeCode_GUID}),MethodAttributeCodeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MethodAttributeCodeDataTable = CType(MyBase.Clone,MethodAttributeCodeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MethodAttributeCodeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMethodAttributeCode_GUID = MyBase.Columns("MethodAttributeCode_GUID")
            Me.columnMethodAttributeCode_MethodAttribute_GUID = MyBase.Columns("MethodAttributeCode_MethodAttribute_GUID")
            Me.columnMethodAttributeCode_Code = MyBase.Columns("MethodAttributeCode_Code")
            Me.columnMethodAttributeCode_Text = MyBase.Columns("MethodAttributeCode_Text")
            Me.columnMethodAttributeCode_Active = MyBase.Columns("MethodAttributeCode_Active")
            Me.columnMethodAttributeCode_Order = MyBase.Columns("MethodAttributeCode_Order")
            Me.columnMethodAttributeCode_Description = MyBase.Columns("MethodAttributeCode_Description")
            Me.columnMethodAttributeCode_MethodAttribute_ID = MyBase.Columns("MethodAttributeCode_MethodAttribute_ID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMethodAttributeCode_GUID = New Global.System.Data.DataColumn("MethodAttributeCode_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_GUID)
            Me.columnMethodAttributeCode_MethodAttribute_GUID = New Global.System.Data.DataColumn("MethodAttributeCode_MethodAttribute_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_MethodAttribute_GUID)
            Me.columnMethodAttributeCode_Code = New Global.System.Data.DataColumn("MethodAttributeCode_Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_Code)
            Me.columnMethodAttributeCode_Text = New Global.System.Data.DataColumn("MethodAttributeCode_Text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_Text)
            Me.columnMethodAttributeCode_Active = New Global.System.Data.DataColumn("MethodAttributeCode_Active", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_Active)
            Me.columnMethodAttributeCode_Order = New Global.System.Data.DataColumn("MethodAttributeCode_Order", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_Order)
            Me.columnMethodAttributeCode_Description = New Global.System.Data.DataColumn("MethodAttributeCode_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_Description)
            Me.columnMethodAttributeCode_MethodAttribute_ID = New Global.System.Data.DataColumn("MethodAttributeCode_MethodAttribute_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMethodAttributeCode_MethodAttribute_ID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMethodAttributeCode_GUID}, true))
            Me.columnMethodAttributeCode_GUID.AllowDBNull = false
            Me.columnMethodAttributeCode_GUID.Unique = true
            Me.columnMethodAttributeCode_MethodAttribute_GUID.AllowDBNull = false
            Me.columnMethodAttributeCode_Code.MaxLength = 50
            Me.columnMethodAttributeCode_Text.MaxLength = 50
            Me.columnMethodAttributeCode_Active.AllowDBNull = false
            Me.columnMethodAttributeCode_Description.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMethodAttributeCodeRow() As MethodAttributeCodeRow
            Return CType(Me.NewRow,MethodAttributeCodeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MethodAttributeCodeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MethodAttributeCodeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MethodAttributeCodeRowChanged(Me, New MethodAttributeCodeRowChangeEvent(CType(e.Row,MethodAttributeCodeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MethodAttributeCodeRowChanging(Me, New MethodAttributeCodeRowChangeEvent(CType(e.Row,MethodAttributeCodeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MethodAttributeCodeRowDeleted(Me, New MethodAttributeCodeRowChangeEvent(CType(e.Row,MethodAttributeCodeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MethodAttributeCodeRowDeleting(Me, New MethodAttributeCodeRowChangeEvent(CType(e.Row,MethodAttributeCodeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMethodAttributeCodeRow(ByVal row As MethodAttributeCodeRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
End Namespace
