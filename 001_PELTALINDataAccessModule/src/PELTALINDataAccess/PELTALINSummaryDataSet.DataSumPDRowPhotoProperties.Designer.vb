Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSum_PDRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FSCVeg() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.FSCVegColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FSCVeg' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.FSCVegColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FireID() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.FireIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FireID' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.FireIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo1' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo1Az() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo1AzColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo1Az' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo1AzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo1Comm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo1CommColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo1Comm' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo1CommColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo2' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo2Az() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo2AzColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo2Az' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo2AzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo2Comm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo2CommColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo2Comm' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo2CommColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo3() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo3' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo3Az() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo3AzColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo3Az' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo3AzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo3Comm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo3CommColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo3Comm' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo3CommColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo4() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo4' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo4Az() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo4AzColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo4Az' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo4AzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo4Comm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo4CommColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo4Comm' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo4CommColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo5() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo5' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo5Az() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo5AzColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo5Az' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo5AzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo5Comm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo5CommColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo5Comm' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo5CommColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo6() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo6' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo6Az() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo6AzColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo6Az' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo6AzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo6Comm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo6CommColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo6Comm' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo6CommColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo7() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo7' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo7Az() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo7AzColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo7Az' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo7AzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo7Comm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo7CommColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo7Comm' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo7CommColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo8() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo8' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo8Az() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo8AzColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo8Az' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo8AzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo8Comm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo8CommColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo8Comm' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo8CommColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo9() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo9' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo9Az() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo9AzColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo9Az' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo9AzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo9Comm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo9CommColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo9Comm' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo9CommColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo10() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo10' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo10Az() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo10AzColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo10Az' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo10AzColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo10Comm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.Photo10CommColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo10Comm' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.Photo10CommColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Comment' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property UV1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UV1' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.UV1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UV2' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.UV2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UV3' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.UV3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property SiteIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.SiteIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteIndex' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.SiteIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property SiteIndSpp() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.SiteIndSppColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SiteIndSpp' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.SiteIndSppColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function IsStrataNull() As Boolean
            Return Me.IsNull(Me.tableDataSum_PD.StrataColumn)
        End Function
        
    End Class
    
End Class
End Namespace
