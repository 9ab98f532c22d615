' Builds the DEBelt and biomass parts of a summary analysis dataset from the current data instance
' reached through My.Application. FillDEBelt_DataTableAnalysis first gathers the sample event of
' every data-definition row. Then, for each of two protocol methods found by fixed GUIDs, it reads
' belt sample rows and their attribute rows through a DataTableTableAdapter. It writes one
' DEBelt_Data row per attribute row, or one bare row for a visited belt with no attributes; the
' second method's lengths, areas and heights are scaled. FillBiomassSummaryDataAnalysis runs the
' data-definition, biomass-table and sum fills in that order on the same WorkingDataset, then
' rescales summed biomass when the metric option is selected.
#Region " Imports "

Imports System.Collections.Generic
Imports PELTALIN.DataCapture.WinControls
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataCapture.DataEnums
Imports PELTALIN.DataCapture.Statistics
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataCapture.BaseEntities
Imports PELTALIN.DataCapture.Constants
Imports PELTALIN.DataCapture.Helpers
Imports PELTALIN.DataCapture.Reports
Imports PELTALIN.DataCapture.Analyses
Imports PELTALIN.ErrorModule

Imports System.Linq
Imports PELTALIN.DataAccessModule

#End Region

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl


#Region " Fill Data Def Belt "
        ''' ----------------------------------------------------------------------------------------
        ''' <summary>
        ''' Fill the Data Definitions
        ''' </summary>
        ''' <param name="WorkingDataset">The dataset that is being copied and filled as pa of the analysis</param>
        ''' ----------------------------------------------------------------------------------------
        Private Sub FillDEBelt_DataTableAnalysis(ByRef WorkingDataset As PELTALINSummaryDataSet)
            ' Any exception is logged and passed on to the caller. Rows already added to
            ' DEBelt_Data stay there, so a failure can leave a partly filled table.
            Try
                ' Collects one SampleEvent row per data-definition row, in the order of
                ' WorkingDataset.DataDefinition, so two definitions sharing an event add that
                ' event twice. A typed FindBy returns Nothing when no row matches, so an unknown
                ' event GUID adds Nothing to the list. The list feeds the table factory for both
                ' methods below, so it must be complete before either adapter is built.
                Dim aSampleEventsWithinDefinitionBelt As New List(Of PELTALINDataSet.SampleEventRow)
                'for each definition in the working dataset

                For Each aDataDefinitionRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                    'all samplevent within the definition
                    aSampleEventsWithinDefinitionBelt.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(aDataDefinitionRow.SampleEvent_GUID))
                Next

                'Belt Belt   -------------------------------------------------------------------
                Dim aMethod As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("1cbab7ed-cf3a-4855-93e8-5842798a335b"))
                ' The first method is looked up in the protocol dataset by a fixed GUID. When the
                ' protocol has no such method the whole block is skipped and adds no rows, with no
                ' error raised.
                If Not aMethod Is Nothing Then
                    ' One adapter is built per method from the protocol instance, the method and
                    ' the collected events, and is then reused for every definition row. The event
                    ' list gathered above therefore decides which events the adapter is built
                    ' over.
                    Dim aMethodTableAdapter As DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, aMethod, aSampleEventsWithinDefinitionBelt, My.Application.CurrentPELTALINDataInstance)

                    ' for every data definition in the WorkingDataset - which is all the dataDefinitionRows
                    For Each aDataDefinitionRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                        'every row means every area - so adding area observations to same belt table as transects and DE attribs
                        'for every row in the data table -for this method, recall ,for this sample event 

                        For Each aBeltDataTableRow As DataRow In aMethodTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(aDataDefinitionRow.SampleEvent_GUID))
                            'look up attributes assoc with this event
                            'if there are no attributes for this belt and visited then 0
                            If aMethodTableAdapter.GetAttributeDataGivenSampleData(aBeltDataTableRow).Length = 0 AndAlso CBool(aBeltDataTableRow.Item("Visited")) Then
                                'DE tran 0 plants area observation record
                                Dim aBiomass_DataRow As PELTALINSummaryDataSet.DEBelt_DataRow = WorkingDataset.DEBelt_Data.NewDEBelt_DataRow

                                ' A visited belt with no attribute rows still yields one record
                                ' carrying only the definition columns, so it is represented in
                                ' DEBelt_Data. AndAlso means Visited is read only when the
                                ' attribute list is empty. Example: a visited belt with 0
                                ' attributes gives 1 row, an unvisited one with 0 attributes gives
                                ' none, and a belt with 3 attributes gives 3 rows from the loop
                                ' below whatever Visited holds.
                                With aBiomass_DataRow
                                    ' Each definition column is copied only when set. A null
                                    ' source leaves the new row's column at its table default
                                    ' instead of hitting the exception a typed dataset getter
                                    ' raises on a null value.
                                    If Not aDataDefinitionRow.IsStrataNull Then
                                        aBiomass_DataRow.Strata = aDataDefinitionRow.Strata
                                    End If

                                    If Not aDataDefinitionRow.IsPlotCountNull Then
                                        aBiomass_DataRow.PlotCount = aDataDefinitionRow.PlotCount
                                    End If

                                    If Not aDataDefinitionRow.IsRegUnitNull Then
                                        aBiomass_DataRow.RegUnit = aDataDefinitionRow.RegUnit
                                    End If

                                    If Not aDataDefinitionRow.IsProjUnitNull Then
                                        aBiomass_DataRow.ProjUnit = aDataDefinitionRow.ProjUnit
                                    End If

                                    If Not aDataDefinitionRow.IsMacroplotNull Then
                                        aBiomass_DataRow.Macroplot = aDataDefinitionRow.Macroplot
                                    End If

                                    If Not aDataDefinitionRow.IsMonStatusNull Then
                                        aBiomass_DataRow.MonStatus = aDataDefinitionRow.MonStatus
                                    End If

                                    If Not aDataDefinitionRow.IsMonStatusOrdNull Then
                                        aBiomass_DataRow.MonStatusOrd = aDataDefinitionRow.MonStatusOrd
                                    End If

                                    ' Unlike the attribute rows below, this record gets no
                                    ' NumTran, TranLen, TranWid, Area or plant values, even when
                                    ' the belt row holds them.
                                    If Not aDataDefinitionRow.IsMacroplot_GUIDNull Then
                                        aBiomass_DataRow.Macroplot_GUID = aDataDefinitionRow.Macroplot_GUID
                                    End If

                                End With

                                ' Rows are appended in loop order (definition, then belt row, then
                                ' attribute), which is the order they take in DEBelt_Data.
                                WorkingDataset.DEBelt_Data.AddDEBelt_DataRow(aBiomass_DataRow)
                            End If

                            'for every attribute assoc with this belt
                            For Each aAttributeRow As DataRow In aMethodTableAdapter.GetAttributeDataGivenSampleData(aBeltDataTableRow)

                                ' One output row per attribute row: the definition supplies
                                ' location and status columns, the belt row supplies transect
                                ' count and dimensions, and the attribute row supplies the plant
                                ' observation. Example: a belt with two species attributes and one
                                ' with no species yields three rows sharing the same NumTran,
                                ' TranLen, TranWid and Area.
                                Dim aBiomass_DataRow As PELTALINSummaryDataSet.DEBelt_DataRow = WorkingDataset.DEBelt_Data.NewDEBelt_DataRow

                                With aBiomass_DataRow
                                    If Not aDataDefinitionRow.IsStrataNull Then
                                        aBiomass_DataRow.Strata = aDataDefinitionRow.Strata
                                    End If

                                    If Not aDataDefinitionRow.IsPlotCountNull Then
                                        aBiomass_DataRow.PlotCount = aDataDefinitionRow.PlotCount
                                    End If

                                    If Not aDataDefinitionRow.IsRegUnitNull Then
                                        aBiomass_DataRow.RegUnit = aDataDefinitionRow.RegUnit
                                    End If

                                    If Not aDataDefinitionRow.IsProjUnitNull Then
                                        aBiomass_DataRow.ProjUnit = aDataDefinitionRow.ProjUnit
                                    End If

                                    If Not aDataDefinitionRow.IsMacroplot_GUIDNull Then
                                        aBiomass_DataRow.Macroplot_GUID = aDataDefinitionRow.Macroplot_GUID
                                    End If

                                    If Not aDataDefinitionRow.IsMacroplotNull Then
                                        aBiomass_DataRow.Macroplot = aDataDefinitionRow.Macroplot
                                    End If

                                    If Not aDataDefinitionRow.IsMonStatusNull Then
                                        aBiomass_DataRow.MonStatus = aDataDefinitionRow.MonStatus
                                    End If

                                    If Not aDataDefinitionRow.IsMonStatusOrdNull Then
                                        aBiomass_DataRow.MonStatusOrd = aDataDefinitionRow.MonStatusOrd
                                    End If

                                    ' Belt dimensions are repeated on every attribute row of that
                                    ' belt and copied as stored, with no unit change in this
                                    ' block. CInt and CDbl raise an exception for a value they
                                    ' cannot convert, which ends the whole fill through the Catch
                                    ' below.
                                    If Not IsDBNull(aBeltDataTableRow.Item("NumTran")) Then
                                        aBiomass_DataRow.NumTran = CInt(aBeltDataTableRow.Item("NumTran"))
                                    End If

                                    If Not IsDBNull(aBeltDataTableRow.Item("TranLen")) Then
                                        aBiomass_DataRow.TranLen = CDbl(aBeltDataTableRow.Item("TranLen"))
                                    End If

                                    If Not IsDBNull(aBeltDataTableRow.Item("TranWid")) Then
                                        aBiomass_DataRow.TranWid = CDbl(aBeltDataTableRow.Item("TranWid"))
                                    End If

                                    If Not IsDBNull(aBeltDataTableRow.Item("Area")) Then
                                        aBiomass_DataRow.Area = CDbl(aBeltDataTableRow.Item("Area"))
                                    End If

                                    'plant observation
                                    If Not IsDBNull(aAttributeRow.Item("SubFrac")) Then
                                        ' SubFrac and Count are copied unscaled in both method
                                        ' blocks.
                                        aBiomass_DataRow.SubFrac = CDbl(aAttributeRow.Item("SubFrac"))
                                    End If

                                    ' Transect is read from the attribute row, not the belt row,
                                    ' so it is set per observation.
                                    If Not IsDBNull(aAttributeRow.Item("Transect")) Then
                                        aBiomass_DataRow.Transect = CInt(aAttributeRow.Item("Transect"))
                                    End If

                                    ' Item holds the species symbol. A null Spp_GUID and a GUID
                                    ' absent from LocalSpecies both give the literal "None", so
                                    ' the two cases look the same in DEBelt_Data.
                                    If IsDBNull(aAttributeRow.Item("Spp_GUID")) Then
                                        aBiomass_DataRow.Item = "None"
                                    Else
                                        ' The column value is passed as Object to the typed
                                        ' finder, which returns Nothing when no local species has
                                        ' that key; that case is handled just below.
                                        Dim aSpeciesRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(aAttributeRow.Item("Spp_GUID"))

                                        If aSpeciesRow Is Nothing Then
                                            aBiomass_DataRow.Item = "None"
                                        Else
                                            ' The summary rows carry LocalSpecies_Symbol rather
                                            ' than the species GUID.
                                            aBiomass_DataRow.Item = aSpeciesRow.LocalSpecies_Symbol
                                        End If
                                    End If

                                    ' Status, SizeCl and AgeCl go through CStr, so a stored
                                    ' non-string value is turned into its string form.
                                    If Not IsDBNull(aAttributeRow.Item("Status")) Then
                                        aBiomass_DataRow.Status = CStr(aAttributeRow.Item("Status"))
                                    End If

                                    If Not IsDBNull(aAttributeRow.Item("SizeCl")) Then
                                        aBiomass_DataRow.SizeCl = CStr(aAttributeRow.Item("SizeCl"))
                                    End If

                                    If Not IsDBNull(aAttributeRow.Item("AgeCl")) Then
                                        aBiomass_DataRow.AgeCl = CStr(aAttributeRow.Item("AgeCl"))
                                    End If

                                    If Not IsDBNull(aAttributeRow.Item("Count")) Then
                                        aBiomass_DataRow.Count = CDbl(aAttributeRow.Item("Count"))
                                    End If

                                    ' Height is copied as stored here; the second method block
                                    ' scales it.
                                    If Not IsDBNull(aAttributeRow.Item("Height")) Then
                                        aBiomass_DataRow.Height = CDbl(aAttributeRow.Item("Height"))
                                    End If


                                End With

                                ' Added only after all of the attribute's values are set. An
                                ' exception in an earlier conversion leaves this row out but keeps
                                ' every row already added.
                                WorkingDataset.DEBelt_Data.AddDEBelt_DataRow(aBiomass_DataRow)
                            Next aAttributeRow
                        Next
                    Next
                Else
                    ' Do nothing 
                End If


                ' The second method is found by another fixed GUID and handled independently of
                ' the first, so both, either or neither block can run. Their rows go into the same
                ' DEBelt_Data table, and no column records which method produced a row.
                aMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("dc2cb04a-3e90-4bfd-bbc5-d08efd878059"))
                If Not aMethod Is Nothing Then
                    ' A new adapter for this method is built over the same event list as the
                    ' first.
                    Dim aMethodTableAdapter As DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, aMethod, aSampleEventsWithinDefinitionBelt, My.Application.CurrentPELTALINDataInstance)

                    ' for every data definition in the WorkingDataset - which is all the dataDefinitionRows
                    For Each aDataDefinitionRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                        'every row means every area - so adding area observations to same belt table as transects and DE attribs
                        'for every row in the data table -for this method, recall ,for this sample event 

                        For Each aBeltDataTableRow As DataRow In aMethodTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(aDataDefinitionRow.SampleEvent_GUID))
                            'look up attributes assoc with this event
                            'if there are no attributes for this belt and visited then 0
                            If aMethodTableAdapter.GetAttributeDataGivenSampleData(aBeltDataTableRow).Length = 0 AndAlso CBool(aBeltDataTableRow.Item("Visited")) Then
                                'DE tran 0 plants area observation record
                                Dim aBiomass_DataRow As PELTALINSummaryDataSet.DEBelt_DataRow = WorkingDataset.DEBelt_Data.NewDEBelt_DataRow

                                ' This zero-plant record is built as in the first block. It
                                ' carries only definition columns and no dimensions, so it needs
                                ' no unit scaling.
                                With aBiomass_DataRow
                                    If Not aDataDefinitionRow.IsStrataNull Then
                                        aBiomass_DataRow.Strata = aDataDefinitionRow.Strata
                                    End If

                                    If Not aDataDefinitionRow.IsPlotCountNull Then
                                        aBiomass_DataRow.PlotCount = aDataDefinitionRow.PlotCount
                                    End If

                                    If Not aDataDefinitionRow.IsRegUnitNull Then
                                        aBiomass_DataRow.RegUnit = aDataDefinitionRow.RegUnit
                                    End If

                                    If Not aDataDefinitionRow.IsProjUnitNull Then
                                        aBiomass_DataRow.ProjUnit = aDataDefinitionRow.ProjUnit
                                    End If

                                    If Not aDataDefinitionRow.IsMacroplotNull Then
                                        aBiomass_DataRow.Macroplot = aDataDefinitionRow.Macroplot
                                    End If

                                    If Not aDataDefinitionRow.IsMonStatusNull Then
                                        aBiomass_DataRow.MonStatus = aDataDefinitionRow.MonStatus
                                    End If

                                    If Not aDataDefinitionRow.IsMonStatusOrdNull Then
                                        aBiomass_DataRow.MonStatusOrd = aDataDefinitionRow.MonStatusOrd
                                    End If

                                    If Not aDataDefinitionRow.IsMacroplot_GUIDNull Then
                                        aBiomass_DataRow.Macroplot_GUID = aDataDefinitionRow.Macroplot_GUID
                                    End If

                                End With

                                WorkingDataset.DEBelt_Data.AddDEBelt_DataRow(aBiomass_DataRow)
                            End If

                            'for every attribute assoc with this belt
                            For Each aAttributeRow As DataRow In aMethodTableAdapter.GetAttributeDataGivenSampleData(aBeltDataTableRow)

                                ' Same mapping as the first block, except that belt length, width,
                                ' area and plant height are scaled before storing. Transect,
                                ' SubFrac, Count and the class columns are copied unchanged.
                                Dim aBiomass_DataRow As PELTALINSummaryDataSet.DEBelt_DataRow = WorkingDataset.DEBelt_Data.NewDEBelt_DataRow

                                With aBiomass_DataRow
                                    If Not aDataDefinitionRow.IsStrataNull Then
                                        aBiomass_DataRow.Strata = aDataDefinitionRow.Strata
                                    End If

                                    If Not aDataDefinitionRow.IsPlotCountNull Then
                                        aBiomass_DataRow.PlotCount = aDataDefinitionRow.PlotCount
                                    End If

                                    If Not aDataDefinitionRow.IsRegUnitNull Then
                                        aBiomass_DataRow.RegUnit = aDataDefinitionRow.RegUnit
                                    End If

                                    If Not aDataDefinitionRow.IsProjUnitNull Then
                                        aBiomass_DataRow.ProjUnit = aDataDefinitionRow.ProjUnit
                                    End If

                                    If Not aDataDefinitionRow.IsMacroplot_GUIDNull Then
                                        aBiomass_DataRow.Macroplot_GUID = aDataDefinitionRow.Macroplot_GUID
                                    End If

                                    If Not aDataDefinitionRow.IsMacroplotNull Then
                                        aBiomass_DataRow.Macroplot = aDataDefinitionRow.Macroplot
                                    End If

                                    If Not aDataDefinitionRow.IsMonStatusNull Then
                                        aBiomass_DataRow.MonStatus = aDataDefinitionRow.MonStatus
                                    End If

                                    If Not aDataDefinitionRow.IsMonStatusOrdNull Then
                                        aBiomass_DataRow.MonStatusOrd = aDataDefinitionRow.MonStatusOrd
                                    End If

                                    ' NumTran is a count and stays unscaled.
                                    If Not IsDBNull(aBeltDataTableRow.Item("NumTran")) Then
                                        aBiomass_DataRow.NumTran = CInt(aBeltDataTableRow.Item("NumTran"))
                                    End If

                                    If Not IsDBNull(aBeltDataTableRow.Item("TranLen")) Then
                                        ' Multiplying by 3.2808, the metre-to-foot factor, gives
                                        ' feet; width and height use the same factor. Example: a
                                        ' stored TranLen of 50 becomes 50 × 3.2808 = 164.04.
                                        aBiomass_DataRow.TranLen = CDbl(aBeltDataTableRow.Item("TranLen")) * 3.2808
                                    End If

                                    If Not IsDBNull(aBeltDataTableRow.Item("TranWid")) Then
                                        aBiomass_DataRow.TranWid = CDbl(aBeltDataTableRow.Item("TranWid")) * 3.2808
                                    End If

                                    If Not IsDBNull(aBeltDataTableRow.Item("Area")) Then
                                        ' Area uses 10.7639, the square-metre-to-square-foot
                                        ' factor, so it stays close to the scaled TranLen ×
                                        ' TranWid. Example: TranLen 50, TranWid 2 and Area 100
                                        ' become 164.04, 6.5616 and 1076.39, whose product 1076.36
                                        ' differs from the area by a few hundredths.
                                        aBiomass_DataRow.Area = CDbl(aBeltDataTableRow.Item("Area")) * 10.7639
                                    End If

                                    'plant observation
                                    If Not IsDBNull(aAttributeRow.Item("SubFrac")) Then
                                        aBiomass_DataRow.SubFrac = CDbl(aAttributeRow.Item("SubFrac"))
                                    End If

                                    If Not IsDBNull(aAttributeRow.Item("Transect")) Then
                                        aBiomass_DataRow.Transect = CInt(aAttributeRow.Item("Transect"))
                                    End If

                                    If IsDBNull(aAttributeRow.Item("Spp_GUID")) Then
                                        aBiomass_DataRow.Item = "None"
                                    Else
                                        Dim aSpeciesRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(aAttributeRow.Item("Spp_GUID"))

                                        If aSpeciesRow Is Nothing Then
                                            aBiomass_DataRow.Item = "None"
                                        Else
                                            aBiomass_DataRow.Item = aSpeciesRow.LocalSpecies_Symbol
                                        End If
                                    End If

                                    If Not IsDBNull(aAttributeRow.Item("Status")) Then
                                        aBiomass_DataRow.Status = CStr(aAttributeRow.Item("Status"))
                                    End If

                                    If Not IsDBNull(aAttributeRow.Item("SizeCl")) Then
                                        aBiomass_DataRow.SizeCl = CStr(aAttributeRow.Item("SizeCl"))
                                    End If

                                    If Not IsDBNull(aAttributeRow.Item("AgeCl")) Then
                                        aBiomass_DataRow.AgeCl = CStr(aAttributeRow.Item("AgeCl"))
                                    End If

                                    If Not IsDBNull(aAttributeRow.Item("Count")) Then
                                        aBiomass_DataRow.Count = CDbl(aAttributeRow.Item("Count"))
                                    End If

                                    If Not IsDBNull(aAttributeRow.Item("Height")) Then
                                        ' Height gets the same 3.2808 factor as the lengths, so
                                        ' 0.5 becomes 1.6404.
                                        aBiomass_DataRow.Height = CDbl(aAttributeRow.Item("Height")) * 3.2808
                                    End If

                                End With

                                ' Added to the same DEBelt_Data table that holds the first block's
                                ' rows.
                                WorkingDataset.DEBelt_Data.AddDEBelt_DataRow(aBiomass_DataRow)
                            Next aAttributeRow
                        Next
                    Next
                Else
                    ' Do nothing 
                End If

            Catch ex As Exception
                ' Logs the exception, then rethrows with a bare Throw, which keeps the original
                ' stack trace for the caller. Rows added before the failure remain in
                ' WorkingDataset.
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Throw
            End Try

        End Sub

#End Region

#Region " Fill Species Summary "

        ''' ----------------------------------------------------------------------------------------
        ''' <summary>
        ''' Fills Summary Biomass datasets.
        ''' </summary>
        ''' <param name="WorkingDataset">The summary dataset being built.</param>
        ''' ----------------------------------------------------------------------------------------
        Private Sub FillBiomassSummaryDataAnalysis(ByRef WorkingDataset As PELTALINSummaryDataSet)
            ' Unlike the DEBelt fill above, exceptions here are logged and not rethrown. A failure
            ' in any step ends this method and returns normally, leaving WorkingDataset with
            ' whatever the completed steps filled.
            Try
                ' these columns are super set of all StationDE columns
                ' so if it is added here, then it is implicitly added to all sum and req. and data definition
                ' since everything else inherits it
                Dim aColumnsList As New List(Of String)

                ' Names come from the Biomass_Data table's typed column objects, so the list
                ' always matches that table's schema names.
                aColumnsList.Add(WorkingDataset.Biomass_Data.StrataColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.PlotCountColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.RegUnitColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.ProjUnitColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.Macroplot_GUIDColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.MacroplotColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.MonStatusOrdColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.MonStatusColumn.ColumnName)
                ' The list holds fourteen names, and no measurement column such as Biomass is
                ' among them.
                aColumnsList.Add(WorkingDataset.Biomass_Data.NumTranColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.NumQuadTranColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.TransectColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.QuadratColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.ItemColumn.ColumnName)
                aColumnsList.Add(WorkingDataset.Biomass_Data.StatusColumn.ColumnName)

                ' The steps run in sequence on the same WorkingDataset: definitions, then the
                ' biomass data table, then the sums. The DEBelt fill above, for comparison,
                ' produces nothing when WorkingDataset.DataDefinition is empty, so definitions
                ' come first.
                FillDataDefinition(WorkingDataset)
                FillBiomass_DataTableAnalysis(WorkingDataset)

                ' FillBiomass_DataSum receives the dataset together with the fourteen-name column
                ' list built above.
                FillBiomass_DataSum(WorkingDataset, aColumnsList)

                ' The metric option is applied only after summing and only to
                ' DataSumBiomass.Biomass, so rows in Biomass_Data keep their original values. Each
                ' non-null Biomass is multiplied by 0.22417, so 100 becomes 22.417. Null sums are
                ' skipped, because reading them through the typed property would throw.
                If radMetric.Checked Then
                    For Each aSumRow As PELTALINSummaryDataSet.DataSumBiomassRow In WorkingDataset.DataSumBiomass
                        ' convert all elements of the sum table for the required metrics and units....
                        If Not aSumRow.IsBiomassNull Then aSumRow.Biomass = aSumRow.Biomass * 0.22417
                    Next
                End If

            Catch ex As Exception
                ' The exception is only logged, and control then returns to the caller normally.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region


    End Class

End Namespace
