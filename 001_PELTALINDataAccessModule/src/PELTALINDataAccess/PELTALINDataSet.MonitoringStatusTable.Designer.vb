Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MonitoringStatusDataTable
        Inherits Global.System.Data.TypedTableBase(Of MonitoringStatusRow)
        
        Private Sub MonitoringStatus_GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MonitoringStatus_ProjectUnit_GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MonitoringStatus_PrefixValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MonitoringStatus_BaseValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MonitoringStatus_SuffixValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MonitoringStatus_OrderValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MonitoringStatus_CommentValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MonitoringStatus_UV1Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MonitoringStatus_UV2Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MonitoringStatus_UV3Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MonitoringStatus"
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
        Public ReadOnly Property MonitoringStatus_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_ProjectUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_ProjectUnit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_PrefixColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Prefix
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_BaseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Base
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_SuffixColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Suffix
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_OrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Order
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Comment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_UV1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_UV2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_UV3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MonitoringStatus_Original_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMonitoringStatus_Original_GUID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MonitoringStatusRow
            Get
                Return CType(Me.Rows(index),MonitoringStatusRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMonitoringStatusRow(ByVal row As MonitoringStatusRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMonitoringStatusRow(ByVal MonitoringStatus_GUID As System.Guid, ByVal parentProjectUnitRowByProjectUnit_MonitoringStatus_FK As ProjectUnitRow, ByVal MonitoringStatus_Prefix As String, ByVal MonitoringStatus_Base As String, ByVal MonitoringStatus_Suffix As String, ByVal MonitoringStatus_Order As Integer, ByVal MonitoringStatus_Comment As String, ByVal MonitoringStatus_UV1 As String, ByVal MonitoringStatus_UV2 As String, ByVal MonitoringStatus_UV3 As String, ByVal MonitoringStatus_Name As String, ByVal MonitoringStatus_Original_GUID As System.Guid) As MonitoringStatusRow
            Dim rowMonitoringStatusRow As MonitoringStatusRow = CType(Me.NewRow,MonitoringStatusRow)
            Dim columnValuesArray() As Object = New Object() {MonitoringStatus_GUID, Nothing, MonitoringStatus_Prefix, MonitoringStatus_Base, MonitoringStatus_Suffix, MonitoringStatus_Order, MonitoringStatus_Comment, MonitoringStatus_UV1, MonitoringStatus_UV2, MonitoringStatus_UV3, MonitoringStatus_Name, MonitoringStatus_Original_GUID}
            If (Not (parentProjectUnitRowByProjectUnit_MonitoringStatus_FK) Is Nothing) Then
                columnValuesArray(1) = parentProjectUnitRowByProjectUnit_MonitoringStatus_FK(0)
            End If
            rowMonitoringStatusRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMonitoringStatusRow)
            Return rowMonitoringStatusRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMonitoringStatus_GUID(ByVal MonitoringStatus_GUID As System.Guid) As MonitoringStatusRow
            Return CType(Me.Rows.Find(New Object() {MonitoringStatus_GUID}),MonitoringStatusRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MonitoringStatusDataTable = CType(MyBase.Clone,MonitoringStatusDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MonitoringStatusDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMonitoringStatus_GUID = MyBase.Columns("MonitoringStatus_GUID")
            Me.columnMonitoringStatus_ProjectUnit_GUID = MyBase.Columns("MonitoringStatus_ProjectUnit_GUID")
            Me.columnMonitoringStatus_Prefix = MyBase.Columns("MonitoringStatus_Prefix")
            Me.columnMonitoringStatus_Base = MyBase.Columns("MonitoringStatus_Base")
            Me.columnMonitoringStatus_Suffix = MyBase.Columns("MonitoringStatus_Suffix")
            Me.columnMonitoringStatus_Order = MyBase.Columns("MonitoringStatus_Order")
            Me.columnMonitoringStatus_Comment = MyBase.Columns("MonitoringStatus_Comment")
            Me.columnMonitoringStatus_UV1 = MyBase.Columns("MonitoringStatus_UV1")
            Me.columnMonitoringStatus_UV2 = MyBase.Columns("MonitoringStatus_UV2")
            Me.columnMonitoringStatus_UV3 = MyBase.Columns("MonitoringStatus_UV3")
            Me.columnMonitoringStatus_Name = MyBase.Columns("MonitoringStatus_Name")
            Me.columnMonitoringStatus_Original_GUID = MyBase.Columns("MonitoringStatus_Original_GUID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMonitoringStatus_GUID = New Global.System.Data.DataColumn("MonitoringStatus_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_GUID)
            Me.columnMonitoringStatus_ProjectUnit_GUID = New Global.System.Data.DataColumn("MonitoringStatus_ProjectUnit_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_ProjectUnit_GUID)
            Me.columnMonitoringStatus_Prefix = New Global.System.Data.DataColumn("MonitoringStatus_Prefix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Prefix)
            Me.columnMonitoringStatus_Base = New Global.System.Data.DataColumn("MonitoringStatus_Base", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Base)
            Me.columnMonitoringStatus_Suffix = New Global.System.Data.DataColumn("MonitoringStatus_Suffix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Suffix)
            Me.columnMonitoringStatus_Order = New Global.System.Data.DataColumn("MonitoringStatus_Order", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Order)
            Me.columnMonitoringStatus_Comment = New Global.System.Data.DataColumn("MonitoringStatus_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Comment)
            Me.columnMonitoringStatus_UV1 = New Global.System.Data.DataColumn("MonitoringStatus_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_UV1)
            Me.columnMonitoringStatus_UV2 = New Global.System.Data.DataColumn("MonitoringStatus_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_UV2)
            Me.columnMonitoringStatus_UV3 = New Global.System.Data.DataColumn("MonitoringStatus_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_UV3)
            Me.columnMonitoringStatus_Name = New Global.System.Data.DataColumn("MonitoringStatus_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Name)
            Me.columnMonitoringStatus_Original_GUID = New Global.System.Data.DataColumn("MonitoringStatus_Original_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonitoringStatus_Original_GUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMonitoringStatus_GUID}, true))
            Me.columnMonitoringStatus_GUID.AllowDBNull = false
            Me.columnMonitoringStatus_GUID.Unique = true
            Me.columnMonitoringStatus_ProjectUnit_GUID.AllowDBNull = false
            Me.columnMonitoringStatus_Prefix.MaxLength = 50
            Me.columnMonitoringStatus_Base.MaxLength = 50
            Me.columnMonitoringStatus_Suffix.MaxLength = 50
            Me.columnMonitoringStatus_Comment.MaxLength = 4000
            Me.columnMonitoringStatus_UV1.MaxLength = 255
            Me.columnMonitoringStatus_UV2.MaxLength = 255
            Me.columnMonitoringStatus_UV3.MaxLength = 255
            Me.columnMonitoringStatus_Name.MaxLength = 150
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMonitoringStatusRow() As MonitoringStatusRow
            Return CType(Me.NewRow,MonitoringStatusRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MonitoringStatusRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MonitoringStatusRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MonitoringStatusRowChanged(Me, New MonitoringStatusRowChangeEvent(CType(e.Row,MonitoringStatusRow), e.Action))
        End Sub
        
    End Class
    
End Class
End Namespace
