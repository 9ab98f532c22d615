Option Strict Off
Option Explicit On

Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MethodAttributeDataTable
        Inherits Global.System.Data.TypedTableBase(Of MethodAttributeRow)
        
        Private columnMethodAtt_GUID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Method_GUID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Caption As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Order As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Unit_GUID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_DataType_GUID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_DecimalPlaces As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Calculation As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Rolldown As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Value_Default As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Value_Minimum As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Value_Maximum As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Value_Length As Global.System.Data.DataColumn
        
        Private columnMethodAtt_AllowNull As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Visible As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Description As Global.System.Data.DataColumn
        
        Private columnMethodAtt_DataLevel_GUID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_DisplayLength As Global.System.Data.DataColumn
        
        Private columnMethodAtt_LimitToList As Global.System.Data.DataColumn
        
        Private columnMethodAtt_FieldName As Global.System.Data.DataColumn
        
        Private columnMethodAtt_ID As Global.System.Data.DataColumn
        
        Private columnMethodAtt_Method_ID As Global.System.Data.DataColumn
        
        Private Sub MethodAtt_DescriptionValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MethodAtt_DataLevel_GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
                If Global.PELTALIN.DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Data Level must be set for Method Attributes, it cannot be null.")
                    Return
                End If
            Catch ex As Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MethodAtt_LimitToListValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
                If Global.PELTALIN.DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Limit to list must be set for Method Attributes, it cannot be null.")
                    Return
                End If
            Catch ex As Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MethodAttribute"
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
        Public ReadOnly Property MethodAtt_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Method_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Method_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_CaptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Caption
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_OrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Unit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Unit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_DataType_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_DataType_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_DecimalPlacesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_DecimalPlaces
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_CalculationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Calculation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_RolldownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Rolldown
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Value_DefaultColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Value_Default
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Value_MinimumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Value_Minimum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Value_MaximumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Value_Maximum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Value_LengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Value_Length
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_AllowNullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_AllowNull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_VisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Visible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_DataLevel_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_DataLevel_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_DisplayLengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_DisplayLength
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_LimitToListColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_LimitToList
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_FieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_ID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MethodAtt_Method_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethodAtt_Method_ID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MethodAttributeRow
            Get
                Return CType(Me.Rows(index),MethodAttributeRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeRowChanging As MethodAttributeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeRowChanged As MethodAttributeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeRowDeleting As MethodAttributeRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodAttributeRowDeleted As MethodAttributeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMethodAttributeRow(ByVal row As MethodAttributeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMethodAttributeRow(ByVal MethodAtt_GUID As System.Guid, ByVal parentMethodRowByMethod_Method_Attribute_FK1 As MethodRow, ByVal MethodAtt_Caption As String, ByVal MethodAtt_Order As Double, ByVal parentLU_UnitRowByLU_Unit_MethodAttribute_FK1 As LU_UnitRow, ByVal parentLU_DataTypeRowByLU_DataType_MethodAttribute_FK1 As LU_DataTypeRow, ByVal MethodAtt_DecimalPlaces As Integer, ByVal MethodAtt_Calculation As String, ByVal MethodAtt_Rolldown As Boolean, ByVal MethodAtt_Value_Default As String, ByVal MethodAtt_Value_Minimum As String, ByVal MethodAtt_Value_Maximum As String, ByVal MethodAtt_Value_Length As Integer, ByVal MethodAtt_AllowNull As Boolean, ByVal MethodAtt_Visible As Boolean, ByVal MethodAtt_Description As String, ByVal parentLU_DataLevelRowByLU_DataLevel_MethodAttribute_FK1 As LU_DataLevelRow, ByVal MethodAtt_DisplayLength As Integer, ByVal MethodAtt_LimitToList As Boolean, ByVal MethodAtt_FieldName As String, ByVal MethodAtt_ID As Integer, ByVal MethodAtt_Method_ID As Integer) As MethodAttributeRow
            Dim rowMethodAttributeRow As MethodAttributeRow = CType(Me.NewRow,MethodAttributeRow)
            Dim columnValuesArray() As Object = New Object() {MethodAtt_GUID, Nothing, MethodAtt_Caption, MethodAtt_Order, Nothing, Nothing, MethodAtt_DecimalPlaces, MethodAtt_Calculation, MethodAtt_Rolldown, MethodAtt_Value_Default, MethodAtt_Value_Minimum, MethodAtt_Value_Maximum, MethodAtt_Value_Length, MethodAtt_AllowNull, MethodAtt_Visible, MethodAtt_Description, Nothing, MethodAtt_DisplayLength, MethodAtt_LimitToList, MethodAtt_FieldName, MethodAtt_ID, MethodAtt_Method_ID}
            If (Not (parentMethodRowByMethod_Method_Attribute_FK1) Is Nothing) Then
                columnValuesArray(1) = parentMethodRowByMethod_Method_Attribute_FK1(0)
            End If
            If (Not (parentLU_UnitRowByLU_Unit_MethodAttribute_FK1) Is Nothing) Then
                columnValuesArray(4) = parentLU_UnitRowByLU_Unit_MethodAttribute_FK1(0)
            End If
            If (Not (parentLU_DataTypeRowByLU_DataType_MethodAttribute_FK1) Is Nothing) Then
                columnValuesArray(5) = parentLU_DataTypeRowByLU_DataType_MethodAttribute_FK1(0)
            End If
            If (Not (parentLU_DataLevelRowByLU_DataLevel_MethodAttribute_FK1) Is Nothing) Then
                columnValuesArray(16) = parentLU_DataLevelRowByLU_DataLevel_MethodAttribute_FK1(0)
            End If
            rowMethodAttributeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMethodAttributeRow)
            Return rowMethodAttributeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMethodAtt_GUID(ByVal MethodAtt_GUID As System.Guid) As MethodAttributeRow
            Return CType(Me.Rows.Find(New Object() {MethodAtt_GUID}),MethodAttributeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MethodAttributeDataTable = CType(MyBase.Clone,MethodAttributeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MethodAttributeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMethodAtt_GUID = MyBase.Columns("MethodAtt_GUID")
            Me.columnMethodAtt_Method_GUID = MyBase.Columns("MethodAtt_Method_GUID")
            Me.columnMethodAtt_Caption = MyBase.Columns("MethodAtt_Caption")
            Me.columnMethodAtt_Order = MyBase.Columns("MethodAtt_Order")
            Me.columnMethodAtt_Unit_GUID = MyBase.Columns("MethodAtt_Unit_GUID")
            Me.columnMethodAtt_DataType_GUID = MyBase.Columns("MethodAtt_DataType_GUID")
            Me.columnMethodAtt_DecimalPlaces = MyBase.Columns("MethodAtt_DecimalPlaces")
            Me.columnMethodAtt_Calculation = MyBase.Columns("MethodAtt_Calculation")
            Me.columnMethodAtt_Rolldown = MyBase.Columns("MethodAtt_Rolldown")
            Me.columnMethodAtt_Value_Default = MyBase.Columns("MethodAtt_Value_Default")
            Me.columnMethodAtt_Value_Minimum = MyBase.Columns("MethodAtt_Value_Minimum")
            Me.columnMethodAtt_Value_Maximum = MyBase.Columns("MethodAtt_Value_Maximum")
            Me.columnMethodAtt_Value_Length = MyBase.Columns("MethodAtt_Value_Length")
            Me.columnMethodAtt_AllowNull = MyBase.Columns("MethodAtt_AllowNull")
            Me.columnMethodAtt_Visible = MyBase.Columns("MethodAtt_Visible")
            Me.columnMethodAtt_Description = MyBase.Columns("MethodAtt_Description")
            Me.columnMethodAtt_DataLevel_GUID = MyBase.Columns("MethodAtt_DataLevel_GUID")
            Me.columnMethodAtt_DisplayLength = MyBase.Columns("MethodAtt_DisplayLength")
            Me.columnMethodAtt_LimitToList = MyBase.Columns("MethodAtt_LimitToList")
            Me.columnMethodAtt_FieldName = MyBase.Columns("MethodAtt_FieldName")
            Me.columnMethodAtt_ID = MyBase.Columns("MethodAtt_ID")
            Me.columnMethodAtt_Method_ID = MyBase.Columns("MethodAtt_Method_ID")
        End Sub
        
    End Class
    
End Class
End Namespace
