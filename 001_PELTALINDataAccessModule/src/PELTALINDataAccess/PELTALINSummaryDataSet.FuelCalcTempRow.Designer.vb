Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FuelCalcTempRow
        Inherits Global.System.Data.DataRow
        
        Private tableFuelCalcTemp As FuelCalcTempDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc1Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz2' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc1Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc1Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz3' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc1Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc1Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz4' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc1Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc1Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz5' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc1Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc2Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz1' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc2Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc2Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz2' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc2Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc2Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz3' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc2Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc2Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz4' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc2Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc2Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz5' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc2Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc3Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz1' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc3Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc3Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz2' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc3Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc3Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz3' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc3Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc3Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz4' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc3Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc3Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz5' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc3Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc4Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz1' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc4Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc4Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz2' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc4Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc4Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz3' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc4Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc4Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz4' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc4Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc4Sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz5' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc4Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc5Sz1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz1' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc5Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc5Sz2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz2' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc5Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc5Sz3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz3' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc5Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc5Sz4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz4' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc5Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5sz5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ThousandHourDc5sz5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5sz5' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ThousandHourDc5sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GrassLoadDead() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.GrassLoadDeadColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrassLoadDead' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.GrassLoadDeadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GrassLoadLive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.GrassLoadLiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrassLoadLive' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.GrassLoadLiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ShrubLoadDead() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ShrubLoadDeadColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShrubLoadDead' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ShrubLoadDeadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ShrubLoadLive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ShrubLoadLiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShrubLoadLive' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ShrubLoadLiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property LitterSAV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.LitterSAVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LitterSAV' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.LitterSAVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ShrubLiveSAV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ShrubLiveSAVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShrubLiveSAV' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ShrubLiveSAVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property GrassSAV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.GrassSAVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GrassSAV' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.GrassSAVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property WoodySAVOneHr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.WoodySAVOneHrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WoodySAVOneHr' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.WoodySAVOneHrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FuelBedDepth() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.FuelBedDepthColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FuelBedDepth' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.FuelBedDepthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ShrubLiveHeatContent() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFuelCalcTemp.ShrubLiveHeatContentColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShrubLiveHeatContent' in table 'FuelCalcTemp' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFuelCalcTemp.ShrubLiveHeatContentColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
