' Builds two analysis tables in a summary dataset: LI_Data, from the sample and attribute rows of
' two protocol methods found by fixed GUIDs, and the POTran summary tables, through a fixed chain
' of fill calls. FillLI_DataTableAnalysis walks every DataDefinition row, asks a table adapter for
' that row's sample event data, and writes one LI_Data row for each attribute row, plus a
' placeholder row for a visited sample with no attributes. Every row copies the grouping fields of
' its definition row. Both methods read DataDefinition, so it must be filled before they run;
' FillPOTranSummaryDataAnalysis does this itself by calling FillDataDefinition first. Both methods
' log any exception and rethrow it.
Option Strict On

Imports PELTALIN.DataCapture.DataCollection.ProcessingMethods
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports DAM = PELTALIN.DataAccessModule
Imports DAMFFI = PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Fill Data Definition "
    ''' <summary>
    ''' Adds rows to WorkingDataset.LI_Data and never clears it, so a second call on the same
    ''' dataset appends a second set. WorkingDataset is passed ByRef but is never reassigned; only
    ''' its tables change.
    ''' </summary>
    Private Sub FillLI_DataTableAnalysis(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)

        ' One adapter variable serves both methods: it is reassigned in the second block, so
        ' nothing from the first method's adapter carries over.
        Dim da As DAM.PELTALINDataAccess.DataTableTableAdapter
        Dim Method As DAM.ProtocolManagerDataAccess.PMDataSet.MethodRow
        Dim LI_DataRow As DAM.PELTALINDataAccess.PELTALINSummaryDataSet.LI_DataRow
        Dim SpecRow As DAM.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow
        Try
            ' Holds the sample event of every definition row, in DataDefinition order, and is
            ' reused for both methods. Each adapter is built over this whole list and is then
            ' queried one event at a time.
            Dim SampleEventList As New List(Of PELTALINDataSet.SampleEventRow)
            For Each PELTALINDataDef As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                SampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(PELTALINDataDef.SampleEvent_GUID))
            Next

            ' Looked up by a fixed GUID in the protocol dataset. If the protocol has no such
            ' method, the whole block is skipped and this method adds no rows, with no error.
            Method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("916b5ca7-51a7-4dae-919f-fbffcd99c9d1"))
            If Method IsNot Nothing Then

                da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, Method, SampleEventList, My.Application.CurrentPELTALINDataInstance)

                For Each PELTALINDataDef As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                    ' The event is looked up again for each definition row. Two definition rows
                    ' that share a sample event will each emit the same data rows, labelled with
                    ' their own grouping fields.
                    For Each SampData As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(PELTALINDataDef.SampleEvent_GUID))

                        ' Placeholder case: a visited sample with no attribute rows still gets one
                        ' row that carries only the definition fields, so the plot stays in the
                        ' table. An unvisited sample with no attributes gets nothing. If Visited
                        ' holds DBNull, CType to Boolean throws, and the catch below rethrows it.
                        If da.GetAttributeDataGivenSampleData(SampData).Length = 0 AndAlso CType(SampData("Visited"), Boolean) Then
                            LI_DataRow = WorkingDataset.LI_Data.NewLI_DataRow

                            With LI_DataRow
                                ' Only non-null definition fields are copied. The rest stay unset
                                ' in the new row, so a null Strata in the definition stays null
                                ' here.
                                If Not PELTALINDataDef.IsStrataNull Then LI_DataRow.Strata = PELTALINDataDef.Strata
                                If Not PELTALINDataDef.IsPlotCountNull Then LI_DataRow.PlotCount = PELTALINDataDef.PlotCount
                                If Not PELTALINDataDef.IsRegUnitNull Then LI_DataRow.RegUnit = PELTALINDataDef.RegUnit
                                If Not PELTALINDataDef.IsProjUnitNull Then LI_DataRow.ProjUnit = PELTALINDataDef.ProjUnit
                                If Not PELTALINDataDef.IsMacroplot_GUIDNull Then LI_DataRow.Macroplot_GUID = PELTALINDataDef.Macroplot_GUID
                                If Not PELTALINDataDef.IsMacroplotNull Then LI_DataRow.Macroplot = PELTALINDataDef.Macroplot
                                If Not PELTALINDataDef.IsMonStatusNull Then LI_DataRow.MonStatus = PELTALINDataDef.MonStatus
                                If Not PELTALINDataDef.IsMonStatusOrdNull Then LI_DataRow.MonStatusOrd = PELTALINDataDef.MonStatusOrd

                            End With
                            ' The placeholder row has no NumTran, TranLen, Transect or Item,
                            ' unlike the attribute rows below.
                            WorkingDataset.LI_Data.AddLI_DataRow(LI_DataRow)

                        End If

                        ' This loop does not check Visited, so the attribute rows of a sample
                        ' marked unvisited still become LI_Data rows.
                        For Each AttrData As DataRow In da.GetAttributeDataGivenSampleData(SampData)

                            LI_DataRow = WorkingDataset.LI_Data.NewLI_DataRow

                            With LI_DataRow
                                If Not PELTALINDataDef.IsStrataNull Then LI_DataRow.Strata = PELTALINDataDef.Strata
                                If Not PELTALINDataDef.IsPlotCountNull Then LI_DataRow.PlotCount = PELTALINDataDef.PlotCount
                                If Not PELTALINDataDef.IsRegUnitNull Then LI_DataRow.RegUnit = PELTALINDataDef.RegUnit
                                If Not PELTALINDataDef.IsProjUnitNull Then LI_DataRow.ProjUnit = PELTALINDataDef.ProjUnit
                                If Not PELTALINDataDef.IsMacroplot_GUIDNull Then LI_DataRow.Macroplot_GUID = PELTALINDataDef.Macroplot_GUID
                                If Not PELTALINDataDef.IsMacroplotNull Then LI_DataRow.Macroplot = PELTALINDataDef.Macroplot
                                If Not PELTALINDataDef.IsMonStatusNull Then LI_DataRow.MonStatus = PELTALINDataDef.MonStatus
                                If Not PELTALINDataDef.IsMonStatusOrdNull Then LI_DataRow.MonStatusOrd = PELTALINDataDef.MonStatusOrd
                                ' NumTran and TranLen come from the sample row, so every attribute
                                ' row of one sample repeats the same values. CInt rounds half to
                                ' even: a TranLen of 12.5 is stored as 12 and 13.5 as 14.
                                If Not IsDBNull(SampData("NumTran")) Then LI_DataRow.NumTran = CInt(SampData("NumTran"))
                                If Not IsDBNull(SampData("TranLen")) Then LI_DataRow.TransectLen = CInt(SampData("TranLen"))

                                ' SubFrac and Transect come from the attribute row, so they can
                                ' differ between rows of the same sample.
                                If Not IsDBNull(AttrData("SubFrac")) Then LI_DataRow.SubFrac = CDbl(AttrData("SubFrac"))
                                If Not IsDBNull(AttrData("Transect")) Then LI_DataRow.Transect = CInt(AttrData("Transect"))

                                ' Item is the local species symbol. A null Spp_GUID and a GUID
                                ' with no LocalSpecies row both give "None", so the two cases look
                                ' the same in the output.
                                If IsDBNull(AttrData("Spp_GUID")) Then
                                    LI_DataRow.Item = "None"
                                Else
                                    ' The CType to Guid assumes the column holds a Guid value; any
                                    ' other non-null type would throw here.
                                    SpecRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(AttrData("Spp_GUID"), Guid))
                                    If SpecRow Is Nothing Then
                                        LI_DataRow.Item = "None"
                                    Else
                                        LI_DataRow.Item = SpecRow.LocalSpecies_Symbol
                                    End If
                                End If

                                If Not IsDBNull(AttrData("Status")) Then LI_DataRow.Status = CStr(AttrData("Status"))
                                If Not IsDBNull(AttrData("SizeCl")) Then LI_DataRow.SizeCl = CStr(AttrData("SizeCl"))
                                If Not IsDBNull(AttrData("AgeCl")) Then LI_DataRow.AgeCl = CStr(AttrData("AgeCl"))
                                If Not IsDBNull(AttrData("TypeCov")) Then LI_DataRow.TypeCov = CStr(AttrData("TypeCov"))
                                ' Int and Height are converted with CDbl as read. For this first
                                ' method, Height is stored without any scaling.
                                If Not IsDBNull(AttrData("Int")) Then LI_DataRow.Int = CDbl(AttrData("Int"))
                                If Not IsDBNull(AttrData("Height")) Then LI_DataRow.Height = CDbl(AttrData("Height"))

                            End With
                            WorkingDataset.LI_Data.AddLI_DataRow(LI_DataRow)

                        Next
                    Next
                Next
            Else
            End If
            ' The second method repeats the same steps over the same SampleEventList. Its rows are
            ' appended after all the rows of the first method and are not marked as coming from a
            ' different method.
            Method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("45a68a5a-9d67-402b-9b8c-dcea485a639e"))
            If Method IsNot Nothing Then
                da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, Method, SampleEventList, My.Application.CurrentPELTALINDataInstance)
                For Each PELTALINDataDef As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each SampData As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(PELTALINDataDef.SampleEvent_GUID))
                        ' The placeholder rule is the same as for the first method: visited and no
                        ' attribute rows gives one row with the definition fields only.
                        If da.GetAttributeDataGivenSampleData(SampData).Length = 0 AndAlso CType(SampData("Visited"), Boolean) Then
                            LI_DataRow = WorkingDataset.LI_Data.NewLI_DataRow
                            With LI_DataRow
                                If Not PELTALINDataDef.IsStrataNull Then LI_DataRow.Strata = PELTALINDataDef.Strata
                                If Not PELTALINDataDef.IsPlotCountNull Then LI_DataRow.PlotCount = PELTALINDataDef.PlotCount
                                If Not PELTALINDataDef.IsRegUnitNull Then LI_DataRow.RegUnit = PELTALINDataDef.RegUnit
                                If Not PELTALINDataDef.IsProjUnitNull Then LI_DataRow.ProjUnit = PELTALINDataDef.ProjUnit
                                If Not PELTALINDataDef.IsMacroplot_GUIDNull Then LI_DataRow.Macroplot_GUID = PELTALINDataDef.Macroplot_GUID
                                If Not PELTALINDataDef.IsMacroplotNull Then LI_DataRow.Macroplot = PELTALINDataDef.Macroplot
                                If Not PELTALINDataDef.IsMonStatusNull Then LI_DataRow.MonStatus = PELTALINDataDef.MonStatus
                                If Not PELTALINDataDef.IsMonStatusOrdNull Then LI_DataRow.MonStatusOrd = PELTALINDataDef.MonStatusOrd
                            End With
                            WorkingDataset.LI_Data.AddLI_DataRow(LI_DataRow)
                        End If
                        ' As in the first block, attribute rows are written whether or not the
                        ' sample was visited.
                        For Each AttrData As DataRow In da.GetAttributeDataGivenSampleData(SampData)
                            LI_DataRow = WorkingDataset.LI_Data.NewLI_DataRow
                            With LI_DataRow
                                If Not PELTALINDataDef.IsStrataNull Then LI_DataRow.Strata = PELTALINDataDef.Strata
                                If Not PELTALINDataDef.IsPlotCountNull Then LI_DataRow.PlotCount = PELTALINDataDef.PlotCount
                                If Not PELTALINDataDef.IsRegUnitNull Then LI_DataRow.RegUnit = PELTALINDataDef.RegUnit
                                If Not PELTALINDataDef.IsProjUnitNull Then LI_DataRow.ProjUnit = PELTALINDataDef.ProjUnit
                                If Not PELTALINDataDef.IsMacroplot_GUIDNull Then LI_DataRow.Macroplot_GUID = PELTALINDataDef.Macroplot_GUID
                                If Not PELTALINDataDef.IsMacroplotNull Then LI_DataRow.Macroplot = PELTALINDataDef.Macroplot
                                If Not PELTALINDataDef.IsMonStatusNull Then LI_DataRow.MonStatus = PELTALINDataDef.MonStatus
                                If Not PELTALINDataDef.IsMonStatusOrdNull Then LI_DataRow.MonStatusOrd = PELTALINDataDef.MonStatusOrd
                                ' Sample-level values are repeated on each attribute row. CInt
                                ' rounding applies as in the first block.
                                If Not IsDBNull(SampData("NumTran")) Then LI_DataRow.NumTran = CInt(SampData("NumTran"))
                                If Not IsDBNull(SampData("TranLen")) Then LI_DataRow.TransectLen = CInt(SampData("TranLen"))
                                If Not IsDBNull(AttrData("SubFrac")) Then LI_DataRow.SubFrac = CDbl(AttrData("SubFrac"))
                                If Not IsDBNull(AttrData("Transect")) Then LI_DataRow.Transect = CInt(AttrData("Transect"))
                                ' The Item fallback is the same as in the first block: "None" for
                                ' a null or unmatched species GUID.
                                If IsDBNull(AttrData("Spp_GUID")) Then
                                    LI_DataRow.Item = "None"
                                Else
                                    SpecRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(AttrData("Spp_GUID"), Guid))
                                    If SpecRow Is Nothing Then
                                        LI_DataRow.Item = "None"
                                    Else
                                        LI_DataRow.Item = SpecRow.LocalSpecies_Symbol
                                    End If
                                End If
                                If Not IsDBNull(AttrData("Status")) Then LI_DataRow.Status = CStr(AttrData("Status"))
                                If Not IsDBNull(AttrData("SizeCl")) Then LI_DataRow.SizeCl = CStr(AttrData("SizeCl"))
                                If Not IsDBNull(AttrData("AgeCl")) Then LI_DataRow.AgeCl = CStr(AttrData("AgeCl"))
                                If Not IsDBNull(AttrData("TypeCov")) Then LI_DataRow.TypeCov = CStr(AttrData("TypeCov"))
                                If Not IsDBNull(AttrData("Int")) Then LI_DataRow.Int = CDbl(AttrData("Int"))
                                ' Unlike the first method, Height is multiplied by 3.2808 here;
                                ' for example, 2 becomes 6.5616. Any change to height units must
                                ' keep these two blocks apart.
                                If Not IsDBNull(AttrData("Height")) Then LI_DataRow.Height = CDbl(AttrData("Height")) * 3.2808
                            End With
                            WorkingDataset.LI_Data.AddLI_DataRow(LI_DataRow)
                        Next
                    Next
                Next
            Else
            End If
        Catch ex As Exception
            ' The exception is logged and rethrown, so the caller does not go on with the
            ' rows added to LI_Data before the failure.
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Fills the POTran summary tables. The calls must run in this order: the definition rows
    ''' first, then the detail rows built from them, then the two summaries built from the detail
    ''' rows.
    ''' </summary>
    Private Sub FillPOTranSummaryDataAnalysis(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)

        ' Column names in grouping order, handed unchanged to both summary fills. The order of the
        ' Add calls is the order used, with MonStatusOrd placed before MonStatus.
        Dim OrderList As New List(Of String)
        Try

            OrderList.Add(WorkingDataset.POTran_Data.StrataColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.PlotCountColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.RegUnitColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.ProjUnitColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.Macroplot_GUIDColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.MacroplotColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.MonStatusOrdColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.MonStatusColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.NumTranColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.NumPtsTranColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.TransectColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.ItemColumn.ColumnName)
            OrderList.Add(WorkingDataset.POTran_Data.StatusColumn.ColumnName)

            ' Fills DataDefinition, which FillPOTran_DataTableAnalysis reads next.
            Call FillDataDefinition(WorkingDataset)

            Call FillPOTran_DataTableAnalysis(WorkingDataset)

            ' Both summary fills receive the same OrderList, so the transect summary and the data
            ' summary use the same column sequence.
            Call FillPOTran_TranSumDataTable(WorkingDataset, OrderList)
            Call FillPOTran_DataSum(WorkingDataset, OrderList)

            ' When radMetric is checked, heights are scaled only in DataSumPOTran, and only after
            ' both summaries are built. POTran_Data and the transect summary keep their unscaled
            ' heights.
            If radMetric.Checked Then

                For Each POTranSumRow As PELTALINSummaryDataSet.DataSumPOTranRow In WorkingDataset.DataSumPOTran.Rows
                    ' Each non-null Height is multiplied by 0.3048; for example, 10 becomes 3.048.
                    ' Null heights are skipped because reading them would throw.
                    If Not POTranSumRow.IsHeightNull Then POTranSumRow.Height = (POTranSumRow.Height * 0.3048)
                Next

            End If

        Catch ex As Exception
            ' Logged and passed on to the caller. Tables filled before the failure keep their
            ' rows, and heights may be unconverted if the failure came before or during the loop.
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try

    End Sub

#End Region

End Class
End Namespace
