' Fills the summary dataset's TDTree_Data table from two data-collection methods, each looked up
' in the protocol dataset by a fixed GUID and read in its own pass. Each pass builds a table
' adapter over the sample events listed in DataDefinition. For every DataDefinition row, it copies
' stratum and plot fields from that row, plot sizes from each sample record, and measurements from
' each attribute record under that sample record. A sample record with no attribute records still
' yields one plot-level row. The second pass repeats the same steps but multiplies plot sizes,
' diameters and heights by fixed factors, and both passes append to one table and can set the
' class field _TotalTreeAvgNotAccurate.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports System.Data
Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.StatisticalAnalysis.StatisticsLibrary


Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits AbstractBuilderControl
    ''' <summary>
    ''' Column names shared by both protocol passes for the two diameter measurements.
    ''' </summary>
    ' e_DBH is declared in Analysis_Builder.vb only (it was repeated here).

    Private Sub FillTDTree_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)
        ' One Try covers both passes, so a failure in the second pass leaves the first pass's rows
        ' already added to TDTree_Data.
        Try
            'first, get samples associated with this macroplot
            Dim SampleEvents As New List(Of PELTALINDataSet.SampleEventRow)
            ' Sample events are gathered in DataDefinition row order, and repeated GUIDs give
            ' repeated entries. The same list is handed to both adapters, so both methods are read
            ' for the same set of events.
            For Each TempDataDefinitionRow As DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                SampleEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(TempDataDefinitionRow.SampleEvent_GUID))
            Next

            ' Declared once and reassigned for each attribute row that carries a species GUID; it
            ' is read only directly after its own lookup, so no value carries over between rows.
            Dim Species As PELTALINDataSet.LocalSpeciesRow

            'filter out non-tree, non-snag samples
            Dim MacroPlotMethod As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea"))

            ' If the protocol dataset has no method with this GUID, the whole first pass is
            ' skipped and adds no rows; the second pass below still runs.
            If Not MacroPlotMethod Is Nothing Then
                'Get the data table for the Macro Plot data collection protocol
                Dim MacroTableAdapter As DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MacroPlotMethod, SampleEvents, My.Application.CurrentPELTALINDataInstance)

                'loop through data definition again, getting macroplot data associated with sample events
                For Each TempDataDefinitionRow As DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    'for each datarow, check for attribute data
                    'datarow must be a tree or snag
                    Dim MacroDT As List(Of DataRow) = MacroTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(TempDataDefinitionRow.SampleEvent_GUID))

                    ' Each sample record yields either a single plot-level row (when it has no
                    ' attribute records) or one row per attribute record, never both.
                    For Each MacroDataRow As DataRow In MacroDT
                        ' The attribute query runs here and again in the loop below. When it
                        ' returns zero rows, that loop does nothing, which is why the plot-level
                        ' branch needs no Else.
                        If MacroTableAdapter.GetAttributeDataGivenSampleData(MacroDataRow).Length = 0 Then

                            'There aren't any trees or snags.  But, we still need to retain Plot Level Information
                            Dim NewRow As TDTree_DataRow = WorkingDataset.TDTree_Data.NewTDTree_DataRow
                            ' Each DataDefinition field is copied only when it is non-null in the
                            ' source, so a null source column leaves the matching TDTree_Data
                            ' column as DBNull rather than a default value.
                            With NewRow
                                If Not TempDataDefinitionRow.IsStrataNull Then
                                    NewRow.Strata = TempDataDefinitionRow.Strata
                                End If
                                If Not TempDataDefinitionRow.IsPlotCountNull Then
                                    NewRow.PlotCount = TempDataDefinitionRow.PlotCount
                                End If
                                If Not TempDataDefinitionRow.IsTreesNull Then
                                    NewRow.StrataCountTrees = TempDataDefinitionRow.Trees
                                End If
                                If Not TempDataDefinitionRow.IsSaplingsNull Then
                                    NewRow.StrataCountSaplings = TempDataDefinitionRow.Saplings
                                End If
                                If Not TempDataDefinitionRow.IsSeedlingsNull Then
                                    NewRow.StrataCountSeedlings = TempDataDefinitionRow.Seedlings
                                End If
                                If Not TempDataDefinitionRow.IsRegUnitNull Then
                                    NewRow.RegUnit = TempDataDefinitionRow.RegUnit
                                End If
                                If Not TempDataDefinitionRow.IsProjUnitNull Then
                                    NewRow.ProjUnit = TempDataDefinitionRow.ProjUnit
                                End If
                                If Not TempDataDefinitionRow.IsMacroplot_GUIDNull Then
                                    NewRow.Macroplot_GUID = TempDataDefinitionRow.Macroplot_GUID
                                End If
                                If Not TempDataDefinitionRow.IsMacroplotNull Then
                                    NewRow.Macroplot = TempDataDefinitionRow.Macroplot
                                End If
                                If Not TempDataDefinitionRow.IsMonStatusNull Then
                                    NewRow.MonStatus = TempDataDefinitionRow.MonStatus
                                End If
                                If Not TempDataDefinitionRow.IsMonStatusOrdNull Then
                                    NewRow.MonStatusOrd = TempDataDefinitionRow.MonStatusOrd
                                End If

                                ' In this pass the plot size is stored exactly as read, with no
                                ' scaling.
                                If Not IsDBNull(MacroDataRow("MacroPlotSize")) Then
                                    NewRow.MacroPlotSize = CDbl(MacroDataRow("MacroPlotSize"))
                                    ' A zero plot size marks the plot as not sampled for trees:
                                    ' the label goes into the Species column and the class-level
                                    ' flag is set. Nothing in this method clears the flag, so one
                                    ' zero-size plot in either pass leaves it True.
                                    If CDbl(MacroDataRow("MacroPlotSize")) = 0 Then
                                        NewRow.Species = "Trees Not Sampled"
                                        _TotalTreeAvgNotAccurate = True
                                    End If
                                End If

                                ' SnagPlotSize is copied but not tested here; only MacroPlotSize
                                ' decides whether the row is kept.
                                If Not IsDBNull(MacroDataRow("SnagPlotSize")) Then
                                    NewRow.SnagPlotSize = CDbl(MacroDataRow("SnagPlotSize"))
                                End If
                            End With 'NewRow
                            With NewRow
                                ' Plot-level rows are kept for a size of zero or more and dropped
                                ' only when negative. For example, size 0 adds a "Trees Not
                                ' Sampled" row, while size -1 discards it. NewTDTree_DataRow only
                                ' creates a detached row, so a row that is not added is simply
                                ' dropped.
                                If Not .MacroPlotSize < 0 Then
                                    WorkingDataset.TDTree_Data.AddTDTree_DataRow(NewRow)
                                End If
                            End With 'NewRow
                        End If
                        ' One TDTree_Data row is built per attribute record (tree or snag) under
                        ' the current sample record.
                        For Each SubData As DataRow In MacroTableAdapter.GetAttributeDataGivenSampleData(MacroDataRow)
                            ' Every attribute row starts fresh and repeats the same DataDefinition
                            ' copying as the plot-level branch, so each tree row carries its own
                            ' stratum, unit and plot fields.
                            Dim NewRow As TDTree_DataRow = WorkingDataset.TDTree_Data.NewTDTree_DataRow
                            With NewRow
                                If Not TempDataDefinitionRow.IsStrataNull Then
                                    NewRow.Strata = TempDataDefinitionRow.Strata
                                End If
                                If Not TempDataDefinitionRow.IsPlotCountNull Then
                                    NewRow.PlotCount = TempDataDefinitionRow.PlotCount
                                End If
                                If Not TempDataDefinitionRow.IsTreesNull Then
                                    NewRow.StrataCountTrees = TempDataDefinitionRow.Trees
                                End If
                                If Not TempDataDefinitionRow.IsSaplingsNull Then
                                    NewRow.StrataCountSaplings = TempDataDefinitionRow.Saplings
                                End If
                                If Not TempDataDefinitionRow.IsSeedlingsNull Then
                                    NewRow.StrataCountSeedlings = TempDataDefinitionRow.Seedlings
                                End If
                                If Not TempDataDefinitionRow.IsRegUnitNull Then
                                    NewRow.RegUnit = TempDataDefinitionRow.RegUnit
                                End If
                                If Not TempDataDefinitionRow.IsProjUnitNull Then
                                    NewRow.ProjUnit = TempDataDefinitionRow.ProjUnit
                                End If
                                If Not TempDataDefinitionRow.IsMacroplot_GUIDNull Then
                                    NewRow.Macroplot_GUID = TempDataDefinitionRow.Macroplot_GUID
                                End If
                                If Not TempDataDefinitionRow.IsMacroplotNull Then
                                    NewRow.Macroplot = TempDataDefinitionRow.Macroplot
                                End If
                                If Not TempDataDefinitionRow.IsMonStatusNull Then
                                    NewRow.MonStatus = TempDataDefinitionRow.MonStatus
                                End If
                                If Not TempDataDefinitionRow.IsMonStatusOrdNull Then
                                    NewRow.MonStatusOrd = TempDataDefinitionRow.MonStatusOrd
                                End If

                                ' No zero check is made here. A tree row whose plot size is zero
                                ' or null never sets the "Trees Not Sampled" label and is filtered
                                ' out by the size test at the end.
                                If Not IsDBNull(MacroDataRow("MacroPlotSize")) Then
                                    NewRow.MacroPlotSize = CDbl(MacroDataRow("MacroPlotSize"))
                                End If

                                If Not IsDBNull(MacroDataRow("SnagPlotSize")) Then
                                    NewRow.SnagPlotSize = CDbl(MacroDataRow("SnagPlotSize"))
                                End If

                                ' SubFrac, TagNo and Status are copied as read in both passes,
                                ' converted only to the target column type.
                                If Not IsDBNull(SubData("SubFrac")) Then
                                    NewRow.SubFrac = CDbl(SubData("SubFrac"))
                                End If

                                If Not IsDBNull(SubData("TagNo")) Then
                                    NewRow.TagNo = CInt(SubData("TagNo"))
                                End If

                                ' With no species GUID, all three name columns are set to empty
                                ' strings and Spp_GUID stays DBNull.
                                If IsDBNull(SubData("Spp_GUID")) Then
                                    NewRow.Species = ""
                                    NewRow.CommName = ""
                                    NewRow.SciName = ""
                                Else
                                    ' The GUID is resolved against LocalSpecies in the current
                                    ' data instance; a GUID with no matching row gives Nothing.
                                    Species = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(SubData("Spp_GUID"))

                                    ' An unmatched GUID is handled like a missing one: empty
                                    ' names, and Spp_GUID is not copied.
                                    If Species Is Nothing Then
                                        NewRow.Species = ""
                                        NewRow.CommName = ""
                                        NewRow.SciName = ""
                                    Else
                                        ' Spp_GUID is copied only when the species row exists.
                                        NewRow.Spp_GUID = SubData("Spp_GUID")
                                        ' Symbol and common name are guarded separately. A null
                                        ' value in the species row leaves the column DBNull, not
                                        ' an empty string as in the branches above.
                                        If Not Species.IsLocalSpecies_SymbolNull Then
                                            NewRow.Species = Species.LocalSpecies_Symbol
                                        End If
                                        If Not Species.IsLocalSpecies_CommonNameNull Then
                                            NewRow.CommName = Species.LocalSpecies_CommonName
                                        End If
                                        ' The scientific name comes from the linked AuxSpeciesRow
                                        ' when there is one, and otherwise from MasterSpeciesRow.
                                        ' If neither is linked, or the chosen name is null,
                                        ' SciName stays DBNull.
                                        If Species.AuxSpeciesRow Is Nothing Then
                                            If Not Species.MasterSpeciesRow Is Nothing Then
                                                If Not Species.MasterSpeciesRow.IsMasterSpecies_ScientificNameNull Then
                                                    NewRow.SciName = Species.MasterSpeciesRow.MasterSpecies_ScientificName
                                                End If
                                            End If
                                        Else
                                            If Not Species.AuxSpeciesRow.IsAuxSpecies_ScientificNameNull Then
                                                NewRow.SciName = Species.AuxSpeciesRow.AuxSpecies_ScientificName
                                            End If
                                        End If
                                    End If
                                End If

                                If Not IsDBNull(SubData("Status")) Then
                                    NewRow.Status = CStr(SubData("Status"))
                                End If

                                ' The diameter columns are read through the e_DBH and e_DRC names
                                ' rather than literals, and the same names are used in the second
                                ' pass.
                                If Not IsDBNull(SubData(e_DBH)) Then
                                    NewRow.DBH = CDbl(SubData(e_DBH))
                                End If

                                If Not IsDBNull(SubData(e_DRC)) Then
                                    NewRow.DRC = CDbl(SubData(e_DRC))
                                End If

                                If Not IsDBNull(SubData("Ht")) Then
                                    NewRow.Ht = CDbl(SubData("Ht"))
                                End If

                                If Not IsDBNull(SubData("LiCrBHt")) Then
                                    NewRow.LiCrBHt = CDbl(SubData("LiCrBHt"))
                                End If

                                If Not IsDBNull(SubData("CrFuBHt")) Then
                                    NewRow.CrFuBHt = CDbl(SubData("CrFuBHt"))
                                End If

                                ' CrScPct is stored unscaled here and also in the second pass,
                                ' unlike the height columns beside it.
                                If Not IsDBNull(SubData("CrScPct")) Then
                                    NewRow.CrScPct = CDbl(SubData("CrScPct"))
                                End If

                                If Not IsDBNull(SubData("ScorchHt")) Then
                                    NewRow.ScorchHt = CDbl(SubData("ScorchHt"))
                                End If

                                If Not IsDBNull(SubData("CharHt")) Then
                                    NewRow.CharHt = CDbl(SubData("CharHt"))
                                End If

                                ' CrwnCl is kept as text, while CrwnRto is converted to Double.
                                ' Neither is scaled in either pass.
                                If Not IsDBNull(SubData("CrwnCl")) Then
                                    NewRow.CrwnCl = CStr(SubData("CrwnCl"))
                                End If

                                If Not IsDBNull(SubData("CrwnRto")) Then
                                    NewRow.CrwnRto = CDbl(SubData("CrwnRto"))
                                End If

                            End With 'NewRow
                            With NewRow
                                ' Tree rows need a strictly positive plot size, a stricter test
                                ' than the one for plot-level rows. A record with size 0 that does
                                ' have attribute rows therefore adds no row at all and does not
                                ' set _TotalTreeAvgNotAccurate.
                                If .MacroPlotSize > 0 Then
                                    WorkingDataset.TDTree_Data.AddTDTree_DataRow(NewRow)
                                End If
                            End With 'NewRow
                        Next
                    Next
                Next

            Else
                'no macroplots found
            End If

            'Get the macroplot data associated with these sample events.
            MacroPlotMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393a5918-21ab-4380-8150-3259f777409c"))

            ' Second pass over another method GUID, following the same structure. It reuses the
            ' SampleEvents list built at the start, and its rows are appended after all first-pass
            ' rows.
            If Not MacroPlotMethod Is Nothing Then
                'Get the data table for the Macro Plot data collection protocol
                Dim MacroTableAdapter As DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MacroPlotMethod, SampleEvents, My.Application.CurrentPELTALINDataInstance)

                'loop through data definition again, getting macroplot data associated with sample events
                For Each TempDataDefinitionRow As DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    'for each datarow, check for attribute data
                    'datarow must be a tree or snag
                    Dim MacroDT As List(Of DataRow) = MacroTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(TempDataDefinitionRow.SampleEvent_GUID))

                    ' For each sample record of this method, the same choice is made as in the
                    ' first pass: one plot-level row or one row per attribute record.
                    For Each MacroDataRow As DataRow In MacroDT
                        ' As in the first pass, the attribute query is repeated in the loop below,
                        ' and a zero-length result leaves that loop empty.
                        If MacroTableAdapter.GetAttributeDataGivenSampleData(MacroDataRow).Length = 0 Then

                            'There aren't any trees or snags.  But, we still need to retain Plot Level Information
                            Dim NewRow As TDTree_DataRow = WorkingDataset.TDTree_Data.NewTDTree_DataRow
                            With NewRow
                                If Not TempDataDefinitionRow.IsStrataNull Then
                                    NewRow.Strata = TempDataDefinitionRow.Strata
                                End If
                                If Not TempDataDefinitionRow.IsPlotCountNull Then
                                    NewRow.PlotCount = TempDataDefinitionRow.PlotCount
                                End If
                                If Not TempDataDefinitionRow.IsTreesNull Then
                                    NewRow.StrataCountTrees = TempDataDefinitionRow.Trees
                                End If
                                If Not TempDataDefinitionRow.IsSaplingsNull Then
                                    NewRow.StrataCountSaplings = TempDataDefinitionRow.Saplings
                                End If
                                If Not TempDataDefinitionRow.IsSeedlingsNull Then
                                    NewRow.StrataCountSeedlings = TempDataDefinitionRow.Seedlings
                                End If
                                If Not TempDataDefinitionRow.IsRegUnitNull Then
                                    NewRow.RegUnit = TempDataDefinitionRow.RegUnit
                                End If
                                If Not TempDataDefinitionRow.IsProjUnitNull Then
                                    NewRow.ProjUnit = TempDataDefinitionRow.ProjUnit
                                End If
                                If Not TempDataDefinitionRow.IsMacroplot_GUIDNull Then
                                    NewRow.Macroplot_GUID = TempDataDefinitionRow.Macroplot_GUID
                                End If
                                If Not TempDataDefinitionRow.IsMacroplotNull Then
                                    NewRow.Macroplot = TempDataDefinitionRow.Macroplot
                                End If
                                If Not TempDataDefinitionRow.IsMonStatusNull Then
                                    NewRow.MonStatus = TempDataDefinitionRow.MonStatus
                                End If
                                If Not TempDataDefinitionRow.IsMonStatusOrdNull Then
                                    NewRow.MonStatusOrd = TempDataDefinitionRow.MonStatusOrd
                                End If

                                If Not IsDBNull(MacroDataRow("MacroPlotSize")) Then
                                    ' The stored size is the read value times 2.471; for example,
                                    ' 0.1 becomes 0.2471. The zero test on the next line uses the
                                    ' raw value, and since 0 × 2.471 is still 0, the outcome
                                    ' matches a test on the stored value.
                                    NewRow.MacroPlotSize = CDbl(MacroDataRow("MacroPlotSize")) * 2.471
                                    If CDbl(MacroDataRow("MacroPlotSize")) = 0 Then
                                        NewRow.Species = "Trees Not Sampled"
                                        _TotalTreeAvgNotAccurate = True
                                    End If
                                End If

                                If Not IsDBNull(MacroDataRow("SnagPlotSize")) Then
                                    ' SnagPlotSize is scaled by the same 2.471 factor as
                                    ' MacroPlotSize.
                                    NewRow.SnagPlotSize = CDbl(MacroDataRow("SnagPlotSize")) * 2.471
                                End If
                            End With 'NewRow
                            With NewRow
                                ' The negative test runs on the scaled size. Because the factor is
                                ' positive, the sign is unchanged and the keep/drop result matches
                                ' the first pass: zero or more is kept.
                                If Not .MacroPlotSize < 0 Then
                                    WorkingDataset.TDTree_Data.AddTDTree_DataRow(NewRow)
                                End If
                            End With 'NewRow
                        End If
                        ' Builds tree rows for the second method, with the same field mapping as
                        ' the first pass except for the scaled columns below.
                        For Each SubData As DataRow In MacroTableAdapter.GetAttributeDataGivenSampleData(MacroDataRow)
                            Dim NewRow As TDTree_DataRow = WorkingDataset.TDTree_Data.NewTDTree_DataRow
                            With NewRow
                                If Not TempDataDefinitionRow.IsStrataNull Then
                                    NewRow.Strata = TempDataDefinitionRow.Strata
                                End If
                                If Not TempDataDefinitionRow.IsPlotCountNull Then
                                    NewRow.PlotCount = TempDataDefinitionRow.PlotCount
                                End If
                                If Not TempDataDefinitionRow.IsTreesNull Then
                                    NewRow.StrataCountTrees = TempDataDefinitionRow.Trees
                                End If
                                If Not TempDataDefinitionRow.IsSaplingsNull Then
                                    NewRow.StrataCountSaplings = TempDataDefinitionRow.Saplings
                                End If
                                If Not TempDataDefinitionRow.IsSeedlingsNull Then
                                    NewRow.StrataCountSeedlings = TempDataDefinitionRow.Seedlings
                                End If
                                If Not TempDataDefinitionRow.IsRegUnitNull Then
                                    NewRow.RegUnit = TempDataDefinitionRow.RegUnit
                                End If
                                If Not TempDataDefinitionRow.IsProjUnitNull Then
                                    NewRow.ProjUnit = TempDataDefinitionRow.ProjUnit
                                End If
                                If Not TempDataDefinitionRow.IsMacroplot_GUIDNull Then
                                    NewRow.Macroplot_GUID = TempDataDefinitionRow.Macroplot_GUID
                                End If
                                If Not TempDataDefinitionRow.IsMacroplotNull Then
                                    NewRow.Macroplot = TempDataDefinitionRow.Macroplot
                                End If
                                If Not TempDataDefinitionRow.IsMonStatusNull Then
                                    NewRow.MonStatus = TempDataDefinitionRow.MonStatus
                                End If
                                If Not TempDataDefinitionRow.IsMonStatusOrdNull Then
                                    NewRow.MonStatusOrd = TempDataDefinitionRow.MonStatusOrd
                                End If

                                If Not IsDBNull(MacroDataRow("MacroPlotSize")) Then
                                    ' Plot sizes on tree rows are scaled the same way as on
                                    ' plot-level rows, so rows from one sample record agree on
                                    ' MacroPlotSize.
                                    NewRow.MacroPlotSize = CDbl(MacroDataRow("MacroPlotSize")) * 2.471
                                End If

                                If Not IsDBNull(MacroDataRow("SnagPlotSize")) Then
                                    NewRow.SnagPlotSize = CDbl(MacroDataRow("SnagPlotSize")) * 2.471
                                End If

                                If Not IsDBNull(SubData("SubFrac")) Then
                                    NewRow.SubFrac = CDbl(SubData("SubFrac"))
                                End If

                                If Not IsDBNull(SubData("TagNo")) Then
                                    NewRow.TagNo = CInt(SubData("TagNo"))
                                End If

                                If IsDBNull(SubData("Spp_GUID")) Then
                                    NewRow.Species = ""
                                    NewRow.CommName = ""
                                    NewRow.SciName = ""
                                Else
                                    Species = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(SubData("Spp_GUID"))

                                    If Species Is Nothing Then
                                        NewRow.Species = ""
                                        NewRow.CommName = ""
                                        NewRow.SciName = ""
                                    Else
                                        NewRow.Spp_GUID = SubData("Spp_GUID")
                                        If Not Species.IsLocalSpecies_SymbolNull Then
                                            NewRow.Species = Species.LocalSpecies_Symbol
                                        End If
                                        If Not Species.IsLocalSpecies_CommonNameNull Then
                                            NewRow.CommName = Species.LocalSpecies_CommonName
                                        End If
                                        If Species.AuxSpeciesRow Is Nothing Then
                                            If Not Species.MasterSpeciesRow Is Nothing Then
                                                If Not Species.MasterSpeciesRow.IsMasterSpecies_ScientificNameNull Then
                                                    NewRow.SciName = Species.MasterSpeciesRow.MasterSpecies_ScientificName
                                                End If
                                            End If
                                        Else
                                            If Not Species.AuxSpeciesRow.IsAuxSpecies_ScientificNameNull Then
                                                NewRow.SciName = Species.AuxSpeciesRow.AuxSpecies_ScientificName
                                            End If
                                        End If
                                    End If
                                End If

                                If Not IsDBNull(SubData("Status")) Then
                                    NewRow.Status = CStr(SubData("Status"))
                                End If

                                If Not IsDBNull(SubData(e_DBH)) Then
                                    ' Diameters are multiplied by 0.3937; for example, a stored 25
                                    ' becomes 9.8425. DRC below uses the same factor.
                                    NewRow.DBH = CDbl(SubData(e_DBH)) * 0.3937
                                End If

                                If Not IsDBNull(SubData(e_DRC)) Then
                                    NewRow.DRC = CDbl(SubData(e_DRC)) * 0.3937
                                End If

                                If Not IsDBNull(SubData("Ht")) Then
                                    ' Every height column (Ht, LiCrBHt, CrFuBHt, ScorchHt, CharHt)
                                    ' is multiplied by 3.2808; for example, 10 becomes 32.808.
                                    NewRow.Ht = CDbl(SubData("Ht")) * 3.2808
                                End If

                                If Not IsDBNull(SubData("LiCrBHt")) Then
                                    NewRow.LiCrBHt = CDbl(SubData("LiCrBHt")) * 3.2808
                                End If

                                If Not IsDBNull(SubData("CrFuBHt")) Then
                                    NewRow.CrFuBHt = CDbl(SubData("CrFuBHt")) * 3.2808
                                End If

                                If Not IsDBNull(SubData("CrScPct")) Then
                                    ' CrScPct keeps its read value in this pass too.
                                    NewRow.CrScPct = CDbl(SubData("CrScPct"))
                                End If

                                If Not IsDBNull(SubData("ScorchHt")) Then
                                    NewRow.ScorchHt = CDbl(SubData("ScorchHt")) * 3.2808
                                End If

                                If Not IsDBNull(SubData("CharHt")) Then
                                    NewRow.CharHt = CDbl(SubData("CharHt")) * 3.2808
                                End If

                                If Not IsDBNull(SubData("CrwnCl")) Then
                                    NewRow.CrwnCl = CStr(SubData("CrwnCl"))
                                End If

                                If Not IsDBNull(SubData("CrwnRto")) Then
                                    NewRow.CrwnRto = CDbl(SubData("CrwnRto"))
                                End If

                            End With 'NewRow
                            With NewRow
                                ' The positive-size test runs on the scaled value. For example, a
                                ' raw 0.5 becomes 1.2355 and the row is kept, while a raw 0 stays
                                ' 0 and the tree row is dropped.
                                If .MacroPlotSize > 0 Then
                                    WorkingDataset.TDTree_Data.AddTDTree_DataRow(NewRow)
                                End If
                            End With 'NewRow
                        Next
                    Next
                Next

            Else
                'no macroplots found
            End If

        Catch ex As Exception
            ' Any failure is logged and passed on to the caller. Rows already added before the
            ' failure stay in TDTree_Data.
            ExceptionHandling.LogExceptionInFunction(ex, False)
            ' Rethrowing with Throw alone keeps the original stack trace for the caller after
            ' logging.
            Throw
        End Try
    End Sub

End Class
End Namespace
