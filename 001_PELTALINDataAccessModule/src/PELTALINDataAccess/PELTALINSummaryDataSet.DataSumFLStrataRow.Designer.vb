Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSumFL_StrataRow
        Inherits Global.System.Data.DataRow
        
        Private tableDataSumFL_Strata As DataSumFL_StrataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc1Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz3' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc1Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc1Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz4' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc1Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc1Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc1Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc1Sz5' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc1Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc2Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz1' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc2Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc2Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz2' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc2Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc2Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz3' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc2Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc2Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz4' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc2Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc2Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc2Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc2Sz5' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc2Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc3Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz1' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc3Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc3Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz2' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc3Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc3Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz3' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc3Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc3Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz4' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc3Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc3Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc3Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc3Sz5' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc3Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc4Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz1' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc4Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc4Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz2' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc4Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc4Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz3' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc4Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc4Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz4' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc4Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc4Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc4Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc4Sz5' in table 'DataSumFL_Strata' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc4Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc5Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz1' in table 'DataSumFL_Strata' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc5Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc5Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz2' in table 'DataSumFL_Strata' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc5Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc5Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz3' in table 'DataSumFL_Strata' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc5Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc5Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz4' in table 'DataSumFL_Strata' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc5Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThousandHourDc5Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.ThousandHourDc5Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThousandHourDc5Sz5' in table 'DataSumFL_Strata' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.ThousandHourDc5Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Th_3_6_Snd() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.Th_3_6_SndColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Th_3_6_Snd' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.Th_3_6_SndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Th_6_12_Snd() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.Th_6_12_SndColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Th_6_12_Snd' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.Th_6_12_SndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Th_12_20_Snd() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.Th_12_20_SndColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Th_12_20_Snd' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.Th_12_20_SndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Th_20_35_Snd() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.Th_20_35_SndColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Th_20_35_Snd' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.Th_20_35_SndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Th_35_50_Snd() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.Th_35_50_SndColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Th_35_50_Snd' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.Th_35_50_SndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Th_GT_50_Snd() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.Th_GT_50_SndColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Th_GT_50_Snd' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.Th_GT_50_SndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Th_3_6_Rot() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.Th_3_6_RotColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Th_3_6_Rot' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.Th_3_6_RotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Th_6_12_Rot() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.Th_6_12_RotColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Th_6_12_Rot' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.Th_6_12_RotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Th_12_20_Rot() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.Th_12_20_RotColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Th_12_20_Rot' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.Th_12_20_RotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Th_20_35_Rot() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.Th_20_35_RotColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Th_20_35_Rot' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.Th_20_35_RotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Th_35_50_Rot() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFL_Strata.Th_35_50_RotColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Th_35_50_Rot' in table 'DataSumFL_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFL_Strata.Th_35_50_RotColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
