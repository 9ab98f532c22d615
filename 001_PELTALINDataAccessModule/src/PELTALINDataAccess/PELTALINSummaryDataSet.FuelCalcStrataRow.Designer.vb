Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FuelCalcStrataRow
        Inherits Global.System.Data.DataRow
        
        Private tableFuelCalcStrata As FuelCalcStrataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LiveMossLoad() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.LiveMossLoadColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LiveMossLoad' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.LiveMossLoadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DeadMossLoad() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.DeadMossLoadColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DeadMossLoad' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.DeadMossLoadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property OneHour() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.OneHourColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OneHour' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.OneHourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property TenHour() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.TenHourColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TenHour' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.TenHourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property HundredHour() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.HundredHourColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HundredHour' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.HundredHourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc1Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz1' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc1Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc1Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz2' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc1Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc1Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz3' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc1Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc1Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz4' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc1Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc1Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz5' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc1Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc2Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz1' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc2Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc2Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz2' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc2Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc2Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz3' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc2Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc2Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz4' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc2Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc2Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz5' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc2Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc3Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz1' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc3Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc3Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz2' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc3Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc3Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz3' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc3Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc3Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz4' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc3Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc3Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz5' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc3Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc4Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz1' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc4Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc4Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz2' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc4Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc4Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz3' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc4Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc4Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz4' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc4Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc4Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz5' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc4Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc5Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz1' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc5Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc5Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz2' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc5Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc5Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz3' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc5Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc5Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz4' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc5Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ThousandHourDc5Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz5' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ThousandHourDc5Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GrassLoadDead() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.GrassLoadDeadColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrassLoadDead' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.GrassLoadDeadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GrassLoadLive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.GrassLoadLiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrassLoadLive' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.GrassLoadLiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ShrubLoadDead() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ShrubLoadDeadColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShrubLoadDead' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ShrubLoadDeadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ShrubLoadLive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.ShrubLoadLiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShrubLoadLive' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.ShrubLoadLiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LitterSAV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcStrata.LitterSAVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LitterSAV' in table 'FuelCalcStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcStrata.LitterSAVColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
