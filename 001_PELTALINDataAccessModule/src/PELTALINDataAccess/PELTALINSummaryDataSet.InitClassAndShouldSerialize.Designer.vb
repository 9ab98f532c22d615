Namespace PELTALINDataAccess
'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "PELTALINSummaryDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/PELTALINSummaryDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablesp_PlotReport = New sp_PlotReportDataTable()
        MyBase.Tables.Add(Me.tablesp_PlotReport)
        Me.tablesp_ProjectUnitAssignmentReport = New sp_ProjectUnitAssignmentReportDataTable()
        MyBase.Tables.Add(Me.tablesp_ProjectUnitAssignmentReport)
        Me.tableDataSumCF = New DataSumCFDataTable()
        MyBase.Tables.Add(Me.tableDataSumCF)
        Me.tableDataSumDEBelt = New DataSumDEBeltDataTable()
        MyBase.Tables.Add(Me.tableDataSumDEBelt)
        Me.tableDataSumDEQuad = New DataSumDEQuadDataTable()
        MyBase.Tables.Add(Me.tableDataSumDEQuad)
        Me.tableDataSumFLV = New DataSumFLVDataTable()
        MyBase.Tables.Add(Me.tableDataSumFLV)
        Me.tableDataSumLI = New DataSumLIDataTable()
        MyBase.Tables.Add(Me.tableDataSumLI)
        Me.tableDataSumPOPoints = New DataSumPOPointsDataTable()
        MyBase.Tables.Add(Me.tableDataSumPOPoints)
        Me.tableDataSumPOTran = New DataSumPOTranDataTable()
        MyBase.Tables.Add(Me.tableDataSumPOTran)
        Me.tableDataSumSC = New DataSumSCDataTable()
        MyBase.Tables.Add(Me.tableDataSumSC)
        Me.tableDataSumTD = New DataSumTDDataTable()
        MyBase.Tables.Add(Me.tableDataSumTD)
        Me.tableDataSumTDSpp = New DataSumTDSppDataTable()
        MyBase.Tables.Add(Me.tableDataSumTDSpp)
        Me.tableDataSumBiomass = New DataSumBiomassDataTable()
        MyBase.Tables.Add(Me.tableDataSumBiomass)
        Me.tableDataSumPBS = New DataSumPBSDataTable()
        MyBase.Tables.Add(Me.tableDataSumPBS)
        Me.tableDataDefinition = New DataDefinitionDataTable()
        MyBase.Tables.Add(Me.tableDataDefinition)
        Me.tableLI_TranSum = New LI_TranSumDataTable()
        MyBase.Tables.Add(Me.tableLI_TranSum)
        Me.tableLI_Data = New LI_DataDataTable()
        MyBase.Tables.Add(Me.tableLI_Data)
        Me.tablePOTran_TranSum = New POTran_TranSumDataTable()
        MyBase.Tables.Add(Me.tablePOTran_TranSum)
        Me.tablePOTran_Data = New POTran_DataDataTable()
        MyBase.Tables.Add(Me.tablePOTran_Data)
        Me.tableDEQuad_Data = New DEQuad_DataDataTable()
        MyBase.Tables.Add(Me.tableDEQuad_Data)
        Me.tableDEBelt_Data = New DEBelt_DataDataTable()
        MyBase.Tables.Add(Me.tableDEBelt_Data)
        Me.tableBiomass_Data = New Biomass_DataDataTable()
        MyBase.Tables.Add(Me.tableBiomass_Data)
        Me.tableCF_Data = New CF_DataDataTable()
        MyBase.Tables.Add(Me.tableCF_Data)
        Me.tablePOPoints_Data = New POPoints_DataDataTable()
        MyBase.Tables.Add(Me.tablePOPoints_Data)
        Me.tablePOPoints_TranSum = New POPoints_TranSumDataTable()
        MyBase.Tables.Add(Me.tablePOPoints_TranSum)
        Me.tableFLV_Data = New FLV_DataDataTable()
        MyBase.Tables.Add(Me.tableFLV_Data)
        Me.tablePBS_Data = New PBS_DataDataTable()
        MyBase.Tables.Add(Me.tablePBS_Data)
        Me.tableFLFine_Data = New FLFine_DataDataTable()
        MyBase.Tables.Add(Me.tableFLFine_Data)
        Me.tableFLCoarse_Data = New FLCoarse_DataDataTable()
        MyBase.Tables.Add(Me.tableFLCoarse_Data)
        Me.tableFLDuffLitt_Data = New FLDuffLitt_DataDataTable()
        MyBase.Tables.Add(Me.tableFLDuffLitt_Data)
        Me.tableDataSumFL_Temp = New DataSumFL_TempDataTable()
        MyBase.Tables.Add(Me.tableDataSumFL_Temp)
        Me.tableVegFuelConstants = New VegFuelConstantsDataTable()
        MyBase.Tables.Add(Me.tableVegFuelConstants)
        Me.tableFWDFuelConstants = New FWDFuelConstantsDataTable()
        MyBase.Tables.Add(Me.tableFWDFuelConstants)
        Me.tableCWDFuelConstants = New CWDFuelConstantsDataTable()
        MyBase.Tables.Add(Me.tableCWDFuelConstants)
        Me.tableDLFuelConstants = New DLFuelConstantsDataTable()
        MyBase.Tables.Add(Me.tableDLFuelConstants)
        Me.tableTDTree_Data = New TDTree_DataDataTable()
        MyBase.Tables.Add(Me.tableTDTree_Data)
        Me.tableTDSapling_Data = New TDSapling_DataDataTable()
        MyBase.Tables.Add(Me.tableTDSapling_Data)
        Me.tableTDSeedling_Data = New TDSeedling_DataDataTable()
        MyBase.Tables.Add(Me.tableTDSeedling_Data)
        Me.tableDataSumTD_Temp = New DataSumTD_TempDataTable()
        MyBase.Tables.Add(Me.tableDataSumTD_Temp)
        Me.tableCBI_Data = New CBI_DataDataTable()
        MyBase.Tables.Add(Me.tableCBI_Data)
        Me.tableExpDuffLitt_Data = New ExpDuffLitt_DataDataTable()
        MyBase.Tables.Add(Me.tableExpDuffLitt_Data)
        Me.tableExpDLFuelConstants = New ExpDLFuelConstantsDataTable()
        MyBase.Tables.Add(Me.tableExpDLFuelConstants)
        Me.tableDataSumExpDuffLitt = New DataSumExpDuffLittDataTable()
        MyBase.Tables.Add(Me.tableDataSumExpDuffLitt)
        Me.tablePOPoints_PointSum = New POPoints_PointSumDataTable()
        MyBase.Tables.Add(Me.tablePOPoints_PointSum)
        Me.tableFVS_Tree = New FVS_TreeDataTable()
        MyBase.Tables.Add(Me.tableFVS_Tree)
        Me.tableFVS_Stand_Strata = New FVS_Stand_StrataDataTable()
        MyBase.Tables.Add(Me.tableFVS_Stand_Strata)
        Me.tableDataSumDistHist = New DataSumDistHistDataTable()
        MyBase.Tables.Add(Me.tableDataSumDistHist)
        Me.tablePilotSamp_Data = New PilotSamp_DataDataTable()
        MyBase.Tables.Add(Me.tablePilotSamp_Data)
        Me.tableDataSum_PilotSamp = New DataSum_PilotSampDataTable()
        MyBase.Tables.Add(Me.tableDataSum_PilotSamp)
        Me.tableFuelCalcTemp = New FuelCalcTempDataTable()
        MyBase.Tables.Add(Me.tableFuelCalcTemp)
        Me.tableFuelCalc = New FuelCalcDataTable()
        MyBase.Tables.Add(Me.tableFuelCalc)
        Me.tablePiles_Data = New Piles_DataDataTable()
        MyBase.Tables.Add(Me.tablePiles_Data)
        Me.tableDataSum_Piles = New DataSum_PilesDataTable()
        MyBase.Tables.Add(Me.tableDataSum_Piles)
        Me.tableDataSum_Biomass_Fuels = New DataSum_Biomass_FuelsDataTable()
        MyBase.Tables.Add(Me.tableDataSum_Biomass_Fuels)
        Me.tableDataSum_PD = New DataSum_PDDataTable()
        MyBase.Tables.Add(Me.tableDataSum_PD)
        Me.tableDataSumFL = New DataSumFLDataTable()
        MyBase.Tables.Add(Me.tableDataSumFL)
        Me.tableVRTree_Data = New VRTree_DataDataTable()
        MyBase.Tables.Add(Me.tableVRTree_Data)
        Me.tableARSPoints_Data = New ARSPoints_DataDataTable()
        MyBase.Tables.Add(Me.tableARSPoints_Data)
        Me.tableDataSum_VRTree = New DataSum_VRTreeDataTable()
        MyBase.Tables.Add(Me.tableDataSum_VRTree)
        Me.tableDataSum_ARSPoints = New DataSum_ARSPointsDataTable()
        MyBase.Tables.Add(Me.tableDataSum_ARSPoints)
        Me.tableDataSum_VRTreeSpp = New DataSum_VRTreeSppDataTable()
        MyBase.Tables.Add(Me.tableDataSum_VRTreeSpp)
        Me.tableARSPoints_PointSum = New ARSPoints_PointSumDataTable()
        MyBase.Tables.Add(Me.tableARSPoints_PointSum)
        Me.tableDataSum_FB = New DataSum_FBDataTable()
        MyBase.Tables.Add(Me.tableDataSum_FB)
        Me.tableDataSum_CTR = New DataSum_CTRDataTable()
        MyBase.Tables.Add(Me.tableDataSum_CTR)
        Me.tableDataSumCF_Strata = New DataSumCF_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumCF_Strata)
        Me.tableDataSumSC_Strata = New DataSumSC_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumSC_Strata)
        Me.tableDataSumLI_Strata = New DataSumLI_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumLI_Strata)
        Me.tableDataSumPOTran_Strata = New DataSumPOTran_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumPOTran_Strata)
        Me.tableDataSumPOPoints_Strata = New DataSumPOPoints_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumPOPoints_Strata)
        Me.tableDataSum_ARSPoints_Strata = New DataSum_ARSPoints_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSum_ARSPoints_Strata)
        Me.tableDataSumDEQuad_Strata = New DataSumDEQuad_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumDEQuad_Strata)
        Me.tableDataSumDEBelt_Strata = New DataSumDEBelt_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumDEBelt_Strata)
        Me.tableDataSumBiomass_Strata = New DataSumBiomass_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumBiomass_Strata)
        Me.tableDataSumPBS_Strata = New DataSumPBS_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumPBS_Strata)
        Me.tableDataSumCBI_Strata = New DataSumCBI_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumCBI_Strata)
        Me.tableDataSum_PilotSamp_Strata = New DataSum_PilotSamp_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSum_PilotSamp_Strata)
        Me.tableDataSum_Biomass_Fuels_Strata = New DataSum_Biomass_Fuels_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSum_Biomass_Fuels_Strata)
        Me.tableDataSumTD_Strata = New DataSumTD_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumTD_Strata)
        Me.tableDataSumTDSpp_Strata = New DataSumTDSpp_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumTDSpp_Strata)
        Me.tableDataSum_VRTree_Strata = New DataSum_VRTree_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSum_VRTree_Strata)
        Me.tableDataSum_VRTreeSpp_Strata = New DataSum_VRTreeSpp_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSum_VRTreeSpp_Strata)
        Me.tableDataSumFL_Strata = New DataSumFL_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumFL_Strata)
        Me.tableDataSumExpDuffLitt_Strata = New DataSumExpDuffLitt_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumExpDuffLitt_Strata)
        Me.tableDataSum_PilesStrata = New DataSum_PilesStrataDataTable()
        MyBase.Tables.Add(Me.tableDataSum_PilesStrata)
        Me.tableDataSumFLV_Strata = New DataSumFLV_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumFLV_Strata)
        Me.tableFVS_Stand = New FVS_StandDataTable()
        MyBase.Tables.Add(Me.tableFVS_Stand)
        Me.tableFVS_Plot = New FVS_PlotDataTable()
        MyBase.Tables.Add(Me.tableFVS_Plot)
        Me.tableFVS_Plot_Strata = New FVS_Plot_StrataDataTable()
        MyBase.Tables.Add(Me.tableFVS_Plot_Strata)
        Me.tableFVS_Tree_Strata = New FVS_Tree_StrataDataTable()
        MyBase.Tables.Add(Me.tableFVS_Tree_Strata)
        Me.tableCoverPointsLayer_Data = New CoverPointsLayer_DataDataTable()
        MyBase.Tables.Add(Me.tableCoverPointsLayer_Data)
        Me.tableCoverPointsLayer_PointSum = New CoverPointsLayer_PointSumDataTable()
        MyBase.Tables.Add(Me.tableCoverPointsLayer_PointSum)
        Me.tableDataSum_CoverPointsLayer = New DataSum_CoverPointsLayerDataTable()
        MyBase.Tables.Add(Me.tableDataSum_CoverPointsLayer)
        Me.tableDataSum_CoverPointsLayer_Strata = New DataSum_CoverPointsLayer_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSum_CoverPointsLayer_Strata)
        Me.tablePhotoLoad_Data = New PhotoLoad_DataDataTable()
        MyBase.Tables.Add(Me.tablePhotoLoad_Data)
        Me.tableDataSumPhotoLoad = New DataSumPhotoLoadDataTable()
        MyBase.Tables.Add(Me.tableDataSumPhotoLoad)
        Me.tableDataSumPhotoLoad_Strata = New DataSumPhotoLoad_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumPhotoLoad_Strata)
        Me.tableMacroplot_Report = New Macroplot_ReportDataTable()
        MyBase.Tables.Add(Me.tableMacroplot_Report)
        Me.tableFA_Logs_Data = New FA_Logs_DataDataTable()
        MyBase.Tables.Add(Me.tableFA_Logs_Data)
        Me.tableCWDFuelConstants_FA_Logs = New CWDFuelConstants_FA_LogsDataTable()
        MyBase.Tables.Add(Me.tableCWDFuelConstants_FA_Logs)
        Me.tableDataSumFA_Logs = New DataSumFA_LogsDataTable()
        MyBase.Tables.Add(Me.tableDataSumFA_Logs)
        Me.tableDataSumFA_LogsStrata = New DataSumFA_LogsStrataDataTable()
        MyBase.Tables.Add(Me.tableDataSumFA_LogsStrata)
        Me.tableDensiometer_Data = New Densiometer_DataDataTable()
        MyBase.Tables.Add(Me.tableDensiometer_Data)
        Me.tableDataSum_Densiometer = New DataSum_DensiometerDataTable()
        MyBase.Tables.Add(Me.tableDataSum_Densiometer)
        Me.tableDataSum_Densiometer_Strata = New DataSum_Densiometer_StrataDataTable()
        MyBase.Tables.Add(Me.tableDataSum_Densiometer_Strata)
        Me.tableDataSum_RarePlants = New DataSum_RarePlantsDataTable()
        MyBase.Tables.Add(Me.tableDataSum_RarePlants)
        Me.tableFuelCalcStrata = New FuelCalcStrataDataTable()
        MyBase.Tables.Add(Me.tableFuelCalcStrata)
        Me.tableProjectUnitAssignment_Report = New ProjectUnitAssignment_ReportDataTable()
        MyBase.Tables.Add(Me.tableProjectUnitAssignment_Report)
        Me.relationFLV_Data_VegFuelConstants = New Global.System.Data.DataRelation("FLV_Data_VegFuelConstants", New Global.System.Data.DataColumn() {Me.tableFLV_Data.VegFuConColumn}, New Global.System.Data.DataColumn() {Me.tableVegFuelConstants.VegFuConColumn}, false)
        Me.Relations.Add(Me.relationFLV_Data_VegFuelConstants)
        Me.relationFLCoarse_Data_CWDFuelConstants = New Global.System.Data.DataRelation("FLCoarse_Data_CWDFuelConstants", New Global.System.Data.DataColumn() {Me.tableFLCoarse_Data.CWDFuConStColumn}, New Global.System.Data.DataColumn() {Me.tableCWDFuelConstants.CWDFuConStColumn}, false)
        Me.Relations.Add(Me.relationFLCoarse_Data_CWDFuelConstants)
        Me.relationFLDuffLitt_Data_DLFuelConstants = New Global.System.Data.DataRelation("FLDuffLitt_Data_DLFuelConstants", New Global.System.Data.DataColumn() {Me.tableFLDuffLitt_Data.DLFuConStColumn}, New Global.System.Data.DataColumn() {Me.tableDLFuelConstants.DLFuConStColumn}, false)
        Me.Relations.Add(Me.relationFLDuffLitt_Data_DLFuelConstants)
        Me.relationFLFine_Data_FWDFuelConstants = New Global.System.Data.DataRelation("FLFine_Data_FWDFuelConstants", New Global.System.Data.DataColumn() {Me.tableFLFine_Data.FWDFuConStColumn}, New Global.System.Data.DataColumn() {Me.tableFWDFuelConstants.FWDFuConStColumn}, false)
        Me.Relations.Add(Me.relationFLFine_Data_FWDFuelConstants)
        Me.relationExpDuffLitt_Data_ExpDLFuelConstants = New Global.System.Data.DataRelation("ExpDuffLitt_Data_ExpDLFuelConstants", New Global.System.Data.DataColumn() {Me.tableExpDuffLitt_Data.ExpDLFuConStColumn}, New Global.System.Data.DataColumn() {Me.tableExpDLFuelConstants.ExpDLFuConStColumn}, false)
        Me.Relations.Add(Me.relationExpDuffLitt_Data_ExpDLFuelConstants)
        Me.relationFA_Logs_Data_CWDFuelConstants1 = New Global.System.Data.DataRelation("FA_Logs_Data_CWDFuelConstants1", New Global.System.Data.DataColumn() {Me.tableFA_Logs_Data.CWDFuConStColumn}, New Global.System.Data.DataColumn() {Me.tableCWDFuelConstants_FA_Logs.CWDFuConStColumn}, false)
        Me.Relations.Add(Me.relationFA_Logs_Data_CWDFuelConstants1)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializesp_PlotReport() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializesp_ProjectUnitAssignmentReport() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumCF() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumDEBelt() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumDEQuad() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumFLV() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumLI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumPOPoints() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumPOTran() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumSC() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumTD() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumTDSpp() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumBiomass() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumPBS() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataDefinition() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeLI_TranSum() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeLI_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializePOTran_TranSum() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializePOTran_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDEQuad_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDEBelt_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeBiomass_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeCF_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializePOPoints_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializePOPoints_TranSum() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeFLV_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializePBS_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeFLFine_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeFLCoarse_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeFLDuffLitt_Data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDataSumFL_Temp() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeVegFuelConstants() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeFWDFuelConstants() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeCWDFuelConstants() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializeDLFuelConstants() As Boolean
        Return false
    End Function
    
End Class
End Namespace
