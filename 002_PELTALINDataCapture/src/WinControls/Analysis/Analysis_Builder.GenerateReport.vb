Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

        ''' <summary>
        ''' Runs the summary routine of every checked summary report box, for the whole project unit
        ''' or per stratum as cboStratification says, and hands each finished table to
        ''' DisplayReport_Jalvirix: shown in the report display, or saved as a CSV file when CSVOnly.
        ''' </summary>
        Private Sub GenerateReport(ByVal CSVOnly As Boolean)
            ' Any stratification choice other than the exact text "No Stratification" turns strata
            ' mode on. The same flag goes to each fill routine and also picks which table show
            ' sends out, so the fill and the output always agree.
            Dim strata As Boolean = cboStratification.Text <> "No Stratification"
            ' Only the cover points layer fill and the ARS points fill receive noData. It starts
            ' False once for the whole run and is not reset between boxes.
            Dim noData As Boolean = False
            ' reportCount counts calls to show, not checked boxes. The surface fuels constants box
            ' alone adds three, and a checked box whose name matches no Case adds none.
            Dim reportCount As Integer = 0
            ' A report goes out as the project table or the strata table, whichever its routine filled.
            Dim show = Sub(report As String, projectTable As DataTable, strataTable As DataTable)
                           ' The strata choice is fixed for the whole run. Reports that pass the
                           ' same table twice, such as rare plants or the fuel constants tables,
                           ' get the same output either way.
                           DisplayReport_Jalvirix(report, If(strata, strataTable, projectTable), CSVOnly, False)
                           ' The lambda captures reportCount, so each increment here is seen by
                           ' the check after the loop. A report counts even when its table came
                           ' back empty.
                           reportCount += 1
                       End Sub
            Try
                ' The wait cursor is set inside the Try, so the Finally block puts the default
                ' cursor back on every path, including an exception.
                Cursor = Cursors.WaitCursor
                ' Boxes are visited in the panel's Controls order, and that order decides the
                ' order in which reports are shown or saved.
                For Each box As Control In pnlSummaryReports.Controls
                    If Not (TypeOf box Is CheckBox AndAlso CType(box, CheckBox).Checked) Then Continue For
                    ' A new dataset for each box keeps tables filled for one report out of the
                    ' next. Two boxes that share a fill, such as Trees and TreesFireEffects, each
                    ' run that fill again.
                    Dim ds As New PELTALINSummaryDataSet
                    ' Set by the fills: custom constants and inexact tree totals pick the report's other layout.
                    _CustomFuelConstants = False
                    ' Both flags are cleared before every fill, so custom constants found for one
                    ' box cannot switch the layout of the next one. _TotalTreeAvgNotAccurate is
                    ' not cleared here. Its value is read right after the tree fills, so whatever
                    ' those fills leave in it decides the layout.
                    _FuelConstantReport = False
                    ' Boxes are matched by their Name text. A checkbox whose name has no Case here
                    ' produces no report and no error.
                    Select Case box.Name
                        Case "chkBoxTrees"
                            FillTDSummaryData(ds, strata)
                            ' For example, if FillTDSummaryData sets _TotalTreeAvgNotAccurate and
                            ' strata mode is on, the report "TreesTotTreeAvg" is shown with
                            ' ds.DataSumTD_Strata.
                            show(If(_TotalTreeAvgNotAccurate, "TreesTotTreeAvg", "Trees"), ds.DataSumTD, ds.DataSumTD_Strata)
                        Case "chkBoxTreesFireEffects"
                            FillTDSummaryData(ds, strata)
                            show("TreesFireEffects", ds.DataSumTD, ds.DataSumTD_Strata)
                        Case "chkBoxTreesbySpp"
                            FillTDSppSummaryData(ds, strata)
                            show(If(_TotalTreeAvgNotAccurate, "TreesbySpeciesTotTreeAvg", "TreesbySpecies"), ds.DataSumTDSpp, ds.DataSumTDSpp_Strata)
                        Case "chkBoxTreesFireEffectsbySpp"
                            FillTDSppSummaryData(ds, strata)
                            show("TreesFireEffectsbySpecies", ds.DataSumTDSpp, ds.DataSumTDSpp_Strata)
                        Case "chkBoxTreesSeedSap"
                            FillSeedSapSummaryData(ds, strata)
                            show("SeedlingsSaplings", ds.DataSumTD, ds.DataSumTD_Strata)
                        Case "chkBoxTreesSeedSapbySpp"
                            FillSeedSapSppSummaryData(ds, strata)
                            show("SeedlingsSaplingsbySpecies", ds.DataSumTDSpp, ds.DataSumTDSpp_Strata)
                        Case "chkBoxTreesVariableRadius"
                            FillVRTDSummaryData(ds, strata)
                            show("VariableRadiusTrees", ds.DataSum_VRTree, ds.DataSum_VRTree_Strata)
                        Case "chkBoxTreesVariableRadiusbySpp"
                            FillVRTDSppSummaryData(ds, strata)
                            show("VariableRadiusTreesbySpecies", ds.DataSum_VRTreeSpp, ds.DataSum_VRTreeSpp_Strata)
                        Case "chkBoxSurfaceFuels"
                            FillFLSummaryData(ds, strata)
                            ' When the surface fuels fill sets _CustomFuelConstants, the report
                            ' name changes to its CustomFuelConstants layout, but the same
                            ' DataSumFL tables are used.
                            show(If(_CustomFuelConstants, "SurfaceFuelsCustomFuelConstants", "SurfaceFuels"), ds.DataSumFL, ds.DataSumFL_Strata)
                        Case "chkBoxSurfaceFuelsVegetation"
                            FillFLVegSummaryData(ds, strata)
                            show(If(_CustomFuelConstants, "SurfaceFuelsVegetationCustomFuelConstants", "SurfaceFuelsVegetation"), ds.DataSumFLV, ds.DataSumFLV_Strata)
                        Case "chkBoxSurfaceFuelsAK"
                            FillExpDuffLittSummaryData(ds, strata)
                            show(If(_CustomFuelConstants, "SurfaceFuelsAlaskaCustomFuelConstants", "SurfaceFuelsAlaska"), ds.DataSumExpDuffLitt, ds.DataSumExpDuffLitt_Strata)
                        Case "chkBoxSurfaceFuelsPiles"
                            FillPilesSummaryData(ds, strata)
                            show("SurfaceFuelsPiles", ds.DataSum_Piles, ds.DataSum_PilesStrata)
                        Case "chkBoxCoverSpeciesComposition"
                            FillSCSummaryData(ds, strata)
                            show("SpeciesComposition", ds.DataSumSC, ds.DataSumSC_Strata)
                        Case "chkBoxCoverFrequency"
                            FillCFSummaryData(ds, strata)
                            show("CoverFrequency", ds.DataSumCF, ds.DataSumCF_Strata)
                        Case "chkBoxCoverLineIntercept"
                            FillLISummaryData(ds, strata)
                            show("LineIntercept", ds.DataSumLI, ds.DataSumLI_Strata)
                        Case "chkBoxCoverPoints"
                            FillPOPointsSummaryData(ds, strata)
                            show("CoverPoints", ds.DataSumPOPoints, ds.DataSumPOPoints_Strata)
                        Case "chkBoxCoverPointsbyTransect"
                            FillPOTranSummaryData(ds, strata)
                            show("CoverPointsbyTransect", ds.DataSumPOTran, ds.DataSumPOTran_Strata)
                        Case "chkBoxCoverPointsLayer"
                            FillCoverPointsLayerSummaryData(ds, noData, strata)
                            show("CoverPointsLayer", ds.DataSum_CoverPointsLayer, ds.DataSum_CoverPointsLayer_Strata)
                        Case "chkBoxARSCoverPoints"
                            FillARSPointsSummaryData(ds, noData, strata)
                            show("ARSCoverPoints", ds.DataSum_ARSPoints, ds.DataSum_ARSPoints_Strata)
                        Case "chkBoxDensityQuadrats"
                            FillDEQuadSummaryData(ds, strata)
                            show("DensityQuadrats", ds.DataSumDEQuad, ds.DataSumDEQuad_Strata)
                        Case "chkBoxDensityBelts"
                            FillDEBeltSummaryData(ds, strata)
                            show("DensityBelts", ds.DataSumDEBelt, ds.DataSumDEBelt_Strata)
                        Case "chkBoxBiomassPlants"
                            FillBiomassSummaryData(ds, strata)
                            show("BiomassPlants", ds.DataSumBiomass, ds.DataSumBiomass_Strata)
                        Case "chkBoxBiomassFuels"
                            FillBiomassFuelsSummaryData(ds, strata)
                            show("Biomass Fuels", ds.DataSum_Biomass_Fuels, ds.DataSum_Biomass_Fuels_Strata)
                        Case "chkBoxPostBurnSeverity"
                            FillPBSSummaryData(ds, strata)
                            show("PostBurnSeverity", ds.DataSumPBS, ds.DataSumPBS_Strata)
                        Case "chkBoxCBI"
                            FillCBISummaryData(ds, strata)
                            ' The project-level CBI table is ds.CBI_Data, not a DataSum table like
                            ' the other reports use.
                            show("CBI", ds.CBI_Data, ds.DataSumCBI_Strata)
                        Case "chkBoxPhotoLoad"
                            FillPhotoLoadSummaryData(ds, strata)
                            show("PhotoLoad", ds.DataSumPhotoLoad, ds.DataSumPhotoLoad_Strata)
                        Case "chkBoxFALogs"
                            FillFA_LogsSummaryData(ds, strata)
                            show(If(_CustomFuelConstants, "FALogs_wCustomFuelConstants", "FALogs"), ds.DataSumFA_Logs, ds.DataSumFA_LogsStrata)
                        Case "chkBoxDensiometer"
                            FillDensiometerSummaryData(ds, strata)
                            show("Densiometer", ds.DataSum_Densiometer, ds.DataSum_Densiometer_Strata)
                        Case "chkBoxRarePlants"
                            ' This fill and the four after it take no strata flag, and show gets
                            ' the same table twice. Their output does not change with the
                            ' stratification choice.
                            FillRarePlantsSummaryData(ds)
                            show("RarePlants", ds.DataSum_RarePlants, ds.DataSum_RarePlants)
                        Case "chkBoxPlotDescription"
                            FillPDSummaryData(ds)
                            show("PlotDescription", ds.DataSum_PD, ds.DataSum_PD)
                        Case "chkBoxFireBehavior"
                            FillFBSummaryData(ds)
                            show("FireBehavior", ds.DataSum_FB, ds.DataSum_FB)
                        Case "chkBoxDisturbanceHistory"
                            FillDistHistSummaryData(ds)
                            show("DisturbanceHistory", ds.DataSumDistHist, ds.DataSumDistHist)
                        Case "chkBoxPilotSampling"
                            FillPilotSampSummaryData(ds)
                            show("PilotSampling", ds.DataSum_PilotSamp, ds.DataSum_PilotSamp)
                        ' The fuel constants reports list the constants each sample used; the fills
                        ' skip their missing-constants warning while _FuelConstantReport is set.
                        Case "chkBoxFuelConstantsSF"
                            ' The flag must be set before the fill runs so the fill sees it. The
                            ' Finally block clears it again after the loop.
                            _FuelConstantReport = True
                            FillFLSummaryData(ds, strata)
                            ' One surface fuels fill supplies three constants tables. Each show
                            ' call sends out its own report and adds one to reportCount.
                            show("SurfaceFuelsFWDFuelConstants", ds.FWDFuelConstants, ds.FWDFuelConstants)
                            show("SurfaceFuelsCWDFuelConstants", ds.CWDFuelConstants, ds.CWDFuelConstants)
                            show("SurfaceFuelsDLFuelConstants", ds.DLFuelConstants, ds.DLFuelConstants)
                        Case "chkBoxFuelConstantsSFVeg"
                            _FuelConstantReport = True
                            FillFLVegSummaryData(ds, strata)
                            show("SurfaceFuelsVegetationFuelConstants", ds.VegFuelConstants, ds.VegFuelConstants)
                        Case "chkBoxFuelConstantsSFAK"
                            _FuelConstantReport = True
                            FillExpDuffLittSummaryData(ds, strata)
                            show("SurfaceFuelsAlaskaFuelConstants", ds.ExpDLFuelConstants, ds.ExpDLFuelConstants)
                        Case "chkBoxFuelConstantsFALogs"
                            _FuelConstantReport = True
                            FillFA_LogsSummaryData(ds, strata)
                            show("FALogsFuelConstants", ds.CWDFuelConstants_FA_Logs, ds.CWDFuelConstants_FA_Logs)
                    End Select
                Next
                ' The message appears only when show was never called. Checked boxes whose names
                ' match no Case therefore also count as nothing selected.
                If reportCount = 0 Then MsgBox("No Summary Report Selected.     ", MsgBoxStyle.Exclamation, "Summary Report")
            Catch ex As Exception
                ' An exception from any fill or display ends the loop. Reports already shown or
                ' saved stay, later boxes are not run, and the no-report message is skipped.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            Finally
                ' Clearing the flag here, even after an exception, keeps fills run later from
                ' still skipping their missing-constants warning.
                _FuelConstantReport = False
                Cursor = Cursors.Default
            End Try
        End Sub

    End Class
End Namespace
