Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FVS_Stand_StrataRow
        Inherits Global.System.Data.DataRow
        
        Private tableFVS_Stand_Strata As FVS_Stand_StrataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Stand_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Stand_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Stand_ID' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Stand_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property _Variant() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.VariantColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Variant' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.VariantColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Inv_Year() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Inv_YearColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inv_Year' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Inv_YearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Groups() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.GroupsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Groups' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.GroupsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property AddFiles() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.AddFilesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddFiles' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.AddFilesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property FVSKeywords() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.FVSKeywordsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FVSKeywords' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.FVSKeywordsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Latitude() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.LatitudeColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Latitude' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.LatitudeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Longitude() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.LongitudeColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Longitude' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.LongitudeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property _Region() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.RegionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Region' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.RegionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Forest() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.ForestColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Forest' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.ForestColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property District() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.DistrictColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'District' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.DistrictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Compartment() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.CompartmentColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Compartment' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.CompartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property EcoRegion() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.EcoRegionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EcoRegion' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.EcoRegionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property PV_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.PV_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PV_Code' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.PV_CodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property PV_Ref_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.PV_Ref_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PV_Ref_Code' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.PV_Ref_CodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Age() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.AgeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Age' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.AgeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Aspect() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.AspectColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Aspect' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.AspectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Slope() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.SlopeColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Slope' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.SlopeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Elevation() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.ElevationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Elevation' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.ElevationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ElevFt() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.ElevFtColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ElevFt' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.ElevFtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Basal_Area_Factor() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Basal_Area_FactorColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Basal_Area_Factor' in table 'FVS_Stand_Strata' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Basal_Area_FactorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Inv_Plot_Size() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Inv_Plot_SizeColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inv_Plot_Size' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Inv_Plot_SizeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Brk_DBH() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Brk_DBHColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Brk_DBH' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Brk_DBHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Num_Plots() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Num_PlotsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Num_Plots' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Num_PlotsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property NonStk_Plots() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.NonStk_PlotsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NonStk_Plots' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.NonStk_PlotsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Sam_Wt() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Sam_WtColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sam_Wt' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Sam_WtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Stk_Pct() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Stk_PctColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Stk_Pct' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Stk_PctColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DG_Trans() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.DG_TransColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DG_Trans' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.DG_TransColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property DG_Measure() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.DG_MeasureColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DG_Measure' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.DG_MeasureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property HTG_Trans() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.HTG_TransColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HTG_Trans' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.HTG_TransColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property HTG_Measure() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.HTG_MeasureColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HTG_Measure' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.HTG_MeasureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Mort_Measure() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Mort_MeasureColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Mort_Measure' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Mort_MeasureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Max_BA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Max_BAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Max_BA' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Max_BAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Max_SDI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Max_SDIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Max_SDI' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Max_SDIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Site_Species() As String
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Site_SpeciesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Site_Species' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Site_SpeciesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property Site_Index() As Double
            Get
                Try 
                    Return CType(Me(Me.tableFVS_Stand_Strata.Site_IndexColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Site_Index' in table 'FVS_Stand_Strata' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFVS_Stand_Strata.Site_IndexColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
