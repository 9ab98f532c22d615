Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CBI_DataRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_Sum() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_SumColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_Sum' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_SumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_NRated() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_NRatedColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_NRated' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_NRatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_Mean() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_MeanColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_Mean' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_MeanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_postfGirdled() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_postfGirdledColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_postfGirdled' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_postfGirdledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_postfFelled() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_postfFelledColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_postfFelled' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_postfFelledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_postfTreeMort() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_postfTreeMortColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_postfTreeMort' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_postfTreeMortColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_Comment' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_UV1() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_UV1' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_UV1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_UV2' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_UV2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_UV3' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_UV3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_pfCov() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_pfCovColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_pfCov' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_pfCovColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_pfLiveTrees() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_pfLiveTreesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_pfLiveTrees' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_pfLiveTreesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_pfDeadTrees() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_pfDeadTreesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_pfDeadTrees' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_pfDeadTreesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_Green() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_GreenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_Green' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_GreenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_Black() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_BlackColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_Black' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_BlackColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_Brown() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_BrownColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_Brown' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_BrownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_CanopyMort() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_CanopyMortColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_CanopyMort' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_CanopyMortColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_CharHgt() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_CharHgtColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_CharHgt' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_CharHgtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_CBI1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_CBI1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_CBI1' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_CBI1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_CBI2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_CBI2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_CBI2' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_CBI2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_CBI3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_CBI3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_CBI3' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_CBI3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_Sum() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_SumColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_Sum' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_SumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_NRated() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_NRatedColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_NRated' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_NRatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_Mean() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_MeanColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_Mean' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_MeanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_postfGirdled() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_postfGirdledColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_postfGirdled' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_postfGirdledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_postfFelled() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_postfFelledColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_postfFelled' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_postfFelledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_postfTreeMort() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_postfTreeMortColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_postfTreeMort' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_postfTreeMortColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_Comment' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_UV1() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_UV1' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_UV1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_UV2' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_UV2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BigTr_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.BigTr_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BigTr_UV3' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.BigTr_UV3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Sum_US_Sum() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Sum_US_SumColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sum_US_Sum' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sum_US_SumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Sum_US_Nrated() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Sum_US_NratedColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sum_US_Nrated' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sum_US_NratedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Sum_US_Mean() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Sum_US_MeanColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sum_US_Mean' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sum_US_MeanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Sum_OS_Sum() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Sum_OS_SumColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sum_OS_Sum' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sum_OS_SumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Sum_OS_Nrated() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Sum_OS_NratedColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sum_OS_Nrated' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sum_OS_NratedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Sum_OS_Mean() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Sum_OS_MeanColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sum_OS_Mean' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Sum_OS_MeanColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
