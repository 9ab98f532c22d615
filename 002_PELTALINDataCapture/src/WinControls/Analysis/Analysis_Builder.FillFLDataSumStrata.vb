Imports System.Data.SQLite
Imports System.Data.SqlServerCe
Imports System.Text
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PlotDataDetails
Imports PELTALIN.ClassLibrary
Imports PELTALIN.Utilities
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataCapture.My.Resources

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

        ''' <summary>
        ''' Appends to DataSumFL_Strata one row per distinct combination of groupColumns values
        ''' found in DataSumFL_Temp. Each row holds per-plot averages of every fuel measure and the
        ''' plot count. Existing rows in DataSumFL_Strata are not cleared here.
        ''' </summary>
        Private Sub FillFL_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

            ' Built as a DataView sort expression: each group column name followed by ASC, joined
            ' by commas. For example, groupColumns Stratum and Year give "Stratum ASC, Year ASC".
            ' The names are used exactly as given, so each must be a column of DataSumFL_Temp.
            Dim orderByClause As New StringBuilder


            ' Holds the DefaultView of DataSumFL_Temp, the same object whose Sort is set below, so
            ' it carries that sort when it is copied.
            Dim returnedRows As DataView

            ' Sorted copy of DataSumFL_Temp that the control-break loop walks. It is a separate
            ' DataTable, so reading it does not touch DataSumFL_Temp's rows.
            Dim filteredData As DataTable
            ' Summary row of the stratum being accumulated. NewDataSumFL_StrataRow creates it
            ' detached. It carries the stratum's group values for the comparison against each
            ' later row, and it is added to DataSumFL_Strata only when the stratum ends. Nothing
            ' means no stratum has been opened yet.
            Dim newDataSumRow As PELTALINSummaryDataSet.DataSumFL_StrataRow = Nothing

            ' True when the current row has the same group values as the open stratum, so its
            ' values join the running sums. False makes the loop write the open stratum and start
            ' a new one from this row.
            Dim rowMatch As Boolean = False

            ' MacroPlot values already counted into plotCount for the current stratum.
            ' List.Contains compares strings with the default case-sensitive ordinal equality, so
            ' "A1" and "a1" count as two plots.
            Dim savedMacroIDs As New List(Of String)
            ' MacroPlot values already counted into woodplotCount. It is kept apart from
            ' savedMacroIDs because a macroplot can be counted as a plot on a row without wood
            ' values, and only on a later row as a wood plot.
            Dim savedPlotIDs As New List(Of String)

            ' The Try also covers the sort. A group column missing from DataSumFL_Temp raises when
            ' Sort is set, before any row is added, and control goes to the Catch.
            Try

                ' Macroplot is dropped from the grouping so that all plots of a stratum land in
                ' one summary row and are counted as plots instead of forming their own groups.
                ' The list is the caller's object, so the caller's list loses the column as well.
                If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then
                    ' Remove takes out only the first matching entry, so a second copy of the same
                    ' name in the list would stay in the grouping.
                    groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
                End If

                ' The order of groupColumns sets the sort precedence. The first name is the
                ' primary key and later names break ties, which also fixes the order in which
                ' strata are added.
                For Each Item As String In groupColumns
                    ' The separator goes before every name but the first, so the expression never
                    ' ends with a comma.
                    If orderByClause.Length > 0 Then orderByClause.Append(", ")
                    orderByClause.Append(Item)
                    orderByClause.Append(" ASC")
                Next

                ' Grouping needs rows with equal group values to be adjacent. The sort stays set
                ' on the DefaultView of DataSumFL_Temp after this method returns. With no group
                ' columns the sort is empty and every row falls into one stratum, because the
                ' match test below then stays True.
                WorkingDataset.DataSumFL_Temp.DefaultView.Sort = orderByClause.ToString()

                ' Only a reference to the view; no rows are copied until ToTable runs.
                returnedRows = WorkingDataset.DataSumFL_Temp.DefaultView

                ' ToTable copies the view's rows in sorted order, so the loop reads a fixed
                ' snapshot rather than the live view.
                filteredData = returnedRows.ToTable()

                ' Per-stratum counters. The per-value counters only gate whether a column is
                ' written. plotCount, woodplotCount, fineplotCount, coarseplotCount and
                ' dufflittplotCount are the divisors.
                Dim plotCount As Integer
                ' Advanced only in the savedPlotIDs test, once per macroplot, so it can be smaller
                ' than the number of wood rows. Two rows of plot A that both have OneHr give 1.
                Dim woodplotCount As Integer
                ' Advanced at most once per row: in the OneHr block when OneHr is present,
                ' otherwise by the combined test after FineWood. A row with TenHr 5 and HunHr 2
                ' but no OneHr therefore adds 1, not 2.
                Dim fineplotCount As Integer
                ' Advanced at most once per row: by ThSound, or by ThRotten when ThSound is null.
                ' A row with both values adds 1.
                Dim coarseplotCount As Integer
                ' Advanced at most once per row: by Duff, or by the combined Litter and depth test
                ' when Duff is null.
                Dim dufflittplotCount As Integer

                ' Each counter from here to the end of this list counts the rows holding one
                ' measure. They are only compared with zero when the stratum is written, and none
                ' of them is used as a divisor.
                Dim onehrplotCount As Integer
                Dim tenhrplotCount As Integer
                Dim hunhrplotCount As Integer
                Dim finewoodplotCount As Integer
                Dim thsndplotCount As Integer
                Dim thrttnplotCount As Integer
                ' The class counters are named in the opposite order to their columns.
                ' thDcyszNClsM counts rows with ThousandHourDcMSzN, so thDcysz1Cls2 gates
                ' ThousandHourDc2Sz1.
                Dim thDcysz1Cls1 As Integer
                Dim thDcysz1Cls2 As Integer
                Dim thDcysz1Cls3 As Integer
                Dim thDcysz1Cls4 As Integer
                Dim thDcysz1Cls5 As Integer
                Dim thDcysz2Cls1 As Integer
                Dim thDcysz2Cls2 As Integer
                Dim thDcysz2Cls3 As Integer
                Dim thDcysz2Cls4 As Integer
                Dim thDcysz2Cls5 As Integer
                Dim thDcysz3Cls1 As Integer
                Dim thDcysz3Cls2 As Integer
                Dim thDcysz3Cls3 As Integer
                Dim thDcysz3Cls4 As Integer
                Dim thDcysz3Cls5 As Integer
                Dim thDcysz4Cls1 As Integer
                Dim thDcysz4Cls2 As Integer
                Dim thDcysz4Cls3 As Integer
                Dim thDcysz4Cls4 As Integer
                Dim thDcysz4Cls5 As Integer
                Dim thDcysz5Cls1 As Integer
                Dim thDcysz5Cls2 As Integer
                Dim thDcysz5Cls3 As Integer
                Dim thDcysz5Cls4 As Integer
                Dim thDcysz5Cls5 As Integer
                ' These six count the sound diameter-band columns Th_x_y_Snd, and the Rtn counters
                ' below count the Th_x_y_Rot columns, in the same band order.
                Dim th3_6plotCount As Integer
                Dim th6_12plotCount As Integer
                Dim th12_20plotCount As Integer
                Dim th20_35plotCount As Integer
                Dim th35_50plotCount As Integer
                Dim thGT_50plotCount As Integer
                Dim th3_6RtnplotCount As Integer
                Dim th6_12RtnplotCount As Integer
                Dim th12_20RtnplotCount As Integer
                Dim th20_35RtnplotCount As Integer
                Dim th35_50RtnplotCount As Integer
                Dim thGT_50RtnplotCount As Integer
                ' Counts value entries, not rows, so a row with OneHr and ThSound adds 2. It only
                ' decides whether TotalWood is written.
                Dim totwdplotCount As Integer
                Dim duffplotCount As Integer
                Dim littrplotCount As Integer
                ' Counts entries of the five wood measures plus Duff and Litter. Like
                ' totwdplotCount it is only a gate, because TotalAll divides by plotCount.
                Dim totplotCount As Integer
                ' The depth counters gate DuffDep, LittDep, TotDep and FuelBedDep, whose averages
                ' all divide by dufflittplotCount.
                Dim duffdepthplotcount As Integer
                Dim littdepthplotcount As Integer
                Dim totdepthplotcount As Integer
                Dim fuelbeddepthplotcount As Integer

                ' Running sums for the current stratum, reset at each change of group.
                Dim sumfromonehr As Double
                Dim sumfromtehr As Double
                Dim sumfromhuhr As Double
                Dim sumfromfinewd As Double
                Dim sumfromthsnd As Double
                Dim sumfromthrttn As Double
                ' sumfromDcyszN1hclsM holds the ThousandHourDcMSzN total, with the same swapped
                ' digit order as the class counters. For example, sumfromDcysz11hcls2 sums
                ' ThousandHourDc2Sz1.
                Dim sumfromDcysz11hcls1 As Double
                Dim sumfromDcysz11hcls2 As Double
                Dim sumfromDcysz11hcls3 As Double
                Dim sumfromDcysz11hcls4 As Double
                Dim sumfromDcysz11hcls5 As Double
                Dim sumfromDcysz21hcls1 As Double
                Dim sumfromDcysz21hcls2 As Double
                Dim sumfromDcysz21hcls3 As Double
                Dim sumfromDcysz21hcls4 As Double
                Dim sumfromDcysz21hcls5 As Double
                Dim sumfromDcysz31hcls1 As Double
                Dim sumfromDcysz31hcls2 As Double
                Dim sumfromDcysz31hcls3 As Double
                Dim sumfromDcysz31hcls4 As Double
                Dim sumfromDcysz31hcls5 As Double
                Dim sumfromDcysz41hcls1 As Double
                Dim sumfromDcysz41hcls2 As Double
                Dim sumfromDcysz41hcls3 As Double
                Dim sumfromDcysz41hcls4 As Double
                Dim sumfromDcysz41hcls5 As Double
                Dim sumfromDcysz51hcls1 As Double
                Dim sumfromDcysz51hcls2 As Double
                Dim sumfromDcysz51hcls3 As Double
                Dim sumfromDcysz51hcls4 As Double
                Dim sumfromDcysz51hcls5 As Double
                ' Sound band totals, one per Th_x_y_Snd column. The rotwdht sums below match the
                ' Th_x_y_Rot columns.
                Dim sumfrom3_6wdht As Double
                Dim sumfrom6_12wdht As Double
                Dim sumfrom12_20wdht As Double
                Dim sumfrom20_35wdht As Double
                Dim sumfrom35_50wdht As Double
                Dim sumfromGT_50wdht As Double
                Dim sumfrom3_6rotwdht As Double
                Dim sumfrom6_12rotwdht As Double
                Dim sumfrom12_20rotwdht As Double
                Dim sumfrom20_35rotwdht As Double
                Dim sumfrom35_50rotwdht As Double
                Dim sumfromGT_50rotwdht As Double
                ' Sum of OneHr, TenHr, HunHr, ThSound and ThRotten over the stratum's rows.
                ' FineWood, the class columns and the band columns are not part of it.
                Dim sumfromtotwd As Double
                Dim sumfromduff As Double
                Dim sumfromlittr As Double
                ' The same five wood measures plus Duff and Litter. Depths and FineWood are left
                ' out.
                Dim sumfromtotall As Double
                ' Depth sums, each divided by dufflittplotCount when the stratum is written.
                Dim sumfromduffdepth As Double
                Dim sumfromlittrdepth As Double
                Dim sumfromtotaldepth As Double
                Dim sumfromfuelbeddepth As Double

                ' Control-break pass: rows arrive sorted by the group columns, so each stratum is
                ' one contiguous run of rows. A stratum's totals are written only when the next
                ' row's group values differ or the rows run out. If the sort stopped matching the
                ' columns compared below, one stratum would split into several summary rows.
                For Each DSRow As DataRow In filteredData.Rows

                    ' rowMatch starts False so that the very first row, while newDataSumRow is
                    ' still Nothing, opens a stratum.
                    rowMatch = False

                    ' The group comparison runs only once a stratum is open. On the first row
                    ' rowMatch stays False and the code below opens the first stratum.
                    If newDataSumRow IsNot Nothing Then
                        ' Preset to True so that with an empty groupColumns the inner loop never
                        ' runs and every row continues the open stratum.
                        rowMatch = True
                        For Each Item As String In groupColumns
                            ' Each column's result overwrites rowMatch, and the loop exits on the
                            ' first False, so rowMatch ends True only if every group column
                            ' matched. The right-hand value is the one copied from the stratum's
                            ' first row. For a DBNull group value nothing was copied, so the
                            ' comparison reads the summary row's unassigned field.
                            rowMatch = CompareColumnValues(DSRow(Item), newDataSumRow(Item))
                            If Not rowMatch Then Exit For
                        Next
                        ' On a change of group the finished stratum is written before the new row
                        ' is started below. This block and the one after the loop must stay
                        ' identical, or the last stratum would be averaged differently from the
                        ' others.
                        If Not rowMatch Then
                            ' All fine-fuel averages divide by fineplotCount, the rows with a
                            ' OneHr, TenHr, HunHr or FineWood value, not by the count of rows
                            ' holding the value itself. That
                            ' per-value count only decides whether the column is set at all, so a
                            ' measure no row had stays unassigned instead of becoming zero.
                            ' Example: OneHr 2 and 4 over two rows gives 6 / 2 = 3.
                            If onehrplotCount > 0 Then newDataSumRow.OneHr = sumfromonehr / fineplotCount
                            ' Each gate here means fineplotCount is at least 1, because any row
                            ' holding OneHr, TenHr, HunHr or FineWood advances it. Two rows that
                            ' both have OneHr, one of them also with TenHr 6, give fineplotCount 2
                            ' and TenHr 6 / 2 = 3, not 6 / 1.
                            If tenhrplotCount > 0 Then newDataSumRow.TenHr = sumfromtehr / fineplotCount
                            If hunhrplotCount > 0 Then newDataSumRow.HunHr = sumfromhuhr / fineplotCount
                            ' A row with only FineWood still raises fineplotCount, so it lowers
                            ' the OneHr, TenHr and HunHr averages of its stratum. OneHr 6 on one
                            ' row and a FineWood-only row give OneHr 6 / 2 = 3.
                            If finewoodplotCount > 0 Then newDataSumRow.FineWood = sumfromfinewd / fineplotCount
                            ' Every large-wood column divides by coarseplotCount, the rows with a
                            ' ThSound or ThRotten value. This covers each decay and size class and each sound
                            ' or rotten diameter band. A row with ThSound but no entry for a class
                            ' adds nothing to that class yet still counts. With three such rows
                            ' and one class value of 6, the class average is 6 / 3 = 2.
                            If thsndplotCount > 0 Then newDataSumRow.ThSound = sumfromthsnd / coarseplotCount
                            ' ThRotten shares coarseplotCount with ThSound. One row with ThSound 8
                            ' and another with only ThRotten 4 give coarseplotCount 2, ThSound 8 /
                            ' 2 = 4 and ThRotten 4 / 2 = 2. Either gate passing means
                            ' coarseplotCount is at least 1.
                            If thrttnplotCount > 0 Then newDataSumRow.ThRotten = sumfromthrttn / coarseplotCount
                            If thDcysz1Cls1 > 0 _
                                Then newDataSumRow.ThousandHourDc1Sz1 = sumfromDcysz11hcls1 / coarseplotCount
                            ' When editing this list, match each gate and sum to its column by the
                            ' digit after Cls (the Dc number) and the digit after Dcysz (the Sz
                            ' number). A mismatch would silently write one class's total into
                            ' another class's column.
                            If thDcysz1Cls2 > 0 _
                                Then newDataSumRow.ThousandHourDc2Sz1 = sumfromDcysz11hcls2 / coarseplotCount
                            If thDcysz1Cls3 > 0 _
                                Then newDataSumRow.ThousandHourDc3Sz1 = sumfromDcysz11hcls3 / coarseplotCount
                            If thDcysz1Cls4 > 0 _
                                Then newDataSumRow.ThousandHourDc4Sz1 = sumfromDcysz11hcls4 / coarseplotCount
                            If thDcysz1Cls5 > 0 _
                                Then newDataSumRow.ThousandHourDc5Sz1 = sumfromDcysz11hcls5 / coarseplotCount
                            ' Size class 2 follows the same pattern: gate thDcysz2ClsM, sum
                            ' sumfromDcysz21hclsM, column ThousandHourDcMSz2.
                            If thDcysz2Cls1 > 0 _
                                Then newDataSumRow.ThousandHourDc1Sz2 = sumfromDcysz21hcls1 / coarseplotCount
                            If thDcysz2Cls2 > 0 _
                                Then newDataSumRow.ThousandHourDc2Sz2 = sumfromDcysz21hcls2 / coarseplotCount
                            If thDcysz2Cls3 > 0 _
                                Then newDataSumRow.ThousandHourDc3Sz2 = sumfromDcysz21hcls3 / coarseplotCount
                            If thDcysz2Cls4 > 0 _
                                Then newDataSumRow.ThousandHourDc4Sz2 = sumfromDcysz21hcls4 / coarseplotCount
                            If thDcysz2Cls5 > 0 _
                                Then newDataSumRow.ThousandHourDc5Sz2 = sumfromDcysz21hcls5 / coarseplotCount
                            If thDcysz3Cls1 > 0 _
                                Then newDataSumRow.ThousandHourDc1Sz3 = sumfromDcysz31hcls1 / coarseplotCount
                            If thDcysz3Cls2 > 0 _
                                Then newDataSumRow.ThousandHourDc2Sz3 = sumfromDcysz31hcls2 / coarseplotCount
                            If thDcysz3Cls3 > 0 _
                                Then newDataSumRow.ThousandHourDc3Sz3 = sumfromDcysz31hcls3 / coarseplotCount
                            If thDcysz3Cls4 > 0 _
                                Then newDataSumRow.ThousandHourDc4Sz3 = sumfromDcysz31hcls4 / coarseplotCount
                            If thDcysz3Cls5 > 0 _
                                Then newDataSumRow.ThousandHourDc5Sz3 = sumfromDcysz31hcls5 / coarseplotCount
                            If thDcysz4Cls1 > 0 _
                                Then newDataSumRow.ThousandHourDc1Sz4 = sumfromDcysz41hcls1 / coarseplotCount
                            If thDcysz4Cls2 > 0 _
                                Then newDataSumRow.ThousandHourDc2Sz4 = sumfromDcysz41hcls2 / coarseplotCount
                            If thDcysz4Cls3 > 0 _
                                Then newDataSumRow.ThousandHourDc3Sz4 = sumfromDcysz41hcls3 / coarseplotCount
                            If thDcysz4Cls4 > 0 _
                                Then newDataSumRow.ThousandHourDc4Sz4 = sumfromDcysz41hcls4 / coarseplotCount
                            If thDcysz4Cls5 > 0 _
                                Then newDataSumRow.ThousandHourDc5Sz4 = sumfromDcysz41hcls5 / coarseplotCount
                            If thDcysz5Cls1 > 0 _
                                Then newDataSumRow.ThousandHourDc1Sz5 = sumfromDcysz51hcls1 / coarseplotCount
                            If thDcysz5Cls2 > 0 _
                                Then newDataSumRow.ThousandHourDc2Sz5 = sumfromDcysz51hcls2 / coarseplotCount
                            If thDcysz5Cls3 > 0 _
                                Then newDataSumRow.ThousandHourDc3Sz5 = sumfromDcysz51hcls3 / coarseplotCount
                            If thDcysz5Cls4 > 0 _
                                Then newDataSumRow.ThousandHourDc4Sz5 = sumfromDcysz51hcls4 / coarseplotCount
                            If thDcysz5Cls5 > 0 _
                                Then newDataSumRow.ThousandHourDc5Sz5 = sumfromDcysz51hcls5 / coarseplotCount
                            ' Band averages use their own counters only as gates. A band present
                            ' on one row of a stratum still divides by every coarse row of that
                            ' stratum.
                            If th3_6plotCount > 0 Then newDataSumRow.Th_3_6_Snd = sumfrom3_6wdht / coarseplotCount
                            If th6_12plotCount > 0 Then newDataSumRow.Th_6_12_Snd = sumfrom6_12wdht / coarseplotCount
                            If th12_20plotCount > 0 _
                                Then newDataSumRow.Th_12_20_Snd = sumfrom12_20wdht / coarseplotCount
                            If th20_35plotCount > 0 _
                                Then newDataSumRow.Th_20_35_Snd = sumfrom20_35wdht / coarseplotCount
                            If th35_50plotCount > 0 _
                                Then newDataSumRow.Th_35_50_Snd = sumfrom35_50wdht / coarseplotCount
                            If thGT_50plotCount > 0 _
                                Then newDataSumRow.Th_GT_50_Snd = sumfromGT_50wdht / coarseplotCount
                            ' Rotten bands mirror the sound bands: gated by their Rtn counters and
                            ' divided by coarseplotCount.
                            If th3_6RtnplotCount > 0 _
                                Then newDataSumRow.Th_3_6_Rot = sumfrom3_6rotwdht / coarseplotCount
                            If th6_12RtnplotCount > 0 _
                                Then newDataSumRow.Th_6_12_Rot = sumfrom6_12rotwdht / coarseplotCount
                            If th12_20RtnplotCount > 0 _
                                Then newDataSumRow.Th_12_20_Rot = sumfrom12_20rotwdht / coarseplotCount
                            If th20_35RtnplotCount > 0 _
                                Then newDataSumRow.Th_20_35_Rot = sumfrom20_35rotwdht / coarseplotCount
                            If th35_50RtnplotCount > 0 _
                                Then newDataSumRow.Th_35_50_Rot = sumfrom35_50rotwdht / coarseplotCount
                            If thGT_50RtnplotCount > 0 _
                                Then newDataSumRow.Th_GT_50_Rot = sumfromGT_50rotwdht / coarseplotCount
                            ' TotalWood divides by woodplotCount, the distinct macroplots with
                            ' OneHr, TenHr, HunHr, ThSound or ThRotten. TotalAll divides by
                            ' plotCount, all distinct
                            ' macroplots in the stratum. Both differ from the row counts used
                            ' above when one macroplot has several rows. Example: plot A has OneHr
                            ' 2, ThSound 10 and Duff 4, and plot B has OneHr 4 and Litter 1.
                            ' TotalWood = (2 + 4 + 10) / 2 = 8, TotalAll = (16 + 4 + 1) / 2 =
                            ' 10.5, and Litter = 1 / 2 = 0.5 because both plots have a duff or
                            ' litter value.
                            If totwdplotCount > 0 Then newDataSumRow.TotalWood = sumfromtotwd / woodplotCount
                            ' Duff, Litter and all four depth averages share one divisor,
                            ' dufflittplotCount, the rows with a Duff, Litter or depth value.
                            If duffplotCount > 0 Then newDataSumRow.Duff = sumfromduff / dufflittplotCount
                            ' Litter's divisor is at least 1 whenever this gate passes, because a
                            ' row with Litter and no Duff advances dufflittplotCount through the
                            ' combined test.
                            If littrplotCount > 0 Then newDataSumRow.Litter = sumfromlittr / dufflittplotCount
                            ' Gated by the entry count but divided by plotCount, which counts
                            ' every macroplot in the stratum, even one with none of the seven
                            ' summed measures. Plot A with Duff 4 and plot B with only FuelBedDep
                            ' 10 give TotalAll 4 / 2 = 2.
                            If totplotCount > 0 Then newDataSumRow.TotalAll = sumfromtotall / plotCount
                            ' Rows of Duff 3 with DuffDep 1, plus a row with only LittDep 2, give
                            ' dufflittplotCount 2, DuffDep 1 / 2 = 0.5 and LittDep 2 / 2 = 1.
                            If duffdepthplotcount > 0 Then newDataSumRow.DuffDep = sumfromduffdepth / dufflittplotCount
                            If littdepthplotcount > 0 _
                                Then newDataSumRow.LittDep = sumfromlittrdepth / dufflittplotCount
                            If totdepthplotcount > 0 _
                                Then newDataSumRow.TotDep = sumfromtotaldepth / dufflittplotCount
                            ' A row holding only FuelBedDep raises dufflittplotCount too, so it
                            ' lowers Duff and Litter. Duff 4 on one row plus a FuelBedDep-only row
                            ' give Duff 4 / 2 = 2.
                            If fuelbeddepthplotcount > 0 _
                                Then newDataSumRow.FuelBedDep = sumfromfuelbeddepth / dufflittplotCount

                            ' PlotCount is the distinct macroplot count, the same number TotalAll
                            ' divides by.
                            newDataSumRow.PlotCount = plotCount
                            ' Adding attaches the detached row built during the stratum, so rows
                            ' reach DataSumFL_Strata in the sort order of their group values.
                            ' Because rowMatch is False, newDataSumRow is replaced by a fresh row
                            ' in the block just below.
                            WorkingDataset.DataSumFL_Strata.AddDataSumFL_StrataRow(newDataSumRow)
                        End If
                    End If

                    ' Starts a new stratum. The group values come from its first row, and every
                    ' sum and counter is reset so nothing carries over from the previous stratum.
                    If Not rowMatch Then
                        ' A new typed row starts detached and holds only column defaults. Measure
                        ' columns are assigned later, and only when their gate passes at write
                        ' time.
                        newDataSumRow = WorkingDataset.DataSumFL_Strata.NewDataSumFL_StrataRow()
                        ' Every group column must exist under the same name in both DataSumFL_Temp
                        ' and DataSumFL_Strata, because values are read from one and written to
                        ' the other. A missing name raises and control goes to the Catch.
                        For Each Item As String In groupColumns
                            ' DBNull group values are not copied, which leaves that field
                            ' unassigned in the summary row.
                            If Not IsDBNull(DSRow(Item)) Then newDataSumRow(Item) = DSRow(Item)
                        Next

                        ' A new measure needs four things to stay consistent: a reset here, an
                        ' accumulation in the row code below, and an identical write in both write
                        ' blocks.
                        sumfromonehr = 0
                        sumfromtehr = 0
                        sumfromhuhr = 0
                        sumfromfinewd = 0
                        sumfromthsnd = 0
                        sumfromthrttn = 0
                        sumfromDcysz11hcls1 = 0
                        sumfromDcysz11hcls2 = 0
                        sumfromDcysz11hcls3 = 0
                        sumfromDcysz11hcls4 = 0
                        sumfromDcysz11hcls5 = 0
                        sumfromDcysz21hcls1 = 0
                        sumfromDcysz21hcls2 = 0
                        sumfromDcysz21hcls3 = 0
                        sumfromDcysz21hcls4 = 0
                        sumfromDcysz21hcls5 = 0
                        sumfromDcysz31hcls1 = 0
                        sumfromDcysz31hcls2 = 0
                        sumfromDcysz31hcls3 = 0
                        sumfromDcysz31hcls4 = 0
                        sumfromDcysz31hcls5 = 0
                        sumfromDcysz41hcls1 = 0
                        sumfromDcysz41hcls2 = 0
                        sumfromDcysz41hcls3 = 0
                        sumfromDcysz41hcls4 = 0
                        sumfromDcysz41hcls5 = 0
                        sumfromDcysz51hcls1 = 0
                        sumfromDcysz51hcls2 = 0
                        sumfromDcysz51hcls3 = 0
                        sumfromDcysz51hcls4 = 0
                        sumfromDcysz51hcls5 = 0
                        sumfrom3_6wdht = 0
                        sumfrom6_12wdht = 0
                        sumfrom12_20wdht = 0
                        sumfrom20_35wdht = 0
                        sumfrom35_50wdht = 0
                        sumfromGT_50wdht = 0
                        sumfrom3_6rotwdht = 0
                        sumfrom6_12rotwdht = 0
                        sumfrom12_20rotwdht = 0
                        sumfrom20_35rotwdht = 0
                        sumfrom35_50rotwdht = 0
                        sumfromGT_50rotwdht = 0
                        sumfromtotwd = 0
                        sumfromduff = 0
                        sumfromlittr = 0
                        sumfromtotall = 0
                        sumfromduffdepth = 0
                        sumfromlittrdepth = 0
                        sumfromtotaldepth = 0
                        sumfromfuelbeddepth = 0
                        onehrplotCount = 0
                        tenhrplotCount = 0
                        hunhrplotCount = 0
                        finewoodplotCount = 0
                        thsndplotCount = 0
                        thrttnplotCount = 0
                        thDcysz1Cls1 = 0
                        thDcysz1Cls2 = 0
                        thDcysz1Cls3 = 0
                        thDcysz1Cls4 = 0
                        thDcysz1Cls5 = 0
                        thDcysz2Cls1 = 0
                        thDcysz2Cls2 = 0
                        thDcysz2Cls3 = 0
                        thDcysz2Cls4 = 0
                        thDcysz2Cls5 = 0
                        thDcysz3Cls1 = 0
                        thDcysz3Cls2 = 0
                        thDcysz3Cls3 = 0
                        thDcysz3Cls4 = 0
                        thDcysz3Cls5 = 0
                        thDcysz4Cls1 = 0
                        thDcysz4Cls2 = 0
                        thDcysz4Cls3 = 0
                        thDcysz4Cls4 = 0
                        thDcysz4Cls5 = 0
                        thDcysz5Cls1 = 0
                        thDcysz5Cls2 = 0
                        thDcysz5Cls3 = 0
                        thDcysz5Cls4 = 0
                        thDcysz5Cls5 = 0
                        th3_6plotCount = 0
                        th6_12plotCount = 0
                        th12_20plotCount = 0
                        th20_35plotCount = 0
                        th35_50plotCount = 0
                        thGT_50plotCount = 0
                        th3_6RtnplotCount = 0
                        th6_12RtnplotCount = 0
                        th12_20RtnplotCount = 0
                        th20_35RtnplotCount = 0
                        th35_50RtnplotCount = 0
                        thGT_50RtnplotCount = 0
                        totwdplotCount = 0
                        duffplotCount = 0
                        littrplotCount = 0
                        totplotCount = 0
                        duffdepthplotcount = 0
                        littdepthplotcount = 0
                        totdepthplotcount = 0
                        fuelbeddepthplotcount = 0
                        ' The five divisors are reset here as well. fineplotCount, coarseplotCount
                        ' and dufflittplotCount are rebuilt from this stratum's rows, while
                        ' plotCount and woodplotCount are rebuilt through the ID lists cleared
                        ' next.
                        fineplotCount = 0
                        coarseplotCount = 0
                        dufflittplotCount = 0
                        plotCount = 0
                        woodplotCount = 0

                        ' Cleared per stratum so macroplot counts are distinct within one stratum,
                        ' not across the whole table.
                        savedMacroIDs.Clear()
                        savedPlotIDs.Clear()

                    End If

                    ' plotCount counts distinct macroplots, not rows, so a macroplot seen on
                    ' several rows of the stratum counts once. A null MacroPlot makes CStr throw,
                    ' which ends the whole build through the Catch below.
                    If Not savedMacroIDs.Contains(CStr(DSRow("MacroPlot"))) Then
                        savedMacroIDs.Add(CStr(DSRow("MacroPlot")))
                        ' Every processed row reaches this test, so plotCount is at least 1 for
                        ' any stratum that is written.
                        plotCount = plotCount + 1
                    End If

                    ' woodplotCount counts a macroplot once per stratum if any of its rows has
                    ' OneHr, TenHr, HunHr, ThSound or ThRotten. "OneHR" still finds the OneHr column because DataRow
                    ' lookup by name falls back to a case-insensitive match when that match is
                    ' unique.
                    If Not savedPlotIDs.Contains(CStr(DSRow("MacroPlot"))) And (Not DSRow.IsNull("OneHR") Or _
                                                                                Not DSRow.IsNull("TenHr") Or _
                                                                                Not DSRow.IsNull("HunHr") Or _
                                                                                Not DSRow.IsNull("ThSound") Or _
                                                                                Not DSRow.IsNull("ThRotten")) Then
                        ' Plot A's first row has only Duff, so it adds to plotCount but not here.
                        ' Its second row has OneHr, so A is added now and woodplotCount becomes 1.
                        ' A third A row with ThSound adds nothing more.
                        savedPlotIDs.Add(CStr(DSRow("MacroPlot")))
                        woodplotCount = woodplotCount + 1
                    End If


                    ' OneHr, TenHr, HunHr, ThSound and ThRotten each feed both the TotalWood and
                    ' TotalAll sums. A row with any fine-fuel value advances fineplotCount once,
                    ' the divisor of every fine-fuel average.
                    If Not DSRow.IsNull("OneHr") Then
                        ' CDbl converts the cell to Double. A value it cannot convert raises an
                        ' exception, and the Catch then ends the whole build.
                        sumfromonehr += CDbl(DSRow("OneHr"))
                        sumfromtotwd += CDbl(DSRow("OneHr"))
                        sumfromtotall += CDbl(DSRow("OneHr"))
                        onehrplotCount = onehrplotCount + 1
                        totwdplotCount = totwdplotCount + 1
                        totplotCount = totplotCount + 1
                        ' OneHr is the only fine measure that advances fineplotCount directly. The
                        ' other three go through the combined test after FineWood, which skips
                        ' rows already counted here.
                        fineplotCount = fineplotCount + 1
                    End If

                    ' TenHr feeds both totals but not fineplotCount. The combined test below
                    ' counts its row when OneHr is missing.
                    If Not DSRow.IsNull("TenHr") Then
                        sumfromtehr += CDbl(DSRow("TenHr"))
                        sumfromtotwd += CDbl(DSRow("TenHr"))
                        sumfromtotall += CDbl(DSRow("TenHr"))
                        tenhrplotCount = tenhrplotCount + 1
                        totwdplotCount = totwdplotCount + 1
                        totplotCount = totplotCount + 1
                    End If

                    ' HunHr is handled like TenHr: it adds to both totals, and its row is counted
                    ' toward fineplotCount only by the combined test.
                    If Not DSRow.IsNull("HunHr") Then
                        sumfromhuhr += CDbl(DSRow("HunHr"))
                        sumfromtotwd += CDbl(DSRow("HunHr"))
                        sumfromtotall += CDbl(DSRow("HunHr"))
                        hunhrplotCount = hunhrplotCount + 1
                        totwdplotCount = totwdplotCount + 1
                        totplotCount = totplotCount + 1
                    End If

                    ' FineWood is averaged on its own and is never added to TotalWood or TotalAll.
                    If Not DSRow.IsNull("FineWood") Then
                        ' FineWood adds no entry to totwdplotCount or totplotCount, and the
                        ' woodplot test does not look at it. A row with only FineWood therefore
                        ' never enables TotalWood or TotalAll.
                        sumfromfinewd += CDbl(DSRow("FineWood"))
                        finewoodplotCount = finewoodplotCount + 1
                    End If

                    ' Fires only when OneHr is null and at least one of TenHr, HunHr or FineWood
                    ' is present. A row with OneHr 2 was already counted above. A row with TenHr 5
                    ' and HunHr 1 is counted here once. A row with all four null is not counted.
                    If DSRow.IsNull("OneHr") And Not (DSRow.IsNull("TenHr") And DSRow.IsNull("HunHr") And _
                                                      DSRow.IsNull("FineWood")) Then
                        fineplotCount = fineplotCount + 1
                    End If

                    ' A row with ThSound or ThRotten advances coarseplotCount once, the divisor
                    ' for all large-wood averages. The class and band columns do not.
                    If Not DSRow.IsNull("ThSound") Then
                        ' ThSound feeds its own average and both totals, and it is the first way a
                        ' row enters coarseplotCount.
                        sumfromthsnd += CDbl(DSRow("ThSound"))
                        sumfromtotwd += CDbl(DSRow("ThSound"))
                        sumfromtotall += CDbl(DSRow("ThSound"))
                        thsndplotCount = thsndplotCount + 1
                        totwdplotCount = totwdplotCount + 1
                        totplotCount = totplotCount + 1
                        coarseplotCount = coarseplotCount + 1
                    End If

                    If Not DSRow.IsNull("ThRotten") Then
                        sumfromthrttn += CDbl(DSRow("ThRotten"))
                        sumfromtotwd += CDbl(DSRow("ThRotten"))
                        sumfromtotall += CDbl(DSRow("ThRotten"))
                        thrttnplotCount = thrttnplotCount + 1
                        totwdplotCount = totwdplotCount + 1
                        totplotCount = totplotCount + 1
                        ' The IsNull check keeps a row with both ThSound and ThRotten at one
                        ' coarse row. ThSound 3 and ThRotten 1 on the same row give
                        ' coarseplotCount 1, not 2.
                        If DSRow.IsNull("ThSound") Then coarseplotCount = coarseplotCount + 1
                    End If

                    ' Class columns add only to their own sums. They are not part of TotalWood or
                    ' TotalAll.
                    If Not DSRow.IsNull("ThousandHourDc1Sz1") Then
                        sumfromDcysz11hcls1 += CDbl(DSRow("ThousandHourDc1Sz1"))
                        thDcysz1Cls1 = thDcysz1Cls1 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc2Sz1") Then
                        sumfromDcysz11hcls2 += CDbl(DSRow("ThousandHourDc2Sz1"))
                        thDcysz1Cls2 = thDcysz1Cls2 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc3Sz1") Then
                        sumfromDcysz11hcls3 += CDbl(DSRow("ThousandHourDc3Sz1"))
                        thDcysz1Cls3 = thDcysz1Cls3 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc4Sz1") Then
                        sumfromDcysz11hcls4 += CDbl(DSRow("ThousandHourDc4Sz1"))
                        thDcysz1Cls4 = thDcysz1Cls4 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc5Sz1") Then
                        sumfromDcysz11hcls5 += CDbl(DSRow("ThousandHourDc5Sz1"))
                        thDcysz1Cls5 = thDcysz1Cls5 + 1
                    End If

                    ' From here the Sz digit of the column is 2 while the Dc digit runs from 1 to
                    ' 5, matching thDcysz2ClsM and sumfromDcysz21hclsM.
                    If Not DSRow.IsNull("ThousandHourDc1Sz2") Then
                        sumfromDcysz21hcls1 += CDbl(DSRow("ThousandHourDc1Sz2"))
                        thDcysz2Cls1 = thDcysz2Cls1 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc2Sz2") Then
                        sumfromDcysz21hcls2 += CDbl(DSRow("ThousandHourDc2Sz2"))
                        thDcysz2Cls2 = thDcysz2Cls2 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc3Sz2") Then
                        sumfromDcysz21hcls3 += CDbl(DSRow("ThousandHourDc3Sz2"))
                        thDcysz2Cls3 = thDcysz2Cls3 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc4Sz2") Then
                        sumfromDcysz21hcls4 += CDbl(DSRow("ThousandHourDc4Sz2"))
                        thDcysz2Cls4 = thDcysz2Cls4 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc5Sz2") Then
                        sumfromDcysz21hcls5 += CDbl(DSRow("ThousandHourDc5Sz2"))
                        thDcysz2Cls5 = thDcysz2Cls5 + 1
                    End If

                    ' Size class 3 block: columns ThousandHourDcMSz3 feed thDcysz3ClsM and
                    ' sumfromDcysz31hclsM.
                    If Not DSRow.IsNull("ThousandHourDc1Sz3") Then
                        sumfromDcysz31hcls1 += CDbl(DSRow("ThousandHourDc1Sz3"))
                        thDcysz3Cls1 = thDcysz3Cls1 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc2Sz3") Then
                        sumfromDcysz31hcls2 += CDbl(DSRow("ThousandHourDc2Sz3"))
                        thDcysz3Cls2 = thDcysz3Cls2 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc3Sz3") Then
                        sumfromDcysz31hcls3 += CDbl(DSRow("ThousandHourDc3Sz3"))
                        thDcysz3Cls3 = thDcysz3Cls3 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc4Sz3") Then
                        sumfromDcysz31hcls4 += CDbl(DSRow("ThousandHourDc4Sz3"))
                        thDcysz3Cls4 = thDcysz3Cls4 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc5Sz3") Then
                        sumfromDcysz31hcls5 += CDbl(DSRow("ThousandHourDc5Sz3"))
                        thDcysz3Cls5 = thDcysz3Cls5 + 1
                    End If

                    ' Size class 4 block: columns ThousandHourDcMSz4 feed thDcysz4ClsM and
                    ' sumfromDcysz41hclsM.
                    If Not DSRow.IsNull("ThousandHourDc1Sz4") Then
                        sumfromDcysz41hcls1 += CDbl(DSRow("ThousandHourDc1Sz4"))
                        thDcysz4Cls1 = thDcysz4Cls1 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc2Sz4") Then
                        sumfromDcysz41hcls2 += CDbl(DSRow("ThousandHourDc2Sz4"))
                        thDcysz4Cls2 = thDcysz4Cls2 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc3Sz4") Then
                        sumfromDcysz41hcls3 += CDbl(DSRow("ThousandHourDc3Sz4"))
                        thDcysz4Cls3 = thDcysz4Cls3 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc4Sz4") Then
                        sumfromDcysz41hcls4 += CDbl(DSRow("ThousandHourDc4Sz4"))
                        thDcysz4Cls4 = thDcysz4Cls4 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc5Sz4") Then
                        sumfromDcysz41hcls5 += CDbl(DSRow("ThousandHourDc5Sz4"))
                        thDcysz4Cls5 = thDcysz4Cls5 + 1
                    End If

                    ' Size class 5 block: columns ThousandHourDcMSz5 feed thDcysz5ClsM and
                    ' sumfromDcysz51hclsM.
                    If Not DSRow.IsNull("ThousandHourDc1Sz5") Then
                        sumfromDcysz51hcls1 += CDbl(DSRow("ThousandHourDc1Sz5"))
                        thDcysz5Cls1 = thDcysz5Cls1 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc2Sz5") Then
                        sumfromDcysz51hcls2 += CDbl(DSRow("ThousandHourDc2Sz5"))
                        thDcysz5Cls2 = thDcysz5Cls2 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc3Sz5") Then
                        sumfromDcysz51hcls3 += CDbl(DSRow("ThousandHourDc3Sz5"))
                        thDcysz5Cls3 = thDcysz5Cls3 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc4Sz5") Then
                        sumfromDcysz51hcls4 += CDbl(DSRow("ThousandHourDc4Sz5"))
                        thDcysz5Cls4 = thDcysz5Cls4 + 1
                    End If

                    If Not DSRow.IsNull("ThousandHourDc5Sz5") Then
                        sumfromDcysz51hcls5 += CDbl(DSRow("ThousandHourDc5Sz5"))
                        thDcysz5Cls5 = thDcysz5Cls5 + 1
                    End If

                    ' Sound band columns add only to their own sums, like the class columns.
                    ' TotalWood and TotalAll never include them.
                    If Not DSRow.IsNull("Th_3_6_Snd") Then
                        sumfrom3_6wdht += CDbl(DSRow("Th_3_6_Snd"))
                        th3_6plotCount = th3_6plotCount + 1
                    End If

                    If Not DSRow.IsNull("Th_6_12_Snd") Then
                        sumfrom6_12wdht += CDbl(DSRow("Th_6_12_Snd"))
                        th6_12plotCount = th6_12plotCount + 1
                    End If

                    If Not DSRow.IsNull("Th_12_20_Snd") Then
                        sumfrom12_20wdht += CDbl(DSRow("Th_12_20_Snd"))
                        th12_20plotCount = th12_20plotCount + 1
                    End If

                    If Not DSRow.IsNull("Th_20_35_Snd") Then
                        sumfrom20_35wdht += CDbl(DSRow("Th_20_35_Snd"))
                        th20_35plotCount = th20_35plotCount + 1
                    End If

                    If Not DSRow.IsNull("Th_35_50_Snd") Then
                        sumfrom35_50wdht += CDbl(DSRow("Th_35_50_Snd"))
                        th35_50plotCount = th35_50plotCount + 1
                    End If

                    ' Th_Gt_50_Snd differs from the Th_GT_50_Snd property only in letter case. The
                    ' name lookup resolves it the same way as the OneHR lookup above.
                    If Not DSRow.IsNull("Th_Gt_50_Snd") Then
                        sumfromGT_50wdht += CDbl(DSRow("Th_Gt_50_Snd"))
                        thGT_50plotCount = thGT_50plotCount + 1
                    End If

                    ' Rotten bands mirror the sound bands, each with its Rtn counter and rotwdht
                    ' sum.
                    If Not DSRow.IsNull("Th_3_6_Rot") Then
                        sumfrom3_6rotwdht += CDbl(DSRow("Th_3_6_Rot"))
                        th3_6RtnplotCount = th3_6RtnplotCount + 1
                    End If

                    If Not DSRow.IsNull("Th_6_12_Rot") Then
                        sumfrom6_12rotwdht += CDbl(DSRow("Th_6_12_Rot"))
                        th6_12RtnplotCount = th6_12RtnplotCount + 1
                    End If

                    If Not DSRow.IsNull("Th_12_20_Rot") Then
                        sumfrom12_20rotwdht += CDbl(DSRow("Th_12_20_Rot"))
                        th12_20RtnplotCount = th12_20RtnplotCount + 1
                    End If

                    If Not DSRow.IsNull("Th_20_35_Rot") Then
                        sumfrom20_35rotwdht += CDbl(DSRow("Th_20_35_Rot"))
                        th20_35RtnplotCount = th20_35RtnplotCount + 1
                    End If

                    If Not DSRow.IsNull("Th_35_50_Rot") Then
                        sumfrom35_50rotwdht += CDbl(DSRow("Th_35_50_Rot"))
                        th35_50RtnplotCount = th35_50RtnplotCount + 1
                    End If

                    If Not DSRow.IsNull("Th_Gt_50_Rot") Then
                        sumfromGT_50rotwdht += CDbl(DSRow("Th_Gt_50_Rot"))
                        thGT_50RtnplotCount = thGT_50RtnplotCount + 1
                    End If

                    ' Duff and Litter add to TotalAll but not to TotalWood. A row with any Duff,
                    ' Litter or depth value advances dufflittplotCount once.
                    If Not DSRow.IsNull("Duff") Then
                        sumfromduff += CDbl(DSRow("Duff"))
                        sumfromtotall += CDbl(DSRow("Duff"))
                        duffplotCount = duffplotCount + 1
                        totplotCount = totplotCount + 1
                        ' Duff is the only measure in this group that advances dufflittplotCount
                        ' directly. Litter and the depths go through the combined test at the end
                        ' of the row.
                        dufflittplotCount = dufflittplotCount + 1
                    End If

                    ' Litter feeds TotalAll, not TotalWood, and leaves dufflittplotCount to the
                    ' combined test below.
                    If Not DSRow.IsNull("Litter") Then
                        sumfromlittr += CDbl(DSRow("Litter"))
                        sumfromtotall += CDbl(DSRow("Litter"))
                        littrplotCount = littrplotCount + 1
                        totplotCount = totplotCount + 1
                    End If

                    ' Depths are averaged alone and never enter TotalAll.
                    If Not DSRow.IsNull("DuffDep") Then
                        ' Depths never reach totplotCount. A stratum with only depth values
                        ' therefore leaves TotalAll unwritten, while PlotCount still counts its
                        ' plots.
                        sumfromduffdepth += CDbl(DSRow("DuffDep"))
                        duffdepthplotcount = duffdepthplotcount + 1
                    End If

                    If Not DSRow.IsNull("LittDep") Then
                        sumfromlittrdepth += CDbl(DSRow("LittDep"))
                        littdepthplotcount = littdepthplotcount + 1
                    End If

                    If Not DSRow.IsNull("TotDep") Then
                        sumfromtotaldepth += CDbl(DSRow("TotDep"))
                        totdepthplotcount = totdepthplotcount + 1
                    End If

                    If Not DSRow.IsNull("FuelBedDep") Then
                        sumfromfuelbeddepth += CDbl(DSRow("FuelBedDep"))
                        fuelbeddepthplotcount = fuelbeddepthplotcount + 1
                    End If

                    ' Fires only when Duff is null and at least one of Litter, DuffDep, LittDep,
                    ' TotDep or FuelBedDep is present, so each row adds at most 1. A row with
                    ' Litter 2 and TotDep 5 but no Duff adds 1. A row with none of the six adds
                    ' nothing.
                    If DSRow.IsNull("Duff") And Not (DSRow.IsNull("Litter") And DSRow.IsNull("DuffDep") And _
                                                     DSRow.IsNull("LittDep") And DSRow.IsNull("TotDep") And _
                                                     DSRow.IsNull("FuelBedDep")) Then
                        dufflittplotCount = dufflittplotCount + 1
                    End If

                Next

                ' The last stratum never sees a group change inside the loop, so it is written
                ' here. With no input rows newDataSumRow is still Nothing and nothing is added.
                If newDataSumRow IsNot Nothing Then
                    ' The counters here still hold the last stratum's values, since they were last
                    ' reset when that stratum opened.
                    If onehrplotCount > 0 Then newDataSumRow.OneHr = sumfromonehr / fineplotCount
                    If tenhrplotCount > 0 Then newDataSumRow.TenHr = sumfromtehr / fineplotCount
                    If hunhrplotCount > 0 Then newDataSumRow.HunHr = sumfromhuhr / fineplotCount
                    If finewoodplotCount > 0 Then newDataSumRow.FineWood = sumfromfinewd / fineplotCount
                    If thsndplotCount > 0 Then newDataSumRow.ThSound = sumfromthsnd / coarseplotCount
                    If thrttnplotCount > 0 Then newDataSumRow.ThRotten = sumfromthrttn / coarseplotCount
                    If thDcysz1Cls1 > 0 Then newDataSumRow.ThousandHourDc1Sz1 = sumfromDcysz11hcls1 / coarseplotCount
                    If thDcysz1Cls2 > 0 Then newDataSumRow.ThousandHourDc2Sz1 = sumfromDcysz11hcls2 / coarseplotCount
                    If thDcysz1Cls3 > 0 Then newDataSumRow.ThousandHourDc3Sz1 = sumfromDcysz11hcls3 / coarseplotCount
                    If thDcysz1Cls4 > 0 Then newDataSumRow.ThousandHourDc4Sz1 = sumfromDcysz11hcls4 / coarseplotCount
                    If thDcysz1Cls5 > 0 Then newDataSumRow.ThousandHourDc5Sz1 = sumfromDcysz11hcls5 / coarseplotCount
                    If thDcysz2Cls1 > 0 Then newDataSumRow.ThousandHourDc1Sz2 = sumfromDcysz21hcls1 / coarseplotCount
                    If thDcysz2Cls2 > 0 Then newDataSumRow.ThousandHourDc2Sz2 = sumfromDcysz21hcls2 / coarseplotCount
                    If thDcysz2Cls3 > 0 Then newDataSumRow.ThousandHourDc3Sz2 = sumfromDcysz21hcls3 / coarseplotCount
                    If thDcysz2Cls4 > 0 Then newDataSumRow.ThousandHourDc4Sz2 = sumfromDcysz21hcls4 / coarseplotCount
                    If thDcysz2Cls5 > 0 Then newDataSumRow.ThousandHourDc5Sz2 = sumfromDcysz21hcls5 / coarseplotCount
                    If thDcysz3Cls1 > 0 Then newDataSumRow.ThousandHourDc1Sz3 = sumfromDcysz31hcls1 / coarseplotCount
                    If thDcysz3Cls2 > 0 Then newDataSumRow.ThousandHourDc2Sz3 = sumfromDcysz31hcls2 / coarseplotCount
                    If thDcysz3Cls3 > 0 Then newDataSumRow.ThousandHourDc3Sz3 = sumfromDcysz31hcls3 / coarseplotCount
                    If thDcysz3Cls4 > 0 Then newDataSumRow.ThousandHourDc4Sz3 = sumfromDcysz31hcls4 / coarseplotCount
                    If thDcysz3Cls5 > 0 Then newDataSumRow.ThousandHourDc5Sz3 = sumfromDcysz31hcls5 / coarseplotCount
                    If thDcysz4Cls1 > 0 Then newDataSumRow.ThousandHourDc1Sz4 = sumfromDcysz41hcls1 / coarseplotCount
                    If thDcysz4Cls2 > 0 Then newDataSumRow.ThousandHourDc2Sz4 = sumfromDcysz41hcls2 / coarseplotCount
                    If thDcysz4Cls3 > 0 Then newDataSumRow.ThousandHourDc3Sz4 = sumfromDcysz41hcls3 / coarseplotCount
                    If thDcysz4Cls4 > 0 Then newDataSumRow.ThousandHourDc4Sz4 = sumfromDcysz41hcls4 / coarseplotCount
                    If thDcysz4Cls5 > 0 Then newDataSumRow.ThousandHourDc5Sz4 = sumfromDcysz41hcls5 / coarseplotCount
                    If thDcysz5Cls1 > 0 Then newDataSumRow.ThousandHourDc1Sz5 = sumfromDcysz51hcls1 / coarseplotCount
                    If thDcysz5Cls2 > 0 Then newDataSumRow.ThousandHourDc2Sz5 = sumfromDcysz51hcls2 / coarseplotCount
                    If thDcysz5Cls3 > 0 Then newDataSumRow.ThousandHourDc3Sz5 = sumfromDcysz51hcls3 / coarseplotCount
                    If thDcysz5Cls4 > 0 Then newDataSumRow.ThousandHourDc4Sz5 = sumfromDcysz51hcls4 / coarseplotCount
                    If thDcysz5Cls5 > 0 Then newDataSumRow.ThousandHourDc5Sz5 = sumfromDcysz51hcls5 / coarseplotCount
                    If th3_6plotCount > 0 Then newDataSumRow.Th_3_6_Snd = sumfrom3_6wdht / coarseplotCount
                    If th6_12plotCount > 0 Then newDataSumRow.Th_6_12_Snd = sumfrom6_12wdht / coarseplotCount
                    If th12_20plotCount > 0 Then newDataSumRow.Th_12_20_Snd = sumfrom12_20wdht / coarseplotCount
                    If th20_35plotCount > 0 Then newDataSumRow.Th_20_35_Snd = sumfrom20_35wdht / coarseplotCount
                    If th35_50plotCount > 0 Then newDataSumRow.Th_35_50_Snd = sumfrom35_50wdht / coarseplotCount
                    If thGT_50plotCount > 0 Then newDataSumRow.Th_GT_50_Snd = sumfromGT_50wdht / coarseplotCount
                    If th3_6RtnplotCount > 0 Then newDataSumRow.Th_3_6_Rot = sumfrom3_6rotwdht / coarseplotCount
                    If th6_12RtnplotCount > 0 Then newDataSumRow.Th_6_12_Rot = sumfrom6_12rotwdht / coarseplotCount
                    If th12_20RtnplotCount > 0 Then newDataSumRow.Th_12_20_Rot = sumfrom12_20rotwdht / coarseplotCount
                    If th20_35RtnplotCount > 0 Then newDataSumRow.Th_20_35_Rot = sumfrom20_35rotwdht / coarseplotCount
                    If th35_50RtnplotCount > 0 Then newDataSumRow.Th_35_50_Rot = sumfrom35_50rotwdht / coarseplotCount
                    If thGT_50RtnplotCount > 0 Then newDataSumRow.Th_GT_50_Rot = sumfromGT_50rotwdht / coarseplotCount
                    ' woodplotCount is at least 1 whenever totwdplotCount is. The row that added
                    ' the entry either passed the savedPlotIDs test itself, or an earlier row of
                    ' the same macroplot did.
                    If totwdplotCount > 0 Then newDataSumRow.TotalWood = sumfromtotwd / woodplotCount
                    If duffplotCount > 0 Then newDataSumRow.Duff = sumfromduff / dufflittplotCount
                    If littrplotCount > 0 Then newDataSumRow.Litter = sumfromlittr / dufflittplotCount
                    ' plotCount is at least 1 here because the last stratum has at least one row.
                    If totplotCount > 0 Then newDataSumRow.TotalAll = sumfromtotall / plotCount
                    If duffdepthplotcount > 0 Then newDataSumRow.DuffDep = sumfromduffdepth / dufflittplotCount
                    If littdepthplotcount > 0 Then newDataSumRow.LittDep = sumfromlittrdepth / dufflittplotCount
                    If totdepthplotcount > 0 Then newDataSumRow.TotDep = sumfromtotaldepth / dufflittplotCount
                    If fuelbeddepthplotcount > 0 _
                        Then newDataSumRow.FuelBedDep = sumfromfuelbeddepth / dufflittplotCount

                    newDataSumRow.PlotCount = plotCount
                    ' The last stratum is added after all earlier ones, so the rows this call adds
                    ' stay in the sort order of their group values.
                    WorkingDataset.DataSumFL_Strata.AddDataSumFL_StrataRow(newDataSumRow)
                End If

            Catch ex As Exception
                ' Any exception, such as one from a null MacroPlot, is logged and not rethrown.
                ' Strata already added stay in DataSumFL_Strata, and the remaining ones are
                ' missing.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub


    End Class

End Namespace
