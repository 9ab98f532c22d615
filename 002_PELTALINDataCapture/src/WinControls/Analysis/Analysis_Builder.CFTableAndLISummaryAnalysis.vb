' Flattens collected sample data into the summary dataset and builds the LI summary tables.
' FillCF_DataTableAnalysis looks up two protocol methods by fixed GUIDs. For each one it gets a
' table adapter scoped to the sample events named in DataDefinition, then appends CF_Data rows
' stamped with that definition row's strata, plot, unit, macroplot and monitoring-status fields.
' FillLISummaryDataAnalysis builds one list of grouping columns and runs definition filling, LI
' data capture, transect sums and the overall summary in a fixed order, then rescales heights when
' the metric option is checked. Both routines read from My.Application.CurrentPELTALINDataInstance
' and write into the WorkingDataset they are given.
Option Explicit On
Option Strict On
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.Utilities
Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary.Extensions
Imports PELTALIN.ClassLibrary.Utilities.DateTimeFormats
Imports PELTALIN.DataAccessModule.DataSetExtensions
Imports PELTALIN.StatisticalAnalysis
Imports PELTALIN.DataCapture.WinControls.Analysis
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet


Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Rows are appended to the existing CF_Data table and nothing is cleared first, so calling
    ''' this twice on the same dataset duplicates every row. Each DataDefinition row is handled
    ''' independently, so two definition rows naming the same sample event both produce their own
    ''' copies of that event's data.
    ''' </summary>
    Private Sub FillCF_DataTableAnalysis(ByRef WorkingDataset As PELTALINSummaryDataSet)
        ' The Catch below logs and rethrows, so any failure in either method block reaches the
        ' caller after some CF_Data rows may already have been added.
        Try

            '---------------------------------------------------------------------------------------------------------
            '------------------"Get list of target sample event.----------------
            Dim TargetSampleEvents As New List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
            ' One entry is added per DataDefinition row, in table order and with duplicates kept.
            ' The list is what the adapters below are scoped to, so it must be built before either
            ' adapter is requested.
            For Each DataRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                TargetSampleEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DataRow.SampleEvent_GUID))
            Next
            '------------------------------------------------------------------------------------------------
            '------------------Datatable 1: Look up table for the target species (e.g. shrub species). -----------------

            'Get the methodrow prototype that corresponds to this data. 
            Dim ThisMethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("e27983b9-f434-4510-afd2-a1c81133aa03"))
            'Get a datatable for this methodrow.
            If ThisMethodRow IsNot Nothing Then
                ' This uses the default import datatable for cover frequency data requested from the datatableprovider.
                Dim ThisDataTableAdapter As PELTALINDataAccess.DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, ThisMethodRow, TargetSampleEvents, My.Application.CurrentPELTALINDataInstance)

                ' The outer loop runs per definition row rather than per distinct sample event,
                ' which is what lets each output row carry that definition row's grouping values.
                For Each ThisDataDefinitionRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' The definition row's SampleEvent_GUID is resolved again here to get the
                    ' event row the adapter filters on.
                    For Each ThisSampleRow As DataRow In ThisDataTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ThisDataDefinitionRow.SampleEvent_GUID))
                        ' A visited sample with no attribute rows still gets one CF_Data row that
                        ' carries only the definition fields. For example, a visited sample with 0
                        ' attribute rows adds 1 row, an unvisited one with 0 adds none, and one
                        ' with 3 attribute rows skips this branch and adds 3 rows in the loop
                        ' below.
                        If ThisDataTableAdapter.GetAttributeDataGivenSampleData(ThisSampleRow).Length = 0 AndAlso CBool(ThisSampleRow("Visited")) Then
                            ' NewCF_DataRow only creates a detached row with the table's schema,
                            ' and it becomes part of CF_Data only at AddCF_DataRow.
                            Dim ThisNewRow As PELTALINSummaryDataSet.CF_DataRow = WorkingDataset.CF_Data.NewCF_DataRow

                            With ThisNewRow


                                ' Each definition field is copied only when it is not null, so a
                                ' null in DataDefinition leaves the CF_Data column at its default
                                ' instead of throwing from the typed property getter.
                                If Not ThisDataDefinitionRow.IsStrataNull Then ThisNewRow.Strata = ThisDataDefinitionRow.Strata
                                If Not ThisDataDefinitionRow.IsPlotCountNull Then ThisNewRow.PlotCount = ThisDataDefinitionRow.PlotCount
                                If Not ThisDataDefinitionRow.IsRegUnitNull Then ThisNewRow.RegUnit = ThisDataDefinitionRow.RegUnit
                                If Not ThisDataDefinitionRow.IsProjUnitNull Then ThisNewRow.ProjUnit = ThisDataDefinitionRow.ProjUnit
                                If Not ThisDataDefinitionRow.IsMacroplot_GUIDNull Then ThisNewRow.Macroplot_GUID = ThisDataDefinitionRow.Macroplot_GUID
                                If Not ThisDataDefinitionRow.IsMacroplotNull Then ThisNewRow.Macroplot = ThisDataDefinitionRow.Macroplot
                                If Not ThisDataDefinitionRow.IsMonStatusNull Then ThisNewRow.MonStatus = ThisDataDefinitionRow.MonStatus
                                If Not ThisDataDefinitionRow.IsMonStatusOrdNull Then ThisNewRow.MonStatusOrd = ThisDataDefinitionRow.MonStatusOrd

                            End With

                            ' This placeholder row has no Item, Cover or Transect values, so any
                            ' later summaries see the sample as visited but empty.
                            WorkingDataset.CF_Data.AddCF_DataRow(ThisNewRow)


                        End If
                        ' The attribute rows are fetched again here. When the check above added a
                        ' placeholder, this collection is empty, so no sample yields both a
                        ' placeholder and attribute rows.
                        For Each ThisAttributeRow As DataRow In ThisDataTableAdapter.GetAttributeDataGivenSampleData(ThisSampleRow)
                            ' Each attribute row of the sample becomes exactly one CF_Data row.
                            Dim ThisNewRow As PELTALINSummaryDataSet.CF_DataRow = WorkingDataset.CF_Data.NewCF_DataRow

                            With ThisNewRow
                                If Not ThisDataDefinitionRow.IsStrataNull Then ThisNewRow.Strata = ThisDataDefinitionRow.Strata
                                If Not ThisDataDefinitionRow.IsPlotCountNull Then ThisNewRow.PlotCount = ThisDataDefinitionRow.PlotCount
                                If Not ThisDataDefinitionRow.IsRegUnitNull Then ThisNewRow.RegUnit = ThisDataDefinitionRow.RegUnit
                                If Not ThisDataDefinitionRow.IsProjUnitNull Then ThisNewRow.ProjUnit = ThisDataDefinitionRow.ProjUnit
                                If Not ThisDataDefinitionRow.IsMacroplot_GUIDNull Then ThisNewRow.Macroplot_GUID = ThisDataDefinitionRow.Macroplot_GUID
                                If Not ThisDataDefinitionRow.IsMacroplotNull Then ThisNewRow.Macroplot = ThisDataDefinitionRow.Macroplot
                                If Not ThisDataDefinitionRow.IsMonStatusNull Then ThisNewRow.MonStatus = ThisDataDefinitionRow.MonStatus
                                If Not ThisDataDefinitionRow.IsMonStatusOrdNull Then ThisNewRow.MonStatusOrd = ThisDataDefinitionRow.MonStatusOrd


                                ' NumTran and NumQuadTran come from the parent sample row, so
                                ' every attribute row of the same sample repeats the same counts.
                                If Not IsDBNull(ThisSampleRow.Item("NumTran")) Then ThisNewRow.NumTran = CInt(ThisSampleRow.Item("NumTran"))
                                If Not IsDBNull(ThisSampleRow.Item("NumQuadTran")) Then ThisNewRow.NumQuadTran = CInt(ThisSampleRow.Item("NumQuadTran"))

                                ' Transect and Quadrat come from the attribute row and place the
                                ' record within the sample.
                                If Not IsDBNull(ThisAttributeRow.Item("Transect")) Then ThisNewRow.Transect = CInt(ThisAttributeRow.Item("Transect"))

                                If Not IsDBNull(ThisAttributeRow.Item("Quadrat")) Then ThisNewRow.Quadrat = CInt(ThisAttributeRow.Item("Quadrat"))

                                ' Item falls back to the literal "None" both when no species GUID
                                ' was recorded and when the GUID has no matching LocalSpecies row.
                                If IsDBNull(ThisAttributeRow.Item("Spp_GUID")) Then
                                    ThisNewRow.Item = "None"
                                Else
                                    ' The stored GUID is resolved against the local species table,
                                    ' and its symbol, not the GUID, is what goes into Item.
                                    Dim ThisSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(ThisAttributeRow.Item("Spp_GUID"), Guid))

                                    If ThisSpeciesRow Is Nothing Then
                                        ThisNewRow.Item = "None"
                                    Else

                                        ThisNewRow.Item = ThisSpeciesRow.LocalSpecies_Symbol
                                    End If

                                End If

                                ' Status and TypeCov are copied as strings, Cover and Height as
                                ' doubles, and NRF as an integer, each only when the source cell
                                ' is not DBNull.
                                If Not IsDBNull(ThisAttributeRow.Item("Status")) Then ThisNewRow.Status = CStr(ThisAttributeRow.Item("Status"))
                                If Not IsDBNull(ThisAttributeRow.Item("TypeCov")) Then ThisNewRow.TypeCov = CStr(ThisAttributeRow.Item("TypeCov"))
                                If Not IsDBNull(ThisAttributeRow.Item("Cover")) Then ThisNewRow.Cover = CDbl(ThisAttributeRow.Item("Cover"))
                                If Not IsDBNull(ThisAttributeRow.Item("NRF")) Then ThisNewRow.NRF = CInt(ThisAttributeRow.Item("NRF"))
                                ' In this block Height is stored as read, and no unit factor is
                                ' applied here.
                                If Not IsDBNull(ThisAttributeRow.Item("Height")) Then ThisNewRow.Height = CDbl(ThisAttributeRow.Item("Height"))
                                

                            End With

                            WorkingDataset.CF_Data.AddCF_DataRow(ThisNewRow)

                        Next
                    Next
                Next

            Else
            End If
            '--------------------------------------------------------------------------------------------------------------------------------------------------


            '-----------------------------------------'------------------Datatable 2 : Look up table for a sample. -----------------
            'Get the methodrow prototype that corresponds to this data. 
            ThisMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("55ab4f28-3c76-4b90-9549-0b1a4fc08d91"))
            'Get a datatable for this methodrow.
            If ThisMethodRow IsNot Nothing Then
                'This uses the default import datatable for tally line data requested from the datatableprovider.
                Dim ThisDataTableAdapter As PELTALINDataAccess.DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, ThisMethodRow, TargetSampleEvents, My.Application.CurrentPELTALINDataInstance)


                ' This block has the same structure as the first one but uses the second method's
                ' adapter, and its rows also go into CF_Data.
                For Each ThisDataDefinitionRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each ThisSampleRow As DataRow In ThisDataTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ThisDataDefinitionRow.SampleEvent_GUID))
                        ' This is the same placeholder rule as above: only visited samples with
                        ' zero attribute rows get a definition-only row.
                        If ThisDataTableAdapter.GetAttributeDataGivenSampleData(ThisSampleRow).Length = 0 AndAlso CBool(ThisSampleRow("Visited")) Then
                            Dim ThisNewRow As PELTALINSummaryDataSet.CF_DataRow = WorkingDataset.CF_Data.NewCF_DataRow
                            With ThisNewRow
                                If Not ThisDataDefinitionRow.IsStrataNull Then ThisNewRow.Strata = ThisDataDefinitionRow.Strata
                                If Not ThisDataDefinitionRow.IsPlotCountNull Then ThisNewRow.PlotCount = ThisDataDefinitionRow.PlotCount
                                If Not ThisDataDefinitionRow.IsRegUnitNull Then ThisNewRow.RegUnit = ThisDataDefinitionRow.RegUnit
                                If Not ThisDataDefinitionRow.IsProjUnitNull Then ThisNewRow.ProjUnit = ThisDataDefinitionRow.ProjUnit
                                If Not ThisDataDefinitionRow.IsMacroplot_GUIDNull Then ThisNewRow.Macroplot_GUID = ThisDataDefinitionRow.Macroplot_GUID
                                If Not ThisDataDefinitionRow.IsMacroplotNull Then ThisNewRow.Macroplot = ThisDataDefinitionRow.Macroplot
                                If Not ThisDataDefinitionRow.IsMonStatusNull Then ThisNewRow.MonStatus = ThisDataDefinitionRow.MonStatus
                                If Not ThisDataDefinitionRow.IsMonStatusOrdNull Then ThisNewRow.MonStatusOrd = ThisDataDefinitionRow.MonStatusOrd

                            End With
                            WorkingDataset.CF_Data.AddCF_DataRow(ThisNewRow)
                        End If
                        ' This loop adds one CF_Data row per attribute row of the sample, filled
                        ' the same way as in the first block.
                        For Each ThisAttributeRow As DataRow In ThisDataTableAdapter.GetAttributeDataGivenSampleData(ThisSampleRow)
                            Dim ThisNewRow As PELTALINSummaryDataSet.CF_DataRow = WorkingDataset.CF_Data.NewCF_DataRow
                            With ThisNewRow
                                If Not ThisDataDefinitionRow.IsStrataNull Then ThisNewRow.Strata = ThisDataDefinitionRow.Strata
                                If Not ThisDataDefinitionRow.IsPlotCountNull Then ThisNewRow.PlotCount = ThisDataDefinitionRow.PlotCount
                                If Not ThisDataDefinitionRow.IsRegUnitNull Then ThisNewRow.RegUnit = ThisDataDefinitionRow.RegUnit
                                If Not ThisDataDefinitionRow.IsProjUnitNull Then ThisNewRow.ProjUnit = ThisDataDefinitionRow.ProjUnit
                                If Not ThisDataDefinitionRow.IsMacroplot_GUIDNull Then ThisNewRow.Macroplot_GUID = ThisDataDefinitionRow.Macroplot_GUID
                                If Not ThisDataDefinitionRow.IsMacroplotNull Then ThisNewRow.Macroplot = ThisDataDefinitionRow.Macroplot
                                If Not ThisDataDefinitionRow.IsMonStatusNull Then ThisNewRow.MonStatus = ThisDataDefinitionRow.MonStatus
                                If Not ThisDataDefinitionRow.IsMonStatusOrdNull Then ThisNewRow.MonStatusOrd = ThisDataDefinitionRow.MonStatusOrd

                                ' The sample-level counts are again repeated onto each attribute
                                ' row.
                                If Not IsDBNull(ThisSampleRow.Item("NumTran")) Then ThisNewRow.NumTran = CInt(ThisSampleRow.Item("NumTran"))
                                If Not IsDBNull(ThisSampleRow.Item("NumQuadTran")) Then ThisNewRow.NumQuadTran = CInt(ThisSampleRow.Item("NumQuadTran"))

                                If Not IsDBNull(ThisAttributeRow.Item("Transect")) Then ThisNewRow.Transect = CInt(ThisAttributeRow.Item("Transect"))

                                If Not IsDBNull(ThisAttributeRow.Item("Quadrat")) Then ThisNewRow.Quadrat = CInt(ThisAttributeRow.Item("Quadrat"))

                                ' Item again falls back to "None" for a missing GUID or an
                                ' unmatched species.
                                If IsDBNull(ThisAttributeRow.Item("Spp_GUID")) Then
                                    ThisNewRow.Item = "None"
                                Else
                                    Dim ThisSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(ThisAttributeRow.Item("Spp_GUID"), Guid))

                                    If ThisSpeciesRow Is Nothing Then
                                        ThisNewRow.Item = "None"
                                    Else
                                        ThisNewRow.Item = ThisSpeciesRow.LocalSpecies_Symbol
                                    End If

                                End If

                                ' These fields are copied only when the attribute cell is not
                                ' DBNull.
                                If Not IsDBNull(ThisAttributeRow.Item("Status")) Then ThisNewRow.Status = CStr(ThisAttributeRow.Item("Status"))
                                If Not IsDBNull(ThisAttributeRow.Item("TypeCov")) Then ThisNewRow.TypeCov = CStr(ThisAttributeRow.Item("TypeCov"))
                                If Not IsDBNull(ThisAttributeRow.Item("Cover")) Then ThisNewRow.Cover = CDbl(ThisAttributeRow.Item("Cover"))
                                If Not IsDBNull(ThisAttributeRow.Item("NRF")) Then ThisNewRow.NRF = CInt(ThisAttributeRow.Item("NRF"))
                                ' Height from this adapter is multiplied by 3.2808 before storing.
                                ' For example, 2.0 becomes 6.5616.
                                If Not IsDBNull(ThisAttributeRow.Item("Height")) Then ThisNewRow.Height = CDbl(ThisAttributeRow.Item("Height")) * 3.2808 'meters to feet
                            End With
                            WorkingDataset.CF_Data.AddCF_DataRow(ThisNewRow)
                        Next
                    Next
                Next

            Else
            End If
            '--------------------------------------------------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            ' The exception is logged and then rethrown, so the caller does not go on to
            ' summarize a partly filled CF_Data.
            ExceptionHandling.LogExceptionInFunction(ex, False)
            ' A bare Throw keeps the original stack trace for the caller.
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' The exception handler here logs and does not rethrow, so on a failure the caller continues
    ''' with whatever summary tables were filled before the error.
    ''' </summary>
    Private Sub FillLISummaryDataAnalysis(ByRef WorkingDataset As PELTALINSummaryDataSet)
        Try
            ' The same ordered list of 16 LI_Data column names is passed to both summary steps, so
            ' the transect sums and the overall summary group on identical keys. Adding or
            ' removing a column here changes the grouping of both.
            Dim GroupByColumnList As New List(Of String)
            ' Names are taken from the typed column objects rather than string literals, so they
            ' follow the dataset schema.
            GroupByColumnList.Add(WorkingDataset.LI_Data.StrataColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.PlotCountColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.RegUnitColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.ProjUnitColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.Macroplot_GUIDColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.MacroplotColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.MonStatusOrdColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.MonStatusColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.NumTranColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.TransectLenColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.TransectColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.ItemColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.StatusColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.SizeClColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.AgeClColumn.ColumnName)
            GroupByColumnList.Add(WorkingDataset.LI_Data.TypeCovColumn.ColumnName)

            '*****************************************
            'Updates SampleAttribute DataTable based on current state of DataDefinition
            FillDataDefinition(WorkingDataset)

            'Add the user input
            FillLI_DataTableAnalysis(WorkingDataset)

            'Computes Transect sum
            FillLI_TranSumDataTable(WorkingDataset, GroupByColumnList)


            'Computes Transect Summary
            FillLI_DataSum(WorkingDataset, GroupByColumnList)

            'modifies height from feet to meters.
            If Me.radMetric.Checked Then
                ' The conversion runs after FillLI_DataSum, so only the final DataSumLI heights
                ' are rescaled and the intermediate tables keep their original values.
                For Each ThisMRow As PELTALINSummaryDataSet.DataSumLIRow In WorkingDataset.DataSumLI.Rows
                    ' Null heights are skipped. Otherwise the value is multiplied by 0.3048, so 10
                    ' becomes 3.048.
                    If Not ThisMRow.IsHeightNull Then ThisMRow.Height = ThisMRow.Height * 0.3048
                Next
            End If


        Catch ex As Exception
            ' The False argument is passed unchanged to the logger, and execution then simply
            ' leaves the method.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

End Class
End Namespace
