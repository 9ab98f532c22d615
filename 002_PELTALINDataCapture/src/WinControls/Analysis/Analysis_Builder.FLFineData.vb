' Builds per-transect tally rows in a summary dataset and then averages them into one summary row
' per group. FillFLFine_DataTable reads sample-level and transect-level records for each
' DataDefinition sample event through table adapters for two protocol methods, and copies them
' with plot descriptors into FLFine_Data. It then copies the fuel constants into FWDFuelConstants
' and stamps each tally row with its related constants. FillFLFine_DataSum depends on that output:
' it sorts FLFine_Data by the caller's grouping columns, converts each row's OneHr, TenHr and
' HunHr tallies into loads, and writes one DataSumFL_Temp row per group. The two methods share
' only the WorkingDataset passed by reference, plus the _CustomFuelConstants field that the first
' one sets.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Data.OleDb
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.StatisticalAnalysis
Imports System.Text
Imports PELTALIN.StatisticalAnalysis.StandardError

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder

        Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region "Class Level Variables"

#End Region

#Region "Tab Fill Functions"

        'Fill DwnWood-V3 tables #1
        Private Sub FillFLFine_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet, ByRef FuelConstErr As Boolean)

            ' Any exception is logged and rethrown, so the caller sees the failure. FuelConstErr
            ' is only ever set to True here and never reset, so the caller must start it at False.
            Try

                ' Holds the SampleEvent rows behind every DataDefinition row. The table adapter
                ' factory receives this list for both methods, so it is built once up front.
                Dim FLFineTables As New List(Of PELTALINDataSet.SampleEventRow)

                'For each SampleEvent in the View
                For Each DDRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    FLFineTables.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DDRow.SampleEvent_GUID))
                Next

                ' Method, DTTA and the two row variables are reused by both method blocks below;
                ' each block reassigns them before use.
                Dim Method As ProtocolManagerDataAccess.PMDataSet.MethodRow
                Dim DTTA As PELTALINDataAccess.DataTableTableAdapter    'DataTableTableAdapter
                Dim FLFineRow As PELTALINSummaryDataSet.FLFine_DataRow
                Dim FuelConstRow As PELTALINSummaryDataSet.FWDFuelConstantsRow

                ' When this method is missing from the protocol, the whole first block is skipped
                ' and no rows come from it. The same applies to the second GUID below.
                Method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("{73012133-bccc-4fec-81c5-c28cb664b39c}"))

                If Not Method Is Nothing Then

                    DTTA = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, Method, FLFineTables, My.Application.CurrentPELTALINDataInstance)

                    For Each DDRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        ' Each DataTableRow holds sample-level values for one sample event:
                        ' transect count and the three transect lengths.
                        For Each DataTableRow As DataRow In DTTA.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DDRow.SampleEvent_GUID))

                            ' A sample record with no attribute rows still gets a single row
                            ' carrying only plot and transect-length values. Plots with no tallies
                            ' are then still counted once they reach the summary.
                            If DTTA.GetAttributeDataGivenSampleData(DataTableRow).Length = 0 Then

                                FLFineRow = WorkingDataset.FLFine_Data.NewFLFine_DataRow
                                With FLFineRow

                                    ' The DataDefinition values are copied only when non-null, so
                                    ' the matching FLFine_Data columns stay null otherwise. The
                                    ' same guard is used in all four row-building blocks.
                                    If Not DDRow.IsStrataNull Then .Strata = DDRow.Strata
                                    If Not DDRow.IsPlotCountNull Then .PlotCount = DDRow.PlotCount
                                    If Not DDRow.IsRegUnitNull Then .RegUnit = DDRow.RegUnit
                                    If Not DDRow.IsProjUnitNull Then .ProjUnit = DDRow.ProjUnit
                                    If Not DDRow.IsMacroplot_GUIDNull Then .Macroplot_GUID = DDRow.Macroplot_GUID
                                    If Not DDRow.IsMacroplotNull Then .Macroplot = DDRow.Macroplot
                                    If Not DDRow.IsMonStatusNull Then .MonStatus = DDRow.MonStatus
                                    If Not DDRow.IsMonStatusOrdNull Then .MonStatusOrd = DDRow.MonStatusOrd
                                    If Not IsDBNull(DataTableRow.Item("NumTran")) Then .NumTran = DataTableRow.Item("NumTran")
                                    If Not IsDBNull(DataTableRow.Item("OneHrTranLen")) Then .OneHrTranLen = DataTableRow.Item("OneHrTranLen")
                                    If Not IsDBNull(DataTableRow.Item("TenHrTranLen")) Then .TenHrTranLen = DataTableRow.Item("TenHrTranLen")
                                    If Not IsDBNull(DataTableRow.Item("HunHrTranLen")) Then .HunHrTranLen = DataTableRow.Item("HunHrTranLen")

                                    ' The "Default" key links this attribute-less row to the
                                    ' constants row of that name once the related rows are looked
                                    ' up further down.
                                    .FWDFuConSt = "Default"
                                End With
                                ' Rows whose NumTran is null or not above zero are dropped. Those
                                ' that are kept therefore always give FillFLFine_DataSum a
                                ' positive divisor.
                                If Not FLFineRow.IsNumTranNull AndAlso FLFineRow.NumTran > 0 Then
                                    WorkingDataset.FLFine_Data.AddFLFine_DataRow(FLFineRow)
                                End If
                            End If

                            ' This adds one row per attribute record, which means one per
                            ' transect, with the sample-level values repeated on every row.
                            For Each AttrDataRow As DataRow In DTTA.GetAttributeDataGivenSampleData(DataTableRow)

                                FLFineRow = WorkingDataset.FLFine_Data.NewFLFine_DataRow
                                With FLFineRow

                                    If Not DDRow.IsStrataNull Then .Strata = DDRow.Strata
                                    If Not DDRow.IsPlotCountNull Then .PlotCount = DDRow.PlotCount
                                    If Not DDRow.IsRegUnitNull Then .RegUnit = DDRow.RegUnit
                                    If Not DDRow.IsProjUnitNull Then .ProjUnit = DDRow.ProjUnit
                                    If Not DDRow.IsMacroplot_GUIDNull Then .Macroplot_GUID = DDRow.Macroplot_GUID
                                    If Not DDRow.IsMacroplotNull Then .Macroplot = DDRow.Macroplot
                                    If Not DDRow.IsMonStatusNull Then .MonStatus = DDRow.MonStatus
                                    If Not DDRow.IsMonStatusOrdNull Then .MonStatusOrd = DDRow.MonStatusOrd
                                    If Not IsDBNull(DataTableRow.Item("NumTran")) Then .NumTran = DataTableRow.Item("NumTran")
                                    If Not IsDBNull(DataTableRow.Item("OneHrTranLen")) Then .OneHrTranLen = DataTableRow.Item("OneHrTranLen")
                                    If Not IsDBNull(DataTableRow.Item("TenHrTranLen")) Then .TenHrTranLen = DataTableRow.Item("TenHrTranLen")
                                    If Not IsDBNull(DataTableRow.Item("HunHrTranLen")) Then .HunHrTranLen = DataTableRow.Item("HunHrTranLen")

                                    If Not IsDBNull(AttrDataRow.Item("Transect")) Then .Transect = AttrDataRow.Item("Transect")
                                    If Not IsDBNull(AttrDataRow.Item("Azimuth")) Then .Azimuth = AttrDataRow.Item("Azimuth")
                                    If Not IsDBNull(AttrDataRow.Item("Slope")) Then .Slope = AttrDataRow.Item("Slope")
                                    If Not IsDBNull(AttrDataRow.Item("OneHr")) Then .OneHr = AttrDataRow.Item("OneHr")
                                    If Not IsDBNull(AttrDataRow.Item("TenHr")) Then .TenHr = AttrDataRow.Item("TenHr")
                                    If Not IsDBNull(AttrDataRow.Item("HunHr")) Then .HunHr = AttrDataRow.Item("HunHr")
                                    ' The key is copied only when present. A null key leaves the
                                    ' column as the new row had it, which can leave the row with
                                    ' no related constants and so set FuelConstErr below.
                                    If Not IsDBNull(AttrDataRow.Item("FWDFuConSt")) Then .FWDFuConSt = AttrDataRow.Item("FWDFuConSt")
                                End With
                                If Not FLFineRow.IsNumTranNull AndAlso FLFineRow.NumTran > 0 Then
                                    WorkingDataset.FLFine_Data.AddFLFine_DataRow(FLFineRow)
                                End If
                            Next
                        Next DataTableRow
                    Next DDRow
                Else
                End If


                ' The second method's data goes into the same FLFine_Data table. It differs from
                ' the first block only in that its transect lengths are multiplied by 3.2808.
                Method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("{6a2dc41b-ee7e-4200-a0f2-ea129a990077}"))

                If Not Method Is Nothing Then

                    DTTA = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, Method, FLFineTables, My.Application.CurrentPELTALINDataInstance)

                    For Each DDRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        For Each DataTableRow As DataRow In DTTA.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DDRow.SampleEvent_GUID))

                            If DTTA.GetAttributeDataGivenSampleData(DataTableRow).Length = 0 Then

                                FLFineRow = WorkingDataset.FLFine_Data.NewFLFine_DataRow
                                With FLFineRow

                                    If Not DDRow.IsStrataNull Then .Strata = DDRow.Strata
                                    If Not DDRow.IsPlotCountNull Then .PlotCount = DDRow.PlotCount
                                    If Not DDRow.IsRegUnitNull Then .RegUnit = DDRow.RegUnit
                                    If Not DDRow.IsProjUnitNull Then .ProjUnit = DDRow.ProjUnit
                                    If Not DDRow.IsMacroplot_GUIDNull Then .Macroplot_GUID = DDRow.Macroplot_GUID
                                    If Not DDRow.IsMacroplotNull Then .Macroplot = DDRow.Macroplot
                                    If Not DDRow.IsMonStatusNull Then .MonStatus = DDRow.MonStatus
                                    If Not DDRow.IsMonStatusOrdNull Then .MonStatusOrd = DDRow.MonStatusOrd
                                    If Not IsDBNull(DataTableRow.Item("NumTran")) Then .NumTran = DataTableRow.Item("NumTran")
                                    ' A stored length of 6 becomes 6 × 3.2808 = 19.6848. That
                                    ' scaled value is the divisor used later in
                                    ' FillFLFine_DataSum.
                                    If Not IsDBNull(DataTableRow.Item("OneHrTranLen")) Then .OneHrTranLen = CDbl(DataTableRow.Item("OneHrTranLen")) * 3.2808
                                    If Not IsDBNull(DataTableRow.Item("TenHrTranLen")) Then .TenHrTranLen = CDbl(DataTableRow.Item("TenHrTranLen")) * 3.2808
                                    If Not IsDBNull(DataTableRow.Item("HunHrTranLen")) Then .HunHrTranLen = CDbl(DataTableRow.Item("HunHrTranLen")) * 3.2808

                                    .FWDFuConSt = "Default"
                                End With
                                If Not FLFineRow.IsNumTranNull AndAlso FLFineRow.NumTran > 0 Then
                                    WorkingDataset.FLFine_Data.AddFLFine_DataRow(FLFineRow)
                                End If
                            End If


                            ' These are the same per-transect rows as in the first block, with the
                            ' length columns scaled by 3.2808.
                            For Each AttrDataRow As DataRow In DTTA.GetAttributeDataGivenSampleData(DataTableRow)

                                FLFineRow = WorkingDataset.FLFine_Data.NewFLFine_DataRow
                                With FLFineRow

                                    If Not DDRow.IsStrataNull Then .Strata = DDRow.Strata
                                    If Not DDRow.IsPlotCountNull Then .PlotCount = DDRow.PlotCount
                                    If Not DDRow.IsRegUnitNull Then .RegUnit = DDRow.RegUnit
                                    If Not DDRow.IsProjUnitNull Then .ProjUnit = DDRow.ProjUnit
                                    If Not DDRow.IsMacroplot_GUIDNull Then .Macroplot_GUID = DDRow.Macroplot_GUID
                                    If Not DDRow.IsMacroplotNull Then .Macroplot = DDRow.Macroplot
                                    If Not DDRow.IsMonStatusNull Then .MonStatus = DDRow.MonStatus
                                    If Not DDRow.IsMonStatusOrdNull Then .MonStatusOrd = DDRow.MonStatusOrd
                                    If Not IsDBNull(DataTableRow.Item("NumTran")) Then .NumTran = DataTableRow.Item("NumTran")
                                    If Not IsDBNull(DataTableRow.Item("OneHrTranLen")) Then .OneHrTranLen = CDbl(DataTableRow.Item("OneHrTranLen")) * 3.2808
                                    If Not IsDBNull(DataTableRow.Item("TenHrTranLen")) Then .TenHrTranLen = CDbl(DataTableRow.Item("TenHrTranLen")) * 3.2808
                                    If Not IsDBNull(DataTableRow.Item("HunHrTranLen")) Then .HunHrTranLen = CDbl(DataTableRow.Item("HunHrTranLen")) * 3.2808

                                    If Not IsDBNull(AttrDataRow.Item("Transect")) Then .Transect = AttrDataRow.Item("Transect")
                                    If Not IsDBNull(AttrDataRow.Item("Azimuth")) Then .Azimuth = AttrDataRow.Item("Azimuth")
                                    If Not IsDBNull(AttrDataRow.Item("Slope")) Then .Slope = AttrDataRow.Item("Slope")
                                    If Not IsDBNull(AttrDataRow.Item("OneHr")) Then .OneHr = AttrDataRow.Item("OneHr")
                                    If Not IsDBNull(AttrDataRow.Item("TenHr")) Then .TenHr = AttrDataRow.Item("TenHr")
                                    If Not IsDBNull(AttrDataRow.Item("HunHr")) Then .HunHr = AttrDataRow.Item("HunHr")
                                    If Not IsDBNull(AttrDataRow.Item("FWDFuConSt")) Then .FWDFuConSt = AttrDataRow.Item("FWDFuConSt")
                                End With
                                If Not FLFineRow.IsNumTranNull AndAlso FLFineRow.NumTran > 0 Then
                                    WorkingDataset.FLFine_Data.AddFLFine_DataRow(FLFineRow)
                                End If
                            Next
                        Next DataTableRow
                    Next DDRow
                Else
                End If

                ' The constants are copied into the summary dataset before the loop below, because
                ' GetFWDFuelConstantsRows resolves its related rows within WorkingDataset.
                ' Duplicate FWDFuConSt keys are not checked here.
                For Each FuelConst As PELTALINDataSet.FuelConstants_FWDRow In My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.Rows

                    FuelConstRow = WorkingDataset.FWDFuelConstants.NewFWDFuelConstantsRow

                    FuelConstRow.FWDFuConSt = FuelConst.FWDFuConSt
                    FuelConstRow.QMD1 = FuelConst.QMD1
                    FuelConstRow.QMD10 = FuelConst.QMD10
                    FuelConstRow.QMD100 = FuelConst.QMD100
                    FuelConstRow.NHC1 = FuelConst.NHC1
                    FuelConstRow.NHC10 = FuelConst.NHC10
                    FuelConstRow.NHC100 = FuelConst.NHC100
                    FuelConstRow.SG1 = FuelConst.SG1
                    FuelConstRow.SG10 = FuelConst.SG10
                    FuelConstRow.SG100 = FuelConst.SG100

                    WorkingDataset.FWDFuelConstants.AddFWDFuelConstantsRow(FuelConstRow)
                Next

                ' This goes over every FLFine_Data row from both blocks and copies the constants
                ' onto the row itself. FillFLFine_DataSum reads QMD, NHC and SG straight from the
                ' row's columns.
                For Each FineRow As PELTALINSummaryDataSet.FLFine_DataRow In WorkingDataset.FLFine_Data.Rows

                    ' Only the first related constants row is used. When a row has none, its QMD,
                    ' NHC and SG columns stay unset and FuelConstErr reports it.
                    If FineRow.GetFWDFuelConstantsRows.Length > 0 Then
                        ' _CustomFuelConstants becomes True as soon as any row uses a key other
                        ' than "Default". Nothing in this method sets it back to False.
                        If FineRow.GetFWDFuelConstantsRows(0).FWDFuConSt <> "Default" Then
                            _CustomFuelConstants = True
                        End If

                        FineRow.QMD1 = FineRow.GetFWDFuelConstantsRows(0).QMD1
                        FineRow.QMD10 = FineRow.GetFWDFuelConstantsRows(0).QMD10
                        FineRow.QMD100 = FineRow.GetFWDFuelConstantsRows(0).QMD100
                        FineRow.NHC1 = FineRow.GetFWDFuelConstantsRows(0).NHC1
                        FineRow.NHC10 = FineRow.GetFWDFuelConstantsRows(0).NHC10
                        FineRow.NHC100 = FineRow.GetFWDFuelConstantsRows(0).NHC100
                        FineRow.SG1 = FineRow.GetFWDFuelConstantsRows(0).SG1
                        FineRow.SG10 = FineRow.GetFWDFuelConstantsRows(0).SG10
                        FineRow.SG100 = FineRow.GetFWDFuelConstantsRows(0).SG100
                    Else
                        FuelConstErr = True
                    End If
                Next

            Catch ex As Exception
                ' Exceptions are logged and passed on to the caller, so a partly filled
                ' FLFine_Data is not used as if it were complete.
                LogExceptionInFunction(ex, False)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Turns the sorted FLFine_Data rows into DataSumFL_Temp rows, one for each run of equal
        ''' grouping-column values. OneHr, TenHr, HunHr and FineWood are each the sum of per-row
        ''' loads divided by the group's transect count. Exceptions are logged and not rethrown, so
        ''' rows already added stay in DataSumFL_Temp. The per-row load for a size class is 11.64 ×
        ''' tally × QMD × SG × NHC × √(1 + (Slope/100)²), divided by that class's transect length.
        ''' </summary>
        Private Sub FillFLFine_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            Try

                Dim SortString As New StringBuilder

                Dim NewSumRow As PELTALINSummaryDataSet.DataSumFL_TempRow = Nothing

                Dim FirstRecord As Boolean = False

                ' NumTran and Transect are taken out of the grouping so all transects of one plot
                ' fall into one group instead of one group per transect. groupColumns is a
                ' reference to the caller's list, so the caller's list loses these entries too.
                If groupColumns.Contains(WorkingDataset.FLFine_Data.NumTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLFine_Data.NumTranColumn.ColumnName)
                If groupColumns.Contains(WorkingDataset.FLFine_Data.TransectColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLFine_Data.TransectColumn.ColumnName)

                ' For example, Strata and Macroplot give "Strata ASC, Macroplot ASC". An empty
                ' list gives an empty sort, and rows then keep table order.
                For Each gCol As String In groupColumns
                    If SortString.Length > 0 Then SortString.Append(", ")
                    SortString.Append(gCol)
                    SortString.Append(" ASC")
                Next
                WorkingDataset.FLFine_Data.DefaultView.Sort = SortString.ToString


                Dim FLFineDataView As DataView = WorkingDataset.FLFine_Data.DefaultView
                ' ToTable copies the sorted view into a new table. Iterating it therefore follows
                ' the sort order that group detection depends on.
                Dim FLFineDataTbl As DataTable = FLFineDataView.ToTable

                ' These are running totals for the open group; they are reset whenever a new group
                ' starts.
                Dim SumOneHr As Double
                Dim SumTenHr As Double
                Dim SumHunHr As Double
                Dim TranCnt As Integer

                ' These values are read once from the group's first row and apply to every row in
                ' that group.
                Dim OneHrTranLen As Double
                Dim TenHrTranLen As Double
                Dim HunHrTranLen As Double
                Dim PlotCnt As Integer

                Dim OneHrCnt As Integer
                Dim TenHrCnt As Integer
                Dim HunHrCnt As Integer
                Dim FWDSizeClassCnt As Integer

                ' FirstRecord is True while the current row stays in the open group and False when
                ' a new group must start. The very first row always starts one, because NewSumRow
                ' is still Nothing.
                For Each DataRow As DataRow In FLFineDataTbl.Rows
                    FirstRecord = False
                    If Not NewSumRow Is Nothing Then
                        FirstRecord = True
                        ' The group ends at the first column where CompareColumnValues returns
                        ' False. With an empty groupColumns list the loop never runs, FirstRecord
                        ' stays True, and every row lands in a single group.
                        For Each gCol As String In groupColumns
                            FirstRecord = CompareColumnValues(DataRow.Item(gCol), NewSumRow(gCol))
                            If Not FirstRecord Then Exit For
                        Next
                        ' The previous group is closed and added before the new one starts, which
                        ' is why the sort order matters: unsorted input would split one group into
                        ' several rows.
                        If Not FirstRecord Then ' There is a change in the "group by" columns.  Complete this sum row.
                            ' When TranCnt is 0, the averages are left unset on the sum row
                            ' instead of dividing by zero.
                            If TranCnt = 0 Then
                            Else
                                NewSumRow.OneHr = SumOneHr / TranCnt
                            End If
                            If TranCnt = 0 Then
                            Else
                                NewSumRow.TenHr = SumTenHr / TranCnt
                            End If
                            If TranCnt = 0 Then
                            Else
                                NewSumRow.HunHr = SumHunHr / TranCnt
                            End If
                            If TranCnt = 0 Then
                            Else
                                ' FineWood is the sum of the three class totals over the same
                                ' divisor, so it equals OneHr + TenHr + HunHr whenever TranCnt is
                                ' non-zero.
                                NewSumRow.FineWood = (SumOneHr + SumTenHr + SumHunHr) / TranCnt
                            End If

                            ' PlotCount comes from the group's first row, and PlotCountFine is 1
                            ' on every sum row.
                            NewSumRow.PlotCount = PlotCnt
                            NewSumRow.PlotCountFine = 1
                            WorkingDataset.DataSumFL_Temp.AddDataSumFL_TempRow(NewSumRow)

                        End If
                    End If
                    ' Starts a new sum row and re-reads transect count, lengths and plot count
                    ' from this first row of the group.
                    If Not FirstRecord Then
                        NewSumRow = WorkingDataset.DataSumFL_Temp.NewDataSumFL_TempRow
                        For Each gCol As String In groupColumns
                            ' Null grouping values are not copied, so the sum row keeps those
                            ' columns unset.
                            If Not IsDBNull(DataRow.Item(gCol)) Then NewSumRow.Item(gCol) = DataRow.Item(gCol)
                        Next
                        SumOneHr = 0
                        SumTenHr = 0
                        SumHunHr = 0

                        OneHrCnt = 0
                        TenHrCnt = 0
                        HunHrCnt = 0
                        FWDSizeClassCnt = 0

                        ' A null NumTran gives 0, which later leaves the averages unset.
                        ' FillFLFine_DataTable only adds rows with NumTran above 0.
                        If DataRow.IsNull("NumTran") Then
                            TranCnt = 0
                        Else
                            TranCnt = DataRow.Item("NumTran")
                        End If

                        ' A null length is stored as 0, and the check below then skips that size
                        ' class for the whole group.
                        If DataRow.IsNull("OneHrTranLen") Then
                            OneHrTranLen = 0
                        Else
                            OneHrTranLen = DataRow.Item("OneHrTranLen")
                        End If
                        If DataRow.IsNull("TenHrTranLen") Then
                            TenHrTranLen = 0
                        Else
                            TenHrTranLen = DataRow.Item("TenHrTranLen")
                        End If
                        If DataRow.IsNull("HunHrTranLen") Then
                            HunHrTranLen = 0
                        Else
                            HunHrTranLen = DataRow.Item("HunHrTranLen")
                        End If
                        If DataRow.IsNull("PlotCount") Then
                            PlotCnt = 0
                        Else
                            PlotCnt = DataRow.Item("PlotCount")
                        End If
                    End If

                    ' The And operator evaluates every IsNull check. A row adds to a class only if
                    ' its tally, Slope and the three constants for that class are all present.
                    If Not DataRow.IsNull("OneHr") And Not DataRow.IsNull("Slope") And Not DataRow.IsNull("QMD1") And Not DataRow.IsNull("NHC1") And Not DataRow.IsNull("SG1") Then
                        If OneHrTranLen > 0 Then
                            ' Worked example with QMD1 × SG1 × NHC1 = 1 and Slope 0, so the slope
                            ' factor is 1: with OneHrTranLen 6, tallies of 3 and 5 add 5.82 and
                            ' 9.7. The sum is 15.52, and with NumTran 2 OneHr becomes 7.76. Slope
                            ' 100 would multiply each term by √2 ≈ 1.414.
                            SumOneHr = SumOneHr + ((11.64 * (CDbl(DataRow.Item("OneHr")) * CDbl(DataRow.Item("QMD1")) * CDbl(DataRow.Item("SG1")) * CDbl(DataRow.Item("NHC1")) * (1 + (CDbl(DataRow.Item("Slope")) / 100) ^ 2) ^ 0.5)) / OneHrTranLen)
                            OneHrCnt = OneHrCnt + 1
                            FWDSizeClassCnt = FWDSizeClassCnt + 1
                        End If
                    End If
                    ' This uses the same formula with the TenHr tally, the 10 constants and
                    ' TenHrTranLen.
                    If Not DataRow.IsNull("TenHr") And Not DataRow.IsNull("Slope") And Not DataRow.IsNull("QMD10") And Not DataRow.IsNull("NHC10") And Not DataRow.IsNull("SG10") Then
                        If TenHrTranLen > 0 Then
                            SumTenHr = SumTenHr + ((11.64 * (CDbl(DataRow.Item("TenHr")) * CDbl(DataRow.Item("QMD10")) * CDbl(DataRow.Item("SG10")) * CDbl(DataRow.Item("NHC10")) * (1 + (CDbl(DataRow.Item("Slope")) / 100) ^ 2) ^ 0.5)) / TenHrTranLen)
                            TenHrCnt = TenHrCnt + 1
                            FWDSizeClassCnt = FWDSizeClassCnt + 1
                        End If
                    End If
                    ' This uses the same formula with the HunHr tally, the 100 constants and
                    ' HunHrTranLen.
                    If Not DataRow.IsNull("HunHr") And Not DataRow.IsNull("Slope") And Not DataRow.IsNull("QMD100") And Not DataRow.IsNull("NHC100") And Not DataRow.IsNull("SG100") Then
                        If HunHrTranLen > 0 Then
                            SumHunHr = SumHunHr + ((11.64 * (CDbl(DataRow.Item("HunHr")) * CDbl(DataRow.Item("QMD100")) * CDbl(DataRow.Item("SG100")) * CDbl(DataRow.Item("NHC100")) * (1 + (CDbl(DataRow.Item("Slope")) / 100) ^ 2) ^ 0.5)) / HunHrTranLen)
                            HunHrCnt = HunHrCnt + 1
                            FWDSizeClassCnt = FWDSizeClassCnt + 1
                        End If
                    End If
                Next


                ' The last group is never closed inside the loop, so it is finished here. With an
                ' empty FLFine_Data, NewSumRow stays Nothing and no sum row is added.
                If Not NewSumRow Is Nothing Then
                    If TranCnt = 0 Then
                    Else
                        NewSumRow.OneHr = SumOneHr / TranCnt
                    End If
                    If TranCnt = 0 Then
                    Else
                        NewSumRow.TenHr = SumTenHr / TranCnt
                    End If
                    If TranCnt = 0 Then
                    Else
                        NewSumRow.HunHr = SumHunHr / TranCnt
                    End If
                    If TranCnt = 0 Then
                    Else
                        NewSumRow.FineWood = (SumOneHr + SumTenHr + SumHunHr) / TranCnt
                    End If

                    NewSumRow.PlotCount = PlotCnt
                    NewSumRow.PlotCountFine = 1
                    WorkingDataset.DataSumFL_Temp.AddDataSumFL_TempRow(NewSumRow)
                End If

            Catch ex As Exception
                ' The exception is only logged here, so the caller goes on with whatever
                ' DataSumFL_Temp holds at that point.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region


    End Class

End Namespace
