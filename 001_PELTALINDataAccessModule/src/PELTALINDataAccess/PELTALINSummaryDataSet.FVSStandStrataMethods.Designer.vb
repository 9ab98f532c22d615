Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FVS_Stand_StrataDataTable
        Inherits Global.System.Data.TypedTableBase(Of FVS_Stand_StrataRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FVS_Stand_StrataRowDeleting As FVS_Stand_StrataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FVS_Stand_StrataRowDeleted As FVS_Stand_StrataRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddFVS_Stand_StrataRow(ByVal row As FVS_Stand_StrataRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddFVS_Stand_StrataRow( _
                    ByVal Stand_CN As String,  _
                    ByVal Stand_ID As String,  _
                    ByVal _Variant As String,  _
                    ByVal Inv_Year As Integer,  _
                    ByVal Groups As String,  _
                    ByVal AddFiles As String,  _
                    ByVal FVSKeywords As String,  _
                    ByVal Latitude As Double,  _
                    ByVal Longitude As Double,  _
                    ByVal _Region As Integer,  _
                    ByVal Forest As Integer,  _
                    ByVal District As Integer,  _
                    ByVal Compartment As Integer,  _
                    ByVal EcoRegion As String,  _
                    ByVal PV_Code As String,  _
                    ByVal PV_Ref_Code As String,  _
                    ByVal Age As Integer,  _
                    ByVal Aspect As Double,  _
                    ByVal Slope As Double,  _
                    ByVal Elevation As String,  _
                    ByVal ElevFt As Double,  _
                    ByVal Basal_Area_Factor As Double,  _
                    ByVal Inv_Plot_Size As Double,  _
                    ByVal Brk_DBH As Double,  _
                    ByVal Num_Plots As Integer,  _
                    ByVal NonStk_Plots As Integer,  _
                    ByVal Sam_Wt As Double,  _
                    ByVal Stk_Pct As Double,  _
                    ByVal DG_Trans As Integer,  _
                    ByVal DG_Measure As Integer,  _
                    ByVal HTG_Trans As Integer,  _
                    ByVal HTG_Measure As Integer,  _
                    ByVal Mort_Measure As Integer,  _
                    ByVal Max_BA As Double,  _
                    ByVal Max_SDI As Double,  _
                    ByVal Site_Species As String,  _
                    ByVal Site_Index As Double,  _
                    ByVal Model_Type As Integer,  _
                    ByVal Physio_Region As Integer,  _
                    ByVal Forest_Type As Integer,  _
                    ByVal State As Integer,  _
                    ByVal County As Integer,  _
                    ByVal Fuel_Model As Integer,  _
                    ByVal Fuel_0_25_H As Double,  _
                    ByVal Fuel_25_1_H As Double,  _
                    ByVal Fuel_1_3_H As Double,  _
                    ByVal Fuel_3_6_H As Double,  _
                    ByVal Fuel_6_12_H As Double,  _
                    ByVal Fuel_12_20_H As Double,  _
                    ByVal Fuel_20_35_H As Double,  _
                    ByVal Fuel_35_50_H As Double,  _
                    ByVal Fuel_gt_50_H As Double,  _
                    ByVal Fuel_3_6_S As Double,  _
                    ByVal Fuel_6_12_S As Double,  _
                    ByVal Fuel_12_20_S As Double,  _
                    ByVal Fuel_20_35_S As Double,  _
                    ByVal Fuel_35_50_S As Double,  _
                    ByVal Fuel_gt_50_S As Double,  _
                    ByVal Fuel_Litter As Double,  _
                    ByVal Fuel_Duff As Double,  _
                    ByVal Photo_Ref As String,  _
                    ByVal Photo_Code As String,  _
                    ByVal Moisture As String) As FVS_Stand_StrataRow
            Dim rowFVS_Stand_StrataRow As FVS_Stand_StrataRow = CType(Me.NewRow, FVS_Stand_StrataRow)
            Dim columnValuesArray() As Object = New Object() {Stand_CN, Stand_ID, _Variant, Inv_Year, Groups, AddFiles, FVSKeywords, Latitude, Longitude, _Region, Forest, District, Compartment, EcoRegion, PV_Code, PV_Ref_Code, Age, Aspect, Slope, Elevation, ElevFt, Basal_Area_Factor, Inv_Plot_Size, Brk_DBH, Num_Plots, NonStk_Plots, Sam_Wt, Stk_Pct, DG_Trans, DG_Measure, HTG_Trans, HTG_Measure, Mort_Measure, Max_BA, Max_SDI, Site_Species, Site_Index, Model_Type, Physio_Region, Forest_Type, State, County, Fuel_Model, Fuel_0_25_H, Fuel_25_1_H, Fuel_1_3_H, Fuel_3_6_H, Fuel_6_12_H, Fuel_12_20_H, Fuel_20_35_H, Fuel_35_50_H, Fuel_gt_50_H, Fuel_3_6_S, Fuel_6_12_S, Fuel_12_20_S, Fuel_20_35_S, Fuel_35_50_S, Fuel_gt_50_S, Fuel_Litter, Fuel_Duff, Photo_Ref, Photo_Code, Moisture}
            rowFVS_Stand_StrataRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFVS_Stand_StrataRow)
            Return rowFVS_Stand_StrataRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FVS_Stand_StrataDataTable = CType(MyBase.Clone, FVS_Stand_StrataDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FVS_Stand_StrataDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnStand_CN = MyBase.Columns("Stand_CN")
            Me.columnStand_ID = MyBase.Columns("Stand_ID")
            Me.columnVariant = MyBase.Columns("Variant")
            Me.columnInv_Year = MyBase.Columns("Inv_Year")
            Me.columnGroups = MyBase.Columns("Groups")
            Me.columnAddFiles = MyBase.Columns("AddFiles")
            Me.columnFVSKeywords = MyBase.Columns("FVSKeywords")
            Me.columnLatitude = MyBase.Columns("Latitude")
            Me.columnLongitude = MyBase.Columns("Longitude")
            Me.columnRegion = MyBase.Columns("Region")
            Me.columnForest = MyBase.Columns("Forest")
            Me.columnDistrict = MyBase.Columns("District")
            Me.columnCompartment = MyBase.Columns("Compartment")
            Me.columnEcoRegion = MyBase.Columns("EcoRegion")
            Me.columnPV_Code = MyBase.Columns("PV_Code")
            Me.columnPV_Ref_Code = MyBase.Columns("PV_Ref_Code")
            Me.columnAge = MyBase.Columns("Age")
            Me.columnAspect = MyBase.Columns("Aspect")
            Me.columnSlope = MyBase.Columns("Slope")
            Me.columnElevation = MyBase.Columns("Elevation")
            Me.columnElevFt = MyBase.Columns("ElevFt")
            Me.columnBasal_Area_Factor = MyBase.Columns("Basal_Area_Factor")
            Me.columnInv_Plot_Size = MyBase.Columns("Inv_Plot_Size")
            Me.columnBrk_DBH = MyBase.Columns("Brk_DBH")
            Me.columnNum_Plots = MyBase.Columns("Num_Plots")
            Me.columnNonStk_Plots = MyBase.Columns("NonStk_Plots")
            Me.columnSam_Wt = MyBase.Columns("Sam_Wt")
            Me.columnStk_Pct = MyBase.Columns("Stk_Pct")
            Me.columnDG_Trans = MyBase.Columns("DG_Trans")
            Me.columnDG_Measure = MyBase.Columns("DG_Measure")
            Me.columnHTG_Trans = MyBase.Columns("HTG_Trans")
            Me.columnHTG_Measure = MyBase.Columns("HTG_Measure")
            Me.columnMort_Measure = MyBase.Columns("Mort_Measure")
            Me.columnMax_BA = MyBase.Columns("Max_BA")
            Me.columnMax_SDI = MyBase.Columns("Max_SDI")
            Me.columnSite_Species = MyBase.Columns("Site_Species")
            Me.columnSite_Index = MyBase.Columns("Site_Index")
            Me.columnModel_Type = MyBase.Columns("Model_Type")
            Me.columnPhysio_Region = MyBase.Columns("Physio_Region")
            Me.columnForest_Type = MyBase.Columns("Forest_Type")
            Me.columnState = MyBase.Columns("State")
            Me.columnCounty = MyBase.Columns("County")
            Me.columnFuel_Model = MyBase.Columns("Fuel_Model")
            Me.columnFuel_0_25_H = MyBase.Columns("Fuel_0_25_H")
            Me.columnFuel_25_1_H = MyBase.Columns("Fuel_25_1_H")
            Me.columnFuel_1_3_H = MyBase.Columns("Fuel_1_3_H")
            Me.columnFuel_3_6_H = MyBase.Columns("Fuel_3_6_H")
            Me.columnFuel_6_12_H = MyBase.Columns("Fuel_6_12_H")
            Me.columnFuel_12_20_H = MyBase.Columns("Fuel_12_20_H")
            Me.columnFuel_20_35_H = MyBase.Columns("Fuel_20_35_H")
            Me.columnFuel_35_50_H = MyBase.Columns("Fuel_35_50_H")
            Me.columnFuel_gt_50_H = MyBase.Columns("Fuel_gt_50_H")
            Me.columnFuel_3_6_S = MyBase.Columns("Fuel_3_6_S")
            Me.columnFuel_6_12_S = MyBase.Columns("Fuel_6_12_S")
            Me.columnFuel_12_20_S = MyBase.Columns("Fuel_12_20_S")
            Me.columnFuel_20_35_S = MyBase.Columns("Fuel_20_35_S")
            Me.columnFuel_35_50_S = MyBase.Columns("Fuel_35_50_S")
            Me.columnFuel_gt_50_S = MyBase.Columns("Fuel_gt_50_S")
            Me.columnFuel_Litter = MyBase.Columns("Fuel_Litter")
            Me.columnFuel_Duff = MyBase.Columns("Fuel_Duff")
            Me.columnPhoto_Ref = MyBase.Columns("Photo_Ref")
            Me.columnPhoto_Code = MyBase.Columns("Photo_Code")
            Me.columnMoisture = MyBase.Columns("Moisture")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnStand_CN = New Global.System.Data.DataColumn("Stand_CN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStand_CN)
            Me.columnStand_ID = New Global.System.Data.DataColumn("Stand_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStand_ID)
            Me.columnVariant = New Global.System.Data.DataColumn("Variant", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnVariant.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "VariantColumn")
            Me.columnVariant.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnVariant")
            Me.columnVariant.ExtendedProperties.Add("Generator_UserColumnName", "Variant")
            MyBase.Columns.Add(Me.columnVariant)
            Me.columnInv_Year = New Global.System.Data.DataColumn("Inv_Year", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInv_Year)
            Me.columnGroups = New Global.System.Data.DataColumn("Groups", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroups)
            Me.columnAddFiles = New Global.System.Data.DataColumn("AddFiles", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddFiles)
            Me.columnFVSKeywords = New Global.System.Data.DataColumn("FVSKeywords", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFVSKeywords)
            Me.columnLatitude = New Global.System.Data.DataColumn("Latitude", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLatitude)
            Me.columnLongitude = New Global.System.Data.DataColumn("Longitude", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongitude)
            Me.columnRegion = New Global.System.Data.DataColumn("Region", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.columnRegion.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "RegionColumn")
            Me.columnRegion.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnRegion")
            Me.columnRegion.ExtendedProperties.Add("Generator_UserColumnName", "Region")
            MyBase.Columns.Add(Me.columnRegion)
            Me.columnForest = New Global.System.Data.DataColumn("Forest", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForest)
            Me.columnDistrict = New Global.System.Data.DataColumn("District", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDistrict)
            Me.columnCompartment = New Global.System.Data.DataColumn("Compartment", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompartment)
            Me.columnEcoRegion = New Global.System.Data.DataColumn("EcoRegion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEcoRegion)
            Me.columnPV_Code = New Global.System.Data.DataColumn("PV_Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPV_Code)
            Me.columnPV_Ref_Code = New Global.System.Data.DataColumn("PV_Ref_Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPV_Ref_Code)
            Me.columnAge = New Global.System.Data.DataColumn("Age", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAge)
            Me.columnAspect = New Global.System.Data.DataColumn("Aspect", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAspect)
            Me.columnSlope = New Global.System.Data.DataColumn("Slope", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSlope)
            Me.columnElevation = New Global.System.Data.DataColumn("Elevation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnElevation)
            Me.columnElevFt = New Global.System.Data.DataColumn("ElevFt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnElevFt)
            Me.columnBasal_Area_Factor = New Global.System.Data.DataColumn("Basal_Area_Factor", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBasal_Area_Factor)
            Me.columnInv_Plot_Size = New Global.System.Data.DataColumn("Inv_Plot_Size", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInv_Plot_Size)
            Me.columnBrk_DBH = New Global.System.Data.DataColumn("Brk_DBH", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrk_DBH)
            Me.columnNum_Plots = New Global.System.Data.DataColumn("Num_Plots", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNum_Plots)
            Me.columnNonStk_Plots = New Global.System.Data.DataColumn("NonStk_Plots", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNonStk_Plots)
            Me.columnSam_Wt = New Global.System.Data.DataColumn("Sam_Wt", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSam_Wt)
            Me.columnStk_Pct = New Global.System.Data.DataColumn("Stk_Pct", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStk_Pct)
            Me.columnDG_Trans = New Global.System.Data.DataColumn("DG_Trans", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDG_Trans)
            Me.columnDG_Measure = New Global.System.Data.DataColumn("DG_Measure", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDG_Measure)
            Me.columnHTG_Trans = New Global.System.Data.DataColumn("HTG_Trans", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHTG_Trans)
            Me.columnHTG_Measure = New Global.System.Data.DataColumn("HTG_Measure", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHTG_Measure)
            Me.columnMort_Measure = New Global.System.Data.DataColumn("Mort_Measure", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMort_Measure)
            Me.columnMax_BA = New Global.System.Data.DataColumn("Max_BA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMax_BA)
            Me.columnMax_SDI = New Global.System.Data.DataColumn("Max_SDI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMax_SDI)
            Me.columnSite_Species = New Global.System.Data.DataColumn("Site_Species", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSite_Species)
            Me.columnSite_Index = New Global.System.Data.DataColumn("Site_Index", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSite_Index)
            Me.columnModel_Type = New Global.System.Data.DataColumn("Model_Type", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnModel_Type)
            Me.columnPhysio_Region = New Global.System.Data.DataColumn("Physio_Region", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhysio_Region)
            Me.columnForest_Type = New Global.System.Data.DataColumn("Forest_Type", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForest_Type)
            Me.columnState = New Global.System.Data.DataColumn("State", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnState)
            Me.columnCounty = New Global.System.Data.DataColumn("County", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCounty)
            Me.columnFuel_Model = New Global.System.Data.DataColumn("Fuel_Model", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_Model)
            Me.columnFuel_0_25_H = New Global.System.Data.DataColumn("Fuel_0_25_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_0_25_H)
            Me.columnFuel_25_1_H = New Global.System.Data.DataColumn("Fuel_25_1_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_25_1_H)
            Me.columnFuel_1_3_H = New Global.System.Data.DataColumn("Fuel_1_3_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_1_3_H)
            Me.columnFuel_3_6_H = New Global.System.Data.DataColumn("Fuel_3_6_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_3_6_H)
            Me.columnFuel_6_12_H = New Global.System.Data.DataColumn("Fuel_6_12_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_6_12_H)
            Me.columnFuel_12_20_H = New Global.System.Data.DataColumn("Fuel_12_20_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_12_20_H)
            Me.columnFuel_20_35_H = New Global.System.Data.DataColumn("Fuel_20_35_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_20_35_H)
            Me.columnFuel_35_50_H = New Global.System.Data.DataColumn("Fuel_35_50_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_35_50_H)
            Me.columnFuel_gt_50_H = New Global.System.Data.DataColumn("Fuel_gt_50_H", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_gt_50_H)
            Me.columnFuel_3_6_S = New Global.System.Data.DataColumn("Fuel_3_6_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_3_6_S)
            Me.columnFuel_6_12_S = New Global.System.Data.DataColumn("Fuel_6_12_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_6_12_S)
            Me.columnFuel_12_20_S = New Global.System.Data.DataColumn("Fuel_12_20_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_12_20_S)
            Me.columnFuel_20_35_S = New Global.System.Data.DataColumn("Fuel_20_35_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_20_35_S)
            Me.columnFuel_35_50_S = New Global.System.Data.DataColumn("Fuel_35_50_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_35_50_S)
            Me.columnFuel_gt_50_S = New Global.System.Data.DataColumn("Fuel_gt_50_S", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_gt_50_S)
            Me.columnFuel_Litter = New Global.System.Data.DataColumn("Fuel_Litter", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_Litter)
            Me.columnFuel_Duff = New Global.System.Data.DataColumn("Fuel_Duff", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFuel_Duff)
            Me.columnPhoto_Ref = New Global.System.Data.DataColumn("Photo_Ref", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto_Ref)
            Me.columnPhoto_Code = New Global.System.Data.DataColumn("Photo_Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoto_Code)
            Me.columnMoisture = New Global.System.Data.DataColumn("Moisture", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMoisture)
            Me.columnStand_CN.MaxLength = 50
            Me.columnStand_ID.MaxLength = 50
            Me.columnEcoRegion.MaxLength = 6
            Me.columnPV_Code.MaxLength = 10
            Me.columnPV_Ref_Code.MaxLength = 10
            Me.columnSite_Species.MaxLength = 8
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewFVS_Stand_StrataRow() As FVS_Stand_StrataRow
            Return CType(Me.NewRow, FVS_Stand_StrataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FVS_Stand_StrataRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FVS_Stand_StrataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent FVS_Stand_StrataRowChanged(Me, New FVS_Stand_StrataRowChangeEvent(CType(e.Row,FVS_Stand_StrataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent FVS_Stand_StrataRowChanging(Me, New FVS_Stand_StrataRowChangeEvent(CType(e.Row,FVS_Stand_StrataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent FVS_Stand_StrataRowDeleted(Me, New FVS_Stand_StrataRowChangeEvent(CType(e.Row,FVS_Stand_StrataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent FVS_Stand_StrataRowDeleting(Me, New FVS_Stand_StrataRowChangeEvent(CType(e.Row,FVS_Stand_StrataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveFVS_Stand_StrataRow(ByVal row As FVS_Stand_StrataRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
End Namespace
