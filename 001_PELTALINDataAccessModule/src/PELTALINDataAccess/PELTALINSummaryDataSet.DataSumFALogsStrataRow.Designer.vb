Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSumFA_LogsStrataRow
        Inherits Global.System.Data.DataRow
        
        Private tableDataSumFA_LogsStrata As DataSumFA_LogsStrataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc1Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc1Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc1Sz2' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc1Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc1Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc1Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc1Sz3' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc1Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc1Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc1Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc1Sz4' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc1Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc1Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc1Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc1Sz5' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc1Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc2Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc2Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc2Sz1' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc2Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc2Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc2Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc2Sz2' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc2Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc2Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc2Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc2Sz3' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc2Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc2Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc2Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc2Sz4' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc2Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc2Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc2Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc2Sz5' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc2Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc3Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc3Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc3Sz1' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc3Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc3Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc3Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc3Sz2' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc3Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc3Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc3Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc3Sz3' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc3Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc3Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc3Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc3Sz4' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc3Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc3Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc3Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc3Sz5' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc3Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc4Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc4Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc4Sz1' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc4Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc4Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc4Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc4Sz2' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc4Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc4Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc4Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc4Sz3' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc4Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc4Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc4Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc4Sz4' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc4Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc4Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc4Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc4Sz5' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc4Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc5Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc5Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc5Sz1' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc5Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc5Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc5Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc5Sz2' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc5Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc5Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc5Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc5Sz3' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc5Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc5Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc5Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc5Sz4' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc5Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc5Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.ThHrDc5Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc5Sz5' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.ThHrDc5Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_3_6_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.Fuel_3_6_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_3_6_H' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.Fuel_3_6_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_6_12_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.Fuel_6_12_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_6_12_H' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.Fuel_6_12_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_12_20_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.Fuel_12_20_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_12_20_H' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.Fuel_12_20_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_20_35_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.Fuel_20_35_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_20_35_H' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.Fuel_20_35_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_35_50_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.Fuel_35_50_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_35_50_H' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.Fuel_35_50_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_gt_50_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.Fuel_gt_50_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_gt_50_H' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.Fuel_gt_50_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_3_6_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.Fuel_3_6_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_3_6_S' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.Fuel_3_6_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_6_12_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.Fuel_6_12_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_6_12_S' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.Fuel_6_12_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_12_20_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.Fuel_12_20_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_12_20_S' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.Fuel_12_20_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_20_35_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_LogsStrata.Fuel_20_35_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_20_35_S' in table 'DataSumFA_LogsStrata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_LogsStrata.Fuel_20_35_SColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
