' Builds one summary row in DataSumFA_Logs for each run of FA_Logs_Data rows that share the same
' values in the given group columns. The rows are sorted on those columns, copied to a snapshot
' table and walked once. A row whose group values differ from the open summary row closes that
' row, dividing every running total by the PlotSize taken from the group's first row, and opens a
' new one. Each qualifying log adds a whole-log amount to the overall, sound and rotten totals. It
' also adds to size-class and fuel-band totals, either whole or split into the lengths that fall
' inside each diameter band, assuming diameter changes linearly along the log.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region "- Methods : Private -"

    ''' <summary>
    ''' Calculates avg and saves it in the passed in DataSet.
    ''' </summary>
    ''' <param name="WorkingDataset">DataSet to save the average in.</param>
    ''' <param name="groupColumns">List of columns to group by.</param>
    ''' <remarks>
    ''' <para>Calls the DataView.ToTable method:</para>
    ''' <para><see href="http://msdn.microsoft.com/en-us/library/bh8kx08z%28v=vs.110%29.aspx">http://msdn.microsoft.com/en-us/library/bh8kx08z%28v=vs.110%29.aspx</see></para>
    ''' </remarks>
    Private Sub FillFA_Logs_DataSum(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet,
                                    ByVal groupColumns As List(Of String))
        ' Any exception is logged and rethrown. Group rows already added stay in DataSumFA_Logs,
        ' and the group being built when it is thrown is never added.
        Try

            ' Builds the sort expression from groupColumns in list order, with each name followed
            ' by " ASC", so a list of "A" and "B" gives "A ASC, B ASC". Column names are used
            ' exactly as given. An empty list leaves the string empty, which removes any sort from
            ' the view; the comparison loop below then keeps every row in a single group.
            Dim strSort As New Text.StringBuilder()
            For Each strColumn As String In groupColumns
                ' The comma is appended only before the second and later names, so the expression
                ' never starts or ends with a separator.
                If strSort.Length > 0 Then strSort.Append(", ")
                strSort.Append(strColumn)
                strSort.Append(" ASC")
            Next

            ' Sorting places rows with equal group values next to each other. The loop below
            ' detects groups only as consecutive runs, so without this sort one key could produce
            ' several summary rows. The sort is set on the table's shared DefaultView and stays
            ' there after the method returns, so anything else reading that view sees this order
            ' as well.
            WorkingDataset.FA_Logs_Data.DefaultView.Sort = strSort.ToString()

            Dim dv As DataView = WorkingDataset.FA_Logs_Data.DefaultView
            ' ToTable copies the rows that the view currently shows, in its sorted order, into a
            ' new table that is separate from FA_Logs_Data. The walk below therefore reads a
            ' fixed, sorted snapshot.
            Dim NewTable As DataTable = dv.ToTable()


            ' r is the summary row of the group being built. It stays Nothing until the first row
            ' is read, which is how the loop tells the very first row apart from a group change.
            ' It is still Nothing after the loop only when NewTable has no rows, and in that case
            ' no summary row is added.
            Dim r As DataSumFA_LogsRow = Nothing
            ' isDifferent ends up True when the current row joins the open group and False when a
            ' new summary row must be opened. The first row leaves it False, because no group is
            ' open yet.
            Dim isDifferent As Boolean = False

            ' plotSize is read only from the first row of each group. It serves two purposes: it
            ' is the divisor for every stored total, and it gates accumulation, because a log
            ' counts only when plotSize is greater than zero. PlotSize values on later rows of the
            ' same group are never read.
            Dim plotSize As Double

            ' Running scaled totals for the open group. ThHr takes every counted log, ThSound only
            ' decay classes 1 to 3, and ThRotten only classes 4 and 5. Because each log adds the
            ' same amount to ThHr and to exactly one of the other two, ThHr equals ThSound plus
            ' ThRotten, up to rounding.
            Dim ThHr, ThSound, ThRotten As Double
            ' Volume totals with the same split: Vol collects every counted log, VolSound decay
            ' classes 1 to 3, and VolRotten classes 4 and 5. These hold the volume bracket without
            ' any SGTh scaling.
            Dim Vol, VolSound, VolRotten As Double
            ' Log counts are held as Double and later divided by the plot size, so the stored
            ' Count is logs per unit of PlotSize. For example, 12 logs with PlotSize 0.04 store
            ' 300.
            Dim cnt, cntSound, cntRotten As Double
            ' groupPlotCount holds PlotCount from the group's first row. It is copied to the summary as is,
            ' not divided by plot size.
            Dim groupPlotCount As Integer
            '******************************************'
            '* Thousand Cubic Feet Per Hectare by      '
            '* Decay Class and Size Class              '
            '******************************************'
            Dim ThHrDc1Sz1, ThHrDc2Sz1, ThHrDc3Sz1, ThHrDc4Sz1, ThHrDc5Sz1, ThHrDc1Sz2 As Double 'DecayClass x SizeClass
            ' Bucket names read decay class first, then size class: ThHrDc3Sz4 holds decay class 3
            ' amounts that fall in size class 4, which is diameters from 12 to under 20. The size
            ' classes here break at 6, 9, 12 and 20. The fuel bands below break at different
            ' diameters, so a log's size class and its fuel band are worked out separately.
            Dim ThHrDc2Sz2, ThHrDc3Sz2, ThHrDc4Sz2, ThHrDc5Sz2, ThHrDc1Sz3 As Double
            Dim ThHrDc2Sz3, ThHrDc3Sz3, ThHrDc4Sz3, ThHrDc5Sz3, ThHrDc1Sz4 As Double
            Dim ThHrDc2Sz4, ThHrDc3Sz4, ThHrDc4Sz4, ThHrDc5Sz4, ThHrDc1Sz5 As Double
            Dim ThHrDc2Sz5, ThHrDc3Sz5, ThHrDc4Sz5, ThHrDc5Sz5 As Double
            '***************************************************************************************'
            '* Fuel Loading per hectare based on the widths of each log                            *'
            '* Fuel loading is based on top widths and decay class                                 *'
            '***************************************************************************************'
            Dim Fuel_3_6_H, Fuel_6_12_H, Fuel_12_20_H, Fuel_20_35_H, Fuel_35_50_H, Fuel_gt_50_H As Double
            ' The fuel buckets use six diameter bands with breaks at 6, 12, 20, 35 and 50. The _H
            ' set takes decay classes 1 to 3 and the _S set takes classes 4 and 5, the same split
            ' as ThSound and ThRotten.
            Dim Fuel_3_6_S, Fuel_6_12_S, Fuel_12_20_S, Fuel_20_35_S, Fuel_35_50_S, Fuel_gt_50_S As Double


            ' Each row first either joins the open group or closes it and opens a new one, and
            ' only then adds its own log to whichever group is open. That order matters: the
            ' closing step must read the accumulators before they are reset for the new group.
            For Each dvr As DataRow In NewTable.Rows
                ' Reset for every row, so that a row seen while r is Nothing is always treated as
                ' the start of a group.
                isDifferent = False

                ' The comparison runs only once a group is open. For the first row, control skips
                ' this block and drops through to open the first group.
                If Not (r Is Nothing) Then
                    ' Set to True before comparing, so that an empty groupColumns list, where the
                    ' loop body never runs, leaves the row in the open group. With no group
                    ' columns the whole table becomes one summary row.
                    isDifferent = True

                    For Each strColumn As String In groupColumns
                        ' Each CompareColumnValues result replaces isDifferent. It compares this
                        ' row's value with the value stored on the open summary row. That stored
                        ' value came from the group's first row, or is whatever the new row
                        ' already held when the first row's value was DBNull.
                        isDifferent = CompareColumnValues(dvr(strColumn), r(strColumn))
                        ' Stops at the first False, so one False on any group column is enough to
                        ' close the group. The row joins the open group only when every column
                        ' gives True.
                        If Not (isDifferent) Then Exit For
                    Next

                    ' The open group is finished here, before the current row touches any
                    ' accumulator. As a result, the current row's log goes only into the new group
                    ' opened below.
                    If Not (isDifferent) Then
                        Dim plotArea As Double

                        ' A group whose first row had a missing or zero PlotSize is added with
                        ' none of its total columns set and with PlotCount unset. Its accumulators
                        ' are all zero in any case, because the plotSize > 0 test below blocked
                        ' every log in that group.
                        If plotSize = 0.0 Then
                            plotArea = 0.0
                        Else
                            ' plotArea is the group's PlotSize, so each stored value is the group
                            ' total divided by PlotSize. For example, a ThHr total of 0.066737
                            ' with PlotSize 0.04 stores 1.6684.
                            plotArea = plotSize

                            ' ThHr, ThSound and ThRotten share the same divisor, so the stored
                            ' ThHr is still the sum of the stored ThSound and ThRotten, up to
                            ' rounding.
                            r.ThHr = ThHr / plotArea
                            r.ThSound = ThSound / plotArea
                            r.ThRotten = ThRotten / plotArea

                            ' Volumes are divided by PlotSize as well. One log with volume bracket
                            ' 5.34508 and PlotSize 0.04 stores a Vol of 133.627.
                            r.Vol = Vol / plotArea
                            r.VolSound = VolSound / plotArea
                            r.VolRotten = VolRotten / plotArea

                            ' Counts are divided too, so Count is logs per unit of PlotSize rather
                            ' than a number of logs: 3 logs with PlotSize 0.04 store 75.
                            r.Count = cnt / plotArea
                            r.CountSound = cntSound / plotArea
                            r.CountRotten = cntRotten / plotArea
                            '**************************DATA OVERRIDE

                            r.ThHrDc1Sz1 = ThHrDc1Sz1 / plotArea
                            ' The twenty-five size-class buckets are written the same way. The
                            ' block after the loop repeats this whole closing step for the last
                            ' group, so any column added or changed here must be handled there
                            ' too.
                            r.ThHrDc1Sz2 = ThHrDc1Sz2 / plotArea
                            r.ThHrDc1Sz3 = ThHrDc1Sz3 / plotArea
                            r.ThHrDc1Sz4 = ThHrDc1Sz4 / plotArea
                            r.ThHrDc1Sz5 = ThHrDc1Sz5 / plotArea

                            r.ThHrDc2Sz1 = ThHrDc2Sz1 / plotArea
                            r.ThHrDc2Sz2 = ThHrDc2Sz2 / plotArea
                            r.ThHrDc2Sz3 = ThHrDc2Sz3 / plotArea
                            r.ThHrDc2Sz4 = ThHrDc2Sz4 / plotArea
                            r.ThHrDc2Sz5 = ThHrDc2Sz5 / plotArea

                            r.ThHrDc3Sz1 = ThHrDc3Sz1 / plotArea
                            r.ThHrDc3Sz2 = ThHrDc3Sz2 / plotArea
                            r.ThHrDc3Sz3 = ThHrDc3Sz3 / plotArea
                            r.ThHrDc3Sz4 = ThHrDc3Sz4 / plotArea
                            r.ThHrDc3Sz5 = ThHrDc3Sz5 / plotArea

                            r.ThHrDc4Sz1 = ThHrDc4Sz1 / plotArea
                            r.ThHrDc4Sz2 = ThHrDc4Sz2 / plotArea
                            r.ThHrDc4Sz3 = ThHrDc4Sz3 / plotArea
                            r.ThHrDc4Sz4 = ThHrDc4Sz4 / plotArea
                            r.ThHrDc4Sz5 = ThHrDc4Sz5 / plotArea

                            r.ThHrDc5Sz1 = ThHrDc5Sz1 / plotArea
                            r.ThHrDc5Sz2 = ThHrDc5Sz2 / plotArea
                            r.ThHrDc5Sz3 = ThHrDc5Sz3 / plotArea
                            r.ThHrDc5Sz4 = ThHrDc5Sz4 / plotArea
                            r.ThHrDc5Sz5 = ThHrDc5Sz5 / plotArea


                            ' Fuel buckets: six _H values for decay classes 1 to 3 and six _S
                            ' values for classes 4 and 5, each divided by the group's PlotSize.
                            r.Fuel_3_6_H = Fuel_3_6_H / plotArea
                            r.Fuel_6_12_H = Fuel_6_12_H / plotArea
                            r.Fuel_12_20_H = Fuel_12_20_H / plotArea
                            r.Fuel_20_35_H = Fuel_20_35_H / plotArea
                            r.Fuel_35_50_H = Fuel_35_50_H / plotArea
                            r.Fuel_gt_50_H = Fuel_gt_50_H / plotArea

                            r.Fuel_3_6_S = Fuel_3_6_S / plotArea
                            r.Fuel_6_12_S = Fuel_6_12_S / plotArea
                            r.Fuel_12_20_S = Fuel_12_20_S / plotArea
                            r.Fuel_20_35_S = Fuel_20_35_S / plotArea
                            r.Fuel_35_50_S = Fuel_35_50_S / plotArea
                            r.Fuel_gt_50_S = Fuel_gt_50_S / plotArea


                            r.PlotCount = groupPlotCount

                        End If

                        ' The row is added whether or not its totals were set, so each group
                        ' produces exactly one summary row, including groups with no counted logs.
                        ' DataSumFA_Logs is not cleared here, so calling the method twice appends
                        ' a second set of rows.
                        WorkingDataset.DataSumFA_Logs.AddDataSumFA_LogsRow(r)

                    End If

                End If

                ' Runs for the first row and for every row that has just closed the previous
                ' group. r then points to a fresh row, and all accumulators restart from zero
                ' before this row's log is added below.
                If Not isDifferent Then
                    ' NewDataSumFA_LogsRow only creates the row. It joins the table later through
                    ' AddDataSumFA_LogsRow, so an exception raised before that point leaves this
                    ' group out of the table.
                    r = WorkingDataset.DataSumFA_Logs.NewDataSumFA_LogsRow()

                    ' Copies the group key onto the new summary row. This labels the output row
                    ' and also gives the comparison above a value to check against for the rows
                    ' that follow.
                    For Each strColumn As String In groupColumns
                        ' DBNull key values are skipped rather than copied. The summary row then
                        ' keeps whatever the new row held for that column, and later comparisons
                        ' read that value instead of DBNull.
                        If Not IsDBNull(dvr(strColumn)) Then r(strColumn) = dvr(strColumn)
                    Next

                    ' Every accumulator is zeroed here. Any new accumulator added to the sums must
                    ' also be zeroed in this block, or the previous group's total carries into the
                    ' next group.
                    ThHr = 0.0
                    ThSound = 0.0
                    ThRotten = 0.0

                    Vol = 0.0
                    VolSound = 0.0
                    VolRotten = 0.0

                    cnt = 0.0
                    cntSound = 0.0
                    cntRotten = 0.0
                    '********************************************************

                    ThHrDc1Sz1 = 0.0
                    ThHrDc1Sz2 = 0.0
                    ThHrDc1Sz3 = 0.0
                    ThHrDc1Sz4 = 0.0
                    ThHrDc1Sz5 = 0.0

                    ThHrDc2Sz1 = 0.0
                    ThHrDc2Sz2 = 0.0
                    ThHrDc2Sz3 = 0.0
                    ThHrDc2Sz4 = 0.0
                    ThHrDc2Sz5 = 0.0

                    ThHrDc3Sz1 = 0.0
                    ThHrDc3Sz2 = 0.0
                    ThHrDc3Sz3 = 0.0
                    ThHrDc3Sz4 = 0.0
                    ThHrDc3Sz5 = 0.0

                    ThHrDc4Sz1 = 0.0
                    ThHrDc4Sz2 = 0.0
                    ThHrDc4Sz3 = 0.0
                    ThHrDc4Sz4 = 0.0
                    ThHrDc4Sz5 = 0.0

                    ThHrDc5Sz1 = 0.0
                    ThHrDc5Sz2 = 0.0
                    ThHrDc5Sz3 = 0.0
                    ThHrDc5Sz4 = 0.0
                    ThHrDc5Sz5 = 0.0

                    ' The fuel accumulators restart with the others. The fuel step below adds only
                    ' to these twelve values, so each group's fuel totals start from zero.
                    Fuel_3_6_H = 0.0
                    Fuel_6_12_H = 0.0
                    Fuel_12_20_H = 0.0
                    Fuel_20_35_H = 0.0
                    Fuel_35_50_H = 0.0
                    Fuel_gt_50_H = 0.0
                    Fuel_3_6_S = 0.0
                    Fuel_6_12_S = 0.0
                    Fuel_12_20_S = 0.0
                    Fuel_20_35_S = 0.0
                    Fuel_35_50_S = 0.0
                    Fuel_gt_50_S = 0.0

                    '******************************************************
                    If dvr.IsNull("PlotSize") Then
                        ' A missing PlotSize gives 0. That blocks every log of this group at the
                        ' plotSize > 0 test and selects the no-division branch when the group
                        ' closes.
                        plotSize = 0.0

                    Else

                        ' The column value is converted to Double implicitly. A value that cannot
                        ' be converted throws, and the handler at the end logs the exception and
                        ' rethrows it.
                        plotSize = dvr("PlotSize")


                    End If

                    If dvr.IsNull("PlotCount") Then
                        ' A missing PlotCount is stored as 0 when the group closes with a positive
                        ' PlotSize.
                        groupPlotCount = 0

                    Else

                        ' Converted to Integer implicitly from the first row of the group.
                        ' PlotCount values on later rows of the same group are not read.
                        groupPlotCount = dvr("PlotCount")


                    End If

                End If

                ' A log counts only when all nine measurement columns are present and the group's
                ' plotSize is positive. This includes all five SGTh columns, even though each
                ' decay class reads just one of them. A row that fails the test still belongs to
                ' the open group but adds nothing, not even to the log counts.
                If (Not (dvr.IsNull("LargeEndDia")) And Not (dvr.IsNull("SmallEndDia")) And Not (dvr.IsNull("LogLength")) And Not (dvr.IsNull("SGTh1")) And Not (dvr.IsNull("SGTh2")) And Not (dvr.IsNull("SGTh3")) And Not (dvr.IsNull("SGTh4")) And Not (dvr.IsNull("SGTh5")) And Not (dvr.IsNull("DecayClass")) And plotSize > 0) Then
                    '*************
                    '* Overall
                    '*************


                    Dim LogLength As Double = dvr("LogLength")
                    ' LargeEnd is used as read. The size-class and fuel steps assume it is the
                    ' larger diameter: band choice and piece lengths are both taken from it.
                    Dim LargeEnd As Double = dvr("LargeEndDia")
                    ' When SmallEnd lies in a higher band than LargeEnd, the band differences
                    ' computed below fall under 1. The log then counts in the overall totals but
                    ' in no size-class or fuel bucket.
                    Dim SmallEnd As Double = dvr("SmallEndDia")



                    Dim ThHr_A_Lg As Double
                    Dim ThHr_A_Sm As Double

                    ' End area from a diameter: ((D / 12) / 2)^2 × 3.1416. For D = 10 this is
                    ' 0.41667^2 × 3.1416 = 0.54542, and for D = 8 it is 0.34907. The boundary
                    ' constants used later come from the same expression: D = 12 gives 0.7854 and
                    ' D = 20 gives 2.18167.
                    ThHr_A_Lg = (((LargeEnd / 12) / 2) ^ 2) * 3.1416
                    ThHr_A_Sm = (((SmallEnd / 12) / 2) ^ 2) * 3.1416


                    ' Decay class is matched as text, so a log counts only when the value converts
                    ' to exactly "1" through "5". Any other value, such as "6", passes the null
                    ' test above but adds nothing anywhere, because the size-class and fuel steps
                    ' test the same five strings.
                    If CStr(dvr("DecayClass")) = "1" Then

                        ' Whole-log amount: (LogLength / 12) × (5·A_Lg + 5·A_Sm + 2·√(A_Lg·A_Sm))
                        ' × (SGTh / 0.0160184) × 0.0005. Take LargeEnd 10, SmallEnd 8 and
                        ' LogLength 12. The bracket is 2.72708 + 1.74533 + 0.87267 = 5.34508, and
                        ' with SGTh1 = 0.4 the amount is 5.34508 × 24.9713 × 0.0005 = 0.066737.
                        ThHr += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                        ' Decay classes 1 to 3 count as sound. The same amount goes to ThSound,
                        ' and the volume and count go to VolSound and cntSound, as well as to the
                        ' overall totals.
                        ThSound += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)

                        ' Vol takes the bracket without the SGTh scaling. When both end areas
                        ' equal A the bracket is 12·A, so the volume reduces to LogLength × A.
                        ' With the numbers above it adds 5.34508.
                        Vol += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 * ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)))
                        VolSound += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 * ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)))
                        ' Each counted log adds 1 to cnt and 1 to exactly one of cntSound or
                        ' cntRotten, so cnt equals their sum.
                        cntSound += 1
                        cnt += 1

                    ElseIf CStr(dvr("DecayClass")) = "2" Then

                        ' Decay class 2 uses the same whole-log amount scaled by SGTh2 and, like
                        ' class 1, adds it to the sound totals.
                        ThHr += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                        ThSound += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)

                        Vol += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 * ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)))
                        VolSound += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 * ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)))
                        cntSound += 1
                        cnt += 1

                    ElseIf CStr(dvr("DecayClass")) = "3" Then

                        ' Decay class 3 reads SGTh3 and is the last class counted as sound.
                        ThHr += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                        ThSound += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)

                        Vol += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 * ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)))
                        VolSound += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 * ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)))
                        cntSound += 1
                        cnt += 1

                    ElseIf CStr(dvr("DecayClass")) = "4" Then

                        ' Decay classes 4 and 5 count as rotten. The amount goes to ThRotten,
                        ' VolRotten and cntRotten instead of the sound totals, and still to the
                        ' overall totals.
                        ThHr += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                        ThRotten += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)

                        ' VolRotten and Vol both take the unscaled bracket, so Vol stays equal to
                        ' VolSound plus VolRotten, up to rounding.
                        VolRotten += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 * ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)))
                        Vol += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 * ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)))
                        cntRotten += 1
                        cnt += 1

                    ElseIf CStr(dvr("DecayClass")) = "5" Then

                        ' Decay class 5 mirrors class 4, scaled by SGTh5 and added to the rotten
                        ' totals.
                        ThHr += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                        ThRotten += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)

                        VolRotten += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 * ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)))
                        Vol += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 * ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)))
                        cntRotten += 1
                        cnt += 1

                    End If

                    '*****************************************************************************************************************
                    '*
                    '*							DecayClass*SizeClass for THOUSAND CUBIC FEET PER HECTARE
                    '* calculations are based off the small end diameter and large end diameter for the respective size classes
                    '*****************************************************************************************************************

                    Dim SizeClass As Integer
                    ' SizeClass is taken from the large end and SizeClassSm from the small end,
                    ' using the same five bands. Comparing the two shows whether the log stays
                    ' within one band or crosses band boundaries.
                    Dim SizeClassSm As Integer
                    'If there is a difference in class size for the small end par in the logClassSizeCFH, get the respective log size class for small end diameter
                    If LargeEnd >= 20 Then
                        ' Large-end bands: 20 and up is 5, 12 to under 20 is 4, 9 to under 12 is
                        ' 3, 6 to under 9 is 2, and anything below 6 is 1. For example, LargeEnd
                        ' 14 gives class 4.
                        SizeClass = 5

                    ElseIf (LargeEnd >= 12.00) And (LargeEnd < 20) Then
                        SizeClass = 4

                    ElseIf (LargeEnd >= 9.00) And (LargeEnd < 12) Then
                        SizeClass = 3

                    ElseIf (LargeEnd >= 6.00) And (LargeEnd < 9) Then
                        SizeClass = 2

                    Else
                        SizeClass = 1
                    End If


                    ' The small end uses the same bands; for example, SmallEnd 7 gives class 2.
                    If SmallEnd >= 20 Then
                        SizeClassSm = 5

                    ElseIf (SmallEnd >= 12.00) And (SmallEnd < 20) Then
                        SizeClassSm = 4

                    ElseIf (SmallEnd >= 9.00) And (SmallEnd < 12) Then
                        SizeClassSm = 3

                    ElseIf (SmallEnd >= 6.00) And (SmallEnd < 9) Then
                        SizeClassSm = 2

                    Else
                        SizeClassSm = 1
                    End If


                    ' LogClassDifference counts how many bands the log spans: 1 when both ends
                    ' share a band, up to 5 when the log runs from class 5 down to class 1.
                    ' LargeEnd 14 with SmallEnd 7 gives 4 - 2 + 1 = 3. Values below 1 run neither
                    ' the single-band nor the multi-band block.
                    Dim LogClassDifference As Integer = SizeClass - SizeClassSm + 1

                    ' Single-band log: the whole-log amount, the same figure that ThHr received,
                    ' goes into one bucket picked by LargeEnd and the decay class.
                    If LogClassDifference = 1 Then

                        ' These LargeEnd ranges match the size-class bands above, except that band
                        ' 1 starts at 3. A single-band log whose large end is under 3 therefore
                        ' counts in the overall totals but in no size-class bucket.
                        If CStr(dvr("DecayClass")) = "1" Then
                            'thousand cubic feet per hectare
                            'Large Log
                            If (LargeEnd >= 3) And (LargeEnd < 6) Then
                                ThHrDc1Sz1 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            End If

                            ' The ranges do not overlap, so at most one of these tests is true for
                            ' a given LargeEnd, and the log lands in a single bucket.
                            If (LargeEnd >= 6) And (LargeEnd < 9) Then
                                ThHrDc1Sz2 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 9) And (LargeEnd < 12) Then
                                ThHrDc1Sz3 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 12) And (LargeEnd < 20) Then
                                ThHrDc1Sz4 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 20) Then
                                ThHrDc1Sz5 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)

                            End If

                            '--------------------------------------------------
                        ElseIf CStr(dvr("DecayClass")) = "2" Then

                            'thousand cubic feet per hectare
                            'Large Log
                            If (LargeEnd >= 3) And (LargeEnd < 6) Then
                                ' Decay class 2 repeats the same five LargeEnd ranges against the
                                ' Dc2 buckets, scaled by SGTh2.
                                ThHrDc2Sz1 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 6) And (LargeEnd < 9) Then
                                ThHrDc2Sz2 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 9) And (LargeEnd < 12) Then
                                ThHrDc2Sz3 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 12) And (LargeEnd < 20) Then
                                ThHrDc2Sz4 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 20) Then
                                ThHrDc2Sz5 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)

                            End If
                            '-------------------------------------
                        ElseIf CStr(dvr("DecayClass")) = "3" Then

                            'thousand cubic feet per hectare
                            'Large Log
                            If (LargeEnd >= 3) And (LargeEnd < 6) Then
                                ' Decay class 3 repeats the same ranges against the Dc3 buckets,
                                ' scaled by SGTh3.
                                ThHrDc3Sz1 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 6) And (LargeEnd < 9) Then
                                ThHrDc3Sz2 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 9) And (LargeEnd < 12) Then
                                ThHrDc3Sz3 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 12) And (LargeEnd < 20) Then
                                ThHrDc3Sz4 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 20) Then
                                ThHrDc3Sz5 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)

                            End If
                            '-------------------------------
                        ElseIf CStr(dvr("DecayClass")) = "4" Then

                            'thousand cubic feet per hectare
                            'Large Log
                            If (LargeEnd >= 3) And (LargeEnd < 6) Then
                                ' Decay class 4 repeats the ranges against the Dc4 buckets with
                                ' SGTh4. The size-class buckets are split only by decay class, not
                                ' into sound and rotten.
                                ThHrDc4Sz1 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 6) And (LargeEnd < 9) Then
                                ThHrDc4Sz2 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 9) And (LargeEnd < 12) Then
                                ThHrDc4Sz3 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 12) And (LargeEnd < 20) Then
                                ThHrDc4Sz4 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 20) Then
                                ThHrDc4Sz5 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)

                            End If
                            '----------------------------
                        ElseIf CStr(dvr("DecayClass")) = "5" Then

                            'thousand cubic feet per hectare
                            'Large Log
                            If (LargeEnd >= 3) And (LargeEnd < 6) Then
                                ' Decay class 5 repeats the ranges against the Dc5 buckets, scaled
                                ' by SGTh5.
                                ThHrDc5Sz1 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 6) And (LargeEnd < 9) Then
                                ThHrDc5Sz2 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 9) And (LargeEnd < 12) Then
                                ThHrDc5Sz3 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 12) And (LargeEnd < 20) Then
                                ThHrDc5Sz4 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)

                            End If

                            If (LargeEnd >= 20) Then
                                ThHrDc5Sz5 += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)

                            End If
                            '----------

                        End If

                    End If

                    '***************************
                    '* 2 <= LogClassDifference <= 5 (Multiple Classes Small->Large Sizeclass)
                    '****************************
                    If LogClassDifference > 1 Then
                        'Log lengths will be dynamically assigned here:
                        Dim TW As Double = LargeEnd - SmallEnd 'this is the topwidth from small -> large end diameter
                        ' RelLenPerMeter is log length per unit of diameter change, LogLength /
                        ' (LargeEnd - SmallEnd). A piece between two diameters gets their
                        ' difference times this ratio, which assumes linear taper. The divisor is
                        ' positive here, because a multi-band log has its large end in a higher
                        ' band than its small end. LargeEnd 14, SmallEnd 7 and LogLength 21 give a
                        ' ratio of 3.
                        Dim RelLenPerMeter As Double = LogLength / TW
                        ' Pieces the log does not reach keep length 0 and end areas 0, so they add
                        ' exactly 0 to their bucket. This lets the accumulation block below add
                        ' all five pieces without checking which ones exist.
                        Dim adjLL_s3 As Double = 0.0
                        Dim adjLL_s6 As Double = 0.0
                        Dim adjLL_s9 As Double = 0.0
                        Dim adjLL_s12 As Double = 0.0
                        Dim adjLL_s20 As Double = 0.0
                        Dim LargeEnd_3_dia As Double = 0.0
                        Dim LargeEnd_6_dia As Double = 0.0
                        Dim LargeEnd_9_dia As Double = 0.0
                        Dim LargeEnd_12_dia As Double = 0.0
                        Dim LargeEnd_20_dia As Double = 0.0
                        Dim SmallEnd_3_dia As Double = 0.0
                        Dim SmallEnd_6_dia As Double = 0.0
                        Dim SmallEnd_9_dia As Double = 0.0
                        Dim SmallEnd_12_dia As Double = 0.0
                        Dim SmallEnd_20_dia As Double = 0.0
                        ' Each piece has two end areas. The formula below, 5a + 5b + 2√(ab), is
                        ' symmetric in them, so which of the pair carries the SmallEnd or LargeEnd
                        ' name does not change the result.
                        Dim LargeEnd_3_area As Double = 0.0
                        Dim LargeEnd_6_area As Double = 0.0
                        Dim LargeEnd_9_area As Double = 0.0
                        Dim LargeEnd_12_area As Double = 0.0
                        Dim LargeEnd_20_area As Double = 0.0
                        Dim SmallEnd_3_area As Double = 0.0
                        Dim SmallEnd_6_area As Double = 0.0
                        Dim SmallEnd_9_area As Double = 0.0
                        Dim SmallEnd_12_area As Double = 0.0
                        Dim SmallEnd_20_area As Double = 0.0


                        'assigning the the Log lengths applied to each size class between Small->Big Size class
                        If LogClassDifference = 2 Then
                            ' Two-band log: one piece runs from LargeEnd down to the bottom of its
                            ' band, and one from there down to SmallEnd. With LargeEnd 24,
                            ' SmallEnd 16 and LogLength 16 the ratio is 2, giving adjLL_s20 = 8
                            ' and adjLL_s12 = 8. These add back to LogLength.
                            If LargeEnd >= 20 Then
                                'ADJUSTED Log length's (meters)
                                adjLL_s20 = ((LargeEnd - 20.0) * RelLenPerMeter)
                                adjLL_s12 = ((20.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_20_dia = LargeEnd
                                LargeEnd_20_dia = 20.0
                                'assign sq.meters area per length value
                                SmallEnd_20_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                '(2.1817 = Small_bottom_SGTH diameter = (20.00/2)^2*3.1416, in sqin.)
                                LargeEnd_20_area = 2.181666666666667
                                SmallEnd_12_dia = 20.0
                                LargeEnd_12_dia = SmallEnd
                                ' The boundary area at diameter 20 ends the upper piece and starts
                                ' the lower one, so both pieces meet at the same cross-section.
                                SmallEnd_12_area = LargeEnd_20_area
                                LargeEnd_12_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf (LargeEnd >= 12.00 And LargeEnd < 20) Then
                                ' Large end in band 4 and small end in band 3 gives pieces above
                                ' and below 12. With LargeEnd 15, SmallEnd 10 and LogLength 10 the
                                ' ratio is 2, so adjLL_s12 = 3 × 2 = 6 and adjLL_s9 = 2 × 2 = 4.
                                adjLL_s12 = ((LargeEnd - 12.0) * RelLenPerMeter)
                                adjLL_s9 = ((12.0 - SmallEnd) * RelLenPerMeter)
                                SmallEnd_12_dia = LargeEnd
                                LargeEnd_12_dia = 12.0
                                SmallEnd_12_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                '(.7854 = Top_diameter = (12.00/2)^2*3.1416=113.0976 sqin.=.7854 sqft)
                                LargeEnd_12_area = 0.7854

                                SmallEnd_9_dia = 12.0
                                LargeEnd_9_dia = SmallEnd
                                SmallEnd_9_area = 0.7854
                                LargeEnd_9_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 9.00 And LargeEnd < 12 Then
                                ' A log from band 3 down to band 2 gives pieces above and below 9;
                                ' adjLL_s9 feeds Sz3 and adjLL_s6 feeds Sz2.
                                adjLL_s9 = ((LargeEnd - 9.0) * RelLenPerMeter)
                                adjLL_s6 = ((9.0 - SmallEnd) * RelLenPerMeter)
                                SmallEnd_9_dia = LargeEnd
                                LargeEnd_9_dia = 9.0
                                SmallEnd_9_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                '(.4417875 = Small_bottom_SGTH diameter = (9.00/2)^2*3.1416, in sqin.)
                                LargeEnd_9_area = 0.4417875

                                SmallEnd_6_dia = 9.0
                                LargeEnd_6_dia = SmallEnd
                                SmallEnd_6_area = 0.4417875
                                LargeEnd_6_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416


                            ElseIf LargeEnd >= 6.00 And LargeEnd < 9 Then
                                ' Lowest two-band case: the piece below 6 feeds Sz1. Unlike the
                                ' single-band test it has no lower limit at 3, so the whole length
                                ' from SmallEnd up to 6 counts.
                                adjLL_s6 = ((LargeEnd - 6.0) * RelLenPerMeter)
                                adjLL_s3 = ((6.0 - SmallEnd) * RelLenPerMeter)

                                'for applying log-lengths to each diameter using avg area
                                SmallEnd_6_dia = LargeEnd
                                LargeEnd_6_dia = 6.0
                                ' The log's own large-end area is recomputed with the same
                                ' expression as ThHr_A_Lg, so it equals that value.
                                SmallEnd_6_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                '(.19635 = Small_bottom_SGTH diameter = (6.00/2)^2*3.1416, in sqin.)
                                LargeEnd_6_area = 0.19635

                                SmallEnd_3_dia = 6.0
                                LargeEnd_3_dia = SmallEnd
                                SmallEnd_3_area = 0.19635
                                LargeEnd_3_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416
                            End If
                        ElseIf LogClassDifference = 3 Then
                            ' Three-band log: the middle band is crossed in full. Its piece is a
                            ' fixed diameter span times the ratio (8 for the 12-to-20 band, 3 for
                            ' 9-to-12 and for 6-to-9), and both of its end areas are boundary
                            ' constants.
                            If LargeEnd >= 20 Then
                                adjLL_s20 = ((LargeEnd - 20.0) * RelLenPerMeter)
                                adjLL_s12 = 8.0 * RelLenPerMeter

                                adjLL_s9 = ((12.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_20_dia = LargeEnd
                                SmallEnd_12_dia = 20.0
                                SmallEnd_9_dia = 12.0
                                LargeEnd_20_dia = 20.0
                                LargeEnd_12_dia = 12.0
                                LargeEnd_9_dia = SmallEnd

                                SmallEnd_20_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                '(2.1817 = Small_bottom_SGTH diameter = (20.00/2)^2*3.1416, in sqin.)
                                LargeEnd_20_area = 2.181666666666667
                                ' Each boundary area is used twice, as the lower end of one piece
                                ' and the upper end of the next, so adjacent pieces share the same
                                ' cross-section.
                                SmallEnd_12_area = LargeEnd_20_area
                                '(.7854 = Top_diameter = (12.00/2)^2*3.1416=113.0976 sqin.=.7854 sqft)
                                LargeEnd_12_area = 0.7854

                                SmallEnd_9_area = LargeEnd_12_area
                                LargeEnd_9_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 12.00 And LargeEnd < 20 Then
                                ' Worked example with LargeEnd 14, SmallEnd 7, LogLength 21 and
                                ' ratio 3: adjLL_s12 = 2 × 3 = 6, adjLL_s9 = 3 × 3 = 9 and
                                ' adjLL_s6 = 2 × 3 = 6. The pieces add back to 21.
                                adjLL_s12 = ((LargeEnd - 12.0) * RelLenPerMeter)
                                adjLL_s9 = 3.0 * RelLenPerMeter

                                adjLL_s6 = ((9.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_12_dia = LargeEnd
                                SmallEnd_9_dia = 12.0
                                SmallEnd_6_dia = 9.0
                                LargeEnd_12_dia = 12.0
                                LargeEnd_9_dia = 9.0
                                LargeEnd_6_dia = SmallEnd

                                SmallEnd_12_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                '(.7854 = Top_diameter = (12.00/2)^2*3.1416=113.0976 sqin.=.7854 sqft)
                                LargeEnd_12_area = 0.7854

                                SmallEnd_9_area = LargeEnd_12_area
                                '(.4417875 = Small_bottom_SGTH diameter = (9.00/2)^2*3.1416, in sqin.)
                                LargeEnd_9_area = 0.4417875

                                SmallEnd_6_area = LargeEnd_9_area
                                LargeEnd_6_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 9.00 And LargeEnd < 12 Then
                                ' Band 3 down to band 1 gives three pieces: above 9, the full
                                ' 6-to-9 band with span 3, and below 6.
                                adjLL_s9 = ((LargeEnd - 9.0) * RelLenPerMeter)
                                adjLL_s6 = 3.0 * RelLenPerMeter
                                adjLL_s3 = ((6.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_9_dia = LargeEnd
                                SmallEnd_6_dia = 9.0
                                SmallEnd_3_dia = 6.0
                                LargeEnd_9_dia = 9.0
                                LargeEnd_6_dia = 6.0
                                LargeEnd_3_dia = SmallEnd

                                SmallEnd_9_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                '(.4417875 = Small_bottom_SGTH diameter = (9.00/2)^2*3.1416, in sqin.)
                                LargeEnd_9_area = 0.4417875

                                SmallEnd_6_area = LargeEnd_9_area
                                '(.19635 = Small_bottom_SGTH diameter = (6.00/2)^2*3.1416, in sqin.)
                                LargeEnd_6_area = 0.19635

                                SmallEnd_3_area = LargeEnd_6_area
                                LargeEnd_3_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416
                            End If
                        ElseIf LogClassDifference = 4 Then
                            ' Four-band log: two full middle bands lie between the partial pieces
                            ' at each end. The spans still add to LargeEnd - SmallEnd, as in
                            ' (LargeEnd - 20) + 8 + 3 + (9 - SmallEnd).
                            If LargeEnd >= 20 Then
                                adjLL_s20 = ((LargeEnd - 20.0) * RelLenPerMeter)
                                adjLL_s12 = 8.0 * RelLenPerMeter

                                adjLL_s9 = 3.0 * RelLenPerMeter

                                adjLL_s6 = ((9.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_20_dia = LargeEnd
                                SmallEnd_12_dia = 20.0
                                SmallEnd_9_dia = 12.0
                                SmallEnd_6_dia = 9.0
                                LargeEnd_20_dia = 20.0
                                LargeEnd_12_dia = 12.0
                                LargeEnd_9_dia = 9.0
                                LargeEnd_6_dia = SmallEnd

                                SmallEnd_20_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                '(2.1817 = Small_bottom_SGTH diameter = (20.00/2)^2*3.1416, in sqin.)
                                LargeEnd_20_area = 2.181666666666667
                                SmallEnd_12_area = LargeEnd_20_area
                                '(.7854 = Top_diameter = (12.00/2)^2*3.1416=113.0976 sqin.=.7854 sqft)
                                LargeEnd_12_area = 0.7854

                                SmallEnd_9_area = LargeEnd_12_area
                                '(.4417875 = Small_bottom_SGTH diameter = (9.00/2)^2*3.1416, in sqin.)
                                LargeEnd_9_area = 0.4417875

                                SmallEnd_6_area = LargeEnd_9_area
                                LargeEnd_6_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 12.00 And LargeEnd < 20 Then
                                ' Band 4 down to band 1: pieces above 12, the full 9-to-12 and
                                ' 6-to-9 bands (span 3 each), and below 6. With LargeEnd 15,
                                ' SmallEnd 4 and LogLength 22 the ratio is 2, and the pieces are 6
                                ' + 6 + 6 + 4 = 22.
                                adjLL_s12 = ((LargeEnd - 12.00) * RelLenPerMeter)
                                adjLL_s9 = 3.0 * RelLenPerMeter
                                adjLL_s6 = 3.0 * RelLenPerMeter
                                adjLL_s3 = ((6.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_12_dia = LargeEnd
                                SmallEnd_9_dia = 12.0
                                SmallEnd_6_dia = 9.0
                                SmallEnd_3_dia = 6.0
                                LargeEnd_12_dia = 12.0
                                LargeEnd_9_dia = 9.0
                                LargeEnd_6_dia = 6.0
                                LargeEnd_3_dia = SmallEnd

                                SmallEnd_12_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                '(.7854 = Top_diameter = (12.00/2)^2*3.1416=113.0976 sqin.=.7854 sqft)
                                LargeEnd_12_area = 0.7854

                                SmallEnd_9_area = LargeEnd_12_area
                                '(.4417875 = Small_bottom_SGTH diameter = (9.00/2)^2*3.1416, in sqin.)
                                LargeEnd_9_area = 0.4417875

                                SmallEnd_6_area = LargeEnd_9_area
                                '(.19635 = Small_bottom_SGTH diameter = (6.00/2)^2*3.1416, in sqin.)
                                LargeEnd_6_area = 0.19635

                                SmallEnd_3_area = LargeEnd_6_area
                                LargeEnd_3_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            End If
                        ElseIf LogClassDifference = 5 Then
                            ' Five bands require LargeEnd of at least 20 and SmallEnd under 6, so
                            ' no test on LargeEnd is needed. The lowest piece runs from SmallEnd
                            ' up to 6 with no lower limit at 3.
                            adjLL_s20 = ((LargeEnd - 20.0) * RelLenPerMeter)
                            adjLL_s12 = 8.0 * RelLenPerMeter
                            adjLL_s9 = 3.0 * RelLenPerMeter
                            adjLL_s6 = 3.0 * RelLenPerMeter
                            adjLL_s3 = ((6.0 - SmallEnd) * RelLenPerMeter)

                            SmallEnd_20_dia = LargeEnd
                            SmallEnd_12_dia = 20.0
                            SmallEnd_9_dia = 12.0
                            SmallEnd_6_dia = 9.0
                            SmallEnd_3_dia = 6.0
                            LargeEnd_20_dia = 20.0
                            LargeEnd_12_dia = 12.0
                            LargeEnd_9_dia = 9.0
                            LargeEnd_6_dia = 6.0
                            LargeEnd_3_dia = SmallEnd

                            SmallEnd_20_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                            '(2.1817 = Small_bottom_SGTH diameter = (20.00/2)^2*3.1416, in sqin.)
                            LargeEnd_20_area = 2.181666666666667

                            SmallEnd_12_area = LargeEnd_20_area
                            '(.7854 = Top_diameter = (12.00/2)^2*3.1416=113.0976 sqin.=.7854 sqft)
                            LargeEnd_12_area = 0.7854

                            SmallEnd_9_area = LargeEnd_12_area
                            '(.4417875 = Small_bottom_SGTH diameter = (9.00/2)^2*3.1416, in sqin.)
                            LargeEnd_9_area = 0.4417875

                            SmallEnd_6_area = LargeEnd_9_area
                            '(.19635 = Small_bottom_SGTH diameter = (6.00/2)^2*3.1416, in sqin.)
                            LargeEnd_6_area = 0.19635

                            SmallEnd_3_area = LargeEnd_6_area
                            LargeEnd_3_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                        End If

                        'for filling in cubic foot per hectare by size classes
                        If CStr(dvr("DecayClass")) = "1" Then

                            'thousand cubic feet per hectare
                            ThHrDc1Sz1 += (adjLL_s3 / 12 * (5 * SmallEnd_3_area + 5 * LargeEnd_3_area + 2 *
                                                            ((LargeEnd_3_area * SmallEnd_3_area) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            ' Each piece uses the whole-log formula with its own length and end
                            ' areas. adjLL_s3 feeds Sz1, s6 feeds Sz2, s9 feeds Sz3, s12 feeds Sz4
                            ' and s20 feeds Sz5; pieces of zero length add zero.
                            ThHrDc1Sz2 += (adjLL_s6 / 12 * (5 * SmallEnd_6_area + 5 * LargeEnd_6_area + 2 *
                                                            ((LargeEnd_6_area * SmallEnd_6_area) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            ThHrDc1Sz3 += (adjLL_s9 / 12 * (5 * SmallEnd_9_area + 5 * LargeEnd_9_area + 2 *
                                                            ((LargeEnd_9_area * SmallEnd_9_area) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            ' The bracket is evaluated per piece rather than once over both log
                            ' ends, so the pieces of one log need not add up exactly to the
                            ' whole-log amount that ThHr received.
                            ThHrDc1Sz4 += (adjLL_s12 / 12 * (5 * SmallEnd_12_area + 5 * LargeEnd_12_area + 2 *
                                                             ((LargeEnd_12_area * SmallEnd_12_area) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            ThHrDc1Sz5 += (adjLL_s20 / 12 * (5 * SmallEnd_20_area + 5 * LargeEnd_20_area + 2 *
                                                             ((LargeEnd_20_area * SmallEnd_20_area) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)

                        ElseIf CStr(dvr("DecayClass")) = "2" Then
                            'thousand cubic feet per hectare
                            ThHrDc2Sz1 += (adjLL_s3 / 12 * (5 * SmallEnd_3_area + 5 * LargeEnd_3_area + 2 *
                                                            ((LargeEnd_3_area * SmallEnd_3_area) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            ' Decay class 2 uses the same pieces, scaled by SGTh2, and adds them
                            ' to the Dc2 buckets.
                            ThHrDc2Sz2 += (adjLL_s6 / 12 * (5 * SmallEnd_6_area + 5 * LargeEnd_6_area + 2 *
                                                            ((LargeEnd_6_area * SmallEnd_6_area) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            ThHrDc2Sz3 += (adjLL_s9 / 12 * (5 * SmallEnd_9_area + 5 * LargeEnd_9_area + 2 *
                                                            ((LargeEnd_9_area * SmallEnd_9_area) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            ThHrDc2Sz4 += (adjLL_s12 / 12 * (5 * SmallEnd_12_area + 5 * LargeEnd_12_area + 2 *
                                                             ((LargeEnd_12_area * SmallEnd_12_area) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            ThHrDc2Sz5 += (adjLL_s20 / 12 * (5 * SmallEnd_20_area + 5 * LargeEnd_20_area + 2 *
                                                             ((LargeEnd_20_area * SmallEnd_20_area) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)


                        ElseIf CStr(dvr("DecayClass")) = "3" Then
                            'thousand cubic feet per hectare
                            ThHrDc3Sz1 += (adjLL_s3 / 12 * (5 * SmallEnd_3_area + 5 * LargeEnd_3_area + 2 *
                                                            ((LargeEnd_3_area * SmallEnd_3_area) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            ' Decay class 3 uses the same pieces, scaled by SGTh3, and adds them
                            ' to the Dc3 buckets.
                            ThHrDc3Sz2 += (adjLL_s6 / 12 * (5 * SmallEnd_6_area + 5 * LargeEnd_6_area + 2 *
                                                            ((LargeEnd_6_area * SmallEnd_6_area) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            ThHrDc3Sz3 += (adjLL_s9 / 12 * (5 * SmallEnd_9_area + 5 * LargeEnd_9_area + 2 *
                                                            ((LargeEnd_9_area * SmallEnd_9_area) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            ThHrDc3Sz4 += (adjLL_s12 / 12 * (5 * SmallEnd_12_area + 5 * LargeEnd_12_area + 2 *
                                                             ((LargeEnd_12_area * SmallEnd_12_area) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            ThHrDc3Sz5 += (adjLL_s20 / 12 * (5 * SmallEnd_20_area + 5 * LargeEnd_20_area + 2 *
                                                             ((LargeEnd_20_area * SmallEnd_20_area) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)


                        ElseIf CStr(dvr("DecayClass")) = "4" Then

                            ' Decay class 4 pieces go to the Dc4 buckets with SGTh4. The
                            ' multi-band split treats all five decay classes the same way.
                            ThHrDc4Sz1 += (adjLL_s3 / 12 * (5 * SmallEnd_3_area + 5 * LargeEnd_3_area + 2 *
                                                            ((LargeEnd_3_area * SmallEnd_3_area) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            ThHrDc4Sz2 += (adjLL_s6 / 12 * (5 * SmallEnd_6_area + 5 * LargeEnd_6_area + 2 *
                                                            ((LargeEnd_6_area * SmallEnd_6_area) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            ThHrDc4Sz3 += (adjLL_s9 / 12 * (5 * SmallEnd_9_area + 5 * LargeEnd_9_area + 2 *
                                                            ((LargeEnd_9_area * SmallEnd_9_area) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            ThHrDc4Sz4 += (adjLL_s12 / 12 * (5 * SmallEnd_12_area + 5 * LargeEnd_12_area + 2 *
                                                             ((LargeEnd_12_area * SmallEnd_12_area) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            ThHrDc4Sz5 += (adjLL_s20 / 12 * (5 * SmallEnd_20_area + 5 * LargeEnd_20_area + 2 *
                                                             ((LargeEnd_20_area * SmallEnd_20_area) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)

                        ElseIf CStr(dvr("DecayClass")) = "5" Then

                            'thousand cubic feet per hectare
                            ThHrDc5Sz1 += (adjLL_s3 / 12 * (5 * SmallEnd_3_area + 5 * LargeEnd_3_area + 2 *
                                                            ((LargeEnd_3_area * SmallEnd_3_area) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            ' Decay class 5 pieces go to the Dc5 buckets, scaled by SGTh5.
                            ThHrDc5Sz2 += (adjLL_s6 / 12 * (5 * SmallEnd_6_area + 5 * LargeEnd_6_area + 2 *
                                                            ((LargeEnd_6_area * SmallEnd_6_area) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            ThHrDc5Sz3 += (adjLL_s9 / 12 * (5 * SmallEnd_9_area + 5 * LargeEnd_9_area + 2 *
                                                            ((LargeEnd_9_area * SmallEnd_9_area) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            ThHrDc5Sz4 += (adjLL_s12 / 12 * (5 * SmallEnd_12_area + 5 * LargeEnd_12_area + 2 *
                                                             ((LargeEnd_12_area * SmallEnd_12_area) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            ThHrDc5Sz5 += (adjLL_s20 / 12 * (5 * SmallEnd_20_area + 5 * LargeEnd_20_area + 2 *
                                                             ((LargeEnd_20_area * SmallEnd_20_area) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)


                        End If


                    End If

                    '***************************************************Fuel Loading*******************************************************'
                    '		Fuel size classes by diameter: 3-6, 6-12, 12-20, 20-35, 35-50 and over 50
                    '***********************************************************************************************************************'

                    If LargeEnd >= 50 Then
                        ' The fuel step rebuilds the bands with six classes: 50 and up is 6, 35 to
                        ' under 50 is 5, 20 to under 35 is 4, 12 to under 20 is 3, 6 to under 12
                        ' is 2, and below 6 is 1. SizeClass, SizeClassSm and LogClassDifference
                        ' are reused, so the size-class values are gone from this point on.
                        SizeClass = 6

                    ElseIf (LargeEnd >= 35.00) And (LargeEnd < 50) Then
                        SizeClass = 5

                    ElseIf (LargeEnd >= 20.00) And (LargeEnd < 35) Then
                        SizeClass = 4

                    ElseIf (LargeEnd >= 12.00) And (LargeEnd < 20) Then
                        SizeClass = 3

                    ElseIf (LargeEnd >= 6.00) And (LargeEnd < 12) Then
                        SizeClass = 2

                    Else
                        SizeClass = 1
                    End If


                    If SmallEnd >= 50 Then
                        ' The small end uses the same six bands; for example, SmallEnd 10 gives
                        ' class 2.
                        SizeClassSm = 6

                    ElseIf (SmallEnd >= 35.00) And (SmallEnd < 50) Then
                        SizeClassSm = 5

                    ElseIf (SmallEnd >= 20.00) And (SmallEnd < 35) Then
                        SizeClassSm = 4

                    ElseIf (SmallEnd >= 12.00) And (SmallEnd < 20) Then
                        SizeClassSm = 3

                    ElseIf (SmallEnd >= 6.00) And (SmallEnd < 12) Then
                        SizeClassSm = 2

                    Else
                        SizeClassSm = 1
                    End If


                    ' Band count for fuel: LargeEnd 40 with SmallEnd 10 gives 5 - 2 + 1 = 4. A
                    ' value below 1 again skips both fuel blocks.
                    LogClassDifference = SizeClass - SizeClassSm + 1

                    ' Single-band log: the whole-log amount goes to one fuel bucket chosen by
                    ' LargeEnd, in the _H set for decay classes 1 to 3 or the _S set for classes 4
                    ' and 5.
                    If LogClassDifference = 1 Then

                        If CStr(dvr("DecayClass")) = "1" Then

                            ' As in the size-class step, the lowest fuel bucket requires LargeEnd
                            ' of at least 3. A single-band log below 3 adds to no fuel bucket.
                            If (LargeEnd >= 3) And (LargeEnd < 6) Then
                                Fuel_3_6_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 6) And (LargeEnd < 12) Then
                                Fuel_6_12_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 12) And (LargeEnd < 20) Then
                                Fuel_12_20_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 20) And (LargeEnd < 35) Then
                                Fuel_20_35_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 35) And (LargeEnd < 50) Then
                                Fuel_35_50_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 50) Then
                                Fuel_gt_50_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            End If

                        ElseIf CStr(dvr("DecayClass")) = "2" Then

                            ' Decay class 2, single band: the same six LargeEnd ranges, scaled by
                            ' SGTh2, added to the _H buckets.
                            If (LargeEnd >= 3) And (LargeEnd < 6) Then
                                Fuel_3_6_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 6) And (LargeEnd < 12) Then
                                Fuel_6_12_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 12) And (LargeEnd < 20) Then
                                Fuel_12_20_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 20) And (LargeEnd < 35) Then
                                Fuel_20_35_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 35) And (LargeEnd < 50) Then
                                Fuel_35_50_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 50) Then
                                Fuel_gt_50_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            End If

                        ElseIf CStr(dvr("DecayClass")) = "3" Then

                            ' Decay class 3, single band: the same ranges, scaled by SGTh3, still
                            ' added to the _H buckets.
                            If (LargeEnd >= 3) And (LargeEnd < 6) Then
                                Fuel_3_6_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 6) And (LargeEnd < 12) Then
                                Fuel_6_12_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 12) And (LargeEnd < 20) Then
                                Fuel_12_20_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 20) And (LargeEnd < 35) Then
                                Fuel_20_35_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 35) And (LargeEnd < 50) Then
                                Fuel_35_50_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 50) Then
                                Fuel_gt_50_H += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            End If

                        ElseIf CStr(dvr("DecayClass")) = "4" Then

                            ' Decay class 4 switches to the _S buckets, scaled by SGTh4.
                            If (LargeEnd >= 3) And (LargeEnd < 6) Then
                                Fuel_3_6_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 6) And (LargeEnd < 12) Then
                                Fuel_6_12_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 12) And (LargeEnd < 20) Then
                                Fuel_12_20_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 20) And (LargeEnd < 35) Then
                                Fuel_20_35_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 35) And (LargeEnd < 50) Then
                                Fuel_35_50_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 50) Then
                                Fuel_gt_50_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            End If

                        ElseIf CStr(dvr("DecayClass")) = "5" Then

                            ' Decay class 5 also adds to the _S buckets, scaled by SGTh5.
                            If (LargeEnd >= 3) And (LargeEnd < 6) Then
                                Fuel_3_6_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                   ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 6) And (LargeEnd < 12) Then
                                Fuel_6_12_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                    ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 12) And (LargeEnd < 20) Then
                                Fuel_12_20_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 20) And (LargeEnd < 35) Then
                                Fuel_20_35_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 35) And (LargeEnd < 50) Then
                                Fuel_35_50_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            End If

                            If (LargeEnd >= 50) Then
                                Fuel_gt_50_S += ((LogLength / 12) * (5 * ThHr_A_Lg + 5 * ThHr_A_Sm + 2 *
                                                                     ((ThHr_A_Lg * ThHr_A_Sm) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            End If

                        End If

                    End If

                    '************************** Multi-Class Fuel Loading **********************************************'
                    '*** where difference between classes is not single                                             ***'
                    '**************************************************************************************************'
                    If LogClassDifference > 1 Then

                        ' TW and the ratio from the size-class step were declared inside that If
                        ' block and are out of scope here, so they are recomputed. Both have the
                        ' same values as before.
                        Dim TW As Double = LargeEnd - SmallEnd 'this is the topwidth from small -> large end diameter
                        Dim RelLenPerMeter As Double = LogLength / TW
                        ' Piece lengths per fuel band: adjLL_3 below 6, adjLL_6 for 6 to 12,
                        ' adjLL_12 for 12 to 20, adjLL_20 for 20 to 35, adjLL_35 for 35 to 50, and
                        ' adjLL_50 for 50 and up. Bands the log does not reach stay at 0.
                        Dim adjLL_3 As Double = 0.0
                        Dim adjLL_6 As Double = 0.0
                        Dim adjLL_12 As Double = 0.0
                        Dim adjLL_20 As Double = 0.0
                        Dim adjLL_35 As Double = 0.0
                        Dim adjLL_50 As Double = 0.0

                        Dim LargeEnd_3_dia As Double = 0.0
                        Dim LargeEnd_6_dia As Double = 0.0
                        Dim LargeEnd_12_dia As Double = 0.0
                        Dim LargeEnd_20_dia As Double = 0.0
                        Dim LargeEnd_35_dia As Double = 0.0
                        Dim LargeEnd_50_dia As Double = 0.0
                        Dim SmallEnd_3_dia As Double = 0.0
                        Dim SmallEnd_6_dia As Double = 0.0
                        Dim SmallEnd_12_dia As Double = 0.0
                        Dim SmallEnd_20_dia As Double = 0.0
                        Dim SmallEnd_35_dia As Double = 0.0
                        Dim SmallEnd_50_dia As Double = 0.0
                        Dim LargeEnd_3_area As Double = 0.0
                        Dim LargeEnd_6_area As Double = 0.0
                        Dim LargeEnd_12_area As Double = 0.0
                        Dim LargeEnd_20_area As Double = 0.0
                        Dim LargeEnd_35_area As Double = 0.0
                        Dim LargeEnd_50_area As Double = 0.0
                        Dim SmallEnd_3_area As Double = 0.0
                        Dim SmallEnd_6_area As Double = 0.0
                        Dim SmallEnd_12_area As Double = 0.0
                        Dim SmallEnd_20_area As Double = 0.0
                        Dim SmallEnd_35_area As Double = 0.0
                        Dim SmallEnd_50_area As Double = 0.0


                        'assigning the the Log lengths applied to each size class between Small->Big Size class
                        If LogClassDifference = 2 Then
                            ' Two-band fuel log with LargeEnd of 50 or more: one piece above 50
                            ' and one from 50 down to SmallEnd.
                            If LargeEnd >= 50 Then
                                'ADJUSTED Log length's (meters)
                                adjLL_50 = ((LargeEnd - 50.0) * RelLenPerMeter)
                                adjLL_35 = ((50.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_50_dia = LargeEnd
                                LargeEnd_50_dia = 50.0
                                SmallEnd_50_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                ' 13.63541666666667 is the value the shared area expression gives
                                ' at diameter 50: (50 / 24)^2 × 3.1416.
                                LargeEnd_50_area = 13.63541666666667

                                SmallEnd_35_dia = 50.0
                                LargeEnd_35_dia = SmallEnd
                                SmallEnd_35_area = LargeEnd_50_area
                                LargeEnd_35_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 35.00 And LargeEnd < 50 Then
                                adjLL_35 = ((LargeEnd - 35.0) * RelLenPerMeter)
                                adjLL_20 = ((35.0 - SmallEnd) * RelLenPerMeter)
                                SmallEnd_35_dia = LargeEnd
                                LargeEnd_35_dia = 35.0
                                SmallEnd_35_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                ' 6.681354166666665 is the shared area expression at diameter 35:
                                ' (35 / 24)^2 × 3.1416.
                                LargeEnd_35_area = 6.681354166666665

                                SmallEnd_20_dia = 35.0
                                LargeEnd_20_dia = SmallEnd
                                SmallEnd_20_area = 6.681354166666665
                                LargeEnd_20_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 20.00 And LargeEnd < 35 Then
                                adjLL_20 = ((LargeEnd - 20.0) * RelLenPerMeter)
                                adjLL_12 = ((20.0 - SmallEnd) * RelLenPerMeter)
                                SmallEnd_20_dia = LargeEnd
                                LargeEnd_20_dia = 20.0
                                SmallEnd_20_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                ' 2.181666666666667 is the area at diameter 20 already used in the
                                ' size-class step. Here it is the boundary between the 12-to-20
                                ' and 20-to-35 fuel bands.
                                LargeEnd_20_area = 2.181666666666667

                                SmallEnd_12_dia = 20.0
                                LargeEnd_12_dia = SmallEnd
                                SmallEnd_12_area = LargeEnd_20_area
                                LargeEnd_12_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 12 And LargeEnd < 20 Then
                                ' Fuel bands break at 12 rather than at 9, so the lower piece here
                                ' runs from SmallEnd up to 12 and feeds Fuel_6_12.
                                adjLL_12 = ((LargeEnd - 12.0) * RelLenPerMeter)
                                adjLL_6 = ((12.0 - SmallEnd) * RelLenPerMeter)
                                SmallEnd_12_dia = LargeEnd
                                LargeEnd_12_dia = 12.0
                                SmallEnd_12_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                LargeEnd_12_area = 0.7854

                                SmallEnd_6_dia = 12.0
                                LargeEnd_6_dia = SmallEnd
                                SmallEnd_6_area = LargeEnd_12_area
                                LargeEnd_6_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416


                            ElseIf LargeEnd >= 6 And LargeEnd < 12 Then
                                ' Band 2 down to band 1 gives pieces above and below 6. As in the
                                ' size-class step, the piece below 6 has no lower limit at 3.
                                adjLL_6 = ((LargeEnd - 6.0) * RelLenPerMeter)
                                adjLL_3 = ((6.0 - SmallEnd) * RelLenPerMeter)

                                'for applying log-lengths to each diameter using avg area
                                SmallEnd_6_dia = LargeEnd
                                LargeEnd_6_dia = 6.0
                                SmallEnd_6_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                '(.19635 = Small_bottom_SGTH diameter = (6.00/2)^2*3.1416, in sqin.)
                                LargeEnd_6_area = 0.19635

                                SmallEnd_3_dia = 6.0
                                LargeEnd_3_dia = SmallEnd
                                SmallEnd_3_area = 0.19635
                                LargeEnd_3_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416
                            End If
                        ElseIf LogClassDifference = 3 Then
                            ' Three fuel bands from band 6: the full 35-to-50 band has a fixed
                            ' span of 15. The other full-band spans used below are 15 for 20 to
                            ' 35, 8 for 12 to 20, and 6 for 6 to 12.
                            If LargeEnd >= 50 Then
                                adjLL_50 = ((LargeEnd - 50.0) * RelLenPerMeter)
                                adjLL_35 = 15.0 * RelLenPerMeter
                                adjLL_20 = ((35.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_50_dia = LargeEnd
                                SmallEnd_35_dia = 50.0
                                SmallEnd_20_dia = 35.0
                                LargeEnd_50_dia = 50.0
                                LargeEnd_35_dia = 35.0
                                LargeEnd_20_dia = SmallEnd

                                SmallEnd_50_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                LargeEnd_50_area = 13.63541666666667

                                SmallEnd_35_area = LargeEnd_50_area
                                LargeEnd_35_area = 6.681354166666665

                                SmallEnd_20_area = 6.681354166666665
                                LargeEnd_20_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 35.00 And LargeEnd < 50 Then
                                ' Band 5 down to band 3: a piece above 35, the full 20-to-35 band
                                ' with span 15, and a piece from 20 down to SmallEnd.
                                adjLL_35 = ((LargeEnd - 35.0) * RelLenPerMeter)
                                adjLL_20 = 15.0 * RelLenPerMeter
                                adjLL_12 = ((20.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_35_dia = LargeEnd
                                SmallEnd_20_dia = 35.0
                                SmallEnd_12_dia = 20.0
                                LargeEnd_35_dia = 35.0
                                LargeEnd_20_dia = 20.0
                                LargeEnd_12_dia = SmallEnd

                                SmallEnd_35_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                LargeEnd_35_area = 6.681354166666665

                                SmallEnd_20_area = LargeEnd_35_area
                                LargeEnd_20_area = 2.181666666666667

                                SmallEnd_12_area = 2.181666666666667
                                LargeEnd_12_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 20.00 And LargeEnd < 35 Then
                                ' Band 4 down to band 2: a piece above 20, the full 12-to-20 band
                                ' with span 8, and a piece from 12 down to SmallEnd.
                                adjLL_20 = ((LargeEnd - 20.0) * RelLenPerMeter)
                                adjLL_12 = 8.0 * RelLenPerMeter
                                adjLL_6 = ((12.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_20_dia = LargeEnd
                                SmallEnd_12_dia = 20.0
                                SmallEnd_6_dia = 12.0
                                LargeEnd_20_dia = 20.0
                                LargeEnd_12_dia = 12.0
                                LargeEnd_6_dia = SmallEnd

                                SmallEnd_20_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                LargeEnd_20_area = 2.181666666666667

                                SmallEnd_12_area = LargeEnd_20_area
                                LargeEnd_12_area = 0.7854

                                SmallEnd_6_area = LargeEnd_12_area
                                LargeEnd_6_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 12.00 And LargeEnd < 20 Then
                                ' Band 3 down to band 1: a piece above 12, the full 6-to-12 band
                                ' with span 6, and a piece below 6.
                                adjLL_12 = ((LargeEnd - 12.0) * RelLenPerMeter)
                                adjLL_6 = 6.0 * RelLenPerMeter
                                adjLL_3 = ((6.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_12_dia = LargeEnd
                                SmallEnd_6_dia = 12.0
                                SmallEnd_3_dia = 6.0
                                LargeEnd_12_dia = 12.0
                                LargeEnd_6_dia = 6.0
                                LargeEnd_3_dia = SmallEnd

                                SmallEnd_12_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                LargeEnd_12_area = 0.7854

                                SmallEnd_6_area = LargeEnd_12_area
                                LargeEnd_6_area = 0.19635

                                SmallEnd_3_area = LargeEnd_6_area
                                LargeEnd_3_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            End If
                        ElseIf LogClassDifference = 4 Then
                            ' Band 6 down to band 3: a piece above 50, two full bands of span 15,
                            ' and a piece from 20 down to SmallEnd.
                            If LargeEnd >= 50 Then
                                adjLL_50 = ((LargeEnd - 50.0) * RelLenPerMeter)
                                adjLL_35 = 15.0 * RelLenPerMeter
                                adjLL_20 = 15.0 * RelLenPerMeter
                                adjLL_12 = ((20.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_50_dia = LargeEnd
                                SmallEnd_35_dia = 50.0
                                SmallEnd_20_dia = 35.0
                                SmallEnd_12_dia = 20.0
                                LargeEnd_50_dia = 50.0
                                LargeEnd_35_dia = 35.0
                                LargeEnd_20_dia = 20.0
                                LargeEnd_12_dia = SmallEnd

                                SmallEnd_50_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                LargeEnd_50_area = 13.63541666666667

                                SmallEnd_35_area = LargeEnd_50_area
                                LargeEnd_35_area = 6.681354166666665

                                SmallEnd_20_area = 6.681354166666665
                                LargeEnd_20_area = 2.181666666666667

                                SmallEnd_12_area = LargeEnd_20_area
                                LargeEnd_12_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 35.00 And LargeEnd < 50 Then
                                ' Worked example with LargeEnd 40, SmallEnd 10, LogLength 60 and
                                ' ratio 2: adjLL_35 = 5 × 2 = 10, adjLL_20 = 15 × 2 = 30, adjLL_12
                                ' = 8 × 2 = 16 and adjLL_6 = 2 × 2 = 4. The pieces add back to 60.
                                adjLL_35 = ((LargeEnd - 35.0) * RelLenPerMeter)
                                adjLL_20 = 15.0 * RelLenPerMeter
                                adjLL_12 = 8.0 * RelLenPerMeter
                                adjLL_6 = ((12.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_35_dia = LargeEnd
                                SmallEnd_20_dia = 35.0
                                SmallEnd_12_dia = 20.0
                                SmallEnd_6_dia = 12.0
                                LargeEnd_35_dia = 35.0
                                LargeEnd_20_dia = 20.0
                                LargeEnd_12_dia = 12.0
                                LargeEnd_6_dia = SmallEnd

                                SmallEnd_35_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                LargeEnd_35_area = 6.681354166666665

                                SmallEnd_20_area = LargeEnd_35_area
                                LargeEnd_20_area = 2.181666666666667

                                SmallEnd_12_area = LargeEnd_20_area
                                LargeEnd_12_area = 0.7854

                                SmallEnd_6_area = LargeEnd_12_area
                                LargeEnd_6_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd >= 20 And LargeEnd < 35 Then
                                ' Band 4 down to band 1: a piece above 20, the full 12-to-20 band
                                ' (8) and 6-to-12 band (6), and a piece below 6.
                                adjLL_20 = ((LargeEnd - 20.0) * RelLenPerMeter)
                                adjLL_12 = 8.0 * RelLenPerMeter
                                adjLL_6 = 6.0 * RelLenPerMeter
                                adjLL_3 = ((6.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_20_dia = LargeEnd
                                SmallEnd_12_dia = 20.0
                                SmallEnd_6_dia = 12.0
                                SmallEnd_3_dia = 6.0
                                LargeEnd_20_dia = 20.0
                                LargeEnd_12_dia = 12.0
                                LargeEnd_6_dia = 6.0
                                LargeEnd_3_dia = SmallEnd

                                SmallEnd_20_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                LargeEnd_20_area = 2.181666666666667

                                SmallEnd_12_area = LargeEnd_20_area
                                LargeEnd_12_area = 0.7854

                                SmallEnd_6_area = LargeEnd_12_area
                                LargeEnd_6_area = 0.19635

                                SmallEnd_3_area = LargeEnd_6_area
                                LargeEnd_3_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            End If
                        ElseIf LogClassDifference = 5 Then
                            ' Five fuel bands can start in band 6, with LargeEnd at least 50 and
                            ' SmallEnd from 6 to under 12, or in band 5, with LargeEnd 35 to under
                            ' 50 and SmallEnd under 6. This branch takes the first case.
                            If LargeEnd >= 50 Then
                                adjLL_50 = ((LargeEnd - 50.0) * RelLenPerMeter)
                                adjLL_35 = 15.0 * RelLenPerMeter
                                adjLL_20 = 15.0 * RelLenPerMeter
                                adjLL_12 = 8.0 * RelLenPerMeter
                                adjLL_6 = ((12.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_50_dia = LargeEnd
                                SmallEnd_35_dia = 50.0
                                SmallEnd_20_dia = 35.0
                                SmallEnd_12_dia = 20.0
                                SmallEnd_6_dia = 12.0
                                LargeEnd_50_dia = 50.0
                                LargeEnd_35_dia = 35.0
                                LargeEnd_20_dia = 20.0
                                LargeEnd_12_dia = 12.0
                                LargeEnd_6_dia = SmallEnd

                                SmallEnd_50_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                LargeEnd_50_area = 13.63541666666667

                                SmallEnd_35_area = LargeEnd_50_area
                                LargeEnd_35_area = 6.681354166666665

                                SmallEnd_20_area = 6.681354166666665
                                LargeEnd_20_area = 2.181666666666667

                                SmallEnd_12_area = LargeEnd_20_area
                                LargeEnd_12_area = 0.7854

                                SmallEnd_6_area = LargeEnd_12_area
                                LargeEnd_6_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                            ElseIf LargeEnd < 50 Then
                                ' Here LargeEnd lies between 35 and 50, because a five-band span
                                ' that ends in band 1 must start in band 5.
                                adjLL_35 = ((LargeEnd - 35.0) * RelLenPerMeter)
                                adjLL_20 = 15.0 * RelLenPerMeter
                                adjLL_12 = 8.0 * RelLenPerMeter
                                adjLL_6 = 6.0 * RelLenPerMeter
                                adjLL_3 = ((6.0 - SmallEnd) * RelLenPerMeter)

                                SmallEnd_35_dia = LargeEnd
                                SmallEnd_20_dia = 35.0
                                SmallEnd_12_dia = 20.0
                                SmallEnd_6_dia = 12.0
                                SmallEnd_3_dia = 6.0
                                LargeEnd_35_dia = 35.0
                                LargeEnd_20_dia = 20.0
                                LargeEnd_12_dia = 12.0
                                LargeEnd_6_dia = 6.0
                                LargeEnd_3_dia = SmallEnd

                                SmallEnd_35_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                                LargeEnd_35_area = 6.681354166666665

                                SmallEnd_20_area = LargeEnd_35_area
                                LargeEnd_20_area = 2.181666666666667

                                SmallEnd_12_area = LargeEnd_20_area
                                LargeEnd_12_area = 0.7854

                                SmallEnd_6_area = LargeEnd_12_area
                                LargeEnd_6_area = 0.19635

                                SmallEnd_3_area = LargeEnd_6_area
                                LargeEnd_3_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416
                            End If
                        ElseIf LogClassDifference = 6 Then
                            ' Six bands require LargeEnd of 50 or more and SmallEnd under 6, so
                            ' every fuel bucket receives a piece.
                            adjLL_50 = ((LargeEnd - 50.0) * RelLenPerMeter)
                            adjLL_35 = 15.0 * RelLenPerMeter
                            adjLL_20 = 15.0 * RelLenPerMeter
                            adjLL_12 = 8.0 * RelLenPerMeter
                            adjLL_6 = 6.0 * RelLenPerMeter
                            adjLL_3 = ((6.0 - SmallEnd) * RelLenPerMeter)

                            SmallEnd_50_dia = LargeEnd
                            SmallEnd_35_dia = 50.0
                            SmallEnd_20_dia = 35.0
                            SmallEnd_12_dia = 20.0
                            SmallEnd_6_dia = 12.0
                            SmallEnd_3_dia = 6.0
                            LargeEnd_50_dia = 50.0
                            LargeEnd_35_dia = 35.0
                            LargeEnd_20_dia = 20.0
                            LargeEnd_12_dia = 12.0
                            LargeEnd_6_dia = 6.0
                            LargeEnd_3_dia = SmallEnd

                            SmallEnd_50_area = ((LargeEnd / 12) / 2) ^ 2 * 3.1416
                            LargeEnd_50_area = 13.63541666666667

                            SmallEnd_35_area = LargeEnd_50_area
                            LargeEnd_35_area = 6.681354166666665

                            SmallEnd_20_area = 6.681354166666665
                            LargeEnd_20_area = 2.181666666666667

                            SmallEnd_12_area = LargeEnd_20_area
                            LargeEnd_12_area = 0.7854

                            SmallEnd_6_area = LargeEnd_12_area
                            LargeEnd_6_area = 0.19635

                            SmallEnd_3_area = LargeEnd_6_area
                            LargeEnd_3_area = ((SmallEnd / 12) / 2) ^ 2 * 3.1416

                        End If

                        'for filling in fuel loading by size classes
                        If CStr(dvr("DecayClass")) = "1" Then
                            ' Each fuel piece uses the same per-piece formula as the size-class
                            ' step, and pieces map one-to-one to buckets, from adjLL_3 into
                            ' Fuel_3_6 up to adjLL_50 into Fuel_gt_50.
                            Fuel_3_6_H += (adjLL_3 / 12 * (5 * SmallEnd_3_area + 5 * LargeEnd_3_area + 2 *
                                                           ((LargeEnd_3_area * SmallEnd_3_area) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            Fuel_6_12_H += (adjLL_6 / 12 * (5 * SmallEnd_6_area + 5 * LargeEnd_6_area + 2 *
                                                            ((LargeEnd_6_area * SmallEnd_6_area) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            Fuel_12_20_H += (adjLL_12 / 12 * (5 * SmallEnd_12_area + 5 * LargeEnd_12_area + 2 *
                                                              ((LargeEnd_12_area * SmallEnd_12_area) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            Fuel_20_35_H += (adjLL_20 / 12 * (5 * SmallEnd_20_area + 5 * LargeEnd_20_area + 2 *
                                                              ((LargeEnd_20_area * SmallEnd_20_area) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            Fuel_35_50_H += (adjLL_35 / 12 * (5 * SmallEnd_35_area + 5 * LargeEnd_35_area + 2 *
                                                              ((LargeEnd_35_area * SmallEnd_35_area) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)
                            Fuel_gt_50_H += (adjLL_50 / 12 * (5 * SmallEnd_50_area + 5 * LargeEnd_50_area + 2 *
                                                              ((LargeEnd_50_area * SmallEnd_50_area) ^ 0.5)) * (CDbl(dvr("SGTh1")) / 0.0160184) * 0.0005)

                        ElseIf CStr(dvr("DecayClass")) = "2" Then
                            ' Decay class 2 pieces, scaled by SGTh2, go to the _H buckets.
                            Fuel_3_6_H += (adjLL_3 / 12 * (5 * SmallEnd_3_area + 5 * LargeEnd_3_area + 2 *
                                                           ((LargeEnd_3_area * SmallEnd_3_area) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            Fuel_6_12_H += (adjLL_6 / 12 * (5 * SmallEnd_6_area + 5 * LargeEnd_6_area + 2 *
                                                            ((LargeEnd_6_area * SmallEnd_6_area) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            Fuel_12_20_H += (adjLL_12 / 12 * (5 * SmallEnd_12_area + 5 * LargeEnd_12_area + 2 *
                                                              ((LargeEnd_12_area * SmallEnd_12_area) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            Fuel_20_35_H += (adjLL_20 / 12 * (5 * SmallEnd_20_area + 5 * LargeEnd_20_area + 2 *
                                                              ((LargeEnd_20_area * SmallEnd_20_area) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            Fuel_35_50_H += (adjLL_35 / 12 * (5 * SmallEnd_35_area + 5 * LargeEnd_35_area + 2 *
                                                              ((LargeEnd_35_area * SmallEnd_35_area) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)
                            Fuel_gt_50_H += (adjLL_50 / 12 * (5 * SmallEnd_50_area + 5 * LargeEnd_50_area + 2 *
                                                              ((LargeEnd_50_area * SmallEnd_50_area) ^ 0.5)) * (CDbl(dvr("SGTh2")) / 0.0160184) * 0.0005)

                        ElseIf CStr(dvr("DecayClass")) = "3" Then
                            ' Decay class 3 pieces, scaled by SGTh3, are the last ones added to
                            ' the _H buckets.
                            Fuel_3_6_H += (adjLL_3 / 12 * (5 * SmallEnd_3_area + 5 * LargeEnd_3_area + 2 *
                                                           ((LargeEnd_3_area * SmallEnd_3_area) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            Fuel_6_12_H += (adjLL_6 / 12 * (5 * SmallEnd_6_area + 5 * LargeEnd_6_area + 2 *
                                                            ((LargeEnd_6_area * SmallEnd_6_area) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            Fuel_12_20_H += (adjLL_12 / 12 * (5 * SmallEnd_12_area + 5 * LargeEnd_12_area + 2 *
                                                              ((LargeEnd_12_area * SmallEnd_12_area) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            Fuel_20_35_H += (adjLL_20 / 12 * (5 * SmallEnd_20_area + 5 * LargeEnd_20_area + 2 *
                                                              ((LargeEnd_20_area * SmallEnd_20_area) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            Fuel_35_50_H += (adjLL_35 / 12 * (5 * SmallEnd_35_area + 5 * LargeEnd_35_area + 2 *
                                                              ((LargeEnd_35_area * SmallEnd_35_area) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)
                            Fuel_gt_50_H += (adjLL_50 / 12 * (5 * SmallEnd_50_area + 5 * LargeEnd_50_area + 2 *
                                                              ((LargeEnd_50_area * SmallEnd_50_area) ^ 0.5)) * (CDbl(dvr("SGTh3")) / 0.0160184) * 0.0005)


                        ElseIf CStr(dvr("DecayClass")) = "4" Then

                            ' Decay class 4 writes the same pieces, scaled by SGTh4, into the _S
                            ' buckets.
                            Fuel_3_6_S += (adjLL_3 / 12 * (5 * SmallEnd_3_area + 5 * LargeEnd_3_area + 2 *
                                                           ((LargeEnd_3_area * SmallEnd_3_area) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            Fuel_6_12_S += (adjLL_6 / 12 * (5 * SmallEnd_6_area + 5 * LargeEnd_6_area + 2 *
                                                            ((LargeEnd_6_area * SmallEnd_6_area) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            Fuel_12_20_S += (adjLL_12 / 12 * (5 * SmallEnd_12_area + 5 * LargeEnd_12_area + 2 *
                                                              ((LargeEnd_12_area * SmallEnd_12_area) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            Fuel_20_35_S += (adjLL_20 / 12 * (5 * SmallEnd_20_area + 5 * LargeEnd_20_area + 2 *
                                                              ((LargeEnd_20_area * SmallEnd_20_area) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            Fuel_35_50_S += (adjLL_35 / 12 * (5 * SmallEnd_35_area + 5 * LargeEnd_35_area + 2 *
                                                              ((LargeEnd_35_area * SmallEnd_35_area) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)
                            Fuel_gt_50_S += (adjLL_50 / 12 * (5 * SmallEnd_50_area + 5 * LargeEnd_50_area + 2 *
                                                              ((LargeEnd_50_area * SmallEnd_50_area) ^ 0.5)) * (CDbl(dvr("SGTh4")) / 0.0160184) * 0.0005)

                        ElseIf CStr(dvr("DecayClass")) = "5" Then

                            ' Decay class 5 pieces, scaled by SGTh5, also go to the _S buckets.
                            Fuel_3_6_S += (adjLL_3 / 12 * (5 * SmallEnd_3_area + 5 * LargeEnd_3_area + 2 *
                                                           ((LargeEnd_3_area * SmallEnd_3_area) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            Fuel_6_12_S += (adjLL_6 / 12 * (5 * SmallEnd_6_area + 5 * LargeEnd_6_area + 2 *
                                                            ((LargeEnd_6_area * SmallEnd_6_area) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            Fuel_12_20_S += (adjLL_12 / 12 * (5 * SmallEnd_12_area + 5 * LargeEnd_12_area + 2 *
                                                              ((LargeEnd_12_area * SmallEnd_12_area) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            Fuel_20_35_S += (adjLL_20 / 12 * (5 * SmallEnd_20_area + 5 * LargeEnd_20_area + 2 *
                                                              ((LargeEnd_20_area * SmallEnd_20_area) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            Fuel_35_50_S += (adjLL_35 / 12 * (5 * SmallEnd_35_area + 5 * LargeEnd_35_area + 2 *
                                                              ((LargeEnd_35_area * SmallEnd_35_area) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)
                            Fuel_gt_50_S += (adjLL_50 / 12 * (5 * SmallEnd_50_area + 5 * LargeEnd_50_area + 2 *
                                                              ((LargeEnd_50_area * SmallEnd_50_area) ^ 0.5)) * (CDbl(dvr("SGTh5")) / 0.0160184) * 0.0005)

                        End If


                    End If

                End If

            Next

            ' Closes the last group, which the loop never closes because no following row triggers
            ' a change. This block repeats the in-loop closing step and has to stay consistent
            ' with it. r is Nothing here only when NewTable had no rows.
            If Not (r Is Nothing) Then
                Dim plotArea As Double

                ' The same zero-PlotSize rule applies as in the loop: the row is added without
                ' totals or PlotCount.
                If plotSize = 0.0 Then
                    plotArea = 0.0
                Else
                    plotArea = plotSize

                    r.ThHr = ThHr / plotArea
                    r.ThSound = ThSound / plotArea
                    r.ThRotten = ThRotten / plotArea

                    r.Vol = Vol / plotArea
                    r.VolSound = VolSound / plotArea
                    r.VolRotten = VolRotten / plotArea

                    r.Count = cnt / plotArea
                    r.CountSound = cntSound / plotArea
                    r.CountRotten = cntRotten / plotArea
                    '**************************DATA OVERRIDE
                    r.ThHrDc1Sz1 = ThHrDc1Sz1 / plotArea
                    r.ThHrDc1Sz2 = ThHrDc1Sz2 / plotArea
                    r.ThHrDc1Sz3 = ThHrDc1Sz3 / plotArea
                    r.ThHrDc1Sz4 = ThHrDc1Sz4 / plotArea
                    r.ThHrDc1Sz5 = ThHrDc1Sz5 / plotArea

                    r.ThHrDc2Sz1 = ThHrDc2Sz1 / plotArea
                    r.ThHrDc2Sz2 = ThHrDc2Sz2 / plotArea
                    r.ThHrDc2Sz3 = ThHrDc2Sz3 / plotArea
                    r.ThHrDc2Sz4 = ThHrDc2Sz4 / plotArea
                    r.ThHrDc2Sz5 = ThHrDc2Sz5 / plotArea

                    r.ThHrDc3Sz1 = ThHrDc3Sz1 / plotArea
                    r.ThHrDc3Sz2 = ThHrDc3Sz2 / plotArea
                    r.ThHrDc3Sz3 = ThHrDc3Sz3 / plotArea
                    r.ThHrDc3Sz4 = ThHrDc3Sz4 / plotArea
                    r.ThHrDc3Sz5 = ThHrDc3Sz5 / plotArea

                    r.ThHrDc4Sz1 = ThHrDc4Sz1 / plotArea
                    r.ThHrDc4Sz2 = ThHrDc4Sz2 / plotArea
                    r.ThHrDc4Sz3 = ThHrDc4Sz3 / plotArea
                    r.ThHrDc4Sz4 = ThHrDc4Sz4 / plotArea
                    r.ThHrDc4Sz5 = ThHrDc4Sz5 / plotArea

                    r.ThHrDc5Sz1 = ThHrDc5Sz1 / plotArea
                    r.ThHrDc5Sz2 = ThHrDc5Sz2 / plotArea
                    r.ThHrDc5Sz3 = ThHrDc5Sz3 / plotArea
                    r.ThHrDc5Sz4 = ThHrDc5Sz4 / plotArea
                    r.ThHrDc5Sz5 = ThHrDc5Sz5 / plotArea


                    r.Fuel_3_6_H = Fuel_3_6_H / plotArea
                    r.Fuel_6_12_H = Fuel_6_12_H / plotArea
                    r.Fuel_12_20_H = Fuel_12_20_H / plotArea
                    r.Fuel_20_35_H = Fuel_20_35_H / plotArea
                    r.Fuel_35_50_H = Fuel_35_50_H / plotArea
                    r.Fuel_gt_50_H = Fuel_gt_50_H / plotArea

                    r.Fuel_3_6_S = Fuel_3_6_S / plotArea
                    r.Fuel_6_12_S = Fuel_6_12_S / plotArea
                    r.Fuel_12_20_S = Fuel_12_20_S / plotArea
                    r.Fuel_20_35_S = Fuel_20_35_S / plotArea
                    r.Fuel_35_50_S = Fuel_35_50_S / plotArea
                    r.Fuel_gt_50_S = Fuel_gt_50_S / plotArea


                    r.PlotCount = groupPlotCount

                End If

                ' After this add, DataSumFA_Logs holds one new row for each run of equal group
                ' values in the sorted copy.
                WorkingDataset.DataSumFA_Logs.AddDataSumFA_LogsRow(r)
            End If

        Catch ex As Exception
            ' The False argument is passed through to the logger. The exception is then rethrown,
            ' so the caller can tell a partial summary from a complete one.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try
    End Sub

#End Region

End Class
End Namespace
