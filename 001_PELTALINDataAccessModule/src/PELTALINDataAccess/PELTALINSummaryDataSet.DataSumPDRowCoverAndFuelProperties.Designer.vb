Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSum_PDRow
        Inherits Global.System.Data.DataRow
        
        Private tableDataSum_PD As DataSum_PDDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LTreeC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.LTreeCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LTreeC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.LTreeCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property VLTreeC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.VLTreeCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VLTreeC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.VLTreeCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ShrubC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.ShrubCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShrubC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.ShrubCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LShrubC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.LShrubCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LShrubC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.LShrubCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property MShrubC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.MShrubCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MShrubC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.MShrubCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TShrubC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.TShrubCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TShrubC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.TShrubCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GramC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.GramCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GramC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.GramCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ForbC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.ForbCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ForbC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.ForbCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FernC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.FernCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FernC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.FernCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property MossC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.MossCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MossC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.MossCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property USpp1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.USpp1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USpp1' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.USpp1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property USpp2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.USpp2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USpp2' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.USpp2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property MSpp1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.MSpp1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MSpp1' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.MSpp1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property MSpp2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.MSpp2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MSpp2' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.MSpp2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LSpp1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.LSpp1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LSpp1' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.LSpp1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LSpp2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.LSpp2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LSpp2' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.LSpp2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property PVTId() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.PVTIdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PVTId' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.PVTIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property PotForm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.PotFormColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PotForm' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.PotFormColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BSoilGC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.BSoilGCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BSoilGC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.BSoilGCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GravelGC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.GravelGCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GravelGC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.GravelGCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property RockGC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.RockGCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RockGC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.RockGCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DuffGC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.DuffGCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DuffGC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.DuffGCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property WoodGC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.WoodGCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WoodGC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.WoodGCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property MossGC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.MossGCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MossGC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.MossGCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CharGC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.CharGCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CharGC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.CharGCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property AshGC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.AshGCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AshGC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.AshGCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property BVegGC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.BVegGCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BVegGC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.BVegGCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property WaterGC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.WaterGCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WaterGC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.WaterGCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FBFM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.FBFMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FBFM' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.FBFMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FBFMCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.FBFMCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FBFMCode' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.FBFMCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property PhotoSeries() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.PhotoSeriesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PhotoSeries' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.PhotoSeriesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property SHT() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.SHTColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SHT' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.SHTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CBH() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.CBHColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CBH' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.CBHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property CanopyC() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.CanopyCColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CanopyC' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.CanopyCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FLength() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.FLengthColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FLength' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.FLengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property SRate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.SRateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SRate' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.SRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FBehavPic() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.FBehavPicColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FBehavPic' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.FBehavPicColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FSCSub() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSum_PD.FSCSubColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FSCSub' in table 'DataSum_PD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSum_PD.FSCSubColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
