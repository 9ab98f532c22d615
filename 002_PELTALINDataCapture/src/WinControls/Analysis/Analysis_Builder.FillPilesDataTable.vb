' Fills the Piles_Data table of the summary dataset with one row per recorded pile, or one
' placeholder row per sample that has no piles. The sample events come from the DataDefinition
' rows. The data comes from two protocol methods, each looked up by a fixed GUID. Each method gets
' a table adapter that returns sample rows for a sample event and attribute rows for a sample row.
' Every output row repeats its stratum's descriptive columns. The second method's density and
' dimension values are scaled by fixed factors before they are stored, while the first method's
' values are copied as read.
Imports System.Reflection.MethodBase
Imports Microsoft.Reporting.WinForms
Imports PELTALIN.ClassLibrary
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ClassLibrary.Analysis.Calculation
Imports PELTALIN.ClassLibrary.Analysis.Analysis_Helpers
Imports PELTALIN.ClassLibrary.Analysis
Imports PELTALIN.ClassLibrary.Analysis.Helper_Methods
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits ClassLibrary.WinControls.AbstractBuilderControl
#Region "   Ocular Transect Methods"
#Region "   Database Set-up"
#Region "   Fill Piles_Data DataTable"


    ''' <summary>
    ''' Fill The Piles DataTable in the WorkingDataset
    ''' </summary>
    Private Sub FillPiles_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet, ByRef FuelConstErr As Boolean)
        ' Any exception is logged and not rethrown, so the caller carries on with whatever rows
        ' were added before the failure. Rows already in Piles_Data are not removed.
        Try

            ' Collects the SampleEvent row for every DataDefinition row so that both table
            ' adapters can be built for exactly the events being summarised. The same list is
            ' reused for the second method further down.
            Dim TempEventList As New List(Of PELTALINDataSet.SampleEventRow)
            For Each StratumRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                TempEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(StratumRow.SampleEvent_GUID))
            Next
            'First time through, do method 2C
            Dim CurrentMethod As PMDataSet.MethodRow = _
                My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("f26dc2cd-5727-4608-af56-5a106a6c4759"))
            ' If the protocol has no method with this GUID, the whole block is skipped and the
            ' first method adds no rows.
            If CurrentMethod IsNot Nothing Then
                ' One adapter is built per method and shared by every stratum in the loops below,
                ' so it is created only once rather than once per stratum.
                Dim CurrTableAdapt As DataTableTableAdapter = _
                    My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, CurrentMethod, TempEventList, My.Application.CurrentPELTALINDataInstance)

                ' The outer loop runs once per stratum and the inner loop once per sample row of
                ' that stratum's event. A stratum whose event has several sample rows therefore
                ' adds rows for each of them.
                For Each StratumRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                    For Each DataRow As DataRow In CurrTableAdapt.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(StratumRow.SampleEvent_GUID))
                        ' A sample row with no attribute rows still gets one Piles_Data row
                        ' carrying only the stratum columns and NumPilesAc. This keeps samples
                        ' where no piles were recorded in the summary, and the attribute loop
                        ' below adds nothing in that case.
                        If CurrTableAdapt.GetAttributeDataGivenSampleData(DataRow).Length = 0 Then

                            Dim SampEvent As PELTALINSummaryDataSet.Piles_DataRow = WorkingDataset.Piles_Data.NewPiles_DataRow()
                            With SampEvent
                                ' Each stratum column is copied only when it is not null, because
                                ' reading a null column through a typed row property throws.
                                ' Skipped columns keep the new row's column default.
                                If Not StratumRow.IsStrataNull Then
                                    SampEvent.Strata = StratumRow.Strata
                                End If
                                If Not StratumRow.IsRegUnitNull Then
                                    SampEvent.RegUnit = StratumRow.RegUnit
                                End If
                                If Not StratumRow.IsPlotCountNull Then
                                    SampEvent.PlotCount = StratumRow.PlotCount
                                End If
                                If Not StratumRow.IsProjUnitNull Then
                                    SampEvent.ProjUnit = StratumRow.ProjUnit
                                End If
                                If Not StratumRow.IsMacroplot_GUIDNull Then
                                    SampEvent.Macroplot_GUID = StratumRow.Macroplot_GUID
                                End If
                                If Not StratumRow.IsMacroplotNull Then
                                    SampEvent.Macroplot = StratumRow.Macroplot
                                End If
                                If Not StratumRow.IsMonStatusNull Then
                                    SampEvent.MonStatus = StratumRow.MonStatus
                                End If
                                If Not StratumRow.IsMonStatusOrdNull Then
                                    SampEvent.MonStatusOrd = StratumRow.MonStatusOrd
                                End If
                                ' The sample-level NumPlotsAc value is stored unchanged as
                                ' NumPilesAc for this method, so a stored 12 stays 12.
                                If Not IsDBNull(DataRow("NumPlotsAc")) Then
                                    SampEvent.NumPilesAc = CDbl(DataRow("NumPlotsAc"))
                                End If

                            End With
                            ' The placeholder row is added at once so it sits before any rows from
                            ' later samples.
                            WorkingDataset.Piles_Data.AddPiles_DataRow(SampEvent)
                        End If
                        ' One Piles_Data row is produced per attribute row, so a sample with three
                        ' attribute rows yields three rows and no placeholder.
                        For Each AttribDataRow As DataRow In CurrTableAdapt.GetAttributeDataGivenSampleData(DataRow)

                            ' Every pile row is self-contained, so the stratum columns are copied
                            ' again for each one instead of being shared with a parent row.
                            Dim SampEvent As PELTALINSummaryDataSet.Piles_DataRow = WorkingDataset.Piles_Data.NewPiles_DataRow()
                            With SampEvent
                                If Not StratumRow.IsStrataNull Then
                                    SampEvent.Strata = StratumRow.Strata
                                End If
                                If Not StratumRow.IsRegUnitNull Then
                                    SampEvent.RegUnit = StratumRow.RegUnit
                                End If
                                If Not StratumRow.IsPlotCountNull Then
                                    SampEvent.PlotCount = StratumRow.PlotCount
                                End If
                                If Not StratumRow.IsProjUnitNull Then
                                    SampEvent.ProjUnit = StratumRow.ProjUnit
                                End If
                                If Not StratumRow.IsMacroplot_GUIDNull Then
                                    SampEvent.Macroplot_GUID = StratumRow.Macroplot_GUID
                                End If
                                If Not StratumRow.IsMacroplotNull Then
                                    SampEvent.Macroplot = StratumRow.Macroplot
                                End If
                                If Not StratumRow.IsMonStatusNull Then
                                    SampEvent.MonStatus = StratumRow.MonStatus
                                End If
                                If Not StratumRow.IsMonStatusOrdNull Then
                                    SampEvent.MonStatusOrd = StratumRow.MonStatusOrd
                                End If

                                ' Every pile row from the same sample row carries the same
                                ' NumPilesAc, because the value is read from the sample row rather
                                ' than from the attribute row.
                                If Not IsDBNull(DataRow("NumPlotsAc")) Then
                                    SampEvent.NumPilesAc = CDbl(DataRow("NumPlotsAc"))
                                End If
                                ' CInt rounds fractional values to the nearest integer, with
                                ' halves going to the even neighbour. For example, 2.5 becomes 2
                                ' and 3.5 becomes 4.
                                If Not IsDBNull(AttribDataRow("PileNum")) Then
                                    SampEvent.PileNum = CInt(AttribDataRow("PileNum"))
                                End If
                                If Not IsDBNull(AttribDataRow("PileCnt")) Then
                                    SampEvent.PileCnt = CInt(AttribDataRow("PileCnt"))
                                End If
                                If Not IsDBNull(AttribDataRow("PileType")) Then
                                    SampEvent.PileType = CStr(AttribDataRow("PileType"))
                                End If
                                If Not IsDBNull(AttribDataRow("PileComp")) Then
                                    SampEvent.PileComp = CStr(AttribDataRow("PileComp"))
                                End If
                                If Not IsDBNull(AttribDataRow("PileShp")) Then
                                    SampEvent.PileShp = CStr(AttribDataRow("PileShp"))
                                End If
                                ' For this method the width, length and height values are stored
                                ' exactly as read. The second method scales the same columns
                                ' before storing them.
                                If Not IsDBNull(AttribDataRow("Width1")) Then
                                    SampEvent.Width1 = CDbl(AttribDataRow("Width1"))
                                End If
                                If Not IsDBNull(AttribDataRow("Width2")) Then
                                    SampEvent.Width2 = CDbl(AttribDataRow("Width2"))
                                End If
                                If Not IsDBNull(AttribDataRow("Length1")) Then
                                    SampEvent.Length1 = CDbl(AttribDataRow("Length1"))
                                End If
                                If Not IsDBNull(AttribDataRow("Length2")) Then
                                    SampEvent.Length2 = CDbl(AttribDataRow("Length2"))
                                End If
                                If Not IsDBNull(AttribDataRow("Height1")) Then
                                    SampEvent.Height1 = CDbl(AttribDataRow("Height1"))
                                End If
                                If Not IsDBNull(AttribDataRow("Height2")) Then
                                    SampEvent.Height2 = CDbl(AttribDataRow("Height2"))
                                End If
                                ' PackRatio and SpecGrav are copied without scaling for both
                                ' methods.
                                If Not IsDBNull(AttribDataRow("PackRatio")) Then
                                    SampEvent.PackRatio = CDbl(AttribDataRow("PackRatio"))
                                End If
                                If Not IsDBNull(AttribDataRow("SpecGrav")) Then
                                    SampEvent.SpecGrav = CDbl(AttribDataRow("SpecGrav"))
                                End If
                                If Not IsDBNull(AttribDataRow("SoilCont")) Then
                                    SampEvent.SoilCont = CStr(AttribDataRow("SoilCont"))
                                End If
                            End With
                            ' Each pile row is added to the table as soon as it is filled, in
                            ' attribute-row order within each sample.
                            WorkingDataset.Piles_Data.AddPiles_DataRow(SampEvent)
                        Next
                    Next
                Next
            Else

            End If

            ' The second method reuses CurrentMethod and the same event list. Its rows are
            ' appended after all rows from the first method, so both methods end up in the single
            ' Piles_Data table.
            CurrentMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2b2b896f-c8d1-4928-b17e-c608fa2cd3d9"))
            ' If the protocol has no method with this GUID, this block adds nothing and the rows
            ' from the first method are left as they are.
            If CurrentMethod IsNot Nothing Then
                ' A separate adapter is needed because the adapter is built for one specific
                ' method, even though the event list passed to it is the same.
                Dim CurrTableAdapt As DataTableTableAdapter = _
                    My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, CurrentMethod, TempEventList, My.Application.CurrentPELTALINDataInstance)
                ' The loop structure matches the first method: one pass per stratum, and within it
                ' one pass per sample row of that stratum's sample event.
                For Each StratumRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition

                    For Each DataRow As DataRow In CurrTableAdapt.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(StratumRow.SampleEvent_GUID))
                        ' The same placeholder rule applies here: a sample row with no attribute
                        ' rows gets one row with stratum columns and NumPilesAc only.
                        If CurrTableAdapt.GetAttributeDataGivenSampleData(DataRow).Length = 0 Then
                            Dim SampEvent As PELTALINSummaryDataSet.Piles_DataRow = WorkingDataset.Piles_Data.NewPiles_DataRow()
                            With SampEvent
                                ' As in the first method, stratum columns are copied only when
                                ' they hold a value, so that reading a null typed column does not
                                ' throw.
                                If Not StratumRow.IsStrataNull Then
                                    SampEvent.Strata = StratumRow.Strata
                                End If
                                If Not StratumRow.IsRegUnitNull Then
                                    SampEvent.RegUnit = StratumRow.RegUnit
                                End If
                                If Not StratumRow.IsPlotCountNull Then
                                    SampEvent.PlotCount = StratumRow.PlotCount
                                End If
                                If Not StratumRow.IsProjUnitNull Then
                                    SampEvent.ProjUnit = StratumRow.ProjUnit
                                End If
                                If Not StratumRow.IsMacroplot_GUIDNull Then
                                    SampEvent.Macroplot_GUID = StratumRow.Macroplot_GUID
                                End If
                                If Not StratumRow.IsMacroplotNull Then
                                    SampEvent.Macroplot = StratumRow.Macroplot
                                End If
                                If Not StratumRow.IsMonStatusNull Then
                                    SampEvent.MonStatus = StratumRow.MonStatus
                                End If
                                If Not StratumRow.IsMonStatusOrdNull Then
                                    SampEvent.MonStatusOrd = StratumRow.MonStatusOrd
                                End If
                                If Not IsDBNull(DataRow("NumPlotsAc")) Then
                                    ' For this method NumPlotsAc is multiplied by 2.47105 before
                                    ' it is stored. For example, 10 becomes 24.7105.
                                    SampEvent.NumPilesAc = CDbl(DataRow("NumPlotsAc")) * 2.47105
                                End If

                            End With
                            ' The placeholder is added immediately, mirroring the first method's
                            ' ordering.
                            WorkingDataset.Piles_Data.AddPiles_DataRow(SampEvent)
                        End If
                        ' Each attribute row of the sample row becomes its own Piles_Data row, as
                        ' in the first method.
                        For Each AttribDataRow As DataRow In CurrTableAdapt.GetAttributeDataGivenSampleData(DataRow)

                            Dim SampEvent As PELTALINSummaryDataSet.Piles_DataRow = WorkingDataset.Piles_Data.NewPiles_DataRow()
                            With SampEvent
                                ' The stratum columns are repeated for every pile row so that each
                                ' row can be grouped by stratum on its own.
                                If Not StratumRow.IsStrataNull Then
                                    SampEvent.Strata = StratumRow.Strata
                                End If
                                If Not StratumRow.IsRegUnitNull Then
                                    SampEvent.RegUnit = StratumRow.RegUnit
                                End If
                                If Not StratumRow.IsPlotCountNull Then
                                    SampEvent.PlotCount = StratumRow.PlotCount
                                End If
                                If Not StratumRow.IsProjUnitNull Then
                                    SampEvent.ProjUnit = StratumRow.ProjUnit
                                End If
                                If Not StratumRow.IsMacroplot_GUIDNull Then
                                    SampEvent.Macroplot_GUID = StratumRow.Macroplot_GUID
                                End If
                                If Not StratumRow.IsMacroplotNull Then
                                    SampEvent.Macroplot = StratumRow.Macroplot
                                End If
                                If Not StratumRow.IsMonStatusNull Then
                                    SampEvent.MonStatus = StratumRow.MonStatus
                                End If
                                If Not StratumRow.IsMonStatusOrdNull Then
                                    SampEvent.MonStatusOrd = StratumRow.MonStatusOrd
                                End If
                                If Not IsDBNull(DataRow("NumPlotsAc")) Then
                                    ' The same 2.47105 factor is applied on pile rows, so
                                    ' placeholder rows and pile rows from this method share one
                                    ' scale. For example, 4 becomes 9.8842.
                                    SampEvent.NumPilesAc = CDbl(DataRow("NumPlotsAc")) * 2.47105
                                End If
                                ' PileNum and PileCnt are rounded to integers by CInt in the same
                                ' way as in the first method.
                                If Not IsDBNull(AttribDataRow("PileNum")) Then
                                    SampEvent.PileNum = CInt(AttribDataRow("PileNum"))
                                End If
                                If Not IsDBNull(AttribDataRow("PileCnt")) Then
                                    SampEvent.PileCnt = CInt(AttribDataRow("PileCnt"))
                                End If
                                ' The text columns PileType, PileComp and PileShp are copied
                                ' unchanged for both methods.
                                If Not IsDBNull(AttribDataRow("PileType")) Then
                                    SampEvent.PileType = CStr(AttribDataRow("PileType"))
                                End If
                                If Not IsDBNull(AttribDataRow("PileComp")) Then
                                    SampEvent.PileComp = CStr(AttribDataRow("PileComp"))
                                End If
                                If Not IsDBNull(AttribDataRow("PileShp")) Then
                                    SampEvent.PileShp = CStr(AttribDataRow("PileShp"))
                                End If
                                If Not IsDBNull(AttribDataRow("Width1")) Then
                                    ' All six dimension columns from this method are multiplied by
                                    ' 3.2808. For example, a width of 2 is stored as 6.5616 and a
                                    ' height of 0.5 as 1.6404.
                                    SampEvent.Width1 = CDbl(AttribDataRow("Width1")) * 3.2808
                                End If
                                If Not IsDBNull(AttribDataRow("Width2")) Then
                                    SampEvent.Width2 = CDbl(AttribDataRow("Width2")) * 3.2808
                                End If
                                If Not IsDBNull(AttribDataRow("Length1")) Then
                                    SampEvent.Length1 = CDbl(AttribDataRow("Length1")) * 3.2808
                                End If
                                If Not IsDBNull(AttribDataRow("Length2")) Then
                                    SampEvent.Length2 = CDbl(AttribDataRow("Length2")) * 3.2808
                                End If
                                If Not IsDBNull(AttribDataRow("Height1")) Then
                                    SampEvent.Height1 = CDbl(AttribDataRow("Height1")) * 3.2808
                                End If
                                If Not IsDBNull(AttribDataRow("Height2")) Then
                                    SampEvent.Height2 = CDbl(AttribDataRow("Height2")) * 3.2808
                                End If
                                ' Unlike the dimensions, PackRatio and SpecGrav from this method
                                ' are stored unscaled.
                                If Not IsDBNull(AttribDataRow("PackRatio")) Then
                                    SampEvent.PackRatio = CDbl(AttribDataRow("PackRatio"))
                                End If
                                If Not IsDBNull(AttribDataRow("SpecGrav")) Then
                                    SampEvent.SpecGrav = CDbl(AttribDataRow("SpecGrav"))
                                End If
                                ' SoilCont is copied as text, unchanged, for both methods.
                                If Not IsDBNull(AttribDataRow("SoilCont")) Then
                                    SampEvent.SoilCont = CStr(AttribDataRow("SoilCont"))
                                End If
                            End With
                            ' The row is appended after every row from the first method and after
                            ' any earlier rows from this method.
                            WorkingDataset.Piles_Data.AddPiles_DataRow(SampEvent)
                        Next
                    Next
                Next
            Else

            End If

            'Create rows in the Piles_Data table
        Catch ex As Exception
            ' Logging here ends the method without rethrowing, so a failure part-way through
            ' leaves Piles_Data holding only the rows added up to that point.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region
#End Region
#Region "   Reporting Methods"

#End Region
#End Region
End Class
End Namespace
