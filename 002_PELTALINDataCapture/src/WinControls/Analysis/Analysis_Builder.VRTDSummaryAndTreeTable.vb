Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet


Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

        ''' <summary>
        ''' Attribute column name for diameter, read from the rows of both tree methods.
        ''' </summary>
        ' e_DBH is declared in Analysis_Builder.vb only (it was repeated here).


        ''' <summary>
        ''' Rebuilds the definition rows and the tree rows, then fills either the plot or the strata
        ''' summary, depending on StrataReport. Any exception is logged and swallowed, so the caller
        ''' gets whatever tables were filled before the failure.
        ''' </summary>
        Private Sub FillVRTDSummaryData(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal StrataReport As Boolean)
            Try
                Dim GroupBy As New Generic.List(Of String)
                ' Both tables are refilled below, so they are cleared first to keep rows from an
                ' earlier run out of this report.
                WorkingDataset.DataDefinition.Clear()
                WorkingDataset.VRTree_Data.Clear()

                ' Summary grouping keys. Macroplot is grouped by name rather than by
                ' Macroplot_GUID, and MonStatusOrd comes before MonStatus.
                GroupBy.Add(WorkingDataset.VRTree_Data.StrataColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.PlotCountColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.RegUnitColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.ProjUnitColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.MacroplotColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.MonStatusOrdColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.MonStatusColumn.ColumnName)


                ' The definition rows must exist before the tree rows are gathered, because
                ' FillVRTree_DataTable takes its sample events from them.
                Me.FillDataDefinition(WorkingDataset)
                ' FillVRTree_DataTable catches and logs its own exceptions without rethrowing
                ' them, so a failure inside it never reaches this Try. The sum below then runs
                ' over whatever tree rows were added before the failure.
                Me.FillVRTree_DataTable(WorkingDataset)
                ' Each call fills only one summary table, chosen by StrataReport. The other table
                ' is neither cleared nor converted here, and keeps any rows it already held.
                If Not StrataReport Then

                    Me.FillVRTree_DataSum(WorkingDataset, GroupBy)
                Else
                    Me.FillVRTree_DataSumStrata(WorkingDataset, GroupBy)
                End If

                ' This test must stay in step with the one above. The table converted below has to
                ' be the table just summed, or the metric choice would be applied to a table this
                ' call did not fill.
                If Not StrataReport Then
                    ' VRTree_Data always holds imperial values, so the sums come out imperial and
                    ' are converted here only when metric output is chosen. The conversion
                    ' multiplies in place, so it must run exactly once on freshly summed values.
                    If radMetric.Checked Then

                        ' Rows are changed in place through the typed properties. If one
                        ' assignment throws, the handler below catches it, leaving earlier rows
                        ' converted and later rows still imperial.
                        For Each cRow As PELTALINSummaryDataSet.DataSum_VRTreeRow In WorkingDataset.DataSum_VRTree.Rows
                            ' Each null check leaves a null cell null. Reading a null column
                            ' through the typed row property would throw.
                            If Not cRow.IsMatureNull Then
                                ' 2.471 is acres per hectare, so a per-acre count of 100 becomes
                                ' 247.1 per hectare. Mature, Snag and Total all use this factor.
                                cRow.Mature = cRow.Mature * 2.471
                            End If
                            If Not cRow.IsSnagNull Then
                                cRow.Snag = cRow.Snag * 2.471
                            End If
                            If Not cRow.IsTotalNull Then
                                cRow.Total = cRow.Total * 2.471
                            End If
                            If Not cRow.IsBANull Then
                                ' 0.229568 is square feet per acre expressed as square metres per
                                ' hectare (0.09290304 * 2.471). For example, 100 ft²/ac becomes
                                ' about 22.96 m²/ha.
                                cRow.BA = cRow.BA * 0.229568
                            End If
                            If Not cRow.IsLiCrBHtNull Then
                                ' Feet to metres: 30 ft * 0.3048 = 9.14 m.
                                cRow.LiCrBHt = cRow.LiCrBHt * 0.3048
                            End If
                            ' Height uses the same feet-to-metres factor as LiCrBHt, e.g. 50 ft *
                            ' 0.3048 = 15.24 m.
                            If Not cRow.IsHeightNull Then
                                cRow.Height = cRow.Height * 0.3048
                            End If
                            If Not cRow.IsQMDNull Then
                                ' Inches to centimetres: 10 in * 2.54 = 25.4 cm.
                                cRow.QMD = cRow.QMD * 2.54
                            End If
                            ' DBH2Sum is scaled by 2.54 twice, as an area in square inches, e.g. a
                            ' value of 100 becomes 100 * 6.4516 = 645.16 square centimetres.
                            If Not cRow.IsDBH2SumNull Then
                                cRow.DBH2Sum = cRow.DBH2Sum * 2.54 * 2.54
                            End If

                        Next

                    End If


                Else
                    If radMetric.Checked Then

                        ' Same conversion as the plot table, applied to the strata table because
                        ' that is the table filled when StrataReport is True.
                        For Each cRow As PELTALINSummaryDataSet.DataSum_VRTree_StrataRow In WorkingDataset.DataSum_VRTree_Strata.Rows
                            If Not cRow.IsMatureNull Then
                                cRow.Mature = cRow.Mature * 2.471
                            End If
                            If Not cRow.IsSnagNull Then
                                cRow.Snag = cRow.Snag * 2.471
                            End If
                            If Not cRow.IsTotalNull Then
                                cRow.Total = cRow.Total * 2.471
                            End If
                            If Not cRow.IsBANull Then
                                ' Basal area again uses 0.229568, e.g. 40 ft²/ac * 0.229568 =
                                ' about 9.18 m²/ha.
                                cRow.BA = cRow.BA * 0.229568
                            End If
                            If Not cRow.IsLiCrBHtNull Then
                                cRow.LiCrBHt = cRow.LiCrBHt * 0.3048
                            End If
                            If Not cRow.IsHeightNull Then
                                cRow.Height = cRow.Height * 0.3048
                            End If
                            If Not cRow.IsQMDNull Then
                                cRow.QMD = cRow.QMD * 2.54
                            End If
                            If Not cRow.IsDBH2SumNull Then
                                cRow.DBH2Sum = cRow.DBH2Sum * 2.54 * 2.54
                            End If

                        Next

                    End If

                End If


            Catch ex As System.Exception
                ' Because nothing is rethrown, a report built after a failure can show tables that
                ' are partly filled or partly converted.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Species version of FillVRTDSummaryData. It uses the same steps, with the species columns
        ''' added to the grouping keys.
        ''' </summary>
        Private Sub FillVRTDSppSummaryData(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet,
                                      ByVal StrataReport As Boolean)
            Try
                Dim GroupBy As New Generic.List(Of String)
                ' DataDefinition and VRTree_Data are shared with FillVRTDSummaryData. Clearing
                ' both here means each report rebuilds them from empty instead of adding to rows
                ' left by the other report.
                WorkingDataset.DataDefinition.Clear()
                WorkingDataset.VRTree_Data.Clear()

                GroupBy.Add(WorkingDataset.VRTree_Data.StrataColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.PlotCountColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.RegUnitColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.ProjUnitColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.MacroplotColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.MonStatusOrdColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.MonStatusColumn.ColumnName)
                ' The species columns extend the plot keys, so sums are split per species within
                ' each plot or stratum.
                GroupBy.Add(WorkingDataset.VRTree_Data.Spp_GUIDColumn.ColumnName)
                ' Given how FillVRTree_DataTable fills them, these name columns follow from
                ' Spp_GUID on tree rows. A matched species takes all three names from one
                ' LocalSpecies row, and a null Spp_GUID comes with three empty strings. They still
                ' tell placeholder rows apart from unknown-species trees, because placeholder
                ' names are null rather than empty.
                GroupBy.Add(WorkingDataset.VRTree_Data.SpeciesColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.SciNameColumn.ColumnName)
                GroupBy.Add(WorkingDataset.VRTree_Data.CommNameColumn.ColumnName)




                Me.FillDataDefinition(WorkingDataset)
                ' As in FillVRTDSummaryData, DataDefinition must be filled first, and a failure
                ' inside FillVRTree_DataTable is swallowed there, so summing goes on over the rows
                ' added so far.
                Me.FillVRTree_DataTable(WorkingDataset)
                If Not StrataReport Then

                    ' The species sums go to DataSum_VRTreeSpp or DataSum_VRTreeSpp_Strata, which
                    ' are the only tables this method converts below.
                    Me.FillVRTreeSpp_DataSum(WorkingDataset, GroupBy)
                Else
                    Me.FillVRTreeSpp_DataSumStrata(WorkingDataset, GroupBy)
                End If


                If Not StrataReport Then
                    ' Each factor multiplies the stored value, so this block must run once per
                    ' fresh sum. Running it twice on the same rows would turn a Mature value of
                    ' 100 into 100 * 2.471 * 2.471 = about 610.6.
                    If radMetric.Checked Then

                        For Each cRow As PELTALINSummaryDataSet.DataSum_VRTreeSppRow In WorkingDataset.DataSum_VRTreeSpp.Rows
                            ' Same per-acre to per-hectare and imperial to metric factors as in
                            ' FillVRTDSummaryData.
                            If Not cRow.IsMatureNull Then
                                cRow.Mature = cRow.Mature * 2.471
                            End If
                            If Not cRow.IsSnagNull Then
                                cRow.Snag = cRow.Snag * 2.471
                            End If
                            If Not cRow.IsTotalNull Then
                                cRow.Total = cRow.Total * 2.471
                            End If
                            If Not cRow.IsBANull Then
                                cRow.BA = cRow.BA * 0.229568
                            End If
                            If Not cRow.IsLiCrBHtNull Then
                                cRow.LiCrBHt = cRow.LiCrBHt * 0.3048
                            End If
                            If Not cRow.IsHeightNull Then
                                cRow.Height = cRow.Height * 0.3048
                            End If
                            If Not cRow.IsQMDNull Then
                                cRow.QMD = cRow.QMD * 2.54
                            End If
                            If Not cRow.IsDBH2SumNull Then
                                cRow.DBH2Sum = cRow.DBH2Sum * 2.54 * 2.54
                            End If

                        Next

                    End If
                Else
                    ' Same per-row conversion for the strata species table, applied only when
                    ' StrataReport is True.
                    If radMetric.Checked Then

                        For Each cRow As PELTALINSummaryDataSet.DataSum_VRTreeSpp_StrataRow In WorkingDataset.DataSum_VRTreeSpp_Strata.Rows
                            If Not cRow.IsMatureNull Then
                                cRow.Mature = cRow.Mature * 2.471
                            End If
                            If Not cRow.IsSnagNull Then
                                cRow.Snag = cRow.Snag * 2.471
                            End If
                            If Not cRow.IsTotalNull Then
                                cRow.Total = cRow.Total * 2.471
                            End If
                            If Not cRow.IsBANull Then
                                cRow.BA = cRow.BA * 0.229568
                            End If
                            If Not cRow.IsLiCrBHtNull Then
                                cRow.LiCrBHt = cRow.LiCrBHt * 0.3048
                            End If
                            If Not cRow.IsHeightNull Then
                                cRow.Height = cRow.Height * 0.3048
                            End If
                            If Not cRow.IsQMDNull Then
                                cRow.QMD = cRow.QMD * 2.54
                            End If
                            If Not cRow.IsDBH2SumNull Then
                                cRow.DBH2Sum = cRow.DBH2Sum * 2.54 * 2.54
                            End If

                        Next

                    End If

                End If


            Catch ex As System.Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        ''' <summary>
        ''' Appends one VRTree_Data row per tree attribute row for every definition row, reading
        ''' from both the imperial and the metric tree methods. If a protocol has both methods,
        ''' their rows end up mixed in the same table.
        ''' </summary>
        Private Sub FillVRTree_DataTable(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet)
            ' The imperial block runs before the metric block under one handler. A failure in the
            ' metric block therefore leaves all imperial rows in VRTree_Data, with none or only
            ' some of the metric rows.
            Try


                ' Holds one entry per definition row, in the same order. The data table adapter is
                ' built for just these sample events.
                Dim SamEvtList As New Generic.List(Of SampleEventRow)
                ' FiadList is reused. It first holds the imperial method's adapter and is then
                ' replaced by the metric method's adapter.
                Dim FiadList As DataTableTableAdapter
                Dim FiadMeth As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow

                ' FindBySampleEvent_GUID returns Nothing when no sample event has that GUID, and
                ' that Nothing is still added, so SamEvtList gets one entry per definition row.
                For Each cDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    SamEvtList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(cDefRow.SampleEvent_GUID))

                Next
                'VRTree*********************************************
                FiadMeth = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("3875d0a0-727a-44e3-8e9c-bdf924028a05"))

                ' The method is found by a fixed GUID in the current protocol's Method table. If
                ' the protocol does not contain it, the lookup yields Nothing and this whole block
                ' is skipped.
                If Not FiadMeth Is Nothing Then
                    ' The adapter is built once for the whole list of sample events and is then
                    ' queried per event below.
                    FiadList = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, FiadMeth, SamEvtList, My.Application.CurrentPELTALINDataInstance)

                    ' Each definition row is read on its own, so a sample event named by two
                    ' definition rows yields its tree rows twice.
                    For Each cDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        ' A definition row is matched to its sample rows through its
                        ' SampleEvent_GUID. The same event is looked up again here rather than
                        ' taken from SamEvtList.
                        For Each cSampleRow As DataRow In FiadList.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(cDefRow.SampleEvent_GUID))
                            Dim VRTreerow As PELTALINSummaryDataSet.VRTree_DataRow
                            ' A sample row with no tree attribute rows still gets one row carrying
                            ' only plot fields and BAF. This way a plot sampled without trees is
                            ' still represented, with all tree fields left null.
                            If FiadList.GetAttributeDataGivenSampleData(cSampleRow).Length = 0 Then
                                ' NewVRTree_DataRow creates a detached row with the table's
                                ' columns. The row joins VRTree_Data only when AddVRTree_DataRow
                                ' is called.
                                VRTreerow = WorkingDataset.VRTree_Data.NewVRTree_DataRow

                                With VRTreerow
                                    ' Plot-level fields are copied from the definition row and
                                    ' left null where the definition has none.
                                    If Not cDefRow.IsStrataNull Then
                                        VRTreerow.Strata = cDefRow.Strata
                                    End If
                                    If Not cDefRow.IsPlotCountNull Then
                                        VRTreerow.PlotCount = cDefRow.PlotCount
                                    End If
                                    If Not cDefRow.IsRegUnitNull Then
                                        VRTreerow.RegUnit = cDefRow.RegUnit
                                    End If
                                    If Not cDefRow.IsProjUnitNull Then
                                        VRTreerow.ProjUnit = cDefRow.ProjUnit
                                    End If
                                    If Not cDefRow.IsMacroplot_GUIDNull Then
                                        VRTreerow.Macroplot_GUID = cDefRow.Macroplot_GUID

                                    End If
                                    If Not cDefRow.IsMacroplotNull Then
                                        VRTreerow.Macroplot = cDefRow.Macroplot
                                    End If
                                    If Not cDefRow.IsMonStatusNull Then
                                        VRTreerow.MonStatus = cDefRow.MonStatus

                                    End If
                                    If Not cDefRow.IsMonStatusOrdNull Then
                                        VRTreerow.MonStatusOrd = cDefRow.MonStatusOrd

                                    End If
                                    ' BAF belongs to the sample row, not the tree, so every row
                                    ' from the same sample row gets the same value.
                                    If Not IsDBNull(cSampleRow("BAF")) Then
                                        VRTreerow.BAF = cSampleRow("BAF")
                                    End If

                                End With

                                ' The placeholder is added even if BAF was null, in which case it
                                ' carries definition fields only.
                                WorkingDataset.VRTree_Data.AddVRTree_DataRow(VRTreerow)
                            End If
                            ' One row per tree. The plot fields and BAF are repeated on each row,
                            ' so the summaries can group trees without a join.
                            For Each cattbirow As DataRow In FiadList.GetAttributeDataGivenSampleData(cSampleRow)
                                ' A fresh row is made for each tree. Nothing carries over from the
                                ' previous tree except what is copied again from cDefRow and
                                ' cSampleRow.
                                VRTreerow = WorkingDataset.VRTree_Data.NewVRTree_DataRow

                                With VRTreerow
                                    If Not cDefRow.IsStrataNull Then
                                        VRTreerow.Strata = cDefRow.Strata
                                    End If
                                    If Not cDefRow.IsPlotCountNull Then
                                        VRTreerow.PlotCount = cDefRow.PlotCount
                                    End If
                                    If Not cDefRow.IsRegUnitNull Then
                                        VRTreerow.RegUnit = cDefRow.RegUnit
                                    End If
                                    If Not cDefRow.IsProjUnitNull Then
                                        VRTreerow.ProjUnit = cDefRow.ProjUnit
                                    End If
                                    If Not cDefRow.IsMacroplot_GUIDNull Then
                                        VRTreerow.Macroplot_GUID = cDefRow.Macroplot_GUID

                                    End If
                                    If Not cDefRow.IsMacroplotNull Then
                                        VRTreerow.Macroplot = cDefRow.Macroplot
                                    End If
                                    If Not cDefRow.IsMonStatusNull Then
                                        VRTreerow.MonStatus = cDefRow.MonStatus

                                    End If
                                    If Not cDefRow.IsMonStatusOrdNull Then
                                        VRTreerow.MonStatusOrd = cDefRow.MonStatusOrd

                                    End If
                                    If Not IsDBNull(cSampleRow("BAF")) Then
                                        VRTreerow.BAF = cSampleRow("BAF")
                                    End If
                                    If Not IsDBNull(cattbirow("TagNo")) Then
                                        ' TagNo is copied as stored. It is not among the grouping
                                        ' keys of either summary method above.
                                        VRTreerow.TagNo = cattbirow("TagNo")
                                    End If
                                    ' A tree with no species, or with a species GUID not found in
                                    ' LocalSpecies, gets empty names and a null Spp_GUID. All such
                                    ' trees therefore share the same species key values.
                                    If IsDBNull(cattbirow("Spp_GUID")) Then
                                        VRTreerow.Species = ""
                                        VRTreerow.CommName = ""
                                        VRTreerow.SciName = ""
                                    Else
                                        Dim SppRow As PELTALINDataSet.LocalSpeciesRow
                                        ' The cell value is passed straight to the typed Find
                                        ' method, which relies on Visual Basic's implicit
                                        ' conversion from Object to Guid. A value that cannot
                                        ' convert throws, and the handler at the end of this
                                        ' method catches it.
                                        SppRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(cattbirow("Spp_GUID"))
                                        If SppRow Is Nothing Then
                                            VRTreerow.Species = ""
                                            VRTreerow.CommName = ""
                                            VRTreerow.SciName = ""
                                        Else
                                            ' Spp_GUID is set only when the local species row
                                            ' exists.
                                            VRTreerow.Spp_GUID = cattbirow("Spp_GUID")
                                            ' A null symbol or common name leaves the column null,
                                            ' not empty. This differs from the unmatched-species
                                            ' case above.
                                            If Not SppRow.IsLocalSpecies_SymbolNull Then
                                                VRTreerow.Species = SppRow.LocalSpecies_Symbol
                                            End If
                                            If Not SppRow.IsLocalSpecies_CommonNameNull Then
                                                VRTreerow.CommName = SppRow.LocalSpecies_CommonName
                                            End If
                                            ' The auxiliary species name takes precedence. If an
                                            ' auxiliary row exists but has no scientific name,
                                            ' SciName stays null and the master name is not used.
                                            If SppRow.AuxSpeciesRow Is Nothing Then
                                                If Not SppRow.MasterSpeciesRow Is Nothing Then
                                                    If Not SppRow.MasterSpeciesRow.IsMasterSpecies_ScientificNameNull Then
                                                        VRTreerow.SciName = SppRow.MasterSpeciesRow.MasterSpecies_ScientificName
                                                    End If
                                                End If

                                            Else
                                                If Not SppRow.AuxSpeciesRow.IsAuxSpecies_ScientificNameNull Then
                                                    VRTreerow.SciName = SppRow.AuxSpeciesRow.AuxSpecies_ScientificName
                                                End If
                                            End If

                                        End If


                                    End If

                                    ' Status is copied as stored, with no mapping of its codes
                                    ' here.
                                    If Not IsDBNull(cattbirow("Status")) Then
                                        VRTreerow.Status = cattbirow("Status")
                                    End If
                                    ' Imperial-method values are copied unchanged. The metric
                                    ' block below multiplies the same attributes into these units.
                                    If Not IsDBNull(cattbirow(e_DBH)) Then
                                        VRTreerow.DBH = cattbirow(e_DBH)
                                    End If
                                    If Not IsDBNull(cattbirow("Ht")) Then
                                        VRTreerow.Ht = cattbirow("Ht")
                                    End If
                                    If Not IsDBNull(cattbirow("LiCrBHt")) Then
                                        VRTreerow.LiCrBHt = cattbirow("LiCrBHt")
                                    End If
                                    If Not IsDBNull(cattbirow("CrFuBHt")) Then
                                        VRTreerow.CrFuBHt = cattbirow("CrFuBHt")
                                    End If
                                    If Not IsDBNull(cattbirow("CrScPct")) Then
                                        VRTreerow.CrScPct = cattbirow("CrScPct")
                                    End If
                                    If Not IsDBNull(cattbirow("ScorchHt")) Then
                                        VRTreerow.ScorchHt = cattbirow("ScorchHt")
                                    End If
                                    If Not IsDBNull(cattbirow("CharHt")) Then
                                        VRTreerow.CharHt = cattbirow("CharHt")
                                    End If
                                    If Not IsDBNull(cattbirow("NuLiStems")) Then
                                        VRTreerow.NuLiStems = cattbirow("NuLiStems")
                                    End If
                                    If Not IsDBNull(cattbirow("CrwnCl")) Then
                                        VRTreerow.CrwnCl = cattbirow("CrwnCl")
                                    End If
                                End With
                                ' Each tree row is added after all its fields are set.
                                WorkingDataset.VRTree_Data.AddVRTree_DataRow(VRTreerow)

                            Next
                        Next
                    Next
                End If

                'VRTree**************************************

                'VRTree Metric*********************************************
                FiadMeth = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("ec941949-987c-4e28-bee7-33bcedb8370c"))

                ' This lookup is not an Else of the imperial block. It runs whether or not the
                ' imperial method was found, and each method found adds its own rows.
                If Not FiadMeth Is Nothing Then
                    ' FiadList now holds the metric adapter, built for the same SamEvtList.
                    FiadList = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, FiadMeth, SamEvtList, My.Application.CurrentPELTALINDataInstance)

                    For Each cDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        For Each cSampleRow As DataRow In FiadList.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(cDefRow.SampleEvent_GUID))
                            Dim VRTreerow As PELTALINSummaryDataSet.VRTree_DataRow
                            ' Placeholder row for a sample row without trees, as in the imperial
                            ' block.
                            If FiadList.GetAttributeDataGivenSampleData(cSampleRow).Length = 0 Then
                                VRTreerow = WorkingDataset.VRTree_Data.NewVRTree_DataRow

                                With VRTreerow
                                    If Not cDefRow.IsStrataNull Then
                                        VRTreerow.Strata = cDefRow.Strata
                                    End If
                                    If Not cDefRow.IsPlotCountNull Then
                                        VRTreerow.PlotCount = cDefRow.PlotCount
                                    End If
                                    If Not cDefRow.IsRegUnitNull Then
                                        VRTreerow.RegUnit = cDefRow.RegUnit
                                    End If
                                    If Not cDefRow.IsProjUnitNull Then
                                        VRTreerow.ProjUnit = cDefRow.ProjUnit
                                    End If
                                    If Not cDefRow.IsMacroplot_GUIDNull Then
                                        VRTreerow.Macroplot_GUID = cDefRow.Macroplot_GUID

                                    End If
                                    If Not cDefRow.IsMacroplotNull Then
                                        VRTreerow.Macroplot = cDefRow.Macroplot
                                    End If
                                    If Not cDefRow.IsMonStatusNull Then
                                        VRTreerow.MonStatus = cDefRow.MonStatus

                                    End If
                                    If Not cDefRow.IsMonStatusOrdNull Then
                                        VRTreerow.MonStatusOrd = cDefRow.MonStatusOrd

                                    End If
                                    ' BAF is copied without a unit factor in this block, as it is
                                    ' in the imperial block.
                                    If Not IsDBNull(cSampleRow("BAF")) Then
                                        VRTreerow.BAF = cSampleRow("BAF")
                                    End If

                                End With

                                WorkingDataset.VRTree_Data.AddVRTree_DataRow(VRTreerow)
                            End If
                            For Each cattbirow As DataRow In FiadList.GetAttributeDataGivenSampleData(cSampleRow)
                                VRTreerow = WorkingDataset.VRTree_Data.NewVRTree_DataRow

                                With VRTreerow
                                    If Not cDefRow.IsStrataNull Then
                                        VRTreerow.Strata = cDefRow.Strata
                                    End If
                                    If Not cDefRow.IsPlotCountNull Then
                                        VRTreerow.PlotCount = cDefRow.PlotCount
                                    End If
                                    If Not cDefRow.IsRegUnitNull Then
                                        VRTreerow.RegUnit = cDefRow.RegUnit
                                    End If
                                    If Not cDefRow.IsProjUnitNull Then
                                        VRTreerow.ProjUnit = cDefRow.ProjUnit
                                    End If
                                    If Not cDefRow.IsMacroplot_GUIDNull Then
                                        VRTreerow.Macroplot_GUID = cDefRow.Macroplot_GUID

                                    End If
                                    If Not cDefRow.IsMacroplotNull Then
                                        VRTreerow.Macroplot = cDefRow.Macroplot
                                    End If
                                    If Not cDefRow.IsMonStatusNull Then
                                        VRTreerow.MonStatus = cDefRow.MonStatus

                                    End If
                                    If Not cDefRow.IsMonStatusOrdNull Then
                                        VRTreerow.MonStatusOrd = cDefRow.MonStatusOrd

                                    End If
                                    If Not IsDBNull(cSampleRow("BAF")) Then
                                        VRTreerow.BAF = cSampleRow("BAF")
                                    End If
                                    If Not IsDBNull(cattbirow("TagNo")) Then
                                        VRTreerow.TagNo = cattbirow("TagNo")
                                    End If
                                    ' Species handling is the same as in the imperial block.
                                    If IsDBNull(cattbirow("Spp_GUID")) Then
                                        VRTreerow.Species = ""
                                        VRTreerow.CommName = ""
                                        VRTreerow.SciName = ""
                                    Else
                                        Dim SppRow As PELTALINDataSet.LocalSpeciesRow
                                        ' Same lookup as in the imperial block, with the cell
                                        ' converted implicitly to Guid.
                                        SppRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(cattbirow("Spp_GUID"))
                                        If SppRow Is Nothing Then
                                            VRTreerow.Species = ""
                                            VRTreerow.CommName = ""
                                            VRTreerow.SciName = ""
                                        Else
                                            VRTreerow.Spp_GUID = cattbirow("Spp_GUID")
                                            If Not SppRow.IsLocalSpecies_SymbolNull Then
                                                VRTreerow.Species = SppRow.LocalSpecies_Symbol
                                            End If
                                            If Not SppRow.IsLocalSpecies_CommonNameNull Then
                                                VRTreerow.CommName = SppRow.LocalSpecies_CommonName
                                            End If
                                            If SppRow.AuxSpeciesRow Is Nothing Then
                                                If Not SppRow.MasterSpeciesRow Is Nothing Then
                                                    If Not SppRow.MasterSpeciesRow.IsMasterSpecies_ScientificNameNull Then
                                                        VRTreerow.SciName = SppRow.MasterSpeciesRow.MasterSpecies_ScientificName
                                                    End If
                                                End If

                                            Else
                                                If Not SppRow.AuxSpeciesRow.IsAuxSpecies_ScientificNameNull Then
                                                    VRTreerow.SciName = SppRow.AuxSpeciesRow.AuxSpecies_ScientificName
                                                End If
                                            End If

                                        End If


                                    End If

                                    If Not IsDBNull(cattbirow("Status")) Then
                                        VRTreerow.Status = cattbirow("Status")
                                    End If
                                    If Not IsDBNull(cattbirow(e_DBH)) Then
                                        ' Metric-protocol values are stored in imperial units so
                                        ' both protocols share one VRTree_Data table. Diameters go
                                        ' from centimetres to inches (25 cm * 0.3937 = 9.84 in)
                                        ' and heights from metres to feet (10 m * 3.2808 = 32.8
                                        ' ft).
                                        VRTreerow.DBH = CDbl(cattbirow(e_DBH)) * 0.3937
                                    End If
                                    If Not IsDBNull(cattbirow("Ht")) Then
                                        VRTreerow.Ht = CDbl(cattbirow("Ht")) * 3.2808
                                    End If
                                    ' Crown base, fuel base, scorch and char heights all use the
                                    ' metres-to-feet factor 3.2808, e.g. 2 m * 3.2808 = 6.56 ft.
                                    If Not IsDBNull(cattbirow("LiCrBHt")) Then
                                        VRTreerow.LiCrBHt = CDbl(cattbirow("LiCrBHt")) * 3.2808
                                    End If
                                    If Not IsDBNull(cattbirow("CrFuBHt")) Then
                                        VRTreerow.CrFuBHt = CDbl(cattbirow("CrFuBHt")) * 3.2808
                                    End If
                                    ' CrScPct is a percentage, so it is copied without a unit
                                    ' factor.
                                    If Not IsDBNull(cattbirow("CrScPct")) Then
                                        VRTreerow.CrScPct = CDbl(cattbirow("CrScPct"))
                                    End If
                                    If Not IsDBNull(cattbirow("ScorchHt")) Then
                                        VRTreerow.ScorchHt = CDbl(cattbirow("ScorchHt")) * 3.2808
                                    End If
                                    If Not IsDBNull(cattbirow("CharHt")) Then
                                        VRTreerow.CharHt = CDbl(cattbirow("CharHt")) * 3.2808
                                    End If
                                    If Not IsDBNull(cattbirow("NuLiStems")) Then
                                        ' NuLiStems and CrwnCl carry no units and are copied as
                                        ' they are.
                                        VRTreerow.NuLiStems = cattbirow("NuLiStems")
                                    End If
                                    If Not IsDBNull(cattbirow("CrwnCl")) Then
                                        VRTreerow.CrwnCl = cattbirow("CrwnCl")
                                    End If
                                End With
                                ' Converted rows go into the same VRTree_Data table as imperial
                                ' rows. No field set on a row records which method it came from.
                                WorkingDataset.VRTree_Data.AddVRTree_DataRow(VRTreerow)

                            Next
                        Next
                    Next

                End If

                'VRTree**************************************

            Catch ex As Exception
                ' The exception is logged and not rethrown. Both callers above then go on to the
                ' summing step with the rows added so far.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

    End Class
End Namespace
