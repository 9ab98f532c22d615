Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CandidatePlotDataTable
        Inherits Global.System.Data.TypedTableBase(Of CandidatePlotRow)
        
        Private Sub CandidatePlot_NameValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
                If Global.PELTALIN.DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Candidate Plots must have a name.")
                    Return
                End If
                If e.ProposedValue.ToString.Length < 1 Then
                    e.Row.SetColumnError(e.Column, "Candidate Plots must have a name.")
                    Return
                End If
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_UTM_XValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
                If Global.PELTALIN.DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Candidate Plots must have a UTM X coordinate.")
                    Return
                End If
                If e.ProposedValue.ToString.Length < 1 Then
                    e.Row.SetColumnError(e.Column, "Candidate Plots must have a UTM X coordinate.")
                    Return
                End If
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_UTM_YValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
                If Global.PELTALIN.DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Candidate Plots must have a UTM Y coordinate.")
                    Return
                End If
                If e.ProposedValue.ToString.Length < 1 Then
                    e.Row.SetColumnError(e.Column, "Candidate Plots must have a UTM Y coordinate.")
                    Return
                End If
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_UTMzoneValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_CreateDateValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_DNBRpointValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_DNBRmeanValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_DBNRminValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_DNBRmaxValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_AcceptValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_RejectValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_RejectWhyValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_CommentValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_UV1Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_UV2Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_UV3Validation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Global.System.Exception
                Global.PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CandidatePlot"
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
        Public ReadOnly Property CandidatePlot_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_RegistrationUnitGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_RegistrationUnitGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_ProjectUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_ProjectUnit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UTM_XColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UTM_X
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UTM_YColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UTM_Y
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UTMzoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UTMzone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_CreateDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_CreateDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_DNBRpointColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_DNBRpoint
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_DNBRmeanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_DNBRmean
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_DBNRminColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_DBNRmin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_DNBRmaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_DNBRmax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_AcceptColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_Accept
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_RejectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_Reject
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_RejectWhyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_RejectWhy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_Comment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UV1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UV2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UV3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_Original_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_Original_GUID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CandidatePlotRow
            Get
                Return CType(Me.Rows(index),CandidatePlotRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddCandidatePlotRow(ByVal row As CandidatePlotRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class
End Namespace
