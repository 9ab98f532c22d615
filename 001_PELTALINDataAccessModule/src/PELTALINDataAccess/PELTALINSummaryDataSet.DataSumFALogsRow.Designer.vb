Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataSumFA_LogsRow
        Inherits Global.System.Data.DataRow
        
        Private tableDataSumFA_Logs As DataSumFA_LogsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property MonStatusOrd() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.MonStatusOrdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonStatusOrd' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.MonStatusOrdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property MonStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.MonStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonStatus' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.MonStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHr() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHr' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThSound() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThSoundColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThSound' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThSoundColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThRotten() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThRottenColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThRotten' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThRottenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc1Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc1Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc1Sz1' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc1Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc1Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc1Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc1Sz2' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc1Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc1Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc1Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc1Sz3' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc1Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc1Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc1Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc1Sz4' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc1Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc1Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc1Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc1Sz5' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc1Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc2Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc2Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc2Sz1' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc2Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc2Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc2Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc2Sz2' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc2Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc2Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc2Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc2Sz3' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc2Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc2Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc2Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc2Sz4' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc2Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc2Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc2Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc2Sz5' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc2Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc3Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc3Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc3Sz1' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc3Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc3Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc3Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc3Sz2' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc3Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc3Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc3Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc3Sz3' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc3Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc3Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc3Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc3Sz4' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc3Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc3Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc3Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc3Sz5' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc3Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc4Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc4Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc4Sz1' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc4Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc4Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc4Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc4Sz2' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc4Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc4Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc4Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc4Sz3' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc4Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc4Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc4Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc4Sz4' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc4Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc4Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc4Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc4Sz5' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc4Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc5Sz1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc5Sz1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc5Sz1' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc5Sz1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc5Sz2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc5Sz2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc5Sz2' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc5Sz2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc5Sz3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc5Sz3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc5Sz3' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc5Sz3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc5Sz4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc5Sz4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc5Sz4' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc5Sz4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ThHrDc5Sz5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.ThHrDc5Sz5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ThHrDc5Sz5' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.ThHrDc5Sz5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_3_6_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.Fuel_3_6_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_3_6_H' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.Fuel_3_6_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_6_12_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.Fuel_6_12_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_6_12_H' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.Fuel_6_12_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_12_20_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.Fuel_12_20_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_12_20_H' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.Fuel_12_20_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_20_35_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.Fuel_20_35_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_20_35_H' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.Fuel_20_35_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_35_50_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDataSumFA_Logs.Fuel_35_50_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_35_50_H' in table 'DataSumFA_Logs' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataSumFA_Logs.Fuel_35_50_HColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
