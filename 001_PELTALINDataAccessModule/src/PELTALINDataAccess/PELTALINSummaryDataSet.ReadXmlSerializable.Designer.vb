Namespace PELTALINDataAccess
Partial Public Class PELTALINSummaryDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("sp_PlotReport")) Is Nothing) Then
                MyBase.Tables.Add(New sp_PlotReportDataTable(ds.Tables("sp_PlotReport")))
            End If
            If (Not (ds.Tables("sp_ProjectUnitAssignmentReport")) Is Nothing) Then
                MyBase.Tables.Add(New sp_ProjectUnitAssignmentReportDataTable(ds.Tables("sp_ProjectUnitAssignmentReport")))
            End If
            If (Not (ds.Tables("DataSumCF")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumCFDataTable(ds.Tables("DataSumCF")))
            End If
            If (Not (ds.Tables("DataSumDEBelt")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumDEBeltDataTable(ds.Tables("DataSumDEBelt")))
            End If
            If (Not (ds.Tables("DataSumDEQuad")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumDEQuadDataTable(ds.Tables("DataSumDEQuad")))
            End If
            If (Not (ds.Tables("DataSumFLV")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumFLVDataTable(ds.Tables("DataSumFLV")))
            End If
            If (Not (ds.Tables("DataSumLI")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumLIDataTable(ds.Tables("DataSumLI")))
            End If
            If (Not (ds.Tables("DataSumPOPoints")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumPOPointsDataTable(ds.Tables("DataSumPOPoints")))
            End If
            If (Not (ds.Tables("DataSumPOTran")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumPOTranDataTable(ds.Tables("DataSumPOTran")))
            End If
            If (Not (ds.Tables("DataSumSC")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumSCDataTable(ds.Tables("DataSumSC")))
            End If
            If (Not (ds.Tables("DataSumTD")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumTDDataTable(ds.Tables("DataSumTD")))
            End If
            If (Not (ds.Tables("DataSumTDSpp")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumTDSppDataTable(ds.Tables("DataSumTDSpp")))
            End If
            If (Not (ds.Tables("DataSumBiomass")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumBiomassDataTable(ds.Tables("DataSumBiomass")))
            End If
            If (Not (ds.Tables("DataSumPBS")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumPBSDataTable(ds.Tables("DataSumPBS")))
            End If
            If (Not (ds.Tables("DataDefinition")) Is Nothing) Then
                MyBase.Tables.Add(New DataDefinitionDataTable(ds.Tables("DataDefinition")))
            End If
            If (Not (ds.Tables("LI_TranSum")) Is Nothing) Then
                MyBase.Tables.Add(New LI_TranSumDataTable(ds.Tables("LI_TranSum")))
            End If
            If (Not (ds.Tables("LI_Data")) Is Nothing) Then
                MyBase.Tables.Add(New LI_DataDataTable(ds.Tables("LI_Data")))
            End If
            If (Not (ds.Tables("POTran_TranSum")) Is Nothing) Then
                MyBase.Tables.Add(New POTran_TranSumDataTable(ds.Tables("POTran_TranSum")))
            End If
            If (Not (ds.Tables("POTran_Data")) Is Nothing) Then
                MyBase.Tables.Add(New POTran_DataDataTable(ds.Tables("POTran_Data")))
            End If
            If (Not (ds.Tables("DEQuad_Data")) Is Nothing) Then
                MyBase.Tables.Add(New DEQuad_DataDataTable(ds.Tables("DEQuad_Data")))
            End If
            If (Not (ds.Tables("DEBelt_Data")) Is Nothing) Then
                MyBase.Tables.Add(New DEBelt_DataDataTable(ds.Tables("DEBelt_Data")))
            End If
            If (Not (ds.Tables("Biomass_Data")) Is Nothing) Then
                MyBase.Tables.Add(New Biomass_DataDataTable(ds.Tables("Biomass_Data")))
            End If
            If (Not (ds.Tables("CF_Data")) Is Nothing) Then
                MyBase.Tables.Add(New CF_DataDataTable(ds.Tables("CF_Data")))
            End If
            If (Not (ds.Tables("POPoints_Data")) Is Nothing) Then
                MyBase.Tables.Add(New POPoints_DataDataTable(ds.Tables("POPoints_Data")))
            End If
            If (Not (ds.Tables("POPoints_TranSum")) Is Nothing) Then
                MyBase.Tables.Add(New POPoints_TranSumDataTable(ds.Tables("POPoints_TranSum")))
            End If
            If (Not (ds.Tables("FLV_Data")) Is Nothing) Then
                MyBase.Tables.Add(New FLV_DataDataTable(ds.Tables("FLV_Data")))
            End If
            If (Not (ds.Tables("PBS_Data")) Is Nothing) Then
                MyBase.Tables.Add(New PBS_DataDataTable(ds.Tables("PBS_Data")))
            End If
            If (Not (ds.Tables("FLFine_Data")) Is Nothing) Then
                MyBase.Tables.Add(New FLFine_DataDataTable(ds.Tables("FLFine_Data")))
            End If
            If (Not (ds.Tables("FLCoarse_Data")) Is Nothing) Then
                MyBase.Tables.Add(New FLCoarse_DataDataTable(ds.Tables("FLCoarse_Data")))
            End If
            If (Not (ds.Tables("FLDuffLitt_Data")) Is Nothing) Then
                MyBase.Tables.Add(New FLDuffLitt_DataDataTable(ds.Tables("FLDuffLitt_Data")))
            End If
            If (Not (ds.Tables("DataSumFL_Temp")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumFL_TempDataTable(ds.Tables("DataSumFL_Temp")))
            End If
            If (Not (ds.Tables("VegFuelConstants")) Is Nothing) Then
                MyBase.Tables.Add(New VegFuelConstantsDataTable(ds.Tables("VegFuelConstants")))
            End If
            If (Not (ds.Tables("FWDFuelConstants")) Is Nothing) Then
                MyBase.Tables.Add(New FWDFuelConstantsDataTable(ds.Tables("FWDFuelConstants")))
            End If
            If (Not (ds.Tables("CWDFuelConstants")) Is Nothing) Then
                MyBase.Tables.Add(New CWDFuelConstantsDataTable(ds.Tables("CWDFuelConstants")))
            End If
            If (Not (ds.Tables("DLFuelConstants")) Is Nothing) Then
                MyBase.Tables.Add(New DLFuelConstantsDataTable(ds.Tables("DLFuelConstants")))
            End If
            If (Not (ds.Tables("TDTree_Data")) Is Nothing) Then
                MyBase.Tables.Add(New TDTree_DataDataTable(ds.Tables("TDTree_Data")))
            End If
            If (Not (ds.Tables("TDSapling_Data")) Is Nothing) Then
                MyBase.Tables.Add(New TDSapling_DataDataTable(ds.Tables("TDSapling_Data")))
            End If
            If (Not (ds.Tables("TDSeedling_Data")) Is Nothing) Then
                MyBase.Tables.Add(New TDSeedling_DataDataTable(ds.Tables("TDSeedling_Data")))
            End If
            If (Not (ds.Tables("DataSumTD_Temp")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumTD_TempDataTable(ds.Tables("DataSumTD_Temp")))
            End If
            If (Not (ds.Tables("CBI_Data")) Is Nothing) Then
                MyBase.Tables.Add(New CBI_DataDataTable(ds.Tables("CBI_Data")))
            End If
            If (Not (ds.Tables("ExpDuffLitt_Data")) Is Nothing) Then
                MyBase.Tables.Add(New ExpDuffLitt_DataDataTable(ds.Tables("ExpDuffLitt_Data")))
            End If
            If (Not (ds.Tables("ExpDLFuelConstants")) Is Nothing) Then
                MyBase.Tables.Add(New ExpDLFuelConstantsDataTable(ds.Tables("ExpDLFuelConstants")))
            End If
            If (Not (ds.Tables("DataSumExpDuffLitt")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumExpDuffLittDataTable(ds.Tables("DataSumExpDuffLitt")))
            End If
            If (Not (ds.Tables("POPoints_PointSum")) Is Nothing) Then
                MyBase.Tables.Add(New POPoints_PointSumDataTable(ds.Tables("POPoints_PointSum")))
            End If
            If (Not (ds.Tables("FVS_Tree")) Is Nothing) Then
                MyBase.Tables.Add(New FVS_TreeDataTable(ds.Tables("FVS_Tree")))
            End If
            If (Not (ds.Tables("FVS_Stand_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New FVS_Stand_StrataDataTable(ds.Tables("FVS_Stand_Strata")))
            End If
            If (Not (ds.Tables("DataSumDistHist")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumDistHistDataTable(ds.Tables("DataSumDistHist")))
            End If
            If (Not (ds.Tables("PilotSamp_Data")) Is Nothing) Then
                MyBase.Tables.Add(New PilotSamp_DataDataTable(ds.Tables("PilotSamp_Data")))
            End If
            If (Not (ds.Tables("DataSum_PilotSamp")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_PilotSampDataTable(ds.Tables("DataSum_PilotSamp")))
            End If
            If (Not (ds.Tables("FuelCalcTemp")) Is Nothing) Then
                MyBase.Tables.Add(New FuelCalcTempDataTable(ds.Tables("FuelCalcTemp")))
            End If
            If (Not (ds.Tables("FuelCalc")) Is Nothing) Then
                MyBase.Tables.Add(New FuelCalcDataTable(ds.Tables("FuelCalc")))
            End If
            If (Not (ds.Tables("Piles_Data")) Is Nothing) Then
                MyBase.Tables.Add(New Piles_DataDataTable(ds.Tables("Piles_Data")))
            End If
            If (Not (ds.Tables("DataSum_Piles")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_PilesDataTable(ds.Tables("DataSum_Piles")))
            End If
            If (Not (ds.Tables("DataSum_Biomass_Fuels")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_Biomass_FuelsDataTable(ds.Tables("DataSum_Biomass_Fuels")))
            End If
            If (Not (ds.Tables("DataSum_PD")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_PDDataTable(ds.Tables("DataSum_PD")))
            End If
            If (Not (ds.Tables("DataSumFL")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumFLDataTable(ds.Tables("DataSumFL")))
            End If
            If (Not (ds.Tables("VRTree_Data")) Is Nothing) Then
                MyBase.Tables.Add(New VRTree_DataDataTable(ds.Tables("VRTree_Data")))
            End If
            If (Not (ds.Tables("ARSPoints_Data")) Is Nothing) Then
                MyBase.Tables.Add(New ARSPoints_DataDataTable(ds.Tables("ARSPoints_Data")))
            End If
            If (Not (ds.Tables("DataSum_VRTree")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_VRTreeDataTable(ds.Tables("DataSum_VRTree")))
            End If
            If (Not (ds.Tables("DataSum_ARSPoints")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_ARSPointsDataTable(ds.Tables("DataSum_ARSPoints")))
            End If
            If (Not (ds.Tables("DataSum_VRTreeSpp")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_VRTreeSppDataTable(ds.Tables("DataSum_VRTreeSpp")))
            End If
            If (Not (ds.Tables("ARSPoints_PointSum")) Is Nothing) Then
                MyBase.Tables.Add(New ARSPoints_PointSumDataTable(ds.Tables("ARSPoints_PointSum")))
            End If
            If (Not (ds.Tables("DataSum_FB")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_FBDataTable(ds.Tables("DataSum_FB")))
            End If
            If (Not (ds.Tables("DataSum_CTR")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_CTRDataTable(ds.Tables("DataSum_CTR")))
            End If
            If (Not (ds.Tables("DataSumCF_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumCF_StrataDataTable(ds.Tables("DataSumCF_Strata")))
            End If
            If (Not (ds.Tables("DataSumSC_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumSC_StrataDataTable(ds.Tables("DataSumSC_Strata")))
            End If
            If (Not (ds.Tables("DataSumLI_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumLI_StrataDataTable(ds.Tables("DataSumLI_Strata")))
            End If
            If (Not (ds.Tables("DataSumPOTran_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumPOTran_StrataDataTable(ds.Tables("DataSumPOTran_Strata")))
            End If
            If (Not (ds.Tables("DataSumPOPoints_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumPOPoints_StrataDataTable(ds.Tables("DataSumPOPoints_Strata")))
            End If
            If (Not (ds.Tables("DataSum_ARSPoints_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_ARSPoints_StrataDataTable(ds.Tables("DataSum_ARSPoints_Strata")))
            End If
            If (Not (ds.Tables("DataSumDEQuad_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumDEQuad_StrataDataTable(ds.Tables("DataSumDEQuad_Strata")))
            End If
            If (Not (ds.Tables("DataSumDEBelt_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumDEBelt_StrataDataTable(ds.Tables("DataSumDEBelt_Strata")))
            End If
            If (Not (ds.Tables("DataSumBiomass_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumBiomass_StrataDataTable(ds.Tables("DataSumBiomass_Strata")))
            End If
            If (Not (ds.Tables("DataSumPBS_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumPBS_StrataDataTable(ds.Tables("DataSumPBS_Strata")))
            End If
            If (Not (ds.Tables("DataSumCBI_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumCBI_StrataDataTable(ds.Tables("DataSumCBI_Strata")))
            End If
            If (Not (ds.Tables("DataSum_PilotSamp_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_PilotSamp_StrataDataTable(ds.Tables("DataSum_PilotSamp_Strata")))
            End If
            If (Not (ds.Tables("DataSum_Biomass_Fuels_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_Biomass_Fuels_StrataDataTable(ds.Tables("DataSum_Biomass_Fuels_Strata")))
            End If
            If (Not (ds.Tables("DataSumTD_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumTD_StrataDataTable(ds.Tables("DataSumTD_Strata")))
            End If
            If (Not (ds.Tables("DataSumTDSpp_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumTDSpp_StrataDataTable(ds.Tables("DataSumTDSpp_Strata")))
            End If
            If (Not (ds.Tables("DataSum_VRTree_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_VRTree_StrataDataTable(ds.Tables("DataSum_VRTree_Strata")))
            End If
            If (Not (ds.Tables("DataSum_VRTreeSpp_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_VRTreeSpp_StrataDataTable(ds.Tables("DataSum_VRTreeSpp_Strata")))
            End If
            If (Not (ds.Tables("DataSumFL_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumFL_StrataDataTable(ds.Tables("DataSumFL_Strata")))
            End If
            If (Not (ds.Tables("DataSumExpDuffLitt_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumExpDuffLitt_StrataDataTable(ds.Tables("DataSumExpDuffLitt_Strata")))
            End If
            If (Not (ds.Tables("DataSum_PilesStrata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_PilesStrataDataTable(ds.Tables("DataSum_PilesStrata")))
            End If
            If (Not (ds.Tables("DataSumFLV_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumFLV_StrataDataTable(ds.Tables("DataSumFLV_Strata")))
            End If
            If (Not (ds.Tables("FVS_Stand")) Is Nothing) Then
                MyBase.Tables.Add(New FVS_StandDataTable(ds.Tables("FVS_Stand")))
            End If
            If (Not (ds.Tables("FVS_Plot")) Is Nothing) Then
                MyBase.Tables.Add(New FVS_PlotDataTable(ds.Tables("FVS_Plot")))
            End If
            If (Not (ds.Tables("FVS_Plot_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New FVS_Plot_StrataDataTable(ds.Tables("FVS_Plot_Strata")))
            End If
            If (Not (ds.Tables("FVS_Tree_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New FVS_Tree_StrataDataTable(ds.Tables("FVS_Tree_Strata")))
            End If
            If (Not (ds.Tables("CoverPointsLayer_Data")) Is Nothing) Then
                MyBase.Tables.Add(New CoverPointsLayer_DataDataTable(ds.Tables("CoverPointsLayer_Data")))
            End If
            If (Not (ds.Tables("CoverPointsLayer_PointSum")) Is Nothing) Then
                MyBase.Tables.Add(New CoverPointsLayer_PointSumDataTable(ds.Tables("CoverPointsLayer_PointSum")))
            End If
            If (Not (ds.Tables("DataSum_CoverPointsLayer")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_CoverPointsLayerDataTable(ds.Tables("DataSum_CoverPointsLayer")))
            End If
            If (Not (ds.Tables("DataSum_CoverPointsLayer_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_CoverPointsLayer_StrataDataTable(ds.Tables("DataSum_CoverPointsLayer_Strata")))
            End If
            If (Not (ds.Tables("PhotoLoad_Data")) Is Nothing) Then
                MyBase.Tables.Add(New PhotoLoad_DataDataTable(ds.Tables("PhotoLoad_Data")))
            End If
            If (Not (ds.Tables("DataSumPhotoLoad")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumPhotoLoadDataTable(ds.Tables("DataSumPhotoLoad")))
            End If
            If (Not (ds.Tables("DataSumPhotoLoad_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumPhotoLoad_StrataDataTable(ds.Tables("DataSumPhotoLoad_Strata")))
            End If
            If (Not (ds.Tables("Macroplot_Report")) Is Nothing) Then
                MyBase.Tables.Add(New Macroplot_ReportDataTable(ds.Tables("Macroplot_Report")))
            End If
            If (Not (ds.Tables("FA_Logs_Data")) Is Nothing) Then
                MyBase.Tables.Add(New FA_Logs_DataDataTable(ds.Tables("FA_Logs_Data")))
            End If
            If (Not (ds.Tables("CWDFuelConstants_FA_Logs")) Is Nothing) Then
                MyBase.Tables.Add(New CWDFuelConstants_FA_LogsDataTable(ds.Tables("CWDFuelConstants_FA_Logs")))
            End If
            If (Not (ds.Tables("DataSumFA_Logs")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumFA_LogsDataTable(ds.Tables("DataSumFA_Logs")))
            End If
            If (Not (ds.Tables("DataSumFA_LogsStrata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSumFA_LogsStrataDataTable(ds.Tables("DataSumFA_LogsStrata")))
            End If
            If (Not (ds.Tables("Densiometer_Data")) Is Nothing) Then
                MyBase.Tables.Add(New Densiometer_DataDataTable(ds.Tables("Densiometer_Data")))
            End If
            If (Not (ds.Tables("DataSum_Densiometer")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_DensiometerDataTable(ds.Tables("DataSum_Densiometer")))
            End If
            If (Not (ds.Tables("DataSum_Densiometer_Strata")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_Densiometer_StrataDataTable(ds.Tables("DataSum_Densiometer_Strata")))
            End If
            If (Not (ds.Tables("DataSum_RarePlants")) Is Nothing) Then
                MyBase.Tables.Add(New DataSum_RarePlantsDataTable(ds.Tables("DataSum_RarePlants")))
            End If
            If (Not (ds.Tables("FuelCalcStrata")) Is Nothing) Then
                MyBase.Tables.Add(New FuelCalcStrataDataTable(ds.Tables("FuelCalcStrata")))
            End If
            If (Not (ds.Tables("ProjectUnitAssignment_Report")) Is Nothing) Then
                MyBase.Tables.Add(New ProjectUnitAssignment_ReportDataTable(ds.Tables("ProjectUnitAssignment_Report")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub
    
End Class
End Namespace
