' Builds the analysis input tables for biomass and for variable-radius tree data, reading sample
' data through table adapters from the current data instance and protocol. The biomass fill
' appends one Biomass_Data row per attribute record, plus a plot-only row for visited samples that
' have none, into a summary dataset the caller passes in. The two VRTD methods each fill a fresh
' summary dataset, pick the column and units named by the selected analysis attribute, turn null
' values into zero, and hand the table to ImportData. The species variant first adds a zero-valued
' row for every plot and visit that lacks the selected species, so absences count in the
' statistics. Every method catches its own exceptions and logs them, so a failure leaves only what
' was added before it.
Option Explicit On

Imports PELTALIN.DataCapture.Classes
Imports PELTALIN.DataCapture.WinControls.Analysis.Classes
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.Classes
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataCapture.WinControls.Analysis
Imports PELTALIN.DataCapture.WinControls.Mapping
Imports PELTALIN.DataCapture.Classes._PELTALINFieldDataInstance
Imports PELTALIN.DataCapture.Classes._PELTALINProtocolDataInstance
Imports System.Linq
Imports Microsoft.Reporting.WinForms
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.Classes._Utilities
Imports PELTALIN.DataCapture.Classes._PELTALINCheckoutDataInstance
Imports PELTALIN.Utilities
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataCapture.My.Resources
Imports PELTALIN.ClassLibrary.Queries
Imports StatisticalAnalysis
Imports PELTALIN.DataCapture.WinControls.Windows


Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Methods - GetSelectedViewData"

#Region "Methods - GetSelectedViewData - DataTableAnalysisData"
    '''<summary>Data Table Analysis - Biomass</summary>
    Private Sub FillBiomass_DataTableAnalysis(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)
        ' Any exception below is logged and swallowed, so rows already added to
        ' WorkingDataset.Biomass_Data stay there and the caller gets a partial table with no
        ' error.
        Try

            ' The list gathers one SampleEvent row per DataDefinition row, in the same order, and
            ' both adapter factories below get this same list.
            Dim dtSampleEvent As New System.Collections.Generic.List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow)

            'add the existing SampleEvent to our list
            For Each SumRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                ' FindBySampleEvent_GUID returns Nothing when the GUID is not in the current
                ' dataset, and that Nothing is added to the list as is.
                dtSampleEvent.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(SumRow.SampleEvent_GUID))
            Next
            ' Method, adapter and row variables are shared by both biomass blocks below; each
            ' block reassigns them before use.
            Dim Method As ProtocolManagerDataAccess.PMDataSet.MethodRow
            Dim VegDTTableAdapter As PELTALINDataAccess.DataTableTableAdapter
            Dim RowToAdd As PELTALINDataAccess.PELTALINSummaryDataSet.Biomass_DataRow

            'Biomass
            Method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("07a98a70-1388-4fc9-ba92-7cff2e73240b"))
            ' A block runs only when its method GUID exists in the current protocol. If both
            ' exist, both blocks append to the same Biomass_Data table.
            If Method IsNot Nothing Then
                ' The adapter is built for this one method and the collected sample events. Its
                ' sample and attribute lookups below are the only source of biomass values.
                VegDTTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance _
                                                                                                   , Method _
                                                                                                   , dtSampleEvent _
                                                                                                   , My.Application.CurrentPELTALINDataInstance)

                ' Outer loop walks the summary definition rows. Their stratum, plot and
                ' monitoring-status fields are copied onto every output row made for that sample
                ' event.
                For Each SumRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                    ' Each sample-data row is one sampled plot record for the event. Its transect
                    ' and quadrat counts and sizes are copied onto every attribute row made from
                    ' it.
                    For Each SumDataRow As DataRow In VegDTTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(SumRow.SampleEvent_GUID))
                        ' A visited sample with no attribute rows still gets one row here, so the
                        ' plot and visit stay in the analysis. Only plot-level fields are copied,
                        ' so the sample sizes and weights stay null on it. "AndAlso" reads Visited
                        ' only for a sample with no attribute rows; a DBNull Visited there throws
                        ' and is caught at the bottom, which ends the whole fill.
                        If VegDTTableAdapter.GetAttributeDataGivenSampleData(SumDataRow).Length = 0 AndAlso CBool(SumDataRow("Visited")) Then
                            ' NewBiomass_DataRow only creates a detached row with the table
                            ' schema; it joins the table at AddBiomass_DataRow, after its fields
                            ' are set.
                            RowToAdd = WorkingDataset.Biomass_Data.NewBiomass_DataRow
                            With RowToAdd
                                If Not SumRow.IsStrataNull Then .Strata = SumRow.Strata
                                If Not SumRow.IsPlotCountNull Then .PlotCount = SumRow.PlotCount
                                If Not SumRow.IsRegUnitNull Then .RegUnit = SumRow.RegUnit
                                If Not SumRow.IsProjUnitNull Then .ProjUnit = SumRow.ProjUnit
                                If Not SumRow.IsMacroplot_GUIDNull Then .Macroplot_GUID = SumRow.Macroplot_GUID
                                If Not SumRow.IsMacroplotNull Then .Macroplot = SumRow.Macroplot
                                If Not SumRow.IsMonStatusNull Then .MonStatus = SumRow.MonStatus
                                If Not SumRow.IsMonStatusOrdNull Then .MonStatusOrd = SumRow.MonStatusOrd
                            End With
                            ' Values on this plot-only row are the definition fields only;
                            ' NumTran, QuadLen, Item and the weights stay DBNull.
                            WorkingDataset.Biomass_Data.AddBiomass_DataRow(RowToAdd)
                        End If
                        ' GetAttributeDataGivenSampleData is called a second time here. A sample
                        ' with no attribute rows adds nothing in this loop, so it shows up only
                        ' through the visited row above.
                        For Each SumAttributeRow As DataRow In VegDTTableAdapter.GetAttributeDataGivenSampleData(SumDataRow)
                            RowToAdd = WorkingDataset.Biomass_Data.NewBiomass_DataRow
                            With RowToAdd
                                If Not SumRow.IsStrataNull Then .Strata = SumRow.Strata
                                If Not SumRow.IsPlotCountNull Then .PlotCount = SumRow.PlotCount
                                If Not SumRow.IsRegUnitNull Then .RegUnit = SumRow.RegUnit
                                If Not SumRow.IsProjUnitNull Then .ProjUnit = SumRow.ProjUnit
                                If Not SumRow.IsMacroplot_GUIDNull Then .Macroplot_GUID = SumRow.Macroplot_GUID
                                If Not SumRow.IsMacroplotNull Then .Macroplot = SumRow.Macroplot
                                If Not SumRow.IsMonStatusNull Then .MonStatus = SumRow.MonStatus
                                If Not SumRow.IsMonStatusOrdNull Then .MonStatusOrd = SumRow.MonStatusOrd
                                ' Each source column is copied only when not DBNull, so a missing
                                ' value stays null on the output row and is not zero.
                                If Not IsDBNull(SumDataRow("NumTran")) Then .NumTran = CType(SumDataRow("NumTran"), Integer)
                                If Not IsDBNull(SumDataRow("NumQuadTran")) Then .NumQuadTran = CType(SumDataRow("NumQuadTran"), Integer)
                                ' Metric block: quadrat length and width are copied unscaled,
                                ' unlike the English-units block, which multiplies them.
                                If Not IsDBNull(SumDataRow("QuadLen")) Then .QuadLen = CType(SumDataRow("QuadLen"), Double)
                                If Not IsDBNull(SumDataRow("QuadWid")) Then .QuadWid = CType(SumDataRow("QuadWid"), Double)
                                If Not IsDBNull(SumAttributeRow("Transect")) Then .Transect = CType(SumAttributeRow("Transect"), Integer)
                                If Not IsDBNull(SumAttributeRow("Quadrat")) Then .Quadrat = CType(SumAttributeRow("Quadrat"), Integer)
                                ' Item falls back to "None" in two cases: the attribute has no
                                ' species GUID, or the GUID is not found in LocalSpecies.
                                If IsDBNull(SumAttributeRow("Spp_GUID")) Then
                                    .Item = "None"
                                Else
                                    ' Species are resolved against the local species list of the
                                    ' current data instance, and the output keeps only the symbol.
                                    Dim Spp As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(SumAttributeRow("Spp_GUID"), [Guid]))
                                    If Spp Is Nothing Then
                                        .Item = "None"
                                    Else
                                        .Item = Spp.LocalSpecies_Symbol
                                    End If
                                End If
                                ' Status is copied as text. The four weight columns after it are
                                ' copied unscaled in this metric block.
                                If Not IsDBNull(SumAttributeRow("Status")) Then .Status = CType(SumAttributeRow("Status"), String)
                                If Not IsDBNull(SumAttributeRow("TareWt")) Then .TareWt = CType(SumAttributeRow("TareWt"), Double)
                                If Not IsDBNull(SumAttributeRow("GreenWt")) Then .GreenWt = CType(SumAttributeRow("GreenWt"), Double)
                                If Not IsDBNull(SumAttributeRow("DryWt")) Then .DryWt = CType(SumAttributeRow("DryWt"), Double)
                                If Not IsDBNull(SumAttributeRow("DryMinusTareWt")) Then .DryMinusTareWt = CType(SumAttributeRow("DryMinusTareWt"), Double)
                            End With
                            ' Each attribute record becomes exactly one row. A sample with three
                            ' attribute rows therefore adds three rows, all sharing its plot and
                            ' quadrat fields.
                            WorkingDataset.Biomass_Data.AddBiomass_DataRow(RowToAdd)
                        Next
                    Next
                Next
            End If
            'Biomass (English units)
            Method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2e15bdc3-439e-4a58-9d3e-1fc6de633434"))
            ' The English-units block repeats the metric logic. It differs only in the method GUID
            ' and the scaling of quadrat sizes and weights.
            If Method IsNot Nothing Then
                ' The adapter is rebuilt for the English-units method but gets the same sample
                ' event list as the metric block.
                VegDTTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance _
                                                                                                   , Method _
                                                                                                   , dtSampleEvent _
                                                                                                   , My.Application.CurrentPELTALINDataInstance)

                ' Same iteration as the metric block. If both methods are in the protocol, a
                ' sample event can contribute rows from both blocks.
                For Each SumRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                    For Each SumDataRow As DataRow In VegDTTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(SumRow.SampleEvent_GUID))
                        ' The visited-sample rule here works as in the metric block: one plot-only
                        ' row when there are no attribute rows and Visited is true.
                        If VegDTTableAdapter.GetAttributeDataGivenSampleData(SumDataRow).Length = 0 AndAlso CBool(SumDataRow("Visited")) Then
                            RowToAdd = WorkingDataset.Biomass_Data.NewBiomass_DataRow
                            With RowToAdd
                                If Not SumRow.IsStrataNull Then .Strata = SumRow.Strata
                                If Not SumRow.IsPlotCountNull Then .PlotCount = SumRow.PlotCount
                                If Not SumRow.IsRegUnitNull Then .RegUnit = SumRow.RegUnit
                                If Not SumRow.IsProjUnitNull Then .ProjUnit = SumRow.ProjUnit
                                If Not SumRow.IsMacroplot_GUIDNull Then .Macroplot_GUID = SumRow.Macroplot_GUID
                                If Not SumRow.IsMacroplotNull Then .Macroplot = SumRow.Macroplot
                                If Not SumRow.IsMonStatusNull Then .MonStatus = SumRow.MonStatus
                                If Not SumRow.IsMonStatusOrdNull Then .MonStatusOrd = SumRow.MonStatusOrd
                            End With
                            WorkingDataset.Biomass_Data.AddBiomass_DataRow(RowToAdd)
                        End If
                        ' Each attribute record becomes one row, as above, but the sizes and
                        ' weights are scaled before storing.
                        For Each SumAttributeRow As DataRow In VegDTTableAdapter.GetAttributeDataGivenSampleData(SumDataRow)
                            RowToAdd = WorkingDataset.Biomass_Data.NewBiomass_DataRow
                            With RowToAdd
                                If Not SumRow.IsStrataNull Then .Strata = SumRow.Strata
                                If Not SumRow.IsPlotCountNull Then .PlotCount = SumRow.PlotCount
                                If Not SumRow.IsRegUnitNull Then .RegUnit = SumRow.RegUnit
                                If Not SumRow.IsProjUnitNull Then .ProjUnit = SumRow.ProjUnit
                                If Not SumRow.IsMacroplot_GUIDNull Then .Macroplot_GUID = SumRow.Macroplot_GUID
                                If Not SumRow.IsMacroplotNull Then .Macroplot = SumRow.Macroplot
                                If Not SumRow.IsMonStatusNull Then .MonStatus = SumRow.MonStatus
                                If Not SumRow.IsMonStatusOrdNull Then .MonStatusOrd = SumRow.MonStatusOrd
                                If Not IsDBNull(SumDataRow("NumTran")) Then .NumTran = CType(SumDataRow("NumTran"), Integer)
                                If Not IsDBNull(SumDataRow("NumQuadTran")) Then .NumQuadTran = CType(SumDataRow("NumQuadTran"), Integer)
                                ' Quadrat sizes are multiplied by 0.3937 here, while the metric
                                ' block copies them unscaled; a stored QuadLen of 50 becomes
                                ' 19.685.
                                If Not IsDBNull(SumDataRow("QuadLen")) Then .QuadLen = CType(SumDataRow("QuadLen"), Double) * 0.3937
                                If Not IsDBNull(SumDataRow("QuadWid")) Then .QuadWid = CType(SumDataRow("QuadWid"), Double) * 0.3937
                                If Not IsDBNull(SumAttributeRow("Transect")) Then .Transect = CType(SumAttributeRow("Transect"), Integer)
                                If Not IsDBNull(SumAttributeRow("Quadrat")) Then .Quadrat = CType(SumAttributeRow("Quadrat"), Integer)
                                If IsDBNull(SumAttributeRow("Spp_GUID")) Then
                                    .Item = "None"
                                Else
                                    Dim Spp As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(SumAttributeRow("Spp_GUID"), [Guid]))
                                    If Spp Is Nothing Then
                                        .Item = "None"
                                    Else
                                        .Item = Spp.LocalSpecies_Symbol
                                    End If
                                End If
                                If Not IsDBNull(SumAttributeRow("Status")) Then .Status = CType(SumAttributeRow("Status"), String)
                                ' All four weights are multiplied by 0.0352739 here; a stored
                                ' GreenWt of 100 becomes 3.52739. Null weights stay null rather
                                ' than 0.
                                If Not IsDBNull(SumAttributeRow("TareWt")) Then .TareWt = CType(SumAttributeRow("TareWt"), Double) * 0.0352739
                                If Not IsDBNull(SumAttributeRow("GreenWt")) Then .GreenWt = CType(SumAttributeRow("GreenWt"), Double) * 0.0352739
                                If Not IsDBNull(SumAttributeRow("DryWt")) Then .DryWt = CType(SumAttributeRow("DryWt"), Double) * 0.0352739
                                If Not IsDBNull(SumAttributeRow("DryMinusTareWt")) Then .DryMinusTareWt = CType(SumAttributeRow("DryMinusTareWt"), Double) * 0.0352739
                            End With
                            ' Rows from this block land in the same Biomass_Data table as the
                            ' metric rows, with nothing on the row marking which method produced
                            ' them.
                            WorkingDataset.Biomass_Data.AddBiomass_DataRow(RowToAdd)
                        Next
                    Next
                Next
            End If
        Catch ex As Exception
            ' Logging here ends the whole fill. Nothing is rethrown, so the caller cannot tell a
            ' failed fill from a short one.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub


#End Region
#Region "Methods - GetSelectedViewData - VRTDAnalysisData"
    ''' <summary>
    ''' Variable-radius tree analysis for all species together: it builds the per-plot summary
    ''' table, fills nulls in the chosen column, and passes it to ImportData.
    ''' </summary>
    Private Sub GetVRTDAnalysisData()
        Dim AttName As String
        Dim AttUnits As String
        Dim AddZeros As Boolean
        Dim ProjUnit As String
        Dim StrataType As String
        ' Any exception, including one from an attribute label that no case below matches, is
        ' logged and the analysis import is skipped.
        Try
            ' A new summary dataset is used on each call, so no rows carry over between analyses.
            Dim WorkingDataSet As New PELTALINDataAccess.PELTALINSummaryDataSet
            Dim WorkingData As New DataTable
            ' The False argument is passed through unchanged to the fill routine that populates
            ' DataSum_VRTree.
            FillVRTDSummaryData(WorkingDataSet, False)
            WorkingData = WorkingDataSet.DataSum_VRTree

            ' With no summary rows, the method returns without calling ImportData, so no analysis
            ' is produced and no message is shown.
            If WorkingData.Rows.Count = 0 Then
                Exit Sub
            Else

                ' The project unit is read from the first row only and is passed to ImportData for
                ' the whole table.
                ProjUnit = WorkingData.Rows(0).Item("ProjUnit").ToString
                ' Any stratification choice other than the exact text "No Stratification" counts
                ' as stratified.
                If Me.cboStratification.Text = "No Stratification" Then
                    StrataType = "NoStrata"
                Else
                    StrataType = "Strata"
                End If

                ' The selected attribute label picks the summary column to analyse and its unit
                ' label. Labels must match these case strings exactly, or AttName stays Nothing.
                Select Case Me.cboAnalysisAttribute.SelectedItem.ToString
                    ' Every case sets AddZeros to True. The units follow the English or Metric
                    ' radio button; if neither is checked, AttUnits stays Nothing.
                    Case "Tree Density"
                        AttName = "Mature"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Trees per Acre"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Trees per Hectare"
                        End If
                    Case "Snag Density"
                        AttName = "Snag"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Trees per Acre"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Trees per Hectare"
                        End If
                    Case "Basal Area"
                        AttName = "BA"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Square Feet per Acre"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Square Meters per Hectare"
                        End If
                    Case "QMD"
                        AttName = "QMD"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Inches"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Centimeters"
                        End If
                    Case "Height"
                        AttName = "Height"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Feet"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Meters"
                        End If
                    Case "Live Crown Base Height"
                        AttName = "LiCrBHt"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Feet"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Meters"
                        End If
                End Select

                ' Null values in the chosen column are replaced in place in the summary table
                ' before import.
                For Each Row As DataRow In WorkingData.Rows
                    If AddZeros = True Then
                        ' A plot with no value for the attribute gets 0, so it counts in the
                        ' statistics as a zero; for Tree Density it is read as no mature trees.
                        If Row.IsNull(AttName) = True Then Row(AttName) = CDbl(0)
                    Else
                        If Row.IsNull(AttName) = True Then Row(AttName) = CInt(-999) 'No Species=-999
                    End If
                Next

                ' The three column names tell ImportData which columns hold the visit order, the
                ' visit label and the plot ID. The empty last argument means no species filter.
                ImportData(WorkingData _
                       , StrataType _
                       , "MonStatusOrd", "MonStatus", "Macroplot" _
                       , AttName _
                       , ProjUnit _
                       , cboAnalysisReport.SelectedItem.ToString _
                       , Me.cboAnalysisAttribute.SelectedItem.ToString _
                       , AttUnits _
                       , "" _
                       )
            End If
        Catch ex As Exception
            ' Errors are logged without being rethrown, matching the other builders in this
            ' region.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same analysis as GetVRTDAnalysisData, but restricted to one species, with zero rows added
    ''' for plots and visits where that species was not recorded.
    ''' </summary>
    Private Sub GetVRTDSppAnalysisData()
        Dim AttName As String
        Dim AttUnits As String
        Dim AddZeros As Boolean
        Dim ProjUnit As String
        Dim StrataType As String
        Try
            Dim WorkingDataSet As New PELTALINDataAccess.PELTALINSummaryDataSet
            Dim WorkingData As New DataTable
            Dim NewWorkingData As New DataTable
            Dim view As DataView = New DataView

            ' Fills the per-species summary table, which has one row per plot, visit and species.
            FillVRTDSppSummaryData(WorkingDataSet, False)
            ' WorkingData keeps every species; it is still needed below to find plot visits that
            ' lack the selected species.
            WorkingData = WorkingDataSet.DataSum_VRTreeSpp

            ' A DataView over the full table gives a filtered copy without changing WorkingData.
            view.Table = WorkingData
            ' Each apostrophe in the species name is doubled so that the RowFilter string literal
            ' stays valid.
            view.RowFilter = "Species = '" & Replace(Me.cboAnalysisSpecies.SelectedItem.ToString, "'", "''") & "'"

            ' ToTable copies the matching rows into a new table with the same columns. Rows added
            ' to it later do not touch WorkingData.
            NewWorkingData = view.ToTable
            ' If the selected species appears in no plot at all, the method stops here and no
            ' analysis is imported.
            If NewWorkingData.Rows.Count = 0 Then
                Exit Sub
            Else
                ' For every row in the full table, the check asks whether its plot and visit
                ' already appear in the species table; only unmatched pairs get a filler row.
                For Each OldRow As DataRow In WorkingData.Rows
                    Dim ValidRow As Boolean = True
                    For Each NewRow As DataRow In NewWorkingData.Rows
                        ' The match uses both Macroplot and MonStatus, so the same plot in another
                        ' visit still needs its own filler row.
                        If CStr(OldRow("Macroplot")) = CStr(NewRow("Macroplot")) And CStr(OldRow("MonStatus")) = CStr(NewRow("MonStatus")) Then
                            ValidRow = False
                            Exit For
                        End If
                    Next
                    ' Filler rows are added to NewWorkingData during this loop, so later rows for
                    ' the same plot and visit find the match and are skipped. Example: plot A has
                    ' species X and Y, plot B has only Y, and X is selected. A/X and A/Y match and
                    ' are skipped, while B/Y adds one B row for X.
                    If ValidRow = True Then
                        ' The filler row copies only the plot, strata, region and visit fields.
                        ' Its attribute columns stay null, which the zero-fill loop below turns
                        ' into 0.
                        Dim NewRow As DataRow = NewWorkingData.NewRow
                        With NewRow
                            ' Source values are only copied when present, so a plot with null
                            ' Strata keeps null Strata on its filler row.
                            If Not OldRow.IsNull("Strata") Then .Item("Strata") = CStr(OldRow("Strata"))
                            If Not OldRow.IsNull("RegUnit") Then .Item("RegUnit") = CStr(OldRow("RegUnit"))
                            If Not OldRow.IsNull("Macroplot_GUID") Then .Item("Macroplot_GUID") = CType(OldRow("Macroplot_GUID"), Guid)
                            If Not OldRow.IsNull("Macroplot") Then .Item("Macroplot") = CStr(OldRow("Macroplot"))
                            If Not OldRow.IsNull("MonStatusOrd") Then .Item("MonStatusOrd") = CStr(OldRow("MonStatusOrd"))
                            If Not OldRow.IsNull("MonStatus") Then .Item("MonStatus") = CStr(OldRow("MonStatus"))
                            ' The selected species is written on the filler row so it reads as the
                            ' species having no value at that plot and visit.
                            .Item("Species") = cboAnalysisSpecies.SelectedItem.ToString
                        End With
                        ' Appending to NewWorkingData is what lets the inner loop match this plot
                        ' and visit on later passes.
                        NewWorkingData.Rows.Add(NewRow)
                    End If
                Next

                ' The project unit comes from the first row of the unfiltered table, the same
                ' source as in the all-species method.
                ProjUnit = WorkingData.Rows(0).Item("ProjUnit").ToString
                If Me.cboStratification.Text = "No Stratification" Then
                    StrataType = "NoStrata"
                Else
                    StrataType = "Strata"
                End If

                ' The label-to-column mapping is the same as in GetVRTDAnalysisData. Every case
                ' again sets AddZeros to True.
                Select Case Me.cboAnalysisAttribute.SelectedItem.ToString
                    Case "Tree Density"
                        AttName = "Mature"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Trees per Acre"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Trees per Hectare"
                        End If
                    Case "Snag Density"
                        AttName = "Snag"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Trees per Acre"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Trees per Hectare"
                        End If
                    Case "Basal Area"
                        AttName = "BA"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Square Feet per Acre"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Square Meters per Hectare"
                        End If
                    Case "QMD"
                        AttName = "QMD"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Inches"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Centimeters"
                        End If
                    Case "Height"
                        AttName = "Height"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Feet"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Meters"
                        End If
                    Case "Live Crown Base Height"
                        AttName = "LiCrBHt"
                        AddZeros = True
                        If Me.radEnglish.Checked = True Then
                            AttUnits = "Feet"
                        ElseIf Me.radMetric.Checked = True Then
                            AttUnits = "Meters"
                        End If
                End Select

                ' Zero-filling runs over NewWorkingData, so both real species rows with null
                ' values and every filler row get 0 in the chosen column.
                For Each Row As DataRow In NewWorkingData.Rows
                    If AddZeros = True Then
                        If Row.IsNull(AttName) = True Then Row(AttName) = CDbl(0)
                    Else
                        If Row.IsNull(AttName) = True Then Row(AttName) = CInt(-999) 'No Species=-999
                    End If
                Next

                ' The filled species table goes to ImportData. The final argument passes the
                ' selected species name where the all-species method passes an empty string.
                ImportData(NewWorkingData _
                       , StrataType _
                       , "MonStatusOrd", "MonStatus", "Macroplot" _
                       , AttName _
                       , ProjUnit _
                       , cboAnalysisReport.SelectedItem.ToString _
                       , Me.cboAnalysisAttribute.SelectedItem.ToString _
                       , AttUnits _
                        , Me.cboAnalysisSpecies.SelectedItem.ToString _
                       )
            End If
        Catch ex As Exception
            ' Logged and swallowed like the other methods here, so the caller never sees a failed
            ' species analysis.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region
#End Region
End Class
End Namespace
