Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FVS_StandRow
        Inherits Global.System.Data.DataRow
        
        Private tableFVS_Stand As FVS_StandDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property NonStk_Plots() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.NonStk_PlotsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NonStk_Plots' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.NonStk_PlotsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Sam_Wt() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Sam_WtColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sam_Wt' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Sam_WtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Stk_Pct() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Stk_PctColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Stk_Pct' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Stk_PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DG_Trans() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.DG_TransColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DG_Trans' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.DG_TransColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DG_Measure() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.DG_MeasureColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DG_Measure' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.DG_MeasureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property HTG_Trans() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.HTG_TransColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HTG_Trans' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.HTG_TransColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property HTG_Measure() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.HTG_MeasureColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HTG_Measure' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.HTG_MeasureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Mort_Measure() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Mort_MeasureColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mort_Measure' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Mort_MeasureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Max_BA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Max_BAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Max_BA' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Max_BAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Max_SDI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Max_SDIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Max_SDI' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Max_SDIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Site_Species() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Site_SpeciesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Site_Species' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Site_SpeciesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Site_Index() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Site_IndexColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Site_Index' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Site_IndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Model_Type() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Model_TypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Model_Type' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Model_TypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Physio_Region() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Physio_RegionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Physio_Region' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Physio_RegionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Forest_Type() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Forest_TypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Forest_Type' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Forest_TypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property State() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.StateColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'State' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.StateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property County() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.CountyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'County' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.CountyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_Model() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_ModelColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_Model' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_ModelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_0_25_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_0_25_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_0_25_H' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_0_25_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_25_1_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_25_1_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_25_1_H' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_25_1_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_1_3_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_1_3_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_1_3_H' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_1_3_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_3_6_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_3_6_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_3_6_H' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_3_6_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_6_12_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_6_12_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_6_12_H' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_6_12_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_12_20_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_12_20_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_12_20_H' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_12_20_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_20_35_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_20_35_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_20_35_H' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_20_35_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_35_50_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_35_50_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_35_50_H' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_35_50_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_gt_50_H() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_gt_50_HColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_gt_50_H' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_gt_50_HColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_3_6_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_3_6_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_3_6_S' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_3_6_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_6_12_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_6_12_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_6_12_S' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_6_12_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_12_20_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_12_20_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_12_20_S' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_12_20_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_20_35_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_20_35_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_20_35_S' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_20_35_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_35_50_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_35_50_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_35_50_S' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_35_50_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_gt_50_S() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_gt_50_SColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_gt_50_S' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_gt_50_SColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_Litter() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_LitterColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_Litter' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_LitterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Fuel_Duff() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Fuel_DuffColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fuel_Duff' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Fuel_DuffColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo_Ref() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Photo_RefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo_Ref' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Photo_RefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Photo_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand.Photo_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Photo_Code' in table 'FVS_Stand' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand.Photo_CodeColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
