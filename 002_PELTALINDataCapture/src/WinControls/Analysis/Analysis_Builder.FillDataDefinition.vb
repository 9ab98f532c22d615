' Rebuilds the DataDefinition table of a summary dataset from the current project unit, the
' macroplots listed in lstStatification and the checked monitoring-status boxes, adding one row
' per qualifying sample event with macroplot location data, stratum and status. Rows are then
' marked by whether the method chosen by the first checked analysis box has data for their sample
' event, and those marks are turned into plot counts per stratum and status order. Tree, sapling
' and seedling rows from fixed protocol methods are then counted per stratum and status name and
' written back to every row of the group. Option Strict Off is what lets Object values such as
' control tags, row items and a one-character string pass here as Guid or Char without explicit
' casts.
Option Strict Off
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.CommonSettings.ValidationType
Imports PELTALIN.ClassLibrary.StatusBar
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.ProgressBar
Imports PELTALIN.Utilities.DataViewTools
Imports PELTALIN.Utilities.SetResourceLanguage
Imports Microsoft.Win32
Imports PELTALIN.ClassLibrary.WinControls.SelectSinglePlotForm
Imports PELTALIN.ClassLibrary.WinControls.TreeListView
Imports PELTALIN.Utilities
Imports PELTALIN.ClassLibrary.ProjectProperty
Imports System.Math
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Fill Data Definition "
    ''' <summary>
    ''' Fills WorkingDataset.DataDefinition in place in four stages that depend on one another:
    ''' build rows, mark rows with data, turn the marks into group plot counts, then add group tree,
    ''' sapling and seedling counts. Any exception in any stage is logged and swallowed, so the
    ''' caller never sees it. The table may then hold only some rows or only some counts.
    ''' </summary>
    Private Sub FillDataDefinition(ByRef WorkingDataset As PELTALINSummaryDataSet)
        ' Every stage sits inside one Try, so a failure in an early stage skips all later stages,
        ' while rows and values already written stay in the table.
        Try
            'Fill the dataset based on sample events within the project unit selected
            Dim da As DataTableTableAdapter
            ' The primary method is picked from the first checked analysis box below. After the
            ' plot-count stage this variable is reused for each fixed tree, sapling and seedling
            ' method.
            Dim MethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow = Nothing
            ' The secondary method is picked next to the primary one. It stays Nothing when no box
            ' is checked or when the chosen branch sets it to Nothing, and then its marking pass
            ' is skipped.
            Dim MethodRowDensityStem As ProtocolManagerDataAccess.PMDataSet.MethodRow = Nothing

            'Remove all relationships which this table may have from previous data reads
            WorkingDataset.DataDefinition.ChildRelations.Clear()

            'Clear the table object so we do not get multiple rows when we run this query
            WorkingDataset.DataDefinition.Clear()

            'Get the datafilter string for the selected project unit
            Dim pudf As String = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_ProjectUnit_GUIDColumn.ColumnName, Me._ProjectUnitRow.ProjectUnit_GUID)

            'Get a list of selected monitoring status --- ignore the invalid monitoring statuses
            Dim ms As New List(Of Guid)
            ' Every child of the panel is cast to CheckBox. Any other kind of control placed in
            ' this panel would raise InvalidCastException and end the whole method in the Catch.
            For Each chkbox As CheckBox In Me.pnlMonitoringStatusSelector.Controls
                ' Only checked boxes whose Tag holds a Guid are used, so a checked box with any
                ' other Tag is ignored. The Object Tag goes into List(Of Guid) through the
                ' implicit conversion Option Strict Off permits.
                If chkbox.Checked AndAlso TypeOf chkbox.Tag Is Guid Then ms.Add(chkbox.Tag)
            Next

            ' Builds one filter over the link table's status GUID column from every selected
            ' status. The Boolean argument is passed through unchanged.
            Dim msdf As String = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn.ColumnName, ms, False)

            ' A single DataView over the status/sample-event link table is reused for every sample
            ' event, with only its RowFilter changed each time. Using disposes the view once all
            ' list items are done.
            Using FilteringDataSet As New DataView(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent)
                ' Items are read in the list's display order. An item's ListViewGroup, if it has
                ' one, becomes the stratum.
                For Each LVItem As ListViewItem In lstStatification.Items
                    'Make sure that the item is a macroplot (the user may have selected a cluster)
                    If Not LVItem.Tag Is Nothing AndAlso TypeOf LVItem.Tag Is PELTALINDataSet.MacroPlotRow Then
                        ' The Tag check on the line above makes this DirectCast safe for every
                        ' item that reaches it. Items that hold anything else produce no rows.
                        Dim MPRow As PELTALINDataSet.MacroPlotRow = DirectCast(LVItem.Tag, PELTALINDataSet.MacroPlotRow)
                        ' This filter pins the link rows to this one macroplot. It is combined
                        ' with the project-unit, sample-event and status filters below.
                        Dim MPFilter As String = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_Macroplot_GUIDColumn.ColumnName, MPRow.MacroPlot_GUID)

                        ' Walks the sample events related to this macroplot. Each one is tested on
                        ' its own against the link table.
                        For Each SERow As PELTALINDataSet.SampleEventRow In MPRow.GetSampleEventRows()

                            ' This filter narrows the link rows to the single sample event under
                            ' test.
                            Dim SEFilter As String = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn.ColumnName, SERow.SampleEvent_GUID)

                            ' Each part is wrapped in parentheses so that any OR inside a part,
                            ' such as a list of several status GUIDs, cannot bind outside its own
                            ' condition. The result is the four conditions joined by AND.
                            FilteringDataSet.RowFilter = "(" & pudf & ") AND (" & MPFilter & ") AND (" & SEFilter & ") AND (" & msdf & ")"

                            ' Zero matches means the sample event has no link row in this project
                            ' unit with a selected status, so no DataDefinition row is made for
                            ' it.
                            If FilteringDataSet.Count > 0 Then
                                ' Only the first matching link row is read. Each sample event
                                ' therefore yields at most one row per list item, even when it is
                                ' linked to several selected statuses.
                                Dim ms_row As PELTALINDataSet.MonitoringStatusRow = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.FindByMonitoringStatus_GUID(FilteringDataSet.Item(0)(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn.ColumnName))

                                ' A status GUID with no row in the MonitoringStatus table is
                                ' skipped rather than producing a row with no status.
                                If Not ms_row Is Nothing Then
                                    'Instantiate a new row
                                    Dim NewRow As PELTALINSummaryDataSet.DataDefinitionRow
                                    ' The new row is detached, and it only joins the table through
                                    ' the AddDataDefinitionRow call after all columns are set.
                                    NewRow = WorkingDataset.DataDefinition.NewDataDefinitionRow()
                                    ' Only the calendar year of the sample-event date is kept. For
                                    ' example, an event dated in 2015 stores 2015.
                                    NewRow.SampleEventYear = SERow.SampleEvent_Date.Year
                                    NewRow.SampleEvent_GUID = SERow.SampleEvent_GUID
                                    NewRow.ProjUnit = Me._ProjectUnitRow.ProjectUnit_Name
                                    NewRow.Macroplot_GUID = MPRow.MacroPlot_GUID
                                    NewRow.Macroplot = MPRow.MacroPlot_Name
                                    ' Each location field follows the same pattern: the Then
                                    ' branch is empty, so a null source leaves the target column
                                    ' unset instead of copying a value.
                                    If MPRow.IsMacroPlot_ElevationNull Then
                                    Else : NewRow.Elevation = MPRow.MacroPlot_Elevation
                                    End If
                                    If MPRow.IsMacroPlot_AspectNull Then
                                    Else : NewRow.Aspect = MPRow.MacroPlot_Aspect
                                    End If

                                    If MPRow.IsMacroPlot_SlopeHillNull Then
                                    Else : NewRow.SlopeHill = MPRow.MacroPlot_SlopeHill
                                    End If

                                    If MPRow.IsMacroPlot_DD_LatNull Then
                                    Else : NewRow.Latitude = MPRow.MacroPlot_DD_Lat
                                    End If

                                    If MPRow.IsMacroPlot_DD_LongNull Then
                                    Else : NewRow.Longitude = MPRow.MacroPlot_DD_Long
                                    End If

                                    If MPRow.IsMacroPlot_UTM_XNull Then
                                    Else : NewRow.UTM_X = MPRow.MacroPlot_UTM_X
                                    End If

                                    If MPRow.IsMacroPlot_UTM_YNull Then
                                    Else
                                        NewRow.UTM_Y = MPRow.MacroPlot_UTM_Y
                                    End If

                                    If MPRow.IsMacroPlot_UTMzoneNull Then
                                    Else : NewRow.UTM_Zone = MPRow.MacroPlot_UTMzone
                                    End If

                                    If MPRow.IsMacroPlot_DatumNull Then
                                    Else : NewRow.Datum = MPRow.MacroPlot_Datum
                                    End If

                                    If MPRow.IsMacroPlot_PDOPNull Then
                                    Else : NewRow.PDOP = MPRow.MacroPlot_PDOP
                                    End If

                                    If MPRow.IsMacroPlot_PrecisionNull Then
                                    Else : NewRow.Precision = MPRow.MacroPlot_Precision
                                    End If

                                    ' Ungrouped items get the placeholder "None". That text acts
                                    ' as a real stratum in every count key below and is only
                                    ' blanked at the very end.
                                    If LVItem.Group Is Nothing Then
                                        NewRow.Strata = "None"
                                    Else : NewRow.Strata = LVItem.Group.Name
                                    End If

                                    ' The status name is part of the tree, sapling and seedling
                                    ' count keys. The status order is part of the plot-count key
                                    ' and the sort.
                                    NewRow.MonStatus = ms_row.MonitoringStatus_Name
                                    NewRow.MonStatusOrd = ms_row.MonitoringStatus_Order
                                    'Add the new row to the table
                                    WorkingDataset.DataDefinition.AddDataDefinitionRow(NewRow)

                                End If

                            End If

                        Next
                    End If
                Next
            End Using

            ' Collects the SampleEvent row for each DataDefinition row, in table order. Every
            ' adapter built below receives this same list.
            Dim sampeditemlist As New List(Of PELTALINDataSet.SampleEventRow)

            ' The table at this point holds only the rows just added, because it was cleared at
            ' the start.
            For Each SERow_check_row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                sampeditemlist.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(SERow_check_row.SampleEvent_GUID))
            Next

            ' Only the first checked box in this ElseIf chain decides the methods, so the order of
            ' the branches matters when several boxes are checked. If none is checked, both
            ' methods stay Nothing, no row is marked, and every plot count later becomes 0.
            If chkBoxFireBehavior.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("eafdb640-b0be-46c4-8063-53226c629134")) 'Fire Behavior (Fire modeling)
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("6bdb5ad6-934f-43f8-822b-898370b1553f")) 'Density(Stem count Only)
            ElseIf chkBoxTrees.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea")) 'TreeDataCollection(Tally+basic data)
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393a5918-21ab-4380-8150-3259f777409c")) 'Density(Stem count Only)
            ElseIf chkBoxTreesFireEffects.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea")) 'TreeDataCollection(Tally+basic data)
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393a5918-21ab-4380-8150-3259f777409c")) 'Density(Stem count Only)
            ElseIf chkBoxTreesbySpp.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea")) 'TreeDataCollection(Tally+basic data)
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393a5918-21ab-4380-8150-3259f777409c")) 'Density(Stem count Only)
            ElseIf chkBoxTreesFireEffectsbySpp.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea")) 'TreeDataCollection(Tally+basic data)
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393a5918-21ab-4380-8150-3259f777409c")) 'Density(Stem count Only)
            ElseIf chkBoxTreesVariableRadius.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("3875d0a0-727a-44e3-8e9c-bdf924028a05")) 'TreeDataCollection(Tally+basic data)
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("ec941949-987c-4e28-bee7-33bcedb8370c")) 'Density(Stem count Only)
            ElseIf chkBoxTreesVariableRadiusbySpp.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("3875d0a0-727a-44e3-8e9c-bdf924028a05")) 'TreeDataCollection(Tally+basic data)
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("ec941949-987c-4e28-bee7-33bcedb8370c")) 'Density(Stem count Only)
            ElseIf chkBoxTreesSeedSap.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea")) 'TreeDataCollection(Tally+basic data)
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393a5918-21ab-4380-8150-3259f777409c")) 'Density(Stem count Only)
            ElseIf chkBoxTreesSeedSapbySpp.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea")) 'TreeDataCollection(Tally+basic data)
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393a5918-21ab-4380-8150-3259f777409c")) 'Density(Stem count Only)
            ElseIf chkBoxCoverSpeciesComposition.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("61FD1A2F-DB31-4301-B040-E3316FFBB735")) 'Cover:Species Composition
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("4FF4F43F-B097-4EFC-9316-1E457734D385")) 'COVER: by Life Form
            ElseIf chkBoxCoverFrequency.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("e27983b9-f434-4510-afd2-a1c81133aa03")) 'Cover: Frequency
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("55ab4f28-3c76-4b90-9549-0b1a4fc08d91")) 'COVER: by Life Form
            ElseIf chkBoxCoverLineIntercept.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("916b5ca7-51a7-4dae-919f-fbffcd99c9d1")) 'Cover: Line Intercept
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("45a68a5a-9d67-402b-9b8c-dcea485a639e")) 'COVER: by Life Form
            ElseIf chkBoxCoverPointsbyTransect.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("09e8cd12-3803-4084-a75d-cab7f868d6dc")) 'Cover: Points by Transect
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("00574b64-32df-4f7f-8d4a-d7566865450e")) 'COVER: by Life Form
            ElseIf chkBoxCoverPoints.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("fd8628b4-4527-43c2-9ed2-3add2e8b6e8e")) 'Cover: Points
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("7d7a6d92-6054-46d1-a7b3-a2a88b0de762")) 'COVER: by Life Form
            ElseIf chkBoxARSCoverPoints.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("e2b90b2b-f12e-4e92-ad90-c20a2261da47")) 'COVER: Point Species
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("16e76ce6-5752-40ed-a813-631fdc7f4495")) 'COVER: by Life Form
            ElseIf chkBoxDensityQuadrats.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("8860a105-b5a0-4038-8b20-9dda55a0ccd7")) 'Density:Quadrat
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("4d1d7fd9-dfde-4b5f-ae28-556b3f7e7b67")) 'COVER: by Life Form
            ElseIf chkBoxDensityBelts.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("1cbab7ed-cf3a-4855-93e8-5842798a335b")) 'Density:Belts
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("dc2cb04a-3e90-4bfd-bbc5-d08efd878059")) 'COVER: by Life Form
            ElseIf chkBoxBiomassPlants.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("07a98a70-1388-4fc9-ba92-7cff2e73240b")) 'Biomass: Plant
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2e15bdc3-439e-4a58-9d3e-1fc6de633434")) 'Biomass: Plant Dry Weight
            ElseIf chkBoxSurfaceFuelsPiles.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("f26dc2cd-5727-4608-af56-5a106a6c4759")) 'Surface Fuels: Piles
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2b2b896f-c8d1-4928-b17e-c608fa2cd3d9")) 'Surface Fuels: Piles Vegetation
            ElseIf chkBoxPostBurnSeverity.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("baf187ff-fe77-41ac-b554-2f9af0ac80f4")) 'Post-Burn Severity Assessment
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("3d532dc4-8b4f-48b4-861c-036fa7beb327")) 'Post-Burn Severity Assessment
            ElseIf chkBoxCBI.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("10234887-951c-4a78-bfab-5d5969594a62")) 'CBI
                ' CBI has no secondary method, so only the primary method can mark rows for it.
                MethodRowDensityStem = Nothing
            ElseIf chkBoxBiomassFuels.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("f073cdca-f4bc-4131-963b-3399f340ee00")) 'Biomass: Fuels
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("70e6bc96-1bba-4635-b947-cd1928f80751")) 'Biomass: Fuels Oven Dry Weight
            ElseIf chkBoxSurfaceFuels.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("73012133-bccc-4fec-81c5-c28cb664b39c")) 'Surface Fuels
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("6a2dc41b-ee7e-4200-a0f2-ea129a990077")) 'Surface Fuels Sound Wood
            ElseIf chkBoxSurfaceFuelsAK.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2655ea3b-f727-48c2-994b-f9b97792cb53")) 'Surface Fuels 1000 hour
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2e86ec0a-041d-40b1-9337-734682300983")) 'Biomass: Surface Fuels 1000 hr
            ElseIf chkBoxSurfaceFuelsPiles.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("f26dc2cd-5727-4608-af56-5a106a6c4759")) 'Surface Fuels: Piles
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2b2b896f-c8d1-4928-b17e-c608fa2cd3d9")) 'Surface Fuels: Piles Vegetation
            ElseIf chkBoxSurfaceFuelsVegetation.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("c305e493-2f24-44e1-bf44-07e95d435cd7")) 'Vegetation:SFV Headers
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2d91518f-8bf5-4959-bec1-2ab79a770066")) 'Surface Fuels:Visual
            ElseIf chkBoxPhotoLoad.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("6d4aced1-422c-4e02-8c22-56b545a48046")) 'Photo Log Header
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("b41c9cc5-ac52-4f3d-be2f-94027b481890")) 'photo Metadata
            ElseIf chkBoxFALogs.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("a074967b-ecc4-4efa-9e2d-9a9a502e947f")) 'FA log header
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("5e551ec2-42ff-4ac8-a206-3eae7362f81e")) 'FA log line
            ElseIf chkBoxDensiometer.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9cf22c86-283c-42a0-9f9b-1003b9ecac75")) 'Densiometer
                ' Densiometer likewise has no secondary method.
                MethodRowDensityStem = Nothing
            ElseIf chkBoxRarePlants.Checked Then
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("91d6b24f-e5a8-40e0-b653-c7a1d396bb6a")) 'Density: Rare Plant Transect
                MethodRowDensityStem = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("ac187def-9830-4486-ac2d-9af963cdc2aa")) 'Density: Rare Plants
            End If

            'Get the table adapter for the main method
            If Not MethodRow Is Nothing Then
                ' The adapter is built for the primary method over the sample events collected
                ' above. The same variable da is overwritten by each later adapter.
                da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRow, _
                                                                    sampeditemlist, My.Application.CurrentPELTALINDataInstance)
                'Mark every row of the datadefinition table that has data in the method tables
                For Each ddtr As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                    ' The loop body ignores the data row itself and only tests whether any row
                    ' exists. The 1 acts as a "has data" mark, and the stage that follows replaces
                    ' it. A row with no data keeps PlotCount null.
                    For Each treerow As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ddtr.SampleEvent_GUID))
                        ddtr.PlotCount = 1
                    Next
                Next
            End If

            'Get the table adapter for the secondary method
            If Not MethodRowDensityStem Is Nothing Then
                ' A row counts as having data when either the primary or the secondary method
                ' returns rows for it. Setting 1 again on an already marked row changes nothing.
                da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRowDensityStem, _
                                                                    sampeditemlist, My.Application.CurrentPELTALINDataInstance)
                'Mark every row of the datadefinition table that has data in the method tables
                For Each ddtr As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                    For Each treerow As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ddtr.SampleEvent_GUID))
                        ddtr.PlotCount = 1
                    Next
                Next
            End If

            '-----------------------------------------------------------------------------------------------------------------------------------
            ' plot count per strata
            Dim PlotCount_ProjUnitStrataMonstatuses As New Dictionary(Of String, Integer)
            ' Index into the sorted copy used by the run-length count below.
            Dim treecounter As Integer
            ' Holds the plot-count key of the current row, in the form stratum, separator, status
            ' order.
            Dim StrataMSOrder As String
            ' Holds the key of the next row. After the loop's second-to-last pass it still holds
            ' the last row's key, and the final branch relies on that.
            Dim DDTR_Strata_next As String
            Dim separator_strata As String
            separator_strata = " "

            ' This is the same table object as WorkingDataset.DataDefinition, not a copy, so the
            ' edits below change the real rows.
            Dim strataDefTR As DataTable = WorkingDataset.DataDefinition

            For row_counter As Integer = 0 To strataDefTR.Rows.Count - 1
                ' Trailing spaces are trimmed from every stratum before the sorted copy is taken,
                ' so the copy and the write-back loop build identical keys. The lowercase "strata"
                ' resolves to the Strata column because DataTable column lookup ignores case here.
                ' Option Strict Off turns the one-character separator string into the Char that
                ' TrimEnd needs.
                strataDefTR.Rows(row_counter)("strata") = strataDefTR.Rows(row_counter)("Strata").ToString.TrimEnd(separator_strata)
            Next

            Dim sortexpr_Strata_Order As String
            sortexpr_Strata_Order = "Strata, MonStatusOrd"
            ' Sorting by stratum and then status order puts rows with equal keys next to each
            ' other, which the run-length count requires. This sets the table's DefaultView sort.
            strataDefTR.DefaultView.Sort = sortexpr_Strata_Order

            Dim strataDefView As DataView
            strataDefView = strataDefTR.DefaultView

            Dim datastrataDefView As DataTable

            ' ToTable takes a snapshot of the rows in sorted order. Counting reads only this copy,
            ' and the totals reach the real rows later by key lookup.
            datastrataDefView = strataDefView.ToTable

            Dim plotCount As Integer = 0
            ' A single row has no neighbour to compare with, so its group is closed at once. With
            ' zero rows the loop in the Else branch runs no passes and the dictionary stays empty.
            If datastrataDefView.Rows.Count = 1 Then
                ' The key is the stratum text, then separator_strata, then the status order:
                ' stratum "North" and order 3 give "North 3". The write-back loop
                ' further down must build its key the same way.
                StrataMSOrder = datastrataDefView.Rows(0).Item("Strata").ToString & separator_strata & datastrataDefView.Rows(0).Item("MonStatusOrd").ToString

                ' A non-null PlotCount means one of the chosen methods marked this row, so the
                ' group count is 1. Otherwise it is 0.
                If Not IsDBNull(datastrataDefView.Rows(0).Item("PlotCount")) Then
                    plotCount += 1
                End If

                ' The key stored here is rebuilt the same way by the write-back loop.
                PlotCount_ProjUnitStrataMonstatuses.Add(StrataMSOrder, plotCount)
            Else
                ' Run-length count over the sorted copy. Each row with a non-null PlotCount adds
                ' one. When the next row's key differs, the running total is stored under the
                ' current key and reset to 0. Example with sorted keys "North 3" (marked), "North 3"
                ' (null), "North 3" (marked), "South 1" (marked): at the third row the key changes, so
                ' "North 3" = 2, and the last row then stores "South 1" = 1.
                For treecounter = 0 To datastrataDefView.Rows.Count - 1

                    ' Every row except the last can compare its key with the next row's key. The
                    ' last row has no next row and always closes the final group.
                    If treecounter < datastrataDefView.Rows.Count - 1 Then

                        StrataMSOrder = datastrataDefView.Rows(treecounter).Item("Strata").ToString & separator_strata & datastrataDefView.Rows(treecounter).Item("MonStatusOrd").ToString
                        DDTR_Strata_next = datastrataDefView.Rows(treecounter + 1).Item("Strata").ToString & separator_strata & datastrataDefView.Rows(treecounter + 1).Item("MonStatusOrd").ToString

                        ' The current row adds to the running total before the group-change test,
                        ' so a marked row that ends its group is still counted.
                        If Not IsDBNull(datastrataDefView.Rows(treecounter).Item("PlotCount")) Then plotCount += 1
                        ' A change of key means this row ends its group, so the total is stored
                        ' and the counter restarts for the next group.
                        If StrataMSOrder <> DDTR_Strata_next Then
                            PlotCount_ProjUnitStrataMonstatuses.Add(StrataMSOrder, plotCount)
                            plotCount = 0
                        End If

                    Else
                        ' The last row's key is the one computed as the "next" key on the previous
                        ' pass. The final group's total is the running count plus 1 if this row is
                        ' marked.
                        If Not IsDBNull(datastrataDefView.Rows(treecounter).Item("PlotCount")) Then
                            PlotCount_ProjUnitStrataMonstatuses.Add(DDTR_Strata_next, plotCount + 1)
                        Else
                            PlotCount_ProjUnitStrataMonstatuses.Add(DDTR_Strata_next, plotCount)
                        End If

                    End If

                Next
            End If

            ' Writes each group total back to the real rows by rebuilding the same key used in the
            ' sorted copy.
            For Each ddtr_StrataMSOrder As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                ' Rows with a null stratum or status order are skipped, so their PlotCount keeps
                ' whatever mark it had.
                If Not (ddtr_StrataMSOrder.IsStrataNull Or ddtr_StrataMSOrder.IsMonStatusOrdNull) Then 'has an error when running FMH
                    ' Every row in a group gets the group total, including rows that had no data
                    ' of their own. With "North 3" = 2, all three North 3 rows in the example
                    ' above show 2.
                    ddtr_StrataMSOrder.PlotCount = PlotCount_ProjUnitStrataMonstatuses.Item(ddtr_StrataMSOrder.Strata & separator_strata & ddtr_StrataMSOrder.MonStatusOrd)
                End If
            Next

            'gather tree numbers per plot-------------------------------------------------------------------------------------------------
            Dim TreeCount_ProjUnitStrataMonstatuses As New Dictionary(Of String, Integer)

            'Get the table adapter for tree measurements
            '---------------------------------------------------
            'TREES
            '---------------------------------------------------
            MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea")) 'TreeDataCollection(Tally+basic data)

            ' Tree counts use a different key from plot counts: the stratum and the status name
            ' joined with no separator, so "North" and "Active" give "NorthActive".
            If Not MethodRow Is Nothing Then
                da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRow, _
                                                                    sampeditemlist, My.Application.CurrentPELTALINDataInstance)

                'Count the tree rows for every stratum and monitoring status
                For Each ddtr As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' Each DataDefinition row fetches the tree data for its own sample event and
                    ' adds it to its group's key. The result is a total per stratum and status,
                    ' not per plot.
                    For Each treerow As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ddtr.SampleEvent_GUID))
                        If ddtr.IsStrataNull = False And ddtr.IsMonStatusNull = False Then 'has an error when running FMH
                            ' The key is created at 0 on a group's first data row. A group with
                            ' data rows that all fail the size test still reports 0, while a group
                            ' with no data rows gets no key at all.
                            If Not TreeCount_ProjUnitStrataMonstatuses.ContainsKey(ddtr.Strata.ToString & ddtr.MonStatus.ToString) Then
                                TreeCount_ProjUnitStrataMonstatuses.Add(ddtr.Strata.ToString & ddtr.MonStatus.ToString, 0)
                            End If
                            ' Only rows with a non-null, non-zero MacroPlotSize are counted. CDbl
                            ' throws on a value that cannot be converted, and that throw ends the
                            ' method in the Catch.
                            If Not IsDBNull(treerow.Item("MacroPlotSize")) Then
                                If CDbl(treerow.Item("MacroPlotSize")) = 0.0 Then
                                Else
                                    TreeCount_ProjUnitStrataMonstatuses(ddtr.Strata.ToString & ddtr.MonStatus.ToString) += 1
                                End If
                            End If
                        End If
                    Next
                Next
            End If

            ' This method adds into the same tree dictionary, so Trees ends up as the sum over
            ' both methods.
            MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393a5918-21ab-4380-8150-3259f777409c")) 'Density(Stem count Only)
            If Not MethodRow Is Nothing Then
                da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRow, _
                                                                    sampeditemlist, My.Application.CurrentPELTALINDataInstance)

                'Count the tree rows for every stratum and monitoring status
                For Each ddtr As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each treerow As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ddtr.SampleEvent_GUID))
                        If ddtr.IsStrataNull = False And ddtr.IsMonStatusNull = False Then 'has an error when running FMH
                            If Not TreeCount_ProjUnitStrataMonstatuses.ContainsKey(ddtr.Strata.ToString & ddtr.MonStatus.ToString) Then
                                TreeCount_ProjUnitStrataMonstatuses.Add(ddtr.Strata.ToString & ddtr.MonStatus.ToString, 0)
                            End If
                            If Not IsDBNull(treerow.Item("MacroPlotSize")) Then
                                If CDbl(treerow.Item("MacroPlotSize")) = 0.0 Then
                                Else : TreeCount_ProjUnitStrataMonstatuses(ddtr.Strata.ToString & ddtr.MonStatus.ToString) += 1
                                End If
                            End If
                        End If
                    Next
                Next
            End If

            '---------------------------------------------------
            'SAPLINGS
            '---------------------------------------------------
            Dim SaplingCount_ProjUnitStrataMonstatuses As New Dictionary(Of String, Integer)

            ' Sapling rows are counted like tree rows, with the same key and the same
            ' MacroPlotSize test, but into their own dictionary.
            MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("fe1d28a4-dd87-47f3-9bea-7107399f9fd0"))
            If Not MethodRow Is Nothing Then
                da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRow, _
                                                                    sampeditemlist, My.Application.CurrentPELTALINDataInstance)

                'Count the sapling rows for every stratum and monitoring status
                For Each ddtr As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each treerow As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ddtr.SampleEvent_GUID))
                        If ddtr.IsStrataNull = False And ddtr.IsMonStatusNull = False Then 'has an error when running FMH
                            If Not SaplingCount_ProjUnitStrataMonstatuses.ContainsKey(ddtr.Strata.ToString & ddtr.MonStatus.ToString) Then
                                SaplingCount_ProjUnitStrataMonstatuses.Add(ddtr.Strata.ToString & ddtr.MonStatus.ToString, 0)
                            End If
                            If Not IsDBNull(treerow.Item("MacroPlotSize")) Then
                                If CDbl(treerow.Item("MacroPlotSize")) = 0.0 Then
                                Else
                                    SaplingCount_ProjUnitStrataMonstatuses(ddtr.Strata.ToString & ddtr.MonStatus.ToString) += 1
                                End If
                            End If
                        End If
                    Next
                Next
            End If

            'carbon sub saplings table
            MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("39fb4864-8786-4ba1-845b-4954fbecc966"))
            ' This method adds into the same sapling dictionary, so Saplings is the sum over both
            ' sapling methods.
            If Not MethodRow Is Nothing Then
                da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRow, _
                                                                    sampeditemlist, My.Application.CurrentPELTALINDataInstance)

                'Count the sapling rows for every stratum and monitoring status
                For Each ddtr As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each treerow As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ddtr.SampleEvent_GUID))
                        If ddtr.IsStrataNull = False And ddtr.IsMonStatusNull = False Then 'has an error when running FMH
                            If Not SaplingCount_ProjUnitStrataMonstatuses.ContainsKey(ddtr.Strata.ToString & ddtr.MonStatus.ToString) Then
                                SaplingCount_ProjUnitStrataMonstatuses.Add(ddtr.Strata.ToString & ddtr.MonStatus.ToString, 0)
                            End If
                            If Not IsDBNull(treerow.Item("MacroPlotSize")) Then
                                If CDbl(treerow.Item("MacroPlotSize")) = 0.0 Then
                                Else
                                    SaplingCount_ProjUnitStrataMonstatuses(ddtr.Strata.ToString & ddtr.MonStatus.ToString) += 1
                                End If
                            End If
                        End If
                    Next
                Next
            End If

            '---------------------------------------------------
            'SEEDLINGS
            '---------------------------------------------------
            Dim SeedlingCount_ProjUnitStrataMonstatuses As New Dictionary(Of String, Integer)

            ' Seedlings are counted with the same key, but against MicroPlotSize instead of
            ' MacroPlotSize.
            MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("ab15e440-9910-42f9-a337-9e3960812d9f")) 'Seedlings Tally
            If Not MethodRow Is Nothing Then
                da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRow, _
                                                                    sampeditemlist, My.Application.CurrentPELTALINDataInstance)
                'Count the seedling rows for every stratum and monitoring status
                For Each ddtr As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each treerow As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ddtr.SampleEvent_GUID))
                        If ddtr.IsStrataNull = False And ddtr.IsMonStatusNull = False Then 'has an error when running FMH
                            If Not SeedlingCount_ProjUnitStrataMonstatuses.ContainsKey(ddtr.Strata.ToString & ddtr.MonStatus.ToString) Then
                                SeedlingCount_ProjUnitStrataMonstatuses.Add(ddtr.Strata.ToString & ddtr.MonStatus.ToString, 0)
                            End If
                            ' Only rows with a non-null, non-zero MicroPlotSize add to the
                            ' seedling count.
                            If Not IsDBNull(treerow.Item("MicroPlotSize")) Then
                                If CDbl(treerow.Item("MicroPlotSize")) = 0.0 Then
                                Else : SeedlingCount_ProjUnitStrataMonstatuses(ddtr.Strata.ToString & ddtr.MonStatus.ToString) += 1
                                End If
                            End If
                        End If
                    Next
                Next
            End If

            'carbon sub seedlings table
            MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("fabf4d68-9cc8-4255-86c9-3b44151874fb"))
            ' This method adds into the same seedling dictionary, so Seedlings is the sum over
            ' both seedling methods.
            If Not MethodRow Is Nothing Then
                da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRow, _
                                                                    sampeditemlist, My.Application.CurrentPELTALINDataInstance)
                'Count the seedling rows for every stratum and monitoring status
                For Each ddtr As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each treerow As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ddtr.SampleEvent_GUID))
                        If ddtr.IsStrataNull = False And ddtr.IsMonStatusNull = False Then 'has an error when running FMH
                            If Not SeedlingCount_ProjUnitStrataMonstatuses.ContainsKey(ddtr.Strata.ToString & ddtr.MonStatus.ToString) Then
                                SeedlingCount_ProjUnitStrataMonstatuses.Add(ddtr.Strata.ToString & ddtr.MonStatus.ToString, 0)
                            End If
                            If Not IsDBNull(treerow.Item("MicroPlotSize")) Then
                                If CDbl(treerow.Item("MicroPlotSize")) = 0.0 Then
                                Else
                                    SeedlingCount_ProjUnitStrataMonstatuses(ddtr.Strata.ToString & ddtr.MonStatus.ToString) += 1
                                End If
                            End If
                        End If
                    Next
                Next
            End If

            ' Copies each group total onto every row of that group. A row whose key is absent from
            ' a dictionary keeps its current value in that column.
            For Each ddtr As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                If ddtr.IsStrataNull = False And ddtr.IsMonStatusNull = False Then 'has an error when running FMH
                    ' The key is rebuilt exactly as in the counting loops, from the stratum text,
                    ' still "None" for ungrouped rows, and the status name.
                    If TreeCount_ProjUnitStrataMonstatuses.Keys.Contains(ddtr.Strata.ToString & ddtr.MonStatus.ToString) Then
                        ddtr.Trees = TreeCount_ProjUnitStrataMonstatuses(ddtr.Strata.ToString & ddtr.MonStatus.ToString)
                    End If
                    'seedlings and saplings
                    If SaplingCount_ProjUnitStrataMonstatuses.Keys.Contains(ddtr.Strata.ToString & ddtr.MonStatus.ToString) Then
                        ddtr.Saplings = SaplingCount_ProjUnitStrataMonstatuses(ddtr.Strata.ToString & ddtr.MonStatus.ToString)
                    End If
                    If SeedlingCount_ProjUnitStrataMonstatuses.Keys.Contains(ddtr.Strata.ToString & ddtr.MonStatus.ToString) Then
                        ddtr.Seedlings = SeedlingCount_ProjUnitStrataMonstatuses(ddtr.Strata.ToString & ddtr.MonStatus.ToString)
                    End If
                    ' The "None" placeholder is cleared only after all three lookups, because
                    ' every key was built with "None" in it. Blanking it earlier would make
                    ' ungrouped rows miss their counts.
                    If ddtr.Strata = "None" Then ddtr.Strata = ""
                End If
            Next

        Catch ex As Exception
            'Handle and log any exceptions
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

End Class
End Namespace
