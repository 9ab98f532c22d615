' Builds the tables behind the POTran and POPoints summaries by adding rows to a summary dataset
' that the caller supplies. FillPOTran_DataTableAnalysis walks the DataDefinition rows twice, once
' for each of two protocol methods looked up by GUID. For each sample event it reads that method's
' sample rows and their attribute rows, and it writes one POTran_Data row per attribute row, plus
' one row for each visited sample that has no attribute rows. FillPOPointsSummaryDataAnalysis runs
' a fixed sequence of fill steps that share one list of grouping column names, then converts the
' summed heights when the metric option is chosen.
Option Strict On
Option Explicit On

Imports Microsoft.Reporting.WinForms
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports PELTALIN.DataCapture.CrossTab

Imports PELTALIN.ClassLibrary.Analysis
Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Private Methods"

    ''' <summary>
    ''' Adds rows to WorkingDataset.POTran_Data and leaves the other tables unchanged. Every output
    ''' row copies the strata, plot, unit, macroplot and monitoring-status columns from the
    ''' DataDefinition row it came from, so each row can be grouped without looking up the
    ''' definition again.
    ''' </summary>
    Private Sub FillPOTran_DataTableAnalysis(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet)
        Try
            Dim POTran_DataRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.POTran_DataRow
            Dim SampleDataTableAdapter As DataAccessModule.PELTALINDataAccess.DataTableTableAdapter

            Dim LocalSpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow
            Dim MethodRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow



            ' Holds one entry per DataDefinition row, in the same order and with duplicates kept.
            ' A GUID that is not in SampleEvent adds Nothing to the list. Both table adapters
            ' below receive this same list.
            Dim drlst As New List(Of PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)

            For Each DataDefinitionRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                drlst.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DataDefinitionRow.SampleEvent_GUID))

            Next


            ' If this method row is not in the protocol dataset, the whole block is skipped and
            ' this method adds no rows.
            MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("09e8cd12-3803-4084-a75d-cab7f868d6dc"))
            If Not MethodRow Is Nothing Then
                ' One adapter serves every definition row for this method. It is built from the
                ' full event list and is then queried one sample event at a time.
                SampleDataTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRow, drlst, My.Application.CurrentPELTALINDataInstance)
                For Each DataDefinitionRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                    For Each DataRow As DataRow In SampleDataTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DataDefinitionRow.SampleEvent_GUID))

                        ' Because AndAlso evaluates left to right, Visited is read only when a
                        ' sample row has no attribute rows. A sample with 3 attribute rows gives 3
                        ' rows from the loop below. A sample with none gives 1 row here if Visited
                        ' is True, and no rows if Visited is False.
                        If SampleDataTableAdapter.GetAttributeDataGivenSampleData(DataRow).Length = 0 AndAlso CBool(DataRow.Item("Visited")) Then
                            POTran_DataRow = WorkingDataset.POTran_Data.NewPOTran_DataRow
                            With POTran_DataRow
                                ' Each column is copied only when its source is not null. A null
                                ' source leaves that column at the new row's default, so the row
                                ' stays free of placeholder values.
                                If Not DataDefinitionRow.IsStrataNull Then POTran_DataRow.Strata = DataDefinitionRow.Strata
                                If Not DataDefinitionRow.IsPlotCountNull Then POTran_DataRow.PlotCount = DataDefinitionRow.PlotCount
                                If Not DataDefinitionRow.IsRegUnitNull Then POTran_DataRow.RegUnit = DataDefinitionRow.RegUnit
                                If Not DataDefinitionRow.IsProjUnitNull Then POTran_DataRow.ProjUnit = DataDefinitionRow.ProjUnit
                                If Not DataDefinitionRow.IsMacroplot_GUIDNull Then POTran_DataRow.Macroplot_GUID = DataDefinitionRow.Macroplot_GUID
                                If Not DataDefinitionRow.IsMacroplotNull Then POTran_DataRow.Macroplot = DataDefinitionRow.Macroplot
                                If Not DataDefinitionRow.IsMonStatusNull Then POTran_DataRow.MonStatus = DataDefinitionRow.MonStatus
                                If Not DataDefinitionRow.IsMonStatusOrdNull Then POTran_DataRow.MonStatusOrd = DataDefinitionRow.MonStatusOrd
                            End With
                            WorkingDataset.POTran_Data.AddPOTran_DataRow(POTran_DataRow)
                        End If
                        ' Attribute rows are fetched again here rather than reused from the test
                        ' above. Each attribute row becomes its own output row.
                        For Each CanopyLayerDataRow As DataRow In SampleDataTableAdapter.GetAttributeDataGivenSampleData(DataRow)
                            POTran_DataRow = WorkingDataset.POTran_Data.NewPOTran_DataRow
                            With POTran_DataRow
                                If Not DataDefinitionRow.IsStrataNull Then POTran_DataRow.Strata = DataDefinitionRow.Strata
                                If Not DataDefinitionRow.IsPlotCountNull Then POTran_DataRow.PlotCount = DataDefinitionRow.PlotCount
                                If Not DataDefinitionRow.IsRegUnitNull Then POTran_DataRow.RegUnit = DataDefinitionRow.RegUnit
                                If Not DataDefinitionRow.IsProjUnitNull Then POTran_DataRow.ProjUnit = DataDefinitionRow.ProjUnit
                                If Not DataDefinitionRow.IsMacroplot_GUIDNull Then POTran_DataRow.Macroplot_GUID = DataDefinitionRow.Macroplot_GUID
                                If Not DataDefinitionRow.IsMacroplotNull Then POTran_DataRow.Macroplot = DataDefinitionRow.Macroplot
                                If Not DataDefinitionRow.IsMonStatusNull Then POTran_DataRow.MonStatus = DataDefinitionRow.MonStatus
                                If Not DataDefinitionRow.IsMonStatusOrdNull Then POTran_DataRow.MonStatusOrd = DataDefinitionRow.MonStatusOrd

                                ' NumTran and NumPtsTran come from the parent sample row, so every
                                ' attribute row under that sample carries the same two values.
                                If Not IsDBNull(DataRow.Item("NumTran")) Then POTran_DataRow.NumTran = CInt(DataRow.Item("NumTran"))
                                If Not IsDBNull(DataRow.Item("NumPtsTran")) Then POTran_DataRow.NumPtsTran = CInt(DataRow.Item("NumPtsTran"))

                                If Not IsDBNull(CanopyLayerDataRow.Item("Transect")) Then POTran_DataRow.Transect = CInt(CanopyLayerDataRow.Item("Transect"))

                                ' A missing Spp_GUID and a GUID with no LocalSpecies row both
                                ' produce "None". The two cases cannot be told apart in the
                                ' output.
                                If IsDBNull(CanopyLayerDataRow.Item("Spp_GUID")) Then
                                    POTran_DataRow.Item = "None"
                                Else
                                    LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(CanopyLayerDataRow.Item("Spp_GUID"), Guid))
                                    If LocalSpeciesRow Is Nothing Then
                                        POTran_DataRow.Item = "None"
                                    Else
                                        POTran_DataRow.Item = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If
                                If Not IsDBNull(CanopyLayerDataRow.Item("Status")) Then POTran_DataRow.Status = CStr(CanopyLayerDataRow.Item("Status"))
                                If Not IsDBNull(CanopyLayerDataRow.Item("Hits")) Then POTran_DataRow.Hits = CDbl(CanopyLayerDataRow.Item("Hits"))
                                ' For this method, Ht is copied without scaling. The second
                                ' method's block scales it.
                                If Not IsDBNull(CanopyLayerDataRow.Item("Ht")) Then POTran_DataRow.Height = CDbl(CanopyLayerDataRow.Item("Ht"))

                            End With
                            WorkingDataset.POTran_Data.AddPOTran_DataRow(POTran_DataRow)
                        Next
                    Next
                Next
            Else
            End If

            ' Repeats the same steps for a second method against the same event list and
            ' DataDefinition rows. Its rows are appended after the first method's rows, so
            ' POTran_Data can hold rows from both methods.
            MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("00574b64-32df-4f7f-8d4a-d7566865450e"))
            If Not MethodRow Is Nothing Then
                SampleDataTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRow, drlst, My.Application.CurrentPELTALINDataInstance)
                For Each DataDefinitionRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                    For Each DataRow As DataRow In SampleDataTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DataDefinitionRow.SampleEvent_GUID))

                        If SampleDataTableAdapter.GetAttributeDataGivenSampleData(DataRow).Length = 0 AndAlso CBool(DataRow.Item("Visited")) Then
                            POTran_DataRow = WorkingDataset.POTran_Data.NewPOTran_DataRow
                            With POTran_DataRow
                                If Not DataDefinitionRow.IsStrataNull Then POTran_DataRow.Strata = DataDefinitionRow.Strata
                                If Not DataDefinitionRow.IsPlotCountNull Then POTran_DataRow.PlotCount = DataDefinitionRow.PlotCount
                                If Not DataDefinitionRow.IsRegUnitNull Then POTran_DataRow.RegUnit = DataDefinitionRow.RegUnit
                                If Not DataDefinitionRow.IsProjUnitNull Then POTran_DataRow.ProjUnit = DataDefinitionRow.ProjUnit
                                If Not DataDefinitionRow.IsMacroplot_GUIDNull Then POTran_DataRow.Macroplot_GUID = DataDefinitionRow.Macroplot_GUID
                                If Not DataDefinitionRow.IsMacroplotNull Then POTran_DataRow.Macroplot = DataDefinitionRow.Macroplot
                                If Not DataDefinitionRow.IsMonStatusNull Then POTran_DataRow.MonStatus = DataDefinitionRow.MonStatus
                                If Not DataDefinitionRow.IsMonStatusOrdNull Then POTran_DataRow.MonStatusOrd = DataDefinitionRow.MonStatusOrd
                            End With
                            WorkingDataset.POTran_Data.AddPOTran_DataRow(POTran_DataRow)
                        End If
                        For Each CanopyLayerDataRow As DataRow In SampleDataTableAdapter.GetAttributeDataGivenSampleData(DataRow)
                            POTran_DataRow = WorkingDataset.POTran_Data.NewPOTran_DataRow
                            With POTran_DataRow
                                If Not DataDefinitionRow.IsStrataNull Then POTran_DataRow.Strata = DataDefinitionRow.Strata
                                If Not DataDefinitionRow.IsPlotCountNull Then POTran_DataRow.PlotCount = DataDefinitionRow.PlotCount
                                If Not DataDefinitionRow.IsRegUnitNull Then POTran_DataRow.RegUnit = DataDefinitionRow.RegUnit
                                If Not DataDefinitionRow.IsProjUnitNull Then POTran_DataRow.ProjUnit = DataDefinitionRow.ProjUnit
                                If Not DataDefinitionRow.IsMacroplot_GUIDNull Then POTran_DataRow.Macroplot_GUID = DataDefinitionRow.Macroplot_GUID
                                If Not DataDefinitionRow.IsMacroplotNull Then POTran_DataRow.Macroplot = DataDefinitionRow.Macroplot
                                If Not DataDefinitionRow.IsMonStatusNull Then POTran_DataRow.MonStatus = DataDefinitionRow.MonStatus
                                If Not DataDefinitionRow.IsMonStatusOrdNull Then POTran_DataRow.MonStatusOrd = DataDefinitionRow.MonStatusOrd
                                If Not IsDBNull(DataRow.Item("NumTran")) Then POTran_DataRow.NumTran = CInt(DataRow.Item("NumTran"))
                                If Not IsDBNull(DataRow.Item("NumPtsTran")) Then POTran_DataRow.NumPtsTran = CInt(DataRow.Item("NumPtsTran"))
                                If Not IsDBNull(CanopyLayerDataRow.Item("Transect")) Then POTran_DataRow.Transect = CInt(CanopyLayerDataRow.Item("Transect"))

                                If IsDBNull(CanopyLayerDataRow.Item("Spp_GUID")) Then
                                    POTran_DataRow.Item = "None"
                                Else
                                    LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(CanopyLayerDataRow.Item("Spp_GUID"), Guid))
                                    If LocalSpeciesRow Is Nothing Then
                                        POTran_DataRow.Item = "None"
                                    Else
                                        POTran_DataRow.Item = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If
                                If Not IsDBNull(CanopyLayerDataRow.Item("Status")) Then POTran_DataRow.Status = CStr(CanopyLayerDataRow.Item("Status"))
                                If Not IsDBNull(CanopyLayerDataRow.Item("Hits")) Then POTran_DataRow.Hits = CDbl(CanopyLayerDataRow.Item("Hits"))
                                ' Unlike the first method, height is multiplied by 3.2808 here.
                                ' For example, an Ht of 1.5 is stored as 4.9212.
                                If Not IsDBNull(CanopyLayerDataRow.Item("Ht")) Then POTran_DataRow.Height = CDbl(CanopyLayerDataRow.Item("Ht")) * 3.2808

                            End With
                            WorkingDataset.POTran_Data.AddPOTran_DataRow(POTran_DataRow)
                        Next
                    Next
                Next
            Else
            End If


        Catch ex As Exception
            ' The error is logged and not rethrown. Rows added before the failure stay in
            ' POTran_Data, the rest are never added, and the caller carries on as if the method
            ' had finished.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the POPoints tables in WorkingDataset in a fixed order. Later steps read tables that
    ''' earlier steps fill.
    ''' </summary>
    Private Sub FillPOPointsSummaryDataAnalysis(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet)
        Try
            ' Lists the grouping columns, in order, as POPoints_Data column names. The other point
            ' tables are expected to use the same names, since this one list is passed to every
            ' summary step.
            Dim List As New List(Of String)

            List.Add(WorkingDataset.POPoints_Data.StrataColumn.ColumnName)
            List.Add(WorkingDataset.POPoints_Data.PlotCountColumn.ColumnName)
            List.Add(WorkingDataset.POPoints_Data.RegUnitColumn.ColumnName)
            List.Add(WorkingDataset.POPoints_Data.ProjUnitColumn.ColumnName)
            List.Add(WorkingDataset.POPoints_Data.Macroplot_GUIDColumn.ColumnName)
            List.Add(WorkingDataset.POPoints_Data.MacroplotColumn.ColumnName)
            List.Add(WorkingDataset.POPoints_Data.MonStatusOrdColumn.ColumnName)
            List.Add(WorkingDataset.POPoints_Data.MonStatusColumn.ColumnName)
            List.Add(WorkingDataset.POPoints_Data.NumTranColumn.ColumnName)
            List.Add(WorkingDataset.POPoints_Data.NumPtsTranColumn.ColumnName)
            List.Add(WorkingDataset.POPoints_Data.TransectColumn.ColumnName)
            List.Add(WorkingDataset.POPoints_Data.PointColumn.ColumnName)

            ' The DataDefinition table is filled first. In this file, the DataDefinition rows are
            ' what drive which sample events get read.
            FillDataDefinition(WorkingDataset)

            FillPOPoints_DataTableAnalysis(WorkingDataset)

            ' All four summary steps receive the same List instance. If any step changes it, every
            ' step after it sees that change.
            FillPOPointsSpecies_PointSumDataTable(WorkingDataset, List)
            FillPOPointsLifeForm_PointSumDataTable(WorkingDataset, List)
            FillPOPointsBasal_PointSumDataTable(WorkingDataset, List)

            FillPOPoints_TranSumDataTable(WorkingDataset, List)

            FillPOPoints_DataSum(WorkingDataset, List)

            ' The conversion runs only after FillPOPoints_DataSum, and it touches only the Height
            ' values in DataSumPOPoints. Null heights are skipped. For example, 10 becomes 3.048.
            If radMetric.Checked Then
                For Each POPointsDataSumRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSumPOPointsRow In WorkingDataset.DataSumPOPoints.Rows
                    If Not POPointsDataSumRow.IsHeightNull Then POPointsDataSumRow.Height *= 0.3048
                Next
            End If

        Catch ex As Exception
            ' Errors are logged and passed on to the caller. Tables filled before the failure
            ' keep their rows.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try
    End Sub

#End Region

End Class
End Namespace
