Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CBI_DataRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Herb_CBI1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Herb_CBI1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_CBI1' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_CBI1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Herb_CBI2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Herb_CBI2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_CBI2' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_CBI2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Herb_CBI3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Herb_CBI3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_CBI3' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_CBI3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Herb_Sum() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Herb_SumColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_Sum' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_SumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Herb_NRated() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Herb_NRatedColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_NRated' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_NRatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Herb_Mean() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Herb_MeanColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_Mean' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_MeanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Herb_Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Herb_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_Comment' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Herb_UV1() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Herb_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_UV1' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_UV1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Herb_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Herb_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_UV2' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_UV2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Herb_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.Herb_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Herb_UV3' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.Herb_UV3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_pfCov() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_pfCovColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_pfCov' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_pfCovColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_pfGrowFact() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_pfGrowFactColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_pfGrowFact' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_pfGrowFactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_PctFolAlt() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_PctFolAltColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_PctFolAlt' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_PctFolAltColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_FreqLive() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_FreqLiveColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_FreqLive' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_FreqLiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_ChangeCov() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_ChangeCovColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_ChangeCov' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_ChangeCovColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_SppComp() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_SppCompColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_SppComp' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_SppCompColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_CBI1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_CBI1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_CBI1' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_CBI1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_CBI2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_CBI2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_CBI2' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_CBI2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_CBI3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_CBI3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_CBI3' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_CBI3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_Sum() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_SumColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_Sum' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_SumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_NRated() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_NRatedColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_NRated' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_NRatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_Mean() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_MeanColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_Mean' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_MeanColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_UV1() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_UV1' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_UV1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_UV2' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_UV2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_UV3' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_UV3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TallShr_Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.TallShr_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TallShr_Comment' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.TallShr_CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_pfCov() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_pfCovColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_pfCov' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_pfCovColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_pfLiveTrees() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_pfLiveTreesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_pfLiveTrees' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_pfLiveTreesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_pfDeadTrees() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_pfDeadTreesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_pfDeadTrees' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_pfDeadTreesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_Green() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_GreenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_Green' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_GreenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_Black() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_BlackColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_Black' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_BlackColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_Brown() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_BrownColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_Brown' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_BrownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_CanopyMort() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_CanopyMortColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_CanopyMort' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_CanopyMortColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_CharHgt() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_CharHgtColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_CharHgt' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_CharHgtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_CBI1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_CBI1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_CBI1' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_CBI1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_CBI2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_CBI2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_CBI2' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_CBI2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property IntTr_CBI3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCBI_Data.IntTr_CBI3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IntTr_CBI3' in table 'CBI_Data' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCBI_Data.IntTr_CBI3Column) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
