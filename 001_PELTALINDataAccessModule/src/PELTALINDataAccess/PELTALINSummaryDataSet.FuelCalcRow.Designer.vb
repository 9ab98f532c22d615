Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FuelCalcRow
        Inherits Global.System.Data.DataRow
        
        Private tableFuelCalc As FuelCalcDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DeadMossLoad() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.DeadMossLoadColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DeadMossLoad' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.DeadMossLoadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property OneHour() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.OneHourColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OneHour' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.OneHourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TenHour() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.TenHourColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TenHour' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.TenHourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property HundredHour() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.HundredHourColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HundredHour' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.HundredHourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc1Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz1' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc1Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc1Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz2' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc1Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc1Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz3' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc1Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc1Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz4' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc1Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc1Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz5' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc1Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc2Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz1' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc2Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc2Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz2' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc2Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc2Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz3' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc2Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc2Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz4' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc2Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc2Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz5' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc2Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc3Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz1' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc3Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc3Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz2' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc3Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc3Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz3' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc3Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc3Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz4' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc3Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc3Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz5' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc3Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc4Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz1' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc4Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc4Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz2' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc4Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc4Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz3' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc4Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc4Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz4' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc4Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc4Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz5' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc4Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc5Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz1' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc5Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc5Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz2' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc5Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc5Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz3' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc5Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc5Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz4' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc5Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ThousandHourDc5Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz5' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ThousandHourDc5Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GrassLoadDead() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.GrassLoadDeadColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrassLoadDead' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.GrassLoadDeadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GrassLoadLive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.GrassLoadLiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrassLoadLive' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.GrassLoadLiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ShrubLoadDead() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ShrubLoadDeadColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShrubLoadDead' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ShrubLoadDeadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ShrubLoadLive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ShrubLoadLiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShrubLoadLive' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ShrubLoadLiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LitterSAV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.LitterSAVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LitterSAV' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.LitterSAVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ShrubLiveSAV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalc.ShrubLiveSAVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShrubLiveSAV' in table 'FuelCalc' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalc.ShrubLiveSAVColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
