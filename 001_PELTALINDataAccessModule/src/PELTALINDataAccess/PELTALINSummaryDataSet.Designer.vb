Namespace PELTALINDataAccess
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(True),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("PELTALINSummaryDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    Private tablesp_PlotReport As sp_PlotReportDataTable
    
    Private tablesp_ProjectUnitAssignmentReport As sp_ProjectUnitAssignmentReportDataTable
    
    Private tableDataSumCF As DataSumCFDataTable
    
    Private tableDataSumDEBelt As DataSumDEBeltDataTable
    
    Private tableDataSumDEQuad As DataSumDEQuadDataTable
    
    Private tableDataSumFLV As DataSumFLVDataTable
    
    Private tableDataSumLI As DataSumLIDataTable
    
    Private tableDataSumPOPoints As DataSumPOPointsDataTable
    
    Private tableDataSumPOTran As DataSumPOTranDataTable
    
    Private tableDataSumSC As DataSumSCDataTable
    
    Private tableDataSumTD As DataSumTDDataTable
    
    Private tableDataSumTDSpp As DataSumTDSppDataTable
    
    Private tableDataSumBiomass As DataSumBiomassDataTable
    
    Private tableDataSumPBS As DataSumPBSDataTable
    
    Private tableDataDefinition As DataDefinitionDataTable
    
    Private tableLI_TranSum As LI_TranSumDataTable
    
    Private tableLI_Data As LI_DataDataTable
    
    Private tablePOTran_TranSum As POTran_TranSumDataTable
    
    Private tablePOTran_Data As POTran_DataDataTable
    
    Private tableDEQuad_Data As DEQuad_DataDataTable
    
    Private tableDEBelt_Data As DEBelt_DataDataTable
    
    Private tableBiomass_Data As Biomass_DataDataTable
    
    Private tableCF_Data As CF_DataDataTable
    
    Private tablePOPoints_Data As POPoints_DataDataTable
    
    Private tablePOPoints_TranSum As POPoints_TranSumDataTable
    
    Private tableFLV_Data As FLV_DataDataTable
    
    Private tablePBS_Data As PBS_DataDataTable
    
    Private tableFLFine_Data As FLFine_DataDataTable
    
    Private tableFLCoarse_Data As FLCoarse_DataDataTable
    
    Private tableFLDuffLitt_Data As FLDuffLitt_DataDataTable
    
    Private tableDataSumFL_Temp As DataSumFL_TempDataTable
    
    Private tableVegFuelConstants As VegFuelConstantsDataTable
    
    Private tableFWDFuelConstants As FWDFuelConstantsDataTable
    
    Private tableCWDFuelConstants As CWDFuelConstantsDataTable
    
    Private tableDLFuelConstants As DLFuelConstantsDataTable
    
    Private tableTDTree_Data As TDTree_DataDataTable
    
    Private tableTDSapling_Data As TDSapling_DataDataTable
    
    Private tableTDSeedling_Data As TDSeedling_DataDataTable
    
    Private tableDataSumTD_Temp As DataSumTD_TempDataTable
    
    Private tableCBI_Data As CBI_DataDataTable
    
    Private tableExpDuffLitt_Data As ExpDuffLitt_DataDataTable
    
    Private tableExpDLFuelConstants As ExpDLFuelConstantsDataTable
    
    Private tableDataSumExpDuffLitt As DataSumExpDuffLittDataTable
    
    Private tablePOPoints_PointSum As POPoints_PointSumDataTable
    
    Private tableFVS_Tree As FVS_TreeDataTable
    
    Private tableFVS_Stand_Strata As FVS_Stand_StrataDataTable
    
    Private tableDataSumDistHist As DataSumDistHistDataTable
    
    Private tablePilotSamp_Data As PilotSamp_DataDataTable
    
    Private tableDataSum_PilotSamp As DataSum_PilotSampDataTable
    
    Private tableFuelCalcTemp As FuelCalcTempDataTable
    
    Private tableFuelCalc As FuelCalcDataTable
    
    Private tablePiles_Data As Piles_DataDataTable
    
    Private tableDataSum_Piles As DataSum_PilesDataTable
    
    Private tableDataSum_Biomass_Fuels As DataSum_Biomass_FuelsDataTable
    
    Private tableDataSum_PD As DataSum_PDDataTable
    
    Private tableDataSumFL As DataSumFLDataTable
    
    Private tableVRTree_Data As VRTree_DataDataTable
    
    Private tableARSPoints_Data As ARSPoints_DataDataTable
    
    Private tableDataSum_VRTree As DataSum_VRTreeDataTable
    
    Private tableDataSum_ARSPoints As DataSum_ARSPointsDataTable
    
    Private tableDataSum_VRTreeSpp As DataSum_VRTreeSppDataTable
    
    Private tableARSPoints_PointSum As ARSPoints_PointSumDataTable
    
    Private tableDataSum_FB As DataSum_FBDataTable
    
    Private tableDataSum_CTR As DataSum_CTRDataTable
    
    Private tableDataSumCF_Strata As DataSumCF_StrataDataTable
    
    Private tableDataSumSC_Strata As DataSumSC_StrataDataTable
    
    Private tableDataSumLI_Strata As DataSumLI_StrataDataTable
    
    Private tableDataSumPOTran_Strata As DataSumPOTran_StrataDataTable
    
    Private tableDataSumPOPoints_Strata As DataSumPOPoints_StrataDataTable
    
    Private tableDataSum_ARSPoints_Strata As DataSum_ARSPoints_StrataDataTable
    
    Private tableDataSumDEQuad_Strata As DataSumDEQuad_StrataDataTable
    
    Private tableDataSumDEBelt_Strata As DataSumDEBelt_StrataDataTable
    
    Private tableDataSumBiomass_Strata As DataSumBiomass_StrataDataTable
    
    Private tableDataSumPBS_Strata As DataSumPBS_StrataDataTable
    
    Private tableDataSumCBI_Strata As DataSumCBI_StrataDataTable
    
    Private tableDataSum_PilotSamp_Strata As DataSum_PilotSamp_StrataDataTable
    
    Private tableDataSum_Biomass_Fuels_Strata As DataSum_Biomass_Fuels_StrataDataTable
    
    Private tableDataSumTD_Strata As DataSumTD_StrataDataTable
    
    Private tableDataSumTDSpp_Strata As DataSumTDSpp_StrataDataTable
    
    Private tableDataSum_VRTree_Strata As DataSum_VRTree_StrataDataTable
    
    Private tableDataSum_VRTreeSpp_Strata As DataSum_VRTreeSpp_StrataDataTable
    
    Private tableDataSumFL_Strata As DataSumFL_StrataDataTable
    
    Private tableDataSumExpDuffLitt_Strata As DataSumExpDuffLitt_StrataDataTable
    
    Private tableDataSum_PilesStrata As DataSum_PilesStrataDataTable
    
    Private tableDataSumFLV_Strata As DataSumFLV_StrataDataTable
    
    Private tableFVS_Stand As FVS_StandDataTable
    
    Private tableFVS_Plot As FVS_PlotDataTable
    
    Private tableFVS_Plot_Strata As FVS_Plot_StrataDataTable
    
    Private tableFVS_Tree_Strata As FVS_Tree_StrataDataTable
    
    Private tableCoverPointsLayer_Data As CoverPointsLayer_DataDataTable
    
    Private tableCoverPointsLayer_PointSum As CoverPointsLayer_PointSumDataTable
    
    Private tableDataSum_CoverPointsLayer As DataSum_CoverPointsLayerDataTable
    
    Private tableDataSum_CoverPointsLayer_Strata As DataSum_CoverPointsLayer_StrataDataTable
    
    Private tablePhotoLoad_Data As PhotoLoad_DataDataTable
    
    Private tableDataSumPhotoLoad As DataSumPhotoLoadDataTable
    
    Private tableDataSumPhotoLoad_Strata As DataSumPhotoLoad_StrataDataTable
    
    Private tableMacroplot_Report As Macroplot_ReportDataTable
    
    Private tableFA_Logs_Data As FA_Logs_DataDataTable
    
    Private tableCWDFuelConstants_FA_Logs As CWDFuelConstants_FA_LogsDataTable
    
    Private tableDataSumFA_Logs As DataSumFA_LogsDataTable
    
    Private tableDataSumFA_LogsStrata As DataSumFA_LogsStrataDataTable
    
    Private tableDensiometer_Data As Densiometer_DataDataTable
    
    Private tableDataSum_Densiometer As DataSum_DensiometerDataTable
    
    Private tableDataSum_Densiometer_Strata As DataSum_Densiometer_StrataDataTable
    
    Private tableDataSum_RarePlants As DataSum_RarePlantsDataTable
    
    Private tableFuelCalcStrata As FuelCalcStrataDataTable
    
    Private tableProjectUnitAssignment_Report As ProjectUnitAssignment_ReportDataTable
    
    Private relationFLV_Data_VegFuelConstants As Global.System.Data.DataRelation
    
    Private relationFLCoarse_Data_CWDFuelConstants As Global.System.Data.DataRelation
    
    Private relationFLDuffLitt_Data_DLFuelConstants As Global.System.Data.DataRelation
    
    Private relationFLFine_Data_FWDFuelConstants As Global.System.Data.DataRelation
    
    Private relationExpDuffLitt_Data_ExpDLFuelConstants As Global.System.Data.DataRelation
    
    Private relationFA_Logs_Data_CWDFuelConstants1 As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
End Class
End Namespace
