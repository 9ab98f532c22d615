' Builds the report-selection part of the analysis builder from the current dataset. The macroplot
' GUIDs in _MacroplotGuids are the starting point: SetAvailableReports walks from them to sample
' events and then to protocols, and shows the summary-report checkboxes and combo entries that fit
' those protocols. Two setup methods fill panels with one checked CheckBox per monitoring status
' or macroplot, using sorted lists so the order on screen is fixed. Macroplot checkboxes send
' their CheckedChanged events back into the stratification handler. _MacroplotGuids and
' _ProjectUnitRow must be set before these methods run, and every method logs exceptions instead
' of rethrowing them.
Imports System.Data


Imports PELTALIN.DataCapture.My
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary.General
Imports PELTALIN.ClassLibrary.General.UTMConversionFunctions
Imports Microsoft.Reporting.WinForms


Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits ClassLibrary.WinControls.AbstractBuilderControl

        ''' <summary>
        ''' Rebuilds _ProtocolGuids, b_HaveTreeRecs, the visibility of each control in
        ''' pnlSummaryReports and the items in cboAnalysisReport. Every call starts from a reset
        ''' state, so calling it again after the macroplot set changes leaves no stale entries. If
        ''' an exception occurs partway through, it is logged and the controls keep whatever state
        ''' they had reached.
        ''' </summary>
        Private Sub SetAvailableReports()

            'Purpose: Based on which protocols were used and have data entered, determine which summary reports can be run.
            'Input(s): protocols selected in protocol load control; macroplot selection

            'Returns: Nothing

            Try

                'Trees are the only report that can be filtered by plot type, so we need to know if any trees exist in the dataset for either macroplots
                'or subplots
                b_HaveTreeRecs = False

                ' Hides every control in the summary panel, not only checkboxes, so that only
                ' controls switched on by a matching protocol below end up visible.
                For Each chk As Control In pnlSummaryReports.Controls()
                    chk.Visible = False
                Next

                ' Clearing both the combo and the protocol list matters because the loops below
                ' only ever add entries. Without this, reports from an earlier macroplot selection
                ' would remain.
                cboAnalysisReport.Items.Clear()
                _ProtocolGuids.Clear()
                ' Walks three levels: each macroplot leads to its SampleEvent rows (matched on
                ' SampleEvent_Plot_GUID), and each sample event leads to its protocol GUIDs
                ' through the MM_SampleEvent_Protocol link table. A macroplot with no sample
                ' events simply adds nothing.
                For Each MacroGuid As Guid In _MacroplotGuids
                    For Each sampleEvent As Guid In Utilities.RelationshipTools.GetRelatedGUIDs(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent, My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_Plot_GUIDColumn.ColumnName, MacroGuid, My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName)
                        For Each ProtocolGUID As Guid In Utilities.RelationshipTools.GetRelatedGUIDs(My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol, My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn.ColumnName, sampleEvent, My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.MM_Protocol_GUIDColumn.ColumnName)
                            ' Keeps _ProtocolGuids distinct. For example, two macroplots whose
                            ' sample events both use the same protocol produce one entry, not two,
                            ' so the Select Case below sees each protocol once.
                            If Not (_ProtocolGuids.Contains(ProtocolGUID)) Then _ProtocolGuids.Add(ProtocolGUID)
                        Next
                    Next
                Next

                ' Each distinct protocol can reveal one or more checkboxes and add one or more
                ' combo entries. A GUID that matches no Case is ignored.
                For Each ProtocolGUID As Guid In _ProtocolGuids

                    ' Matching is done on the string form of the GUID. Guid.ToString returns the
                    ' lowercase hyphenated format, which is why the literals below are lowercase
                    ' and hyphenated. Most cases list two or more GUIDs that lead to the same
                    ' report.
                    Select Case ProtocolGUID.ToString
                        Case "942ae3b2-a257-40b9-a43f-b006d583fa64", "9fb182f6-e372-4d85-9462-61cc83a1812b" 'ARS Cover - Points
                            chkBoxARSCoverPoints.Visible = True
                            ' Every combo add is guarded by Contains because different protocols
                            ' share report names, for example the tree cases. The guard keeps each
                            ' report name in the combo only once.
                            If Not (cboAnalysisReport.Items.Contains("ARS Cover - Points")) Then cboAnalysisReport.Items.Add("ARS Cover - Points")
                        Case "ea816a41-08d5-41b7-b9c8-fef0599d4f47", "7c861b2c-2b5b-423c-a53f-af6d68fa5390" 'Biomass - Fuels (not used by any cooperator; not implemented in FIREMON Summary Reports)
                            ' Only the checkbox is shown here; no combo entry is added for this
                            ' protocol.
                            chkBoxBiomassFuels.Visible = True
                        Case "f913c310-a1a8-40f6-b638-1aa0d36f088c", "7b0b8176-a819-47ed-a090-412147c49166" 'Biomass - Plants
                            chkBoxBiomassPlants.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Biomass - Plants")) Then cboAnalysisReport.Items.Add("Biomass - Plants")
                        Case "f5c2734e-001a-4547-9728-3a12e24fb32f" 'CBI
                            chkBoxCBI.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("CBI")) Then cboAnalysisReport.Items.Add("CBI")
                        Case "3350cc1d-653e-449a-ab82-da158ae60d4f", "30376e6a-ec9d-4097-ab2e-dae10fdafca7" 'Cover - Line Intercept
                            chkBoxCoverLineIntercept.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Cover - Line Intercept")) Then cboAnalysisReport.Items.Add("Cover - Line Intercept")
                        Case "1cac798a-2197-405e-aefa-9abc1af0ff70", "ade25b6d-1918-4862-ac4a-e9afbdf87938" 'Cover - Points
                            chkBoxCoverPoints.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Cover - Points")) Then cboAnalysisReport.Items.Add("Cover - Points")
                        Case "ed0da664-759c-43f9-8751-456952a3b0b7", "85b167a2-f0ac-4018-89ad-3b06141d56cc" 'Cover - Points by Layer
                            chkBoxCoverPointsLayer.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Cover - Points by Layer")) Then cboAnalysisReport.Items.Add("Cover - Points by Layer")
                        Case "a054582d-34f0-4c79-9ee9-123a2e61fff0", "a99ec328-eb55-4970-b60b-faf4f2358115" 'Cover - Points by Transect
                            chkBoxCoverPointsbyTransect.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Cover - Points by Transect")) Then cboAnalysisReport.Items.Add("Cover - Points by Transect")
                        Case "4b0556ac-3776-4ad3-b34d-6a50149ad6a1", "cf4d75b9-80df-4211-9589-45560567f7cd" 'Cover Species Composition
                            chkBoxCoverSpeciesComposition.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Cover - Species Composition")) Then cboAnalysisReport.Items.Add("Cover - Species Composition")
                        Case "bc31f196-fc3b-43f7-bdf2-baa338f429ff", "e4047654-e198-49fd-8096-98d6ec3f020c" 'Cover Frequency
                            chkBoxCoverFrequency.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Cover/Frequency")) Then cboAnalysisReport.Items.Add("Cover/Frequency")
                        Case "172db4eb-4797-4fe9-add3-83584aa9352f", "10f859d7-4344-4e2a-b716-6bdb45ea6c5c" 'Density Belts
                            chkBoxDensityBelts.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Density - Belts")) Then cboAnalysisReport.Items.Add("Density - Belts")
                        Case "cfa7a80c-66f2-4a50-833b-4d44046f9ef7", "68a276d4-4a68-46e9-8549-02a28eff8bc1" 'Density Quadrats
                            chkBoxDensityQuadrats.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Density - Quadrats")) Then cboAnalysisReport.Items.Add("Density - Quadrats")
                        Case "0660f35c-500d-4318-abd0-a70b014f5c7a" 'Disturbance History
                            ' This case and the Fire Behavior, Pilot Sampling, Plot Description
                            ' and Rare Plants cases below only show a checkbox, so those reports
                            ' never appear in cboAnalysisReport.
                            chkBoxDisturbanceHistory.Visible = True
                        Case "8a0467a9-cc04-4e49-beee-e631e8d15a12" 'Firemon Photos Protocol
                            ' Moves on to the next protocol in the For Each loop without touching
                            ' any control.
                            Continue For
                        Case "4541c22c-0bec-4a67-be98-af88632fd857", "1407180b-afa0-4d57-aee1-e234250a7565"  'Fire Behavior
                            chkBoxFireBehavior.Visible = True
                        Case "95d5c305-1dda-4701-a011-333f3b4780ed" 'Pilot Sampling
                            chkBoxPilotSampling.Visible = True
                        Case "0db23aba-d0dc-482d-b3ba-4a690d6004cb", "33d08062-0fb2-4555-bd9f-53ab5f73d98e" 'Plot Description
                            chkBoxPlotDescription.Visible = True
                        Case "423b14d7-5176-499e-9e17-206c26b7a629", "1cb7632a-054c-4ed4-841f-01094ef773f7" 'Post Burn Severity
                            chkBoxPostBurnSeverity.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Post Burn Severity")) Then cboAnalysisReport.Items.Add("Post Burn Severity")
                        Case "175c7e2b-8362-4293-b550-717ec6ef12c2", "4be959fa-eaac-4dd4-a7c6-4f858ca32361" 'Rare Plant Monitoring at Plots
                            chkBoxRarePlants.Visible = True
                        Case "23190256-4a21-41a7-a83c-620c4baaf542", "95745aed-3e79-47c7-99c4-e184246aead9", "21a86e4a-447d-468d-ac59-d7e2ce9504f6", "fec6419e-7a9c-434a-b506-e41f5a496e05" 'Surface Fuels, 1000hr Fuels, Transect Fuels
                            ' All four GUIDs in this case share one summary checkbox, one
                            ' fuel-constants checkbox and one combo entry, so any mix of them
                            ' gives a single "Surface Fuels" item.
                            chkBoxSurfaceFuels.Visible = True
                            chkBoxFuelConstantsSF.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Surface Fuels")) Then cboAnalysisReport.Items.Add("Surface Fuels")
                        Case "5ceefc2d-c60f-45d9-8cc2-5496c81f81d1", "afa5f5bc-1a7a-40bb-a617-4ff7dedd0559" 'Surface Fuels Alaska
                            chkBoxSurfaceFuelsAK.Visible = True
                            chkBoxFuelConstantsSFAK.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Surface Fuels - Alaska Duff/Litter")) Then cboAnalysisReport.Items.Add("Surface Fuels - Alaska Duff/Litter")
                        Case "dc672227-9c85-455e-83fd-d48e29f4ed25", "04dd095f-7f96-4c63-8b63-17717216f8ce" 'Surface Fuels Piles
                            chkBoxSurfaceFuelsPiles.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Surface Fuels - Piles")) Then cboAnalysisReport.Items.Add("Surface Fuels - Piles")
                        Case "01fa0540-7e5a-4369-a943-7435f4d77af9", "bb000678-6868-4ada-8f24-ca8ad2b50655" 'Surface Fuels Vegetation
                            chkBoxSurfaceFuelsVegetation.Visible = True
                            chkBoxFuelConstantsSFVeg.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Surface Fuels - Vegetation")) Then cboAnalysisReport.Items.Add("Surface Fuels - Vegetation")
                        Case "cabe8884-ddfa-40e2-b2bc-70c92540314a", "387705c2-a62a-44bd-aeb7-fc1eb634a718" 'Tree Measure and Fire Effects
                            ' This is the fullest tree case: six checkboxes and six combo names.
                            ' For example, if this protocol and the subplot seedling protocol are
                            ' both present, the two seedling/sapling names are still listed only
                            ' once, because of the Contains guards.
                            chkBoxTrees.Visible = True
                            chkBoxTreesbySpp.Visible = True
                            chkBoxTreesFireEffects.Visible = True
                            chkBoxTreesFireEffectsbySpp.Visible = True
                            chkBoxTreesSeedSap.Visible = True
                            chkBoxTreesSeedSapbySpp.Visible = True
                            ' Marks that tree data exists. Per the comment at the top of the
                            ' method, tree reports are the only ones that can be filtered by plot
                            ' type.
                            b_HaveTreeRecs = True
                            If Not (cboAnalysisReport.Items.Contains("Trees")) Then cboAnalysisReport.Items.Add("Trees")
                            If Not (cboAnalysisReport.Items.Contains("Trees - (by Species)")) Then cboAnalysisReport.Items.Add("Trees - (by Species)")
                            If Not (cboAnalysisReport.Items.Contains("Trees - Fire Effects")) Then cboAnalysisReport.Items.Add("Trees - Fire Effects")
                            If Not (cboAnalysisReport.Items.Contains("Trees - Fire Effects (by Species)")) Then cboAnalysisReport.Items.Add("Trees - Fire Effects (by Species)")
                            If Not (cboAnalysisReport.Items.Contains("Trees - Seedlings, Saplings")) Then cboAnalysisReport.Items.Add("Trees - Seedlings, Saplings")
                            If Not (cboAnalysisReport.Items.Contains("Trees - Seedlings, Saplings (by Species)")) Then cboAnalysisReport.Items.Add("Trees - Seedlings, Saplings (by Species)")
                        Case "fc952e99-66eb-415a-80a7-0e4568a2c581", "f8a3dc16-0c50-4951-a4ad-bce9c8ade7ff" 'Trees - Tails version
                            ' Shows the same four tree checkboxes as the case above but not the
                            ' seedling/sapling ones.
                            chkBoxTrees.Visible = True
                            chkBoxTreesbySpp.Visible = True
                            chkBoxTreesFireEffects.Visible = True
                            chkBoxTreesFireEffectsbySpp.Visible = True
                            b_HaveTreeRecs = True
                            If Not (cboAnalysisReport.Items.Contains("Trees")) Then cboAnalysisReport.Items.Add("Trees")
                            If Not (cboAnalysisReport.Items.Contains("Trees - (by Species)")) Then cboAnalysisReport.Items.Add("Trees - (by Species)")
                            If Not (cboAnalysisReport.Items.Contains("Trees - Fire Effects")) Then cboAnalysisReport.Items.Add("Trees - Fire Effects")
                            If Not (cboAnalysisReport.Items.Contains("Trees - Fire Effects (by Species)")) Then cboAnalysisReport.Items.Add("Trees - Fire Effects (by Species)")
                        Case "c16b5044-65f1-48e1-b058-b3405d404364", "35c7ce51-7c62-4d71-81fe-6e4f10b743a3" 'Tree Measurements at Subplots
                            ' Adds only the seedling/sapling tree reports. The next case adds the
                            ' same two names, so having both protocols still yields one copy of
                            ' each.
                            chkBoxTreesSeedSap.Visible = True
                            chkBoxTreesSeedSapbySpp.Visible = True
                            b_HaveTreeRecs = True
                            If Not (cboAnalysisReport.Items.Contains("Trees - Seedlings, Saplings")) Then cboAnalysisReport.Items.Add("Trees - Seedlings, Saplings")
                            If Not (cboAnalysisReport.Items.Contains("Trees - Seedlings, Saplings (by Species)")) Then cboAnalysisReport.Items.Add("Trees - Seedlings, Saplings (by Species)")
                        Case "5c0af561-c83d-4ff0-b5d2-9157b121f80c", "d0b6f6c3-4358-42ae-b238-3b0dcc98622e"  'Tree Seedlings/Saplings in Subplot
                            chkBoxTreesSeedSap.Visible = True
                            chkBoxTreesSeedSapbySpp.Visible = True
                            b_HaveTreeRecs = True
                            If Not (cboAnalysisReport.Items.Contains("Trees - Seedlings, Saplings")) Then cboAnalysisReport.Items.Add("Trees - Seedlings, Saplings")
                            If Not (cboAnalysisReport.Items.Contains("Trees - Seedlings, Saplings (by Species)")) Then cboAnalysisReport.Items.Add("Trees - Seedlings, Saplings (by Species)")
                        Case "609a6c88-50c9-462a-a3dc-3b1a1697def8", "ba63a646-9a90-4608-b1bb-ece7db30f066" 'Trees - Variable Radius
                            chkBoxTreesVariableRadius.Visible = True
                            chkBoxTreesVariableRadiusbySpp.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Trees - Variable Radius")) Then cboAnalysisReport.Items.Add("Trees - Variable Radius")
                            If Not (cboAnalysisReport.Items.Contains("Trees - Variable Radius (by Species)")) Then cboAnalysisReport.Items.Add("Trees - Variable Radius (by Species)")
                        Case "856ea417-ca4f-488c-985d-9dde2b5c3cac", "fa9c88da-9c12-4c9f-adc8-d372d8222876" 'Photoload
                            chkBoxPhotoLoad.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Photoload")) Then cboAnalysisReport.Items.Add("Photoload")
                        Case "70051262-e6b9-475d-b8c8-015d8a2cf55c", "c9981e4c-1c3c-4ae6-ad39-da3eb614bfd5" 'Type II:Fuel Loading Logs
                            chkBoxFALogs.Visible = True
                            chkBoxFuelConstantsFALogs.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Logs - Fixed Area")) Then cboAnalysisReport.Items.Add("Logs - Fixed Area")
                        Case "1a18dc1f-b763-47b6-a3e7-82d4166b38ae" 'Densiometer
                            chkBoxDensiometer.Visible = True
                            If Not (cboAnalysisReport.Items.Contains("Densiometer")) Then cboAnalysisReport.Items.Add("Densiometer")
                    End Select

                Next

                ' Setting Sorted makes the combo list its items alphabetically, so the order in
                ' which protocols were processed above does not affect what the user sees.
                cboAnalysisReport.Sorted = True

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Fills pnlMonitoringStatusSelector with one checked CheckBox per monitoring-status row of
        ''' _ProjectUnitRow. Each checkbox carries the status GUID in Tag, so later code can read
        ''' the selected statuses from the checkbox state.
        ''' </summary>
        Private Sub SetupMonitoringStatusIncludeSelector()

            Try

                Dim chk As CheckBox
                ' Keyed by MonitoringStatus_Order so the checkboxes come out in ascending order.
                ' If two rows share an order value, Add throws; the exception is logged, and no
                ' checkbox reaches the panel, because the panel is only filled after this loop
                ' finishes.
                Dim sortedMonitoringStatusList As New SortedList(Of Integer, CheckBox)

                Dim msr() As PELTALINDataSet.MonitoringStatusRow
                msr = _ProjectUnitRow.GetMonitoringStatusRows
                Dim msrX As PELTALINDataSet.MonitoringStatusRow
                For Each msrX In msr
                    chk = New CheckBox
                    With chk
                        .ThreeState = False
                        .Checked = True
                        .Text = msrX.MonitoringStatus_Name
                        ' The GUID, not the display name, identifies the status, so two statuses
                        ' with the same name stay distinct.
                        .Tag = msrX.MonitoringStatus_GUID
                        .Dock = DockStyle.Top
                        .Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
                    End With
                    sortedMonitoringStatusList.Add(msrX.MonitoringStatus_Order, chk)
                Next
                ' SortedList.Keys is enumerated in ascending order, for example orders 1, 2, 3.
                For Each nKey As Integer In sortedMonitoringStatusList.Keys
                    pnlMonitoringStatusSelector.Controls.Add(sortedMonitoringStatusList.Item(nKey))
                    ' With Dock Top, WinForms docks controls from the back of the z-order to the
                    ' front. Bringing each newly added checkbox to the front docks it last, so it
                    ' sits below the ones before it. The result is order 1 at the top, then 2,
                    ' then 3. Without this call the list would appear reversed.
                    sortedMonitoringStatusList.Item(nKey).BringToFront()
                Next

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Fills pnlMacroplotSelector with one checked CheckBox per GUID in _MacroplotGuids, sorted
        ''' by macroplot name and tagged with the macroplot GUID. Each checkbox is wired to
        ''' MacroplotPlotSelectorCheckedChanged.
        ''' </summary>
        Private Sub SetupMacroplotIncludeSelector()

            Try

                Dim chk As CheckBox
                ' Keyed by name plus GUID string, so the list sorts by name but two macroplots
                ' with the same name, such as "Plot 1", get different keys and do not collide in
                ' Add.
                Dim sortedMMList As New SortedList(Of String, CheckBox)
                Dim mmr As PELTALINDataSet.MacroPlotRow
                For Each mmGuid As Guid In _MacroplotGuids
                    ' GUIDs with no matching MacroPlot row are skipped by the Nothing check below,
                    ' so they produce no checkbox.
                    mmr = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(mmGuid)
                    If Not mmr Is Nothing Then
                        chk = New System.Windows.Forms.CheckBox
                        With chk
                            .ThreeState = False
                            ' Checked is set before the handler is attached further down, so
                            ' building the list does not fire CheckedChanged or trigger the
                            ' stratification handler.
                            .Checked = True
                            .Text = mmr.MacroPlot_Name
                            .Tag = mmr.MacroPlot_GUID
                            .Dock = DockStyle.Top
                            .Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
                        End With
                        sortedMMList.Add(mmr.MacroPlot_Name & mmr.MacroPlot_GUID.ToString, chk)
                        AddHandler chk.CheckedChanged, AddressOf MacroplotPlotSelectorCheckedChanged
                    End If
                Next
                For Each Key As String In sortedMMList.Keys
                    ' Uses the same add-then-BringToFront pattern as the monitoring-status panel,
                    ' so the macroplots appear top to bottom in sorted key order.
                    pnlMacroplotSelector.Controls.Add(sortedMMList.Item(Key))
                    With sortedMMList.Item(Key)
                        .BringToFront()
                    End With
                Next

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Runs for each macroplot checkbox check or uncheck. It forwards the same sender and
        ''' arguments to cboStratification_SelectedIndexChanged, so changing the macroplot selection
        ''' goes through the same code path as changing the stratification choice.
        ''' </summary>
        Private Sub MacroplotPlotSelectorCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

            'Call this sub to update the analysis builder when a macroplot is checked.

            Try
                ' sender here is the macroplot CheckBox, not the stratification combo, so the
                ' handler that is called receives a CheckBox as its sender.
                cboStratification_SelectedIndexChanged(sender, e)

            Catch ex As Exception
                ' Errors are logged through the handler variant of the logger rather than the
                ' function variant used elsewhere in this file.
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Appends a fixed set of 24 codes to _Variants in the order written. No sorting or
        ''' duplicate check is done here, so the list order matches these lines exactly.
        ''' </summary>
        Private Sub LoadFVSVariantArray()

            Try

                _Variants.Add("AK")
                _Variants.Add("BM")
                ' Some codes appear twice with different region suffixes, such as "CA-Region 5"
                ' and "CA-Region 6". Each is stored as a separate string.
                _Variants.Add("CA-Region 5")
                _Variants.Add("CA-Region 6")
                _Variants.Add("CI")
                _Variants.Add("CR-Region 2")
                _Variants.Add("CR-Region 3")
                _Variants.Add("CS")
                _Variants.Add("EC")
                _Variants.Add("EM")
                _Variants.Add("KT")
                _Variants.Add("LS")
                _Variants.Add("NC-Region 5")
                _Variants.Add("NC-Region 6")
                _Variants.Add("NE")
                _Variants.Add("IE")
                _Variants.Add("PN")
                _Variants.Add("SN")
                _Variants.Add("SO-Region 5")
                _Variants.Add("SO-Region 6")
                _Variants.Add("TT")
                _Variants.Add("UT")
                _Variants.Add("WC")
                _Variants.Add("WS")

            Catch ex As Exception
                ' If an exception occurs partway through, it is logged and _Variants keeps only
                ' the entries added before it.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

    End Class
End Namespace
