' Builds the sapling summary tables of a summary dataset in two steps. FillTDSapling_DataTable
' walks every DataDefinition row and reads sample and attribute rows for two protocol methods,
' each found by a fixed GUID in the current data instance. It writes one TDSapling_Data row per
' attribute row, or one placeholder row when a sample row has none, and fills in design fields and
' species names on each. FillTDSapling_DataSum then sorts TDSapling_Data by the caller's group
' columns and folds each run of equal keys into one DataSumTD_Temp row of per-size totals, so it
' must run after the table is filled. Both methods log and rethrow any error, and rows added
' before the failure stay in place.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports PELTALIN.AnalysisModule
Imports PELTALIN.DataAccessModule.Utilities
Imports PELTALIN.DataCapture.WinControls.WinControlsUtils
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ErrorModule.ExceptionHandling


Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

#Region "Class module-level declared variables"
#End Region

#Region "PELTALIN Summary Data Sets"
        'Sets up the summary datasets to be used by both regular plots and macroplots
        Private Sub FillTDSapling_DataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)
            Try
                'Get all of the sample events in the dataset
                Dim tempSampleEvents As New List(Of PELTALINDataSet.SampleEventRow)
                Dim drDataDefinition As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow
                Dim drSampleEvent As PELTALINDataSet.SampleEventRow
                Dim drNewRow As PELTALINSummaryDataSet.TDSapling_DataRow
                Dim drLocalSpecies As PELTALINDataSet.LocalSpeciesRow
                ' The sample event of every definition row is collected first because the adapter
                ' factory below is built from this whole list. A definition whose event is shared
                ' with another one adds that event again.
                For Each drDataDefinition In WorkingDataset.DataDefinition
                    drSampleEvent = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(drDataDefinition.SampleEvent_GUID)
                    tempSampleEvents.Add(drSampleEvent)
                Next
                Dim drMethod As ProtocolManagerDataAccess.PMDataSet.MethodRow
                Dim tempDataTableAdapter As PELTALINDataAccess.DataTableTableAdapter
                Dim tempDataRows() As DataRow
                ' The first method is looked up by a fixed GUID. If the protocol has no such
                ' method, this whole block is skipped and it adds no rows.
                drMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("fe1d28a4-dd87-47f3-9bea-7107399f9fd0"))
                If Not drMethod Is Nothing Then
                    'Get data from method table
                    tempDataTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, drMethod, tempSampleEvents, My.Application.CurrentPELTALINDataInstance)
                    'Add data to summary dataset
                    For Each drDataDefinition In WorkingDataset.DataDefinition
                        ' The sample event is looked up again for each definition, so each
                        ' definition only gets the sample rows of its own event. Each sample row
                        ' can yield any number of summary rows.
                        For Each drSampleData As DataRow In tempDataTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(drDataDefinition.SampleEvent_GUID))
                            'Get attribute data for subplot
                            tempDataRows = tempDataTableAdapter.GetAttributeDataGivenSampleData(drSampleData)
                            ' When a sample row has no attribute rows, one placeholder row is
                            ' written so the plot still shows up in the summary. The attribute
                            ' loop below then runs zero times for it.
                            If tempDataRows.Length = 0 Then
                                'No sizeclass data exists for this subplot
                                drNewRow = WorkingDataset.TDSapling_Data.NewTDSapling_DataRow
                                With drNewRow
                                    ' Design fields are copied only when they are not null, so a
                                    ' null source leaves the matching typed column null in the new
                                    ' row.
                                    If Not drDataDefinition.IsStrataNull Then drNewRow.Strata = drDataDefinition.Strata
                                    If Not drDataDefinition.IsPlotCountNull Then drNewRow.PlotCount = drDataDefinition.PlotCount
                                    If Not drDataDefinition.IsTreesNull Then drNewRow.StrataCountTrees = drDataDefinition.Trees
                                    If Not drDataDefinition.IsSaplingsNull Then drNewRow.StrataCountSaplings = drDataDefinition.Saplings
                                    If Not drDataDefinition.IsSeedlingsNull Then drNewRow.StrataCountSeedlings = drDataDefinition.Seedlings
                                    If Not drDataDefinition.IsRegUnitNull Then drNewRow.RegUnit = drDataDefinition.RegUnit
                                    If Not drDataDefinition.IsProjUnitNull Then drNewRow.ProjUnit = drDataDefinition.ProjUnit
                                    If Not drDataDefinition.IsMacroplot_GUIDNull Then drNewRow.Macroplot_GUID = drDataDefinition.Macroplot_GUID
                                    If Not drDataDefinition.IsMacroplotNull Then drNewRow.Macroplot = drDataDefinition.Macroplot
                                    If Not drDataDefinition.IsMonStatusNull Then drNewRow.MonStatus = drDataDefinition.MonStatus
                                    If Not drDataDefinition.IsMonStatusOrdNull Then drNewRow.MonStatusOrd = drDataDefinition.MonStatusOrd
                                    'Get data from macroplot row
                                    If Not IsDBNull(drSampleData("MacroPlotSize")) Then
                                        ' In this first block the size is stored as read, with no
                                        ' scaling.
                                        drNewRow.MacroPlotSize = drSampleData("MacroPlotSize")
                                        'Catch warning if total tree % of MacroPlotSize for tree not sampled was used
                                        If CDbl(drSampleData("MacroPlotSize")) = 0 Then
                                            ' A recorded size of exactly zero puts a text label in
                                            ' the Species column and sets the class flag
                                            ' _TotalTreeAvgNotAccurate. This method only ever sets
                                            ' that flag to True.
                                            drNewRow.Species = "Saplings Not Sampled"
                                            _TotalTreeAvgNotAccurate = True

                                        End If
                                    End If

                                End With
                                'Only add row if MacroPlotSize has been clicked...even if a zero
                                If drNewRow.MacroPlotSize >= 0 Then
                                    ' The placeholder is kept for any size of zero or more, but
                                    ' attribute rows further down need a size above zero. A
                                    ' zero-size plot therefore keeps its placeholder row and loses
                                    ' all of its attribute rows.
                                    WorkingDataset.TDSapling_Data.AddTDSapling_DataRow(drNewRow)
                                End If

                            End If
                            ' The attribute rows are fetched again here instead of reusing
                            ' tempDataRows. Each one becomes a separate summary row that carries
                            ' the same design and size fields as its sample row.
                            For Each drAttributeData As DataRow In tempDataTableAdapter.GetAttributeDataGivenSampleData(drSampleData)
                                drNewRow = WorkingDataset.TDSapling_Data.NewTDSapling_DataRow
                                With drNewRow
                                    'Get data from design row
                                    If Not drDataDefinition.IsStrataNull Then drNewRow.Strata = drDataDefinition.Strata
                                    If Not drDataDefinition.IsPlotCountNull Then drNewRow.PlotCount = drDataDefinition.PlotCount
                                    If Not drDataDefinition.IsTreesNull Then drNewRow.StrataCountTrees = drDataDefinition.Trees
                                    If Not drDataDefinition.IsSaplingsNull Then drNewRow.StrataCountSaplings = drDataDefinition.Saplings
                                    If Not drDataDefinition.IsSeedlingsNull Then drNewRow.StrataCountSeedlings = drDataDefinition.Seedlings
                                    If Not drDataDefinition.IsRegUnitNull Then drNewRow.RegUnit = drDataDefinition.RegUnit
                                    If Not drDataDefinition.IsProjUnitNull Then drNewRow.ProjUnit = drDataDefinition.ProjUnit
                                    If Not drDataDefinition.IsMacroplot_GUIDNull Then drNewRow.Macroplot_GUID = drDataDefinition.Macroplot_GUID
                                    If Not drDataDefinition.IsMacroplotNull Then drNewRow.Macroplot = drDataDefinition.Macroplot
                                    If Not drDataDefinition.IsMonStatusNull Then drNewRow.MonStatus = drDataDefinition.MonStatus
                                    If Not drDataDefinition.IsMonStatusOrdNull Then drNewRow.MonStatusOrd = drDataDefinition.MonStatusOrd
                                    'Get data from macroplot row
                                    If Not IsDBNull(drSampleData("MacroPlotSize")) Then drNewRow.MacroPlotSize = drSampleData("MacroPlotSize")
                                    'Get data from Attribute Row
                                    If Not IsDBNull(drAttributeData("SubFrac")) Then drNewRow.SubFrac = drAttributeData("SubFrac")
                                    ' In this block the diameter is copied without converting its
                                    ' unit.
                                    If Not IsDBNull(drAttributeData("SizeClDia")) Then
                                        drNewRow.SizeClDia = drAttributeData("SizeClDia")
                                    End If
                                    ' Species resolution has three outcomes. A null species GUID,
                                    ' or one not found in LocalSpecies, sets all three name
                                    ' columns to empty strings and leaves Spp_GUID null.
                                    If IsDBNull(drAttributeData("Spp_GUID")) Then
                                        drNewRow.Species = ""
                                        drNewRow.CommName = ""
                                        drNewRow.SciName = ""
                                    Else
                                        drLocalSpecies = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(drAttributeData("Spp_GUID"))
                                        If drLocalSpecies Is Nothing Then
                                            drNewRow.Species = ""
                                            drNewRow.CommName = ""
                                            drNewRow.SciName = ""
                                        Else
                                            ' Spp_GUID is stored only when the local species row
                                            ' exists, so a summary row with a GUID always has a
                                            ' matching LocalSpecies row at build time.
                                            drNewRow.Spp_GUID = drAttributeData("Spp_GUID")
                                            If Not drLocalSpecies.IsLocalSpecies_SymbolNull Then drNewRow.Species = drLocalSpecies.LocalSpecies_Symbol
                                            If Not drLocalSpecies.IsLocalSpecies_CommonNameNull Then drNewRow.CommName = drLocalSpecies.LocalSpecies_CommonName
                                            'Set scientific name of the species
                                            If drLocalSpecies.AuxSpeciesRow Is Nothing Then
                                                ' The scientific name comes from the auxiliary
                                                ' species row when there is one. The master row is
                                                ' read only when no auxiliary row exists, so an
                                                ' auxiliary row with a null name leaves SciName null
                                                ' even if the master row has a name.
                                                If Not drLocalSpecies.MasterSpeciesRow Is Nothing Then
                                                    If Not drLocalSpecies.MasterSpeciesRow.IsMasterSpecies_ScientificNameNull Then drNewRow.SciName = drLocalSpecies.MasterSpeciesRow.MasterSpecies_ScientificName
                                                End If
                                            Else
                                                If Not drLocalSpecies.AuxSpeciesRow.IsAuxSpecies_ScientificNameNull Then drNewRow.SciName = drLocalSpecies.AuxSpeciesRow.AuxSpecies_ScientificName
                                            End If
                                        End If
                                    End If
                                    ' Status and Count are the fields the sum step keys on. When
                                    ' either is null, the row still counts here but adds nothing
                                    ' to the live, dead or total sums later.
                                    If Not IsDBNull(drAttributeData("Status")) Then drNewRow.Status = drAttributeData("Status")
                                    If Not IsDBNull(drAttributeData("Count")) Then drNewRow.Count = drAttributeData("Count")
                                    If Not IsDBNull(drAttributeData("AvgHt")) Then drNewRow.AvgHt = drAttributeData("AvgHt")
                                    If Not IsDBNull(drAttributeData("AvgCrwnRto")) Then drNewRow.AvgCrwnRto = drAttributeData("AvgCrwnRto")
                                End With
                                ' Only attribute rows with a size above zero are kept. A row whose
                                ' size stayed null is not given a size in this block.
                                If drNewRow.MacroPlotSize > 0 Then
                                    WorkingDataset.TDSapling_Data.AddTDSapling_DataRow(drNewRow)
                                End If

                            Next
                        Next
                    Next
                End If

                ' The second method, also found by a fixed GUID, follows the same path as the
                ' first. The difference is that size, diameter and height are scaled before they
                ' are stored.
                drMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("39fb4864-8786-4ba1-845b-4954fbecc966"))
                ' A new adapter is built for this method from the same sample-event list,
                ' replacing the one used above.
                If Not drMethod Is Nothing Then
                    'Get data from method table
                    tempDataTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, drMethod, tempSampleEvents, My.Application.CurrentPELTALINDataInstance)
                    'Add data to summary dataset
                    For Each drDataDefinition In WorkingDataset.DataDefinition
                        For Each drSampleData As DataRow In tempDataTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(drDataDefinition.SampleEvent_GUID))
                            'Get attribute data for subplot
                            tempDataRows = tempDataTableAdapter.GetAttributeDataGivenSampleData(drSampleData)
                            If tempDataRows.Length = 0 Then
                                'No sizeclass data exists for this subplot
                                drNewRow = WorkingDataset.TDSapling_Data.NewTDSapling_DataRow
                                With drNewRow
                                    If Not drDataDefinition.IsStrataNull Then drNewRow.Strata = drDataDefinition.Strata
                                    If Not drDataDefinition.IsPlotCountNull Then drNewRow.PlotCount = drDataDefinition.PlotCount
                                    If Not drDataDefinition.IsTreesNull Then drNewRow.StrataCountTrees = drDataDefinition.Trees
                                    If Not drDataDefinition.IsSaplingsNull Then drNewRow.StrataCountSaplings = drDataDefinition.Saplings
                                    If Not drDataDefinition.IsSeedlingsNull Then drNewRow.StrataCountSeedlings = drDataDefinition.Seedlings
                                    If Not drDataDefinition.IsRegUnitNull Then drNewRow.RegUnit = drDataDefinition.RegUnit
                                    If Not drDataDefinition.IsProjUnitNull Then drNewRow.ProjUnit = drDataDefinition.ProjUnit
                                    If Not drDataDefinition.IsMacroplot_GUIDNull Then drNewRow.Macroplot_GUID = drDataDefinition.Macroplot_GUID
                                    If Not drDataDefinition.IsMacroplotNull Then drNewRow.Macroplot = drDataDefinition.Macroplot
                                    If Not drDataDefinition.IsMonStatusNull Then drNewRow.MonStatus = drDataDefinition.MonStatus
                                    If Not drDataDefinition.IsMonStatusOrdNull Then drNewRow.MonStatusOrd = drDataDefinition.MonStatusOrd

                                    'Get data from MacroPlot table
                                    If Not IsDBNull(drSampleData("MacroPlotSize")) Then
                                        ' The stored size is the raw value times 2.47105. The zero
                                        ' check below tests the raw value, so a raw 0.04 is stored
                                        ' as about 0.0988, and a raw 0 stays 0 and gets the label.
                                        drNewRow.MacroPlotSize = CDbl(drSampleData("MacroPlotSize")) * 2.47105
                                        'Catch warning if Sapling level % of MacroPlotSize for tree not sampled was used

                                        If CDbl(drSampleData("MacroPlotSize")) = 0 Then
                                            drNewRow.Species = "Saplings Not Sampled"
                                            _TotalTreeAvgNotAccurate = True
                                        End If
                                    End If
                                End With
                                'Only add row if MacroPlotSize has been clicked
                                If drNewRow.MacroPlotSize >= 0 Then
                                    ' As in the first block, the placeholder is kept at size zero
                                    ' while attribute rows need a size above zero.
                                    WorkingDataset.TDSapling_Data.AddTDSapling_DataRow(drNewRow)
                                End If

                            End If
                            ' Each attribute row of this method becomes its own summary row, built
                            ' the same way as in the first block.
                            For Each drAttributeData As DataRow In tempDataTableAdapter.GetAttributeDataGivenSampleData(drSampleData)
                                drNewRow = WorkingDataset.TDSapling_Data.NewTDSapling_DataRow
                                With drNewRow
                                    'Get data from design row
                                    If Not drDataDefinition.IsStrataNull Then drNewRow.Strata = drDataDefinition.Strata
                                    If Not drDataDefinition.IsPlotCountNull Then drNewRow.PlotCount = drDataDefinition.PlotCount
                                    If Not drDataDefinition.IsTreesNull Then drNewRow.StrataCountTrees = drDataDefinition.Trees
                                    If Not drDataDefinition.IsSaplingsNull Then drNewRow.StrataCountSaplings = drDataDefinition.Saplings
                                    If Not drDataDefinition.IsSeedlingsNull Then drNewRow.StrataCountSeedlings = drDataDefinition.Seedlings
                                    If Not drDataDefinition.IsRegUnitNull Then drNewRow.RegUnit = drDataDefinition.RegUnit
                                    If Not drDataDefinition.IsProjUnitNull Then drNewRow.ProjUnit = drDataDefinition.ProjUnit
                                    If Not drDataDefinition.IsMacroplot_GUIDNull Then drNewRow.Macroplot_GUID = drDataDefinition.Macroplot_GUID
                                    If Not drDataDefinition.IsMacroplotNull Then drNewRow.Macroplot = drDataDefinition.Macroplot
                                    If Not drDataDefinition.IsMonStatusNull Then drNewRow.MonStatus = drDataDefinition.MonStatus
                                    If Not drDataDefinition.IsMonStatusOrdNull Then drNewRow.MonStatusOrd = drDataDefinition.MonStatusOrd

                                    'Get data from MacroPlot row
                                    If Not IsDBNull(drSampleData("MacroPlotSize")) Then drNewRow.MacroPlotSize = CDbl(drSampleData("MacroPlotSize")) * 2.47105
                                    'Get data from Attribute Row
                                    If Not IsDBNull(drAttributeData("SubFrac")) Then drNewRow.SubFrac = drAttributeData("SubFrac")
                                    ' Example: a diameter of 10 cm is stored as 3.937. The sum
                                    ' step squares this converted value.
                                    If Not IsDBNull(drAttributeData("SizeClDia")) Then drNewRow.SizeClDia = CDbl(drAttributeData("SizeClDia")) * 0.3937 'Convert from cm to inch before storing in summary dataset
                                    If IsDBNull(drAttributeData("Spp_GUID")) Then
                                        drNewRow.Species = ""
                                        drNewRow.CommName = ""
                                        drNewRow.SciName = ""
                                    Else
                                        drLocalSpecies = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(drAttributeData("Spp_GUID"))
                                        If drLocalSpecies Is Nothing Then
                                            drNewRow.Species = ""
                                            drNewRow.CommName = ""
                                            drNewRow.SciName = ""
                                        Else
                                            drNewRow.Spp_GUID = drAttributeData("Spp_GUID")
                                            If Not drLocalSpecies.IsLocalSpecies_SymbolNull Then drNewRow.Species = drLocalSpecies.LocalSpecies_Symbol
                                            If Not drLocalSpecies.IsLocalSpecies_CommonNameNull Then drNewRow.CommName = drLocalSpecies.LocalSpecies_CommonName
                                            'Set scientific name of the species
                                            If drLocalSpecies.AuxSpeciesRow Is Nothing Then
                                                If Not drLocalSpecies.MasterSpeciesRow Is Nothing Then
                                                    If Not drLocalSpecies.MasterSpeciesRow.IsMasterSpecies_ScientificNameNull Then drNewRow.SciName = drLocalSpecies.MasterSpeciesRow.MasterSpecies_ScientificName
                                                End If
                                            Else
                                                If Not drLocalSpecies.AuxSpeciesRow.IsAuxSpecies_ScientificNameNull Then drNewRow.SciName = drLocalSpecies.AuxSpeciesRow.AuxSpecies_ScientificName
                                            End If
                                        End If
                                    End If
                                    If Not IsDBNull(drAttributeData("Status")) Then drNewRow.Status = drAttributeData("Status")
                                    If Not IsDBNull(drAttributeData("Count")) Then drNewRow.Count = drAttributeData("Count")
                                    ' Example: an average height of 2 m is stored as 6.5616.
                                    If Not IsDBNull(drAttributeData("AvgHt")) Then drNewRow.AvgHt = CDbl(drAttributeData("AvgHt")) * 3.2808 'Convert from meters to feet
                                    If Not IsDBNull(drAttributeData("AvgCrwnRto")) Then drNewRow.AvgCrwnRto = drAttributeData("AvgCrwnRto")
                                End With
                                ' The scaled size decides whether the row is kept. Any raw size
                                ' above zero passes, because the factor is positive.
                                If drNewRow.MacroPlotSize > 0 Then
                                    WorkingDataset.TDSapling_Data.AddTDSapling_DataRow(drNewRow)
                                End If
                            Next
                        Next
                    Next
                End If
            Catch ex As Exception
                ' The exception is logged and passed on to the caller. Rows added before the
                ' failure stay in TDSapling_Data.
                LogExceptionInFunction(ex, False)
                ' A bare Throw passes the same exception on with its original stack trace.
                Throw
            End Try
        End Sub
        ''' <summary>
        ''' Groups TDSapling_Data rows that share the same values in every group column into one
        ''' DataSumTD_Temp row. It works by walking the rows in sorted order and closing a group
        ''' whenever a key changes.
        ''' </summary>
        Private Sub FillTDSapling_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet,
                                          groupColumns As List(Of String))
            ' Create a string to hold the sort order.
            Dim sortOrder As New Text.StringBuilder
            ' The summary row of the group being built. It is added to DataSumTD_Temp only when
            ' the next group starts or the loop ends.
            Dim drSumNew As DataSumTD_TempRow = Nothing
            ' True while the current data row belongs to the same group as drSumNew.
            Dim print As Boolean = False
            Dim dv As DataView
            Dim dtTemp As DataTable

            'Initialize variables
            Dim macplotSize As Double
            ' Running totals for the current group. They are reset whenever a new group starts.
            Dim sumCount As Double
            Dim sumDead As Double
            Dim sumLive As Double
            Dim sumBA As Double

            Try


                ' Builds a sort string. For example, the columns Macroplot and Strata give
                ' "Macroplot ASC, Strata ASC".
                For Each groupColumn As String In groupColumns

                    If sortOrder.Length > 0 Then
                        sortOrder.Append(", ")
                    End If

                    sortOrder.Append(groupColumn)
                    sortOrder.Append(" ASC")
                Next


                ' The sort is set on the table's own DefaultView, so it stays in effect for any
                ' later user of that view.
                WorkingDataset.TDSapling_Data.DefaultView.Sort = sortOrder.ToString
                dv = WorkingDataset.TDSapling_Data.DefaultView
                ' ToTable copies the rows in sorted order, so rows with equal keys sit next to
                ' each other. The one-pass grouping below relies on that.
                dtTemp = dv.ToTable()

                For Each dr As DataRow In dtTemp.Rows()
                    ' Each row starts out as not matched. A row with no open group is treated as
                    ' the start of a new group.
                    print = False
                    'Try to find a row in the new datatable that has the same group column values
                    'The first time, drSumNew is null so we need to do the add new row code.
                    If Not drSumNew Is Nothing Then
                        'the first time through the loop this is still null therefore IF statement is skipped
                        'Set print = true if all group column values are the same in the current row and the summary row
                        print = True
                        ' With an empty groupColumns list this loop never runs, so print stays
                        ' True and every row falls into one group.
                        For Each compCol As String In groupColumns
                            ' CompareColumnValues decides whether two keys are equal. The first
                            ' column that differs ends the check.
                            print = CompareColumnValues(dr(compCol), drSumNew(compCol))
                            If Not print Then Exit For
                        Next
                        If Not print Then
                            'Add new summary row to new table if a group column value changed
                            drSumNew.SapPlotSize = macplotSize
                            ' The size comes from the first row of the group. A size of zero gives
                            ' PlotCountSap 0 and leaves the density columns unset. A negative size
                            ' matches neither branch.
                            If macplotSize = 0 Then
                                drSumNew.PlotCountSap = 0
                            ElseIf macplotSize > 0 Then
                                ' Each total is divided by the size. Example: totals 7, live 6,
                                ' dead 1 and basal area 0.1308996 with size 0.25 give Sapling 28,
                                ' LiveSapling 24, DeadSapling 4 and BASapling 0.5235984.
                                drSumNew.Sapling = sumCount / macplotSize
                                drSumNew.LiveSapling = sumLive / macplotSize
                                drSumNew.DeadSapling = sumDead / macplotSize
                                drSumNew.BASapling = sumBA / macplotSize
                                drSumNew.PlotCountSap = 1
                            End If
                            ' The finished group is added only when a key changes. The current row
                            ' then opens a new group below.
                            WorkingDataset.DataSumTD_Temp.AddDataSumTD_TempRow(drSumNew)
                        End If
                    End If
                    If Not print Then
                        'First time through the loop this is where IF statement performed
                        'drSumNew equals a new empty summary row
                        drSumNew = WorkingDataset.DataSumTD_Temp.NewDataSumTD_TempRow
                        ' copy keys so the group by query works
                        For Each result As String In groupColumns
                            ' Key columns that are null in the source row are left null in the
                            ' summary row.
                            If Not IsDBNull(dr(result)) Then
                                drSumNew(result) = dr(result)
                            End If
                        Next
                        'Initialize variables when the group has changed from the previous row.
                        'Also, Get initial MacroPlotSize
                        sumCount = 0
                        sumLive = 0
                        sumDead = 0
                        sumBA = 0

                        ' Only the first row of a group sets macplotSize. Later rows with a
                        ' different size do not change it.
                        If dr.IsNull("MacroPlotSize") Then
                            macplotSize = 0
                        Else
                            macplotSize = dr("MacroPlotSize")
                        End If

                    End If

                    'Add Count to SumCount
                    'Get weighted total
                    If Not dr.IsNull("Count") And Not dr.IsNull("SubFrac") Then
                        ' Each count is divided by its SubFrac. Example: Count 3 with SubFrac 0.5
                        ' adds 6, and a row of any status adds to this total.
                        sumCount = sumCount + CDbl(dr("Count")) / CDbl(dr("SubFrac"))
                    End If
                    '---------------------------------

                    'Get weighted total based on live, high, unknown, or size unknown trees
                    If Not dr.IsNull("Count") And Not dr.IsNull("SubFrac") And Not dr.IsNull("Status") Then
                        ' Status D adds to the dead total, and L, H, U and S add to the live
                        ' total. Any other status adds only to sumCount, so Sapling can be more
                        ' than LiveSapling plus DeadSapling.
                        If CStr(dr("Status")) = "D" Then
                            sumDead = sumDead + (CDbl(dr("Count")) / CDbl(dr("SubFrac")))
                        ElseIf CStr(dr("Status")) = "L" Or CStr(dr("Status")) = "H" Or CStr(dr("Status")) = "U" Or CStr(dr("Status")) = "S" Then
                            sumLive = sumLive + (CDbl(dr("Count")) / CDbl(dr("SubFrac")))
                        End If
                    End If
                    '--------------------------------------------

                    'Get weighted total of basal area
                    If Not dr.IsNull("Count") And Not dr.IsNull("SubFrac") And Not dr.IsNull("Status") And Not dr.IsNull("SizeClDia") Then
                        If CStr(dr("Status")) = "L" Or CStr(dr("Status")) = "H" Or CStr(dr("Status")) = "U" Or CStr(dr("Status")) = "S" Then

                            ' Only live-status rows with a diameter add basal area, computed as
                            ' the weighted count times the squared diameter times 0.00545415.
                            ' Example: weighted count 6 with diameter 2 adds 6 × 4 × 0.00545415 =
                            ' 0.1308996.
                            sumBA = sumBA + ((CDbl(dr("Count")) / CDbl(dr("SubFrac"))) * ((Math.Pow(CDbl(dr("SizeClDia")), 2) * 0.00545415)))
                        End If
                    End If
                    '--------------------------------------------

                Next

                'After looping through the table add last summary row
                If Not drSumNew Is Nothing Then
                    ' The last group is never closed inside the loop, so it is finished here the
                    ' same way. For an empty table drSumNew is still Nothing, and nothing is
                    ' added.
                    drSumNew.SapPlotSize = macplotSize
                    If macplotSize = 0 Then
                        drSumNew.PlotCountSap = 0
                    ElseIf macplotSize > 0 Then
                        drSumNew.Sapling = sumCount / macplotSize
                        drSumNew.LiveSapling = sumLive / macplotSize
                        drSumNew.DeadSapling = sumDead / macplotSize
                        drSumNew.BASapling = sumBA / macplotSize
                        drSumNew.PlotCountSap = 1
                    End If
                    WorkingDataset.DataSumTD_Temp.AddDataSumTD_TempRow(drSumNew)
                End If
            Catch ex As Exception
                ' Here too the exception is logged and passed on; groups already added to
                ' DataSumTD_Temp remain.
                LogExceptionInFunction(ex, False)
                ' The error is rethrown after logging, so the caller decides how to handle a
                ' partly filled DataSumTD_Temp.
                Throw
            End Try
        End Sub

#End Region

    End Class

End Namespace
