Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FVS_PlotRow
        Inherits Global.System.Data.DataRow
        
        Private tableFVS_Plot As FVS_PlotDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Slope() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.SlopeColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Slope' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.SlopeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Elevation() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.ElevationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Elevation' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.ElevationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ElevFt() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.ElevFtColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ElevFt' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.ElevFtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Basal_Area_Factor() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Basal_Area_FactorColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Basal_Area_Factor' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Basal_Area_FactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Inv_Plot_Size() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Inv_Plot_SizeColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inv_Plot_Size' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Inv_Plot_SizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Brk_DBH() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Brk_DBHColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Brk_DBH' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Brk_DBHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Num_Plots() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Num_PlotsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Num_Plots' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Num_PlotsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property NonStk_Plots() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.NonStk_PlotsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NonStk_Plots' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.NonStk_PlotsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Sam_Wt() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Sam_WtColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sam_Wt' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Sam_WtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Stk_Pct() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Stk_PctColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Stk_Pct' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Stk_PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DG_Trans() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.DG_TransColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DG_Trans' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.DG_TransColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DG_Measure() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.DG_MeasureColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DG_Measure' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.DG_MeasureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property HTG_Trans() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.HTG_TransColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HTG_Trans' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.HTG_TransColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property HTG_Measure() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.HTG_MeasureColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HTG_Measure' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.HTG_MeasureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Mort_Measure() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Mort_MeasureColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mort_Measure' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Mort_MeasureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Max_BA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Max_BAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Max_BA' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Max_BAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Max_SDI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Max_SDIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Max_SDI' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Max_SDIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Site_Species() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Site_SpeciesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Site_Species' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Site_SpeciesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Site_Index() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Site_IndexColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Site_Index' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Site_IndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Model_Type() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Model_TypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Model_Type' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Model_TypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Physio_Region() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Physio_RegionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Physio_Region' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Physio_RegionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Forest_Type() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Forest_TypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Forest_Type' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Forest_TypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property State() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.StateColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'State' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.StateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property County() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.CountyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'County' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.CountyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_Model() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_ModelColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_Model' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_ModelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_0_25_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_0_25_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_0_25_H' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_0_25_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_25_1_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_25_1_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_25_1_H' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_25_1_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_1_3_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_1_3_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_1_3_H' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_1_3_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_3_6_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_3_6_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_3_6_H' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_3_6_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_6_12_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_6_12_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_6_12_H' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_6_12_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_12_20_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_12_20_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_12_20_H' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_12_20_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_20_35_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_20_35_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_20_35_H' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_20_35_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_35_50_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_35_50_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_35_50_H' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_35_50_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_gt_50_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_gt_50_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_gt_50_H' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_gt_50_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_3_6_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_3_6_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_3_6_S' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_3_6_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_6_12_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_6_12_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_6_12_S' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_6_12_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_12_20_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Plot.Fuel_12_20_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_12_20_S' in table 'FVS_Plot' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Plot.Fuel_12_20_SColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
