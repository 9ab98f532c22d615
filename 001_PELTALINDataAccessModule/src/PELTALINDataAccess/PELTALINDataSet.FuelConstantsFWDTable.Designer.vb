Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FuelConstants_FWDDataTable
        Inherits Global.System.Data.TypedTableBase(Of FuelConstants_FWDRow)
        
        Private columnFWDFuConSt As Global.System.Data.DataColumn
        
        Private columnQMD1 As Global.System.Data.DataColumn
        
        Private columnQMD10 As Global.System.Data.DataColumn
        
        Private columnQMD100 As Global.System.Data.DataColumn
        
        Private columnNHC1 As Global.System.Data.DataColumn
        
        Private columnNHC10 As Global.System.Data.DataColumn
        
        Private columnNHC100 As Global.System.Data.DataColumn
        
        Private columnSG1 As Global.System.Data.DataColumn
        
        Private columnSG10 As Global.System.Data.DataColumn
        
        Private columnSG100 As Global.System.Data.DataColumn
        
        Private Sub QMD1Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub QMD10Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub QMD100Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub NHC1Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub NHC10Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub NHC100Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub SG1Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub SG10Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub SG100Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event FuelConstants_FWDRowChanging As FuelConstants_FWDRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event FuelConstants_FWDRowChanged As FuelConstants_FWDRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event FuelConstants_FWDRowDeleting As FuelConstants_FWDRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event FuelConstants_FWDRowDeleted As FuelConstants_FWDRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FuelConstants_FWD"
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
        Public ReadOnly Property FWDFuConStColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFWDFuConSt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QMD1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnQMD1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QMD10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnQMD10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QMD100Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnQMD100
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NHC1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNHC1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NHC10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNHC10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NHC100Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNHC100
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SG1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSG1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SG10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSG10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SG100Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSG100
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As FuelConstants_FWDRow
            Get
                Return CType(Me.Rows(index),FuelConstants_FWDRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddFuelConstants_FWDRow(ByVal row As FuelConstants_FWDRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddFuelConstants_FWDRow(ByVal FWDFuConSt As String, ByVal QMD1 As Double, ByVal QMD10 As Double, ByVal QMD100 As Double, ByVal NHC1 As Double, ByVal NHC10 As Double, ByVal NHC100 As Double, ByVal SG1 As Double, ByVal SG10 As Double, ByVal SG100 As Double) As FuelConstants_FWDRow
            Dim rowFuelConstants_FWDRow As FuelConstants_FWDRow = CType(Me.NewRow,FuelConstants_FWDRow)
            Dim columnValuesArray() As Object = New Object() {FWDFuConSt, QMD1, QMD10, QMD100, NHC1, NHC10, NHC100, SG1, SG10, SG100}
            rowFuelConstants_FWDRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFuelConstants_FWDRow)
            Return rowFuelConstants_FWDRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByFWDFuConSt(ByVal FWDFuConSt As String) As FuelConstants_FWDRow
            Return CType(Me.Rows.Find(New Object() {FWDFuConSt}),FuelConstants_FWDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FuelConstants_FWDDataTable = CType(MyBase.Clone,FuelConstants_FWDDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FuelConstants_FWDDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnFWDFuConSt = MyBase.Columns("FWDFuConSt")
            Me.columnQMD1 = MyBase.Columns("QMD1")
            Me.columnQMD10 = MyBase.Columns("QMD10")
            Me.columnQMD100 = MyBase.Columns("QMD100")
            Me.columnNHC1 = MyBase.Columns("NHC1")
            Me.columnNHC10 = MyBase.Columns("NHC10")
            Me.columnNHC100 = MyBase.Columns("NHC100")
            Me.columnSG1 = MyBase.Columns("SG1")
            Me.columnSG10 = MyBase.Columns("SG10")
            Me.columnSG100 = MyBase.Columns("SG100")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnFWDFuConSt = New Global.System.Data.DataColumn("FWDFuConSt", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFWDFuConSt)
            Me.columnQMD1 = New Global.System.Data.DataColumn("QMD1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQMD1)
            Me.columnQMD10 = New Global.System.Data.DataColumn("QMD10", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQMD10)
            Me.columnQMD100 = New Global.System.Data.DataColumn("QMD100", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQMD100)
            Me.columnNHC1 = New Global.System.Data.DataColumn("NHC1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNHC1)
            Me.columnNHC10 = New Global.System.Data.DataColumn("NHC10", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNHC10)
            Me.columnNHC100 = New Global.System.Data.DataColumn("NHC100", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNHC100)
            Me.columnSG1 = New Global.System.Data.DataColumn("SG1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSG1)
            Me.columnSG10 = New Global.System.Data.DataColumn("SG10", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSG10)
            Me.columnSG100 = New Global.System.Data.DataColumn("SG100", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSG100)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnFWDFuConSt}, true))
            Me.columnFWDFuConSt.AllowDBNull = false
            Me.columnFWDFuConSt.Unique = true
            Me.columnFWDFuConSt.MaxLength = 50
            Me.columnQMD1.AllowDBNull = false
            Me.columnQMD10.AllowDBNull = false
            Me.columnQMD100.AllowDBNull = false
            Me.columnNHC1.AllowDBNull = false
            Me.columnNHC10.AllowDBNull = false
            Me.columnNHC100.AllowDBNull = false
            Me.columnSG1.AllowDBNull = false
            Me.columnSG10.AllowDBNull = false
            Me.columnSG100.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewFuelConstants_FWDRow() As FuelConstants_FWDRow
            Return CType(Me.NewRow,FuelConstants_FWDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FuelConstants_FWDRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FuelConstants_FWDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent FuelConstants_FWDRowChanged(Me, New FuelConstants_FWDRowChangeEvent(CType(e.Row,FuelConstants_FWDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent FuelConstants_FWDRowChanging(Me, New FuelConstants_FWDRowChangeEvent(CType(e.Row,FuelConstants_FWDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent FuelConstants_FWDRowDeleted(Me, New FuelConstants_FWDRowChangeEvent(CType(e.Row,FuelConstants_FWDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent FuelConstants_FWDRowDeleting(Me, New FuelConstants_FWDRowChangeEvent(CType(e.Row,FuelConstants_FWDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveFuelConstants_FWDRow(ByVal row As FuelConstants_FWDRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
End Namespace
