Option Strict Off
Option Explicit On

Imports System

Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablesp_PlotReport = CType(MyBase.Tables("sp_PlotReport"),sp_PlotReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesp_PlotReport) Is Nothing) Then
                Me.tablesp_PlotReport.InitVars
            End If
        End If
        Me.tablesp_ProjectUnitAssignmentReport = CType(MyBase.Tables("sp_ProjectUnitAssignmentReport"),sp_ProjectUnitAssignmentReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesp_ProjectUnitAssignmentReport) Is Nothing) Then
                Me.tablesp_ProjectUnitAssignmentReport.InitVars
            End If
        End If
        Me.tableDataSumCF = CType(MyBase.Tables("DataSumCF"),DataSumCFDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumCF) Is Nothing) Then
                Me.tableDataSumCF.InitVars
            End If
        End If
        Me.tableDataSumDEBelt = CType(MyBase.Tables("DataSumDEBelt"),DataSumDEBeltDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumDEBelt) Is Nothing) Then
                Me.tableDataSumDEBelt.InitVars
            End If
        End If
        Me.tableDataSumDEQuad = CType(MyBase.Tables("DataSumDEQuad"),DataSumDEQuadDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumDEQuad) Is Nothing) Then
                Me.tableDataSumDEQuad.InitVars
            End If
        End If
        Me.tableDataSumFLV = CType(MyBase.Tables("DataSumFLV"),DataSumFLVDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumFLV) Is Nothing) Then
                Me.tableDataSumFLV.InitVars
            End If
        End If
        Me.tableDataSumLI = CType(MyBase.Tables("DataSumLI"),DataSumLIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumLI) Is Nothing) Then
                Me.tableDataSumLI.InitVars
            End If
        End If
        Me.tableDataSumPOPoints = CType(MyBase.Tables("DataSumPOPoints"),DataSumPOPointsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumPOPoints) Is Nothing) Then
                Me.tableDataSumPOPoints.InitVars
            End If
        End If
        Me.tableDataSumPOTran = CType(MyBase.Tables("DataSumPOTran"),DataSumPOTranDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumPOTran) Is Nothing) Then
                Me.tableDataSumPOTran.InitVars
            End If
        End If
        Me.tableDataSumSC = CType(MyBase.Tables("DataSumSC"),DataSumSCDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumSC) Is Nothing) Then
                Me.tableDataSumSC.InitVars
            End If
        End If
        Me.tableDataSumTD = CType(MyBase.Tables("DataSumTD"),DataSumTDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumTD) Is Nothing) Then
                Me.tableDataSumTD.InitVars
            End If
        End If
        Me.tableDataSumTDSpp = CType(MyBase.Tables("DataSumTDSpp"),DataSumTDSppDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumTDSpp) Is Nothing) Then
                Me.tableDataSumTDSpp.InitVars
            End If
        End If
        Me.tableDataSumBiomass = CType(MyBase.Tables("DataSumBiomass"),DataSumBiomassDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumBiomass) Is Nothing) Then
                Me.tableDataSumBiomass.InitVars
            End If
        End If
        Me.tableDataSumPBS = CType(MyBase.Tables("DataSumPBS"),DataSumPBSDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumPBS) Is Nothing) Then
                Me.tableDataSumPBS.InitVars
            End If
        End If
        Me.tableDataDefinition = CType(MyBase.Tables("DataDefinition"),DataDefinitionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataDefinition) Is Nothing) Then
                Me.tableDataDefinition.InitVars
            End If
        End If
        Me.tableLI_TranSum = CType(MyBase.Tables("LI_TranSum"),LI_TranSumDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLI_TranSum) Is Nothing) Then
                Me.tableLI_TranSum.InitVars
            End If
        End If
        Me.tableLI_Data = CType(MyBase.Tables("LI_Data"),LI_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLI_Data) Is Nothing) Then
                Me.tableLI_Data.InitVars
            End If
        End If
        Me.tablePOTran_TranSum = CType(MyBase.Tables("POTran_TranSum"),POTran_TranSumDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePOTran_TranSum) Is Nothing) Then
                Me.tablePOTran_TranSum.InitVars
            End If
        End If
        Me.tablePOTran_Data = CType(MyBase.Tables("POTran_Data"),POTran_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePOTran_Data) Is Nothing) Then
                Me.tablePOTran_Data.InitVars
            End If
        End If
        Me.tableDEQuad_Data = CType(MyBase.Tables("DEQuad_Data"),DEQuad_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDEQuad_Data) Is Nothing) Then
                Me.tableDEQuad_Data.InitVars
            End If
        End If
        Me.tableDEBelt_Data = CType(MyBase.Tables("DEBelt_Data"),DEBelt_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDEBelt_Data) Is Nothing) Then
                Me.tableDEBelt_Data.InitVars
            End If
        End If
        Me.tableBiomass_Data = CType(MyBase.Tables("Biomass_Data"),Biomass_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableBiomass_Data) Is Nothing) Then
                Me.tableBiomass_Data.InitVars
            End If
        End If
        Me.tableCF_Data = CType(MyBase.Tables("CF_Data"),CF_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCF_Data) Is Nothing) Then
                Me.tableCF_Data.InitVars
            End If
        End If
        Me.tablePOPoints_Data = CType(MyBase.Tables("POPoints_Data"),POPoints_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePOPoints_Data) Is Nothing) Then
                Me.tablePOPoints_Data.InitVars
            End If
        End If
        Me.tablePOPoints_TranSum = CType(MyBase.Tables("POPoints_TranSum"),POPoints_TranSumDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePOPoints_TranSum) Is Nothing) Then
                Me.tablePOPoints_TranSum.InitVars
            End If
        End If
        Me.tableFLV_Data = CType(MyBase.Tables("FLV_Data"),FLV_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFLV_Data) Is Nothing) Then
                Me.tableFLV_Data.InitVars
            End If
        End If
        Me.tablePBS_Data = CType(MyBase.Tables("PBS_Data"),PBS_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePBS_Data) Is Nothing) Then
                Me.tablePBS_Data.InitVars
            End If
        End If
        Me.tableFLFine_Data = CType(MyBase.Tables("FLFine_Data"),FLFine_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFLFine_Data) Is Nothing) Then
                Me.tableFLFine_Data.InitVars
            End If
        End If
        Me.tableFLCoarse_Data = CType(MyBase.Tables("FLCoarse_Data"),FLCoarse_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFLCoarse_Data) Is Nothing) Then
                Me.tableFLCoarse_Data.InitVars
            End If
        End If
        Me.tableFLDuffLitt_Data = CType(MyBase.Tables("FLDuffLitt_Data"),FLDuffLitt_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFLDuffLitt_Data) Is Nothing) Then
                Me.tableFLDuffLitt_Data.InitVars
            End If
        End If
        Me.tableDataSumFL_Temp = CType(MyBase.Tables("DataSumFL_Temp"),DataSumFL_TempDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumFL_Temp) Is Nothing) Then
                Me.tableDataSumFL_Temp.InitVars
            End If
        End If
        Me.tableVegFuelConstants = CType(MyBase.Tables("VegFuelConstants"),VegFuelConstantsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVegFuelConstants) Is Nothing) Then
                Me.tableVegFuelConstants.InitVars
            End If
        End If
        Me.tableFWDFuelConstants = CType(MyBase.Tables("FWDFuelConstants"),FWDFuelConstantsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFWDFuelConstants) Is Nothing) Then
                Me.tableFWDFuelConstants.InitVars
            End If
        End If
        Me.tableCWDFuelConstants = CType(MyBase.Tables("CWDFuelConstants"),CWDFuelConstantsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCWDFuelConstants) Is Nothing) Then
                Me.tableCWDFuelConstants.InitVars
            End If
        End If
        Me.tableDLFuelConstants = CType(MyBase.Tables("DLFuelConstants"),DLFuelConstantsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDLFuelConstants) Is Nothing) Then
                Me.tableDLFuelConstants.InitVars
            End If
        End If
        Me.tableTDTree_Data = CType(MyBase.Tables("TDTree_Data"),TDTree_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTDTree_Data) Is Nothing) Then
                Me.tableTDTree_Data.InitVars
            End If
        End If
        Me.tableTDSapling_Data = CType(MyBase.Tables("TDSapling_Data"),TDSapling_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTDSapling_Data) Is Nothing) Then
                Me.tableTDSapling_Data.InitVars
            End If
        End If
        Me.tableTDSeedling_Data = CType(MyBase.Tables("TDSeedling_Data"),TDSeedling_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTDSeedling_Data) Is Nothing) Then
                Me.tableTDSeedling_Data.InitVars
            End If
        End If
        Me.tableDataSumTD_Temp = CType(MyBase.Tables("DataSumTD_Temp"),DataSumTD_TempDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumTD_Temp) Is Nothing) Then
                Me.tableDataSumTD_Temp.InitVars
            End If
        End If
        Me.tableCBI_Data = CType(MyBase.Tables("CBI_Data"),CBI_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCBI_Data) Is Nothing) Then
                Me.tableCBI_Data.InitVars
            End If
        End If
        Me.tableExpDuffLitt_Data = CType(MyBase.Tables("ExpDuffLitt_Data"),ExpDuffLitt_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableExpDuffLitt_Data) Is Nothing) Then
                Me.tableExpDuffLitt_Data.InitVars
            End If
        End If
        Me.tableExpDLFuelConstants = CType(MyBase.Tables("ExpDLFuelConstants"),ExpDLFuelConstantsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableExpDLFuelConstants) Is Nothing) Then
                Me.tableExpDLFuelConstants.InitVars
            End If
        End If
        Me.tableDataSumExpDuffLitt = CType(MyBase.Tables("DataSumExpDuffLitt"),DataSumExpDuffLittDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumExpDuffLitt) Is Nothing) Then
                Me.tableDataSumExpDuffLitt.InitVars
            End If
        End If
        Me.tablePOPoints_PointSum = CType(MyBase.Tables("POPoints_PointSum"),POPoints_PointSumDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePOPoints_PointSum) Is Nothing) Then
                Me.tablePOPoints_PointSum.InitVars
            End If
        End If
        Me.tableFVS_Tree = CType(MyBase.Tables("FVS_Tree"),FVS_TreeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFVS_Tree) Is Nothing) Then
                Me.tableFVS_Tree.InitVars
            End If
        End If
        Me.tableFVS_Stand_Strata = CType(MyBase.Tables("FVS_Stand_Strata"),FVS_Stand_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFVS_Stand_Strata) Is Nothing) Then
                Me.tableFVS_Stand_Strata.InitVars
            End If
        End If
        Me.tableDataSumDistHist = CType(MyBase.Tables("DataSumDistHist"),DataSumDistHistDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumDistHist) Is Nothing) Then
                Me.tableDataSumDistHist.InitVars
            End If
        End If
        Me.tablePilotSamp_Data = CType(MyBase.Tables("PilotSamp_Data"),PilotSamp_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePilotSamp_Data) Is Nothing) Then
                Me.tablePilotSamp_Data.InitVars
            End If
        End If
        Me.tableDataSum_PilotSamp = CType(MyBase.Tables("DataSum_PilotSamp"),DataSum_PilotSampDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_PilotSamp) Is Nothing) Then
                Me.tableDataSum_PilotSamp.InitVars
            End If
        End If
        Me.tableFuelCalcTemp = CType(MyBase.Tables("FuelCalcTemp"),FuelCalcTempDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFuelCalcTemp) Is Nothing) Then
                Me.tableFuelCalcTemp.InitVars
            End If
        End If
        Me.tableFuelCalc = CType(MyBase.Tables("FuelCalc"),FuelCalcDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFuelCalc) Is Nothing) Then
                Me.tableFuelCalc.InitVars
            End If
        End If
        Me.tablePiles_Data = CType(MyBase.Tables("Piles_Data"),Piles_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePiles_Data) Is Nothing) Then
                Me.tablePiles_Data.InitVars
            End If
        End If
        Me.tableDataSum_Piles = CType(MyBase.Tables("DataSum_Piles"),DataSum_PilesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_Piles) Is Nothing) Then
                Me.tableDataSum_Piles.InitVars
            End If
        End If
        Me.tableDataSum_Biomass_Fuels = CType(MyBase.Tables("DataSum_Biomass_Fuels"),DataSum_Biomass_FuelsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_Biomass_Fuels) Is Nothing) Then
                Me.tableDataSum_Biomass_Fuels.InitVars
            End If
        End If
        Me.tableDataSum_PD = CType(MyBase.Tables("DataSum_PD"),DataSum_PDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_PD) Is Nothing) Then
                Me.tableDataSum_PD.InitVars
            End If
        End If
        Me.tableDataSumFL = CType(MyBase.Tables("DataSumFL"),DataSumFLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumFL) Is Nothing) Then
                Me.tableDataSumFL.InitVars
            End If
        End If
        Me.tableVRTree_Data = CType(MyBase.Tables("VRTree_Data"),VRTree_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVRTree_Data) Is Nothing) Then
                Me.tableVRTree_Data.InitVars
            End If
        End If
        Me.tableARSPoints_Data = CType(MyBase.Tables("ARSPoints_Data"),ARSPoints_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableARSPoints_Data) Is Nothing) Then
                Me.tableARSPoints_Data.InitVars
            End If
        End If
        Me.tableDataSum_VRTree = CType(MyBase.Tables("DataSum_VRTree"),DataSum_VRTreeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_VRTree) Is Nothing) Then
                Me.tableDataSum_VRTree.InitVars
            End If
        End If
        Me.tableDataSum_ARSPoints = CType(MyBase.Tables("DataSum_ARSPoints"),DataSum_ARSPointsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_ARSPoints) Is Nothing) Then
                Me.tableDataSum_ARSPoints.InitVars
            End If
        End If
        Me.tableDataSum_VRTreeSpp = CType(MyBase.Tables("DataSum_VRTreeSpp"),DataSum_VRTreeSppDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_VRTreeSpp) Is Nothing) Then
                Me.tableDataSum_VRTreeSpp.InitVars
            End If
        End If
        Me.tableARSPoints_PointSum = CType(MyBase.Tables("ARSPoints_PointSum"),ARSPoints_PointSumDataTable)
        If (initTable = true) Then
            If (Not (Me.tableARSPoints_PointSum) Is Nothing) Then
                Me.tableARSPoints_PointSum.InitVars
            End If
        End If
        Me.tableDataSum_FB = CType(MyBase.Tables("DataSum_FB"),DataSum_FBDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_FB) Is Nothing) Then
                Me.tableDataSum_FB.InitVars
            End If
        End If
        Me.tableDataSum_CTR = CType(MyBase.Tables("DataSum_CTR"),DataSum_CTRDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_CTR) Is Nothing) Then
                Me.tableDataSum_CTR.InitVars
            End If
        End If
        Me.tableDataSumCF_Strata = CType(MyBase.Tables("DataSumCF_Strata"),DataSumCF_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumCF_Strata) Is Nothing) Then
                Me.tableDataSumCF_Strata.InitVars
            End If
        End If
        Me.tableDataSumSC_Strata = CType(MyBase.Tables("DataSumSC_Strata"),DataSumSC_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumSC_Strata) Is Nothing) Then
                Me.tableDataSumSC_Strata.InitVars
            End If
        End If
        Me.tableDataSumLI_Strata = CType(MyBase.Tables("DataSumLI_Strata"),DataSumLI_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumLI_Strata) Is Nothing) Then
                Me.tableDataSumLI_Strata.InitVars
            End If
        End If
        Me.tableDataSumPOTran_Strata = CType(MyBase.Tables("DataSumPOTran_Strata"),DataSumPOTran_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumPOTran_Strata) Is Nothing) Then
                Me.tableDataSumPOTran_Strata.InitVars
            End If
        End If
        Me.tableDataSumPOPoints_Strata = CType(MyBase.Tables("DataSumPOPoints_Strata"),DataSumPOPoints_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumPOPoints_Strata) Is Nothing) Then
                Me.tableDataSumPOPoints_Strata.InitVars
            End If
        End If
        Me.tableDataSum_ARSPoints_Strata = CType(MyBase.Tables("DataSum_ARSPoints_Strata"),DataSum_ARSPoints_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_ARSPoints_Strata) Is Nothing) Then
                Me.tableDataSum_ARSPoints_Strata.InitVars
            End If
        End If
        Me.tableDataSumDEQuad_Strata = CType(MyBase.Tables("DataSumDEQuad_Strata"),DataSumDEQuad_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumDEQuad_Strata) Is Nothing) Then
                Me.tableDataSumDEQuad_Strata.InitVars
            End If
        End If
        Me.tableDataSumDEBelt_Strata = CType(MyBase.Tables("DataSumDEBelt_Strata"),DataSumDEBelt_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumDEBelt_Strata) Is Nothing) Then
                Me.tableDataSumDEBelt_Strata.InitVars
            End If
        End If
        Me.tableDataSumBiomass_Strata = CType(MyBase.Tables("DataSumBiomass_Strata"),DataSumBiomass_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumBiomass_Strata) Is Nothing) Then
                Me.tableDataSumBiomass_Strata.InitVars
            End If
        End If
        Me.tableDataSumPBS_Strata = CType(MyBase.Tables("DataSumPBS_Strata"),DataSumPBS_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumPBS_Strata) Is Nothing) Then
                Me.tableDataSumPBS_Strata.InitVars
            End If
        End If
        Me.tableDataSumCBI_Strata = CType(MyBase.Tables("DataSumCBI_Strata"),DataSumCBI_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumCBI_Strata) Is Nothing) Then
                Me.tableDataSumCBI_Strata.InitVars
            End If
        End If
        Me.tableDataSum_PilotSamp_Strata = CType(MyBase.Tables("DataSum_PilotSamp_Strata"),DataSum_PilotSamp_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_PilotSamp_Strata) Is Nothing) Then
                Me.tableDataSum_PilotSamp_Strata.InitVars
            End If
        End If
        Me.tableDataSum_Biomass_Fuels_Strata = CType(MyBase.Tables("DataSum_Biomass_Fuels_Strata"),DataSum_Biomass_Fuels_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_Biomass_Fuels_Strata) Is Nothing) Then
                Me.tableDataSum_Biomass_Fuels_Strata.InitVars
            End If
        End If
        Me.tableDataSumTD_Strata = CType(MyBase.Tables("DataSumTD_Strata"),DataSumTD_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumTD_Strata) Is Nothing) Then
                Me.tableDataSumTD_Strata.InitVars
            End If
        End If
        Me.tableDataSumTDSpp_Strata = CType(MyBase.Tables("DataSumTDSpp_Strata"),DataSumTDSpp_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumTDSpp_Strata) Is Nothing) Then
                Me.tableDataSumTDSpp_Strata.InitVars
            End If
        End If
        Me.tableDataSum_VRTree_Strata = CType(MyBase.Tables("DataSum_VRTree_Strata"),DataSum_VRTree_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_VRTree_Strata) Is Nothing) Then
                Me.tableDataSum_VRTree_Strata.InitVars
            End If
        End If
        Me.tableDataSum_VRTreeSpp_Strata = CType(MyBase.Tables("DataSum_VRTreeSpp_Strata"),DataSum_VRTreeSpp_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_VRTreeSpp_Strata) Is Nothing) Then
                Me.tableDataSum_VRTreeSpp_Strata.InitVars
            End If
        End If
        Me.tableDataSumFL_Strata = CType(MyBase.Tables("DataSumFL_Strata"),DataSumFL_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumFL_Strata) Is Nothing) Then
                Me.tableDataSumFL_Strata.InitVars
            End If
        End If
        Me.tableDataSumExpDuffLitt_Strata = CType(MyBase.Tables("DataSumExpDuffLitt_Strata"),DataSumExpDuffLitt_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumExpDuffLitt_Strata) Is Nothing) Then
                Me.tableDataSumExpDuffLitt_Strata.InitVars
            End If
        End If
        Me.tableDataSum_PilesStrata = CType(MyBase.Tables("DataSum_PilesStrata"),DataSum_PilesStrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_PilesStrata) Is Nothing) Then
                Me.tableDataSum_PilesStrata.InitVars
            End If
        End If
        Me.tableDataSumFLV_Strata = CType(MyBase.Tables("DataSumFLV_Strata"),DataSumFLV_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumFLV_Strata) Is Nothing) Then
                Me.tableDataSumFLV_Strata.InitVars
            End If
        End If
        Me.tableFVS_Stand = CType(MyBase.Tables("FVS_Stand"),FVS_StandDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFVS_Stand) Is Nothing) Then
                Me.tableFVS_Stand.InitVars
            End If
        End If
        Me.tableFVS_Plot = CType(MyBase.Tables("FVS_Plot"),FVS_PlotDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFVS_Plot) Is Nothing) Then
                Me.tableFVS_Plot.InitVars
            End If
        End If
        Me.tableFVS_Plot_Strata = CType(MyBase.Tables("FVS_Plot_Strata"),FVS_Plot_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFVS_Plot_Strata) Is Nothing) Then
                Me.tableFVS_Plot_Strata.InitVars
            End If
        End If
        Me.tableFVS_Tree_Strata = CType(MyBase.Tables("FVS_Tree_Strata"),FVS_Tree_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFVS_Tree_Strata) Is Nothing) Then
                Me.tableFVS_Tree_Strata.InitVars
            End If
        End If
        Me.tableCoverPointsLayer_Data = CType(MyBase.Tables("CoverPointsLayer_Data"),CoverPointsLayer_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCoverPointsLayer_Data) Is Nothing) Then
                Me.tableCoverPointsLayer_Data.InitVars
            End If
        End If
        Me.tableCoverPointsLayer_PointSum = CType(MyBase.Tables("CoverPointsLayer_PointSum"),CoverPointsLayer_PointSumDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCoverPointsLayer_PointSum) Is Nothing) Then
                Me.tableCoverPointsLayer_PointSum.InitVars
            End If
        End If
        Me.tableDataSum_CoverPointsLayer = CType(MyBase.Tables("DataSum_CoverPointsLayer"),DataSum_CoverPointsLayerDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_CoverPointsLayer) Is Nothing) Then
                Me.tableDataSum_CoverPointsLayer.InitVars
            End If
        End If
        Me.tableDataSum_CoverPointsLayer_Strata = CType(MyBase.Tables("DataSum_CoverPointsLayer_Strata"),DataSum_CoverPointsLayer_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_CoverPointsLayer_Strata) Is Nothing) Then
                Me.tableDataSum_CoverPointsLayer_Strata.InitVars
            End If
        End If
        Me.tablePhotoLoad_Data = CType(MyBase.Tables("PhotoLoad_Data"),PhotoLoad_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePhotoLoad_Data) Is Nothing) Then
                Me.tablePhotoLoad_Data.InitVars
            End If
        End If
        Me.tableDataSumPhotoLoad = CType(MyBase.Tables("DataSumPhotoLoad"),DataSumPhotoLoadDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumPhotoLoad) Is Nothing) Then
                Me.tableDataSumPhotoLoad.InitVars
            End If
        End If
        Me.tableDataSumPhotoLoad_Strata = CType(MyBase.Tables("DataSumPhotoLoad_Strata"),DataSumPhotoLoad_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumPhotoLoad_Strata) Is Nothing) Then
                Me.tableDataSumPhotoLoad_Strata.InitVars
            End If
        End If
        Me.tableMacroplot_Report = CType(MyBase.Tables("Macroplot_Report"),Macroplot_ReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMacroplot_Report) Is Nothing) Then
                Me.tableMacroplot_Report.InitVars
            End If
        End If
        Me.tableFA_Logs_Data = CType(MyBase.Tables("FA_Logs_Data"),FA_Logs_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFA_Logs_Data) Is Nothing) Then
                Me.tableFA_Logs_Data.InitVars
            End If
        End If
        Me.tableCWDFuelConstants_FA_Logs = CType(MyBase.Tables("CWDFuelConstants_FA_Logs"),CWDFuelConstants_FA_LogsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCWDFuelConstants_FA_Logs) Is Nothing) Then
                Me.tableCWDFuelConstants_FA_Logs.InitVars
            End If
        End If
        Me.tableDataSumFA_Logs = CType(MyBase.Tables("DataSumFA_Logs"),DataSumFA_LogsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumFA_Logs) Is Nothing) Then
                Me.tableDataSumFA_Logs.InitVars
            End If
        End If
        Me.tableDataSumFA_LogsStrata = CType(MyBase.Tables("DataSumFA_LogsStrata"),DataSumFA_LogsStrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSumFA_LogsStrata) Is Nothing) Then
                Me.tableDataSumFA_LogsStrata.InitVars
            End If
        End If
        Me.tableDensiometer_Data = CType(MyBase.Tables("Densiometer_Data"),Densiometer_DataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDensiometer_Data) Is Nothing) Then
                Me.tableDensiometer_Data.InitVars
            End If
        End If
        Me.tableDataSum_Densiometer = CType(MyBase.Tables("DataSum_Densiometer"),DataSum_DensiometerDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_Densiometer) Is Nothing) Then
                Me.tableDataSum_Densiometer.InitVars
            End If
        End If
        Me.tableDataSum_Densiometer_Strata = CType(MyBase.Tables("DataSum_Densiometer_Strata"),DataSum_Densiometer_StrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_Densiometer_Strata) Is Nothing) Then
                Me.tableDataSum_Densiometer_Strata.InitVars
            End If
        End If
        Me.tableDataSum_RarePlants = CType(MyBase.Tables("DataSum_RarePlants"),DataSum_RarePlantsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDataSum_RarePlants) Is Nothing) Then
                Me.tableDataSum_RarePlants.InitVars
            End If
        End If
        Me.tableFuelCalcStrata = CType(MyBase.Tables("FuelCalcStrata"),FuelCalcStrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFuelCalcStrata) Is Nothing) Then
                Me.tableFuelCalcStrata.InitVars
            End If
        End If
        Me.tableProjectUnitAssignment_Report = CType(MyBase.Tables("ProjectUnitAssignment_Report"),ProjectUnitAssignment_ReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProjectUnitAssignment_Report) Is Nothing) Then
                Me.tableProjectUnitAssignment_Report.InitVars
            End If
        End If
        Me.relationFLV_Data_VegFuelConstants = Me.Relations("FLV_Data_VegFuelConstants")
        Me.relationFLCoarse_Data_CWDFuelConstants = Me.Relations("FLCoarse_Data_CWDFuelConstants")
        Me.relationFLDuffLitt_Data_DLFuelConstants = Me.Relations("FLDuffLitt_Data_DLFuelConstants")
        Me.relationFLFine_Data_FWDFuelConstants = Me.Relations("FLFine_Data_FWDFuelConstants")
        Me.relationExpDuffLitt_Data_ExpDLFuelConstants = Me.Relations("ExpDuffLitt_Data_ExpDLFuelConstants")
        Me.relationFA_Logs_Data_CWDFuelConstants1 = Me.Relations("FA_Logs_Data_CWDFuelConstants1")
    End Sub
    
End Class
End Namespace
