Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FVS_PlotDataTable
        Inherits Global.System.Data.TypedTableBase(Of FVS_PlotRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnStand_CN = MyBase.Columns("Stand_CN")
            Me.columnStand_ID = MyBase.Columns("Stand_ID")
            Me.columnStandPlot_CN = MyBase.Columns("StandPlot_CN")
            Me.columnStandPlot_ID = MyBase.Columns("StandPlot_ID")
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
            Me.columnStandPlot_CN = New Global.System.Data.DataColumn("StandPlot_CN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStandPlot_CN)
            Me.columnStandPlot_ID = New Global.System.Data.DataColumn("StandPlot_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStandPlot_ID)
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
            Me.columnStandPlot_CN.MaxLength = 50
            Me.columnStandPlot_ID.MaxLength = 50
            Me.columnEcoRegion.MaxLength = 6
            Me.columnPV_Code.MaxLength = 10
            Me.columnPV_Ref_Code.MaxLength = 10
            Me.columnSite_Species.MaxLength = 8
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewFVS_PlotRow() As FVS_PlotRow
            Return CType(Me.NewRow,FVS_PlotRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FVS_PlotRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FVS_PlotRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FVS_PlotRowChangedEvent) Is Nothing) Then
                RaiseEvent FVS_PlotRowChanged(Me, New FVS_PlotRowChangeEvent(CType(e.Row,FVS_PlotRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FVS_PlotRowChangingEvent) Is Nothing) Then
                RaiseEvent FVS_PlotRowChanging(Me, New FVS_PlotRowChangeEvent(CType(e.Row,FVS_PlotRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FVS_PlotRowDeletedEvent) Is Nothing) Then
                RaiseEvent FVS_PlotRowDeleted(Me, New FVS_PlotRowChangeEvent(CType(e.Row,FVS_PlotRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.FVS_PlotRowDeletingEvent) Is Nothing) Then
                RaiseEvent FVS_PlotRowDeleting(Me, New FVS_PlotRowChangeEvent(CType(e.Row,FVS_PlotRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveFVS_PlotRow(ByVal row As FVS_PlotRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PELTALINSummaryDataSet = New PELTALINSummaryDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "FVS_PlotDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class FVS_Plot_StrataDataTable
        Inherits Global.System.Data.TypedTableBase(Of FVS_Plot_StrataRow)
        
        Private columnStand_CN As Global.System.Data.DataColumn
        
        Private columnStand_ID As Global.System.Data.DataColumn
        
        Private columnStandPlot_CN As Global.System.Data.DataColumn
        
        Private columnStandPlot_ID As Global.System.Data.DataColumn
        
        Private columnVariant As Global.System.Data.DataColumn
        
        Private columnInv_Year As Global.System.Data.DataColumn
        
        Private columnGroups As Global.System.Data.DataColumn
        
        Private columnAddFiles As Global.System.Data.DataColumn
        
        Private columnFVSKeywords As Global.System.Data.DataColumn
        
        Private columnLatitude As Global.System.Data.DataColumn
        
        Private columnLongitude As Global.System.Data.DataColumn
        
        Private columnRegion As Global.System.Data.DataColumn
        
        Private columnForest As Global.System.Data.DataColumn
        
        Private columnDistrict As Global.System.Data.DataColumn
        
        Private columnCompartment As Global.System.Data.DataColumn
        
        Private columnEcoRegion As Global.System.Data.DataColumn
        
        Private columnPV_Code As Global.System.Data.DataColumn
        
        Private columnPV_Ref_Code As Global.System.Data.DataColumn
        
        Private columnAge As Global.System.Data.DataColumn
        
        Private columnAspect As Global.System.Data.DataColumn
        
        Private columnSlope As Global.System.Data.DataColumn
        
        Private columnElevation As Global.System.Data.DataColumn
        
        Private columnElevFt As Global.System.Data.DataColumn
        
        Private columnBasal_Area_Factor As Global.System.Data.DataColumn
        
        Private columnInv_Plot_Size As Global.System.Data.DataColumn
        
        Private columnBrk_DBH As Global.System.Data.DataColumn
        
        Private columnNum_Plots As Global.System.Data.DataColumn
        
        Private columnNonStk_Plots As Global.System.Data.DataColumn
        
        Private columnSam_Wt As Global.System.Data.DataColumn
        
        Private columnStk_Pct As Global.System.Data.DataColumn
        
        Private columnDG_Trans As Global.System.Data.DataColumn
        
        Private columnDG_Measure As Global.System.Data.DataColumn
        
        Private columnHTG_Trans As Global.System.Data.DataColumn
        
        Private columnHTG_Measure As Global.System.Data.DataColumn
        
        Private columnMort_Measure As Global.System.Data.DataColumn
        
        Private columnMax_BA As Global.System.Data.DataColumn
        
        Private columnMax_SDI As Global.System.Data.DataColumn
        
        Private columnSite_Species As Global.System.Data.DataColumn
        
        Private columnSite_Index As Global.System.Data.DataColumn
        
        Private columnModel_Type As Global.System.Data.DataColumn
        
        Private columnPhysio_Region As Global.System.Data.DataColumn
        
        Private columnForest_Type As Global.System.Data.DataColumn
        
        Private columnState As Global.System.Data.DataColumn
        
        Private columnCounty As Global.System.Data.DataColumn
        
        Private columnFuel_Model As Global.System.Data.DataColumn
        
        Private columnFuel_0_25_H As Global.System.Data.DataColumn
        
        Private columnFuel_25_1_H As Global.System.Data.DataColumn
        
        Private columnFuel_1_3_H As Global.System.Data.DataColumn
        
        Private columnFuel_3_6_H As Global.System.Data.DataColumn
        
        Private columnFuel_6_12_H As Global.System.Data.DataColumn
        
        Private columnFuel_12_20_H As Global.System.Data.DataColumn
        
        Private columnFuel_20_35_H As Global.System.Data.DataColumn
        
        Private columnFuel_35_50_H As Global.System.Data.DataColumn
        
        Private columnFuel_gt_50_H As Global.System.Data.DataColumn
        
        Private columnFuel_3_6_S As Global.System.Data.DataColumn
        
        Private columnFuel_6_12_S As Global.System.Data.DataColumn
        
        Private columnFuel_12_20_S As Global.System.Data.DataColumn
        
        Private columnFuel_20_35_S As Global.System.Data.DataColumn
        
        Private columnFuel_35_50_S As Global.System.Data.DataColumn
        
        Private columnFuel_gt_50_S As Global.System.Data.DataColumn
        
        Private columnFuel_Litter As Global.System.Data.DataColumn
        
        Private columnFuel_Duff As Global.System.Data.DataColumn
        
        Private columnPhoto_Ref As Global.System.Data.DataColumn
        
        Private columnPhoto_Code As Global.System.Data.DataColumn
        
        Private columnMoisture As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FVS_Plot_StrataRowChanging As FVS_Plot_StrataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FVS_Plot_StrataRowChanged As FVS_Plot_StrataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FVS_Plot_StrataRowDeleting As FVS_Plot_StrataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event FVS_Plot_StrataRowDeleted As FVS_Plot_StrataRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FVS_Plot_Strata"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
    End Class
    
End Class
End Namespace
