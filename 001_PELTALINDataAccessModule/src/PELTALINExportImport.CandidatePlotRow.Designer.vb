Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CandidatePlotRow
        Inherits Global.System.Data.DataRow
        
        Private tableCandidatePlot As CandidatePlotDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_Name() As String
            Get
                Return CType(Me(Me.tableCandidatePlot.CandidatePlot_NameColumn),String)
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_UTM_X() As Double
            Get
                Return CType(Me(Me.tableCandidatePlot.CandidatePlot_UTM_XColumn),Double)
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_UTM_XColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_UTM_Y() As Double
            Get
                Return CType(Me(Me.tableCandidatePlot.CandidatePlot_UTM_YColumn),Double)
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_UTM_YColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_UTMzone() As String
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_UTMzoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_UTMzone' in table 'CandidatePlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_UTMzoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_CreateDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_CreateDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_CreateDate' in table 'CandidatePlot' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_CreateDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_DNBRpoint() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_DNBRpointColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_DNBRpoint' in table 'CandidatePlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_DNBRpointColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_DNBRmean() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_DNBRmeanColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_DNBRmean' in table 'CandidatePlot' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_DNBRmeanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_DBNRmin() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_DBNRminColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_DBNRmin' in table 'CandidatePlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_DBNRminColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_DNBRmax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_DNBRmaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_DNBRmax' in table 'CandidatePlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_DNBRmaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_Accept() As Boolean
            Get
                Return CType(Me(Me.tableCandidatePlot.CandidatePlot_AcceptColumn),Boolean)
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_AcceptColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_Reject() As Boolean
            Get
                Return CType(Me(Me.tableCandidatePlot.CandidatePlot_RejectColumn),Boolean)
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_RejectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_RejectWhy() As String
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_RejectWhyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_RejectWhy' in table 'CandidatePlot' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_RejectWhyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_Comment' in table 'CandidatePlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_UV1() As String
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_UV1' in table 'CandidatePlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_UV1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_UV2' in table 'CandidatePlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_UV2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_UV3' in table 'CandidatePlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_UV3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CandidatePlot_Original_GUID() As Guid
            Get
                Try 
                    Return CType(Me(Me.tableCandidatePlot.CandidatePlot_Original_GUIDColumn),Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CandidatePlot_Original_GUID' in table 'CandidatePlot' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_Original_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProjectUnitRow() As ProjectUnitRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ProjectUnit_CandidatePlot_FK")),ProjectUnitRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("ProjectUnit_CandidatePlot_FK"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegistrationUnitRow() As RegistrationUnitRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("RegistrationUnit_CandidatePlot_FK")),RegistrationUnitRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("RegistrationUnit_CandidatePlot_FK"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_UTMzoneNull() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_UTMzoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_UTMzoneNull()
            Me(Me.tableCandidatePlot.CandidatePlot_UTMzoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_CreateDateNull() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_CreateDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_CreateDateNull()
            Me(Me.tableCandidatePlot.CandidatePlot_CreateDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_DNBRpointNull() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_DNBRpointColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_DNBRpointNull()
            Me(Me.tableCandidatePlot.CandidatePlot_DNBRpointColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_DNBRmeanNull() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_DNBRmeanColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_DNBRmeanNull()
            Me(Me.tableCandidatePlot.CandidatePlot_DNBRmeanColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_DBNRminNull() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_DBNRminColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_DBNRminNull()
            Me(Me.tableCandidatePlot.CandidatePlot_DBNRminColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_DNBRmaxNull() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_DNBRmaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_DNBRmaxNull()
            Me(Me.tableCandidatePlot.CandidatePlot_DNBRmaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_RejectWhyNull() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_RejectWhyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_RejectWhyNull()
            Me(Me.tableCandidatePlot.CandidatePlot_RejectWhyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_CommentNull() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_CommentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_CommentNull()
            Me(Me.tableCandidatePlot.CandidatePlot_CommentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_UV1Null() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_UV1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_UV1Null()
            Me(Me.tableCandidatePlot.CandidatePlot_UV1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_UV2Null() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_UV2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_UV2Null()
            Me(Me.tableCandidatePlot.CandidatePlot_UV2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_UV3Null() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_UV3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_UV3Null()
            Me(Me.tableCandidatePlot.CandidatePlot_UV3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCandidatePlot_Original_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableCandidatePlot.CandidatePlot_Original_GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCandidatePlot_Original_GUIDNull()
            Me(Me.tableCandidatePlot.CandidatePlot_Original_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MM_ProjectUnit_MacroPlotRow
        Inherits Global.System.Data.DataRow
        
        Private tableMM_ProjectUnit_MacroPlot As MM_ProjectUnit_MacroPlotDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMM_ProjectUnit_MacroPlot = CType(Me.Table,MM_ProjectUnit_MacroPlotDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_ProjectUnit_GUID() As Guid
            Get
                Return CType(Me(Me.tableMM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUIDColumn),Guid)
            End Get
            Set
                Me(Me.tableMM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_MacroPlot_GUID() As Guid
            Get
                Return CType(Me(Me.tableMM_ProjectUnit_MacroPlot.MM_MacroPlot_GUIDColumn),Guid)
            End Get
            Set
                Me(Me.tableMM_ProjectUnit_MacroPlot.MM_MacroPlot_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProjectUnitRow() As ProjectUnitRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ProjectUnit_MM_ProjectUnit_MacroPlot_FK")),ProjectUnitRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("ProjectUnit_MM_ProjectUnit_MacroPlot_FK"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlotRow() As MacroPlotRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("MacroPlot_MM_ProjectUnit_MacroPlot_FK")),MacroPlotRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("MacroPlot_MM_ProjectUnit_MacroPlot_FK"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MacroPlotRow
        Inherits Global.System.Data.DataRow
        
        Private tableMacroPlot As MacroPlotDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMacroPlot = CType(Me.Table,MacroPlotDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_GUID() As Guid
            Get
                Return CType(Me(Me.tableMacroPlot.MacroPlot_GUIDColumn),Guid)
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_RegistrationUnit_GUID() As Guid
            Get
                Return CType(Me(Me.tableMacroPlot.MacroPlot_RegistrationUnit_GUIDColumn),Guid)
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_RegistrationUnit_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Name() As String
            Get
                Return CType(Me(Me.tableMacroPlot.MacroPlot_NameColumn),String)
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_Purpose() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_PurposeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Purpose' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_PurposeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MacroPlot_LocatedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_LocatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_LocatedBy' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMacroPlot.MacroPlot_LocatedByColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
