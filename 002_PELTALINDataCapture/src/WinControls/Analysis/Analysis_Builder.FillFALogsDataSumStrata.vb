Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities.Validation
Imports PELTALIN.DataCapture.ClassWrappers

Imports Microsoft.Reporting.WinForms

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

#Region "Private Functions Used to Create Summary Tables for output"
        ''' <summary>
        ''' Builds one DataSumFA_LogsStrata row for each distinct combination of groupColumns,
        ''' leaving Macroplot out, from the rows of FA_Logs_Data. For each log it works out volume
        ''' and weight from the end diameters, length, decay class and SG columns, and adds them to
        ''' the sound or rotten totals. It also splits the weight across five size classes for each
        ''' decay class and across six Fuel_ diameter bins. Every total is divided by the group's
        ''' plot size and plot count. FA_Logs_Data must have the columns PlotSize, PlotCount,
        ''' LargeEndDia, SmallEndDia, LogLength, DecayClass and SGTh1 to SGTh5.
        ''' </summary>
        Private Sub FillFA_Logs_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

            ' Build the sort string
            Dim groupString As New System.Text.StringBuilder()
            ' temprow is the summary row of the group being built. It stays Nothing until the
            ' first source row is read, and its group-column values are what each later row is
            ' compared against. For that reason it is replaced only after the finished group has
            ' been added.
            Dim temprow As PELTALINSummaryDataSet.DataSumFA_LogsStrataRow
            ' matchFound is reset to False at the top of each row. If it ends True, the row joins
            ' the current group. If it ends False, the current group is closed and a new temprow
            ' is opened from this row.
            Dim matchFound As Boolean = False

            ' These hold the plot size and plot count of the current group, taken from its first
            ' row.
            Dim plotSize As Double
            ' plotCount is an Integer, but the divisions below promote it to Double, so thHr /
            ' plotSize / plotCount keeps its fraction. Example: 1.5 / 0.5 / 2 gives 1.5.
            Dim plotCount As Integer
            ' These are running totals for the current group. They are reset when a group starts
            ' and divided out when it ends.
            Dim thHr, thSound, thRotten As Double
            ' thHrDcXSzY is the weight total for decay class X that falls in size class Y of the
            ' five-class scheme.
            Dim thHrDc1Sz1, thHrDc2Sz1, thHrDc3Sz1, thHrDc4Sz1, thHrDc5Sz1 As Double
            ' These are procedure-level locals, so they start at zero once per call. Between
            ' groups, only the reset block clears them.
            Dim thHrDc1Sz2, thHrDc2Sz2, thHrDc3Sz2, thHrDc4Sz2, thHrDc5Sz2 As Double
            Dim thHrDc1Sz3, thHrDc2Sz3, thHrDc3Sz3, thHrDc4Sz3, thHrDc5Sz3 As Double
            Dim thHrDc1Sz4, thHrDc2Sz4, thHrDc3Sz4, thHrDc4Sz4, thHrDc5Sz4 As Double
            Dim thHrDc1Sz5, thHrDc2Sz5, thHrDc3Sz5, thHrDc4Sz5, thHrDc5Sz5 As Double
            ' Counts are held as Double because they are also divided by plotSize and plotCount.
            ' Example: 3 logs with plotSize 0.1 and plotCount 2 give a Count of 3 / 0.1 / 2 = 15,
            ' which is a per-area figure rather than a whole number.
            Dim volSound, volRotten, vol, countSound, countRotten, logCount As Double
            ' These are the bins of the six-class scheme. The _H bins take decay classes 1 to 3
            ' and the _S bins classes 4 and 5.
            Dim fuel3to6H, fuel6to12H, fuel12to20H, fuel20to35H, fuel35to50H, fuelGt50H As Double
            ' Each Fuel_ bin sums the weight of one decay group that falls inside its diameter
            ' range. A log that crosses ranges is therefore shared across several bins.
            Dim fuel3to6S, fuel6to12S, fuel12to20S, fuel20to35S, fuel35to50S, fuelGt50S As Double
            ' logLength, largeArea and smallArea describe the whole current log. diaRange and
            ' lengthPerInch serve only the splitting steps, and each scheme recomputes them before
            ' use.
            Dim logLength, largeArea, smallArea, diaRange, lengthPerInch As Double
            ' Segment k is the part of a log inside size class k, with its length, end diameters
            ' and end areas. The first scheme uses segments 1 to 5 and the second uses 1 to 6.
            Dim segLen1, segLen2, segLen3, segLen4, segLen5, segLen6 As Double
            ' The five-class scheme fills classSpan, largeClass and smallClass first, and the
            ' six-class scheme then overwrites them for the same log.
            Dim classSpan, largeClass, smallClass As Integer
            ' largeDia and smallDia are read once per log and used unchanged by the area formula
            ' and by both schemes.
            Dim largeDia, smallDia As Double
            Dim segLgDia1, segLgDia2, segLgDia3, segLgDia4, segLgDia5, segLgDia6 As Double
            Dim segSmDia1, segSmDia2, segSmDia3, segSmDia4, segSmDia5, segSmDia6 As Double
            ' The weight lines read the segment areas together with the segment lengths. A segment
            ' whose length is zero contributes zero, whatever its areas hold.
            Dim segLgArea1, segLgArea2, segLgArea3, segLgArea4, segLgArea5, segLgArea6 As Double
            Dim segSmArea1, segSmArea2, segSmArea3, segSmArea4, segSmArea5, segSmArea6 As Double

            ' Everything from the grouping change to the last row added runs under this one
            ' handler, so a failure at any step ends the method in the Catch below.
            Try
                ' Macroplot is dropped from the grouping so that the rows of every macroplot in a
                ' group add into one total, which is then averaged over plotCount. Remove changes
                ' the caller's list as well, because a List passed ByVal is still the same object.
                If groupColumns.Contains(WorkingDataset.FA_Logs_Data.MacroplotColumn.ColumnName) Then
                    ' List.Remove takes out only the first matching entry, so a name listed twice
                    ' would leave one copy in the grouping. The match is an exact, case-sensitive
                    ' string comparison.
                    groupColumns.Remove(WorkingDataset.FA_Logs_Data.MacroplotColumn.ColumnName)
                End If

                ' Each column is sorted ascending. With no group columns the sort string stays
                ' empty and the view keeps the table's own order.
                For Each s As String In groupColumns
                    ' The separator goes in front of every name except the first. Example: columns
                    ' A and B give "A ASC, B ASC".
                    If groupString.Length > 0 Then groupString.Append(", ")
                    ' Names are appended exactly as they appear in groupColumns, with no quoting
                    ' or brackets added.
                    groupString.Append(s)
                    groupString.Append(" ASC")
                Next
                ' Sorting by the group columns puts each group's rows next to each other, and the
                ' single pass below relies on that to find group boundaries. Without it, one group
                ' could produce several summary rows. The sort stays on the table's DefaultView
                ' after this method returns.
                WorkingDataset.FA_Logs_Data.DefaultView.Sort = groupString.ToString

                ' LogsDV is the same DefaultView object whose Sort was just set, not a separate
                ' view.
                Dim LogsDV As DataView = WorkingDataset.FA_Logs_Data.DefaultView
                ' ToTable builds a new table in sorted order, so the loop reads that snapshot
                ' rather than the view.
                Dim sorteddvtable As DataTable = LogsDV.ToTable
                ' ToTable copies only the rows the view shows. Under the default row state filter,
                ' rows marked deleted in FA_Logs_Data are left out, and any RowFilter already on
                ' the DefaultView also narrows the input. Each remaining row is visited once, in
                ' sorted order.
                For Each item As DataRow In sorteddvtable.Rows
                    ' We need to determine if we are working with a new row or one we are already building
                    matchFound = False
                    ' Rows arrive sorted by the group columns, so each group's rows sit next to
                    ' each other, and a change in any group column ends the current group. With no
                    ' group columns the inner loop never runs and matchFound stays True, so every
                    ' row folds into a single group.
                    If Not temprow Is Nothing Then
                        matchFound = True
                        ' Columns are checked in the same order used to build the sort, so the
                        ' leading sort column is compared first.
                        For Each s As String In groupColumns
                            ' Checking stops at the first column that differs. Every name in
                            ' groupColumns must also be a column of DataSumFA_LogsStrata, because
                            ' temprow is indexed by the same names.
                            matchFound = CompareColumnValues(item(s), temprow(s))
                            ' Leaving early keeps matchFound False. That closes the current group
                            ' below and then opens a new one from this row.
                            If Not matchFound Then Exit For
                        Next

                        ' The group that just ended is finished and stored before temprow is
                        ' replaced. This block and the one after the loop must set the same
                        ' fields, because the one after the loop finishes the last group.
                        If Not matchFound Then
                            ' Totals are divided by the group's plotSize and then by plotCount.
                            ' Example: thHr 3.0 with plotSize 0.1 and plotCount 5 gives 3.0 / 0.1
                            ' / 5 = 6.0. When either value is zero nothing is divided, and the row
                            ' is still added with its total fields left as
                            ' NewDataSumFA_LogsStrataRow made them.
                            If plotSize = 0 Or plotCount = 0 Then
                            Else
                                ' The same plotSize and plotCount are applied to every total, so
                                ' ThHr stays equal to ThSound plus ThRotten, apart from
                                ' floating-point rounding.
                                temprow.ThHr = thHr / plotSize / plotCount
                                ' ThSound gathers only decay classes 1 to 3.
                                temprow.ThSound = thSound / plotSize / plotCount
                                ' In the same way, Vol stays VolSound plus VolRotten, and Count
                                ' stays CountSound plus CountRotten.
                                temprow.Vol = vol / plotSize / plotCount
                                temprow.VolSound = volSound / plotSize / plotCount
                                ' VolRotten is volume with no SG factor, taken from decay classes
                                ' 4 and 5.
                                temprow.VolRotten = volRotten / plotSize / plotCount
                                ' Count is the log tally per unit of plot size per plot. Example:
                                ' 4 logs with plotSize 0.05 and plotCount 4 give 4 / 0.05 / 4 =
                                ' 20.
                                temprow.Count = logCount / plotSize / plotCount
                                temprow.CountSound = countSound / plotSize / plotCount
                                temprow.CountRotten = countRotten / plotSize / plotCount
                                ' The five ThHrDc1 size totals need not add up to the class 1 part
                                ' of ThSound. Logs with a large end under 3 or a span below 1 add
                                ' nothing to them, and a split log's segment weights are computed
                                ' separately from its whole-log weight.
                                temprow.ThHrDc1Sz1 = thHrDc1Sz1 / plotSize / plotCount
                                temprow.ThHrDc1Sz2 = thHrDc1Sz2 / plotSize / plotCount
                                temprow.ThHrDc1Sz3 = thHrDc1Sz3 / plotSize / plotCount
                                temprow.ThHrDc1Sz4 = thHrDc1Sz4 / plotSize / plotCount
                                temprow.ThHrDc1Sz5 = thHrDc1Sz5 / plotSize / plotCount
                                temprow.ThHrDc2Sz1 = thHrDc2Sz1 / plotSize / plotCount
                                temprow.ThHrDc2Sz2 = thHrDc2Sz2 / plotSize / plotCount
                                temprow.ThHrDc2Sz3 = thHrDc2Sz3 / plotSize / plotCount
                                temprow.ThHrDc2Sz4 = thHrDc2Sz4 / plotSize / plotCount
                                temprow.ThHrDc2Sz5 = thHrDc2Sz5 / plotSize / plotCount
                                temprow.ThHrDc3Sz1 = thHrDc3Sz1 / plotSize / plotCount
                                temprow.ThHrDc3Sz2 = thHrDc3Sz2 / plotSize / plotCount
                                temprow.ThHrDc3Sz3 = thHrDc3Sz3 / plotSize / plotCount
                                temprow.ThHrDc3Sz4 = thHrDc3Sz4 / plotSize / plotCount
                                temprow.ThHrDc3Sz5 = thHrDc3Sz5 / plotSize / plotCount
                                temprow.ThHrDc4Sz1 = thHrDc4Sz1 / plotSize / plotCount
                                temprow.ThHrDc4Sz2 = thHrDc4Sz2 / plotSize / plotCount
                                temprow.ThHrDc4Sz3 = thHrDc4Sz3 / plotSize / plotCount
                                temprow.ThHrDc4Sz4 = thHrDc4Sz4 / plotSize / plotCount
                                temprow.ThHrDc4Sz5 = thHrDc4Sz5 / plotSize / plotCount
                                temprow.ThHrDc5Sz1 = thHrDc5Sz1 / plotSize / plotCount
                                temprow.ThHrDc5Sz2 = thHrDc5Sz2 / plotSize / plotCount
                                temprow.ThHrDc5Sz3 = thHrDc5Sz3 / plotSize / plotCount
                                temprow.ThHrDc5Sz4 = thHrDc5Sz4 / plotSize / plotCount
                                temprow.ThHrDc5Sz5 = thHrDc5Sz5 / plotSize / plotCount
                                ' The Fuel_ bins follow the six-class scheme and merge the decay
                                ' classes into two groups, so they are not sums of the ThHrDc
                                ' fields.
                                temprow.Fuel_3_6_H = fuel3to6H / plotSize / plotCount
                                temprow.Fuel_6_12_H = fuel6to12H / plotSize / plotCount
                                temprow.Fuel_12_20_H = fuel12to20H / plotSize / plotCount
                                temprow.Fuel_20_35_H = fuel20to35H / plotSize / plotCount
                                temprow.Fuel_35_50_H = fuel35to50H / plotSize / plotCount
                                temprow.Fuel_gt_50_H = fuelGt50H / plotSize / plotCount
                                ' The _S bins are finished the same way, from the weights of decay
                                ' classes 4 and 5.
                                temprow.Fuel_3_6_S = fuel3to6S / plotSize / plotCount
                                temprow.Fuel_6_12_S = fuel6to12S / plotSize / plotCount
                                temprow.Fuel_12_20_S = fuel12to20S / plotSize / plotCount
                                temprow.Fuel_20_35_S = fuel20to35S / plotSize / plotCount
                                temprow.Fuel_35_50_S = fuel35to50S / plotSize / plotCount
                                temprow.Fuel_gt_50_S = fuelGt50S / plotSize / plotCount
                                ' ThRotten is written last, but no field here depends on another,
                                ' so the order of these assignments does not change the result.
                                temprow.ThRotten = thRotten / plotSize / plotCount
                            End If
                            ' The row is added only after its fields are set, so the summary table
                            ' never holds a half-filled group.
                            WorkingDataset.DataSumFA_LogsStrata.AddDataSumFA_LogsStrataRow(temprow)
                        End If
                    End If

                    ' A new group starts here, and so does the very first row, since temprow
                    ' begins as Nothing.
                    If Not matchFound Then
                        ' We are working with a new temprow at this point
                        temprow = WorkingDataset.DataSumFA_LogsStrata.NewDataSumFA_LogsStrataRow()
                        ' Each group value is copied by column name into the typed row. A value
                        ' the summary column cannot store raises an exception, which ends the
                        ' method in the Catch.
                        For Each s As String In groupColumns
                            ' A DBNull group value is not copied, so that column keeps the new
                            ' row's default.
                            If Not IsDBNull(item(s)) Then temprow(s) = item(s)
                        Next
                        ' Every accumulator must be reset here. One that is left out would carry
                        ' totals from the previous group into this one.
                        thHr = 0
                        ' thSound and thRotten restart together with thHr, so the rule that sound
                        ' plus rotten equals the total holds within each group.
                        thSound = 0
                        thRotten = 0
                        vol = 0
                        volSound = 0
                        volRotten = 0
                        ' logCount, countSound and countRotten restart at zero, so Count reflects
                        ' only the logs read since this group opened.
                        logCount = 0
                        countSound = 0
                        countRotten = 0
                        ' The 25 size-by-decay totals are cleared one by one, ordered by size
                        ' class and then by decay class. The list must cover every one of them.
                        thHrDc1Sz1 = 0
                        thHrDc2Sz1 = 0
                        thHrDc3Sz1 = 0
                        thHrDc4Sz1 = 0
                        thHrDc5Sz1 = 0
                        thHrDc1Sz2 = 0
                        thHrDc2Sz2 = 0
                        thHrDc3Sz2 = 0
                        thHrDc4Sz2 = 0
                        thHrDc5Sz2 = 0
                        thHrDc1Sz3 = 0
                        thHrDc2Sz3 = 0
                        thHrDc3Sz3 = 0
                        thHrDc4Sz3 = 0
                        thHrDc5Sz3 = 0
                        thHrDc1Sz4 = 0
                        thHrDc2Sz4 = 0
                        thHrDc3Sz4 = 0
                        thHrDc4Sz4 = 0
                        thHrDc5Sz4 = 0
                        thHrDc1Sz5 = 0
                        thHrDc2Sz5 = 0
                        thHrDc3Sz5 = 0
                        thHrDc4Sz5 = 0
                        thHrDc5Sz5 = 0
                        ' The twelve Fuel_ bins are cleared last. The segment variables are not
                        ' cleared here, because each split block clears them itself before use.
                        fuel3to6H = 0
                        fuel6to12H = 0
                        fuel12to20H = 0
                        fuel20to35H = 0
                        fuel35to50H = 0
                        fuelGt50H = 0
                        fuel3to6S = 0
                        fuel6to12S = 0
                        fuel12to20S = 0
                        fuel20to35S = 0
                        fuel35to50S = 0
                        fuelGt50S = 0
                        ' plotSize and plotCount come only from the group's first row, and
                        ' different values on later rows are ignored. A missing PlotSize becomes 0
                        ' and skips every log in the group. A missing value in either column skips
                        ' the division at the end.
                        If item.IsNull("PlotSize") Then
                            ' A zero plotSize also fails the plotSize > 0 test further down, so no
                            ' log in this group adds to any total.
                            plotSize = 0
                        Else
                            ' CDbl converts the stored value. A value that cannot convert raises
                            ' an exception, and that ends the whole summary in the Catch below.
                            plotSize = CDbl(item("PlotSize"))
                        End If
                        If item.IsNull("PlotCount") Then
                            ' When plotCount is 0, logs still accumulate, but the final division
                            ' is skipped, so the totals are never written to the row.
                            plotCount = 0
                        Else
                            ' CInt rounds a fractional PlotCount to the nearest whole number, and
                            ' a value exactly halfway goes to the even one.
                            plotCount = CInt(item("PlotCount"))
                        End If
                    End If

                    ' A log counts only when all its measurements and all five SG columns are
                    ' present, even though each log uses just one SG column. The group's plotSize,
                    ' read from its first row, must also be positive. When the first row has no
                    ' PlotSize, every log in that group is skipped. A row that fails this test can
                    ' still have opened a group above, so a group may end with no contributions at
                    ' all.
                    If Not item.IsNull("LargeEndDia") And Not item.IsNull("SmallEndDia") And Not item.IsNull("LogLength") And Not item.IsNull("SGTh1") And Not item.IsNull("SGTh2") And Not item.IsNull("SGTh3") And Not item.IsNull("SGTh4") And Not item.IsNull("SGTh5") And Not item.IsNull("DecayClass") And plotSize > 0 Then
                        ' The conditions above are joined with And rather than AndAlso, so every
                        ' IsNull call runs even after an earlier one has failed. A LogLength that
                        ' does not convert to Double raises an exception here.
                        logLength = CDbl(item("LogLength"))
                        ' The split steps treat LargeEndDia as the bigger end. If the two ends are
                        ' swapped across a class boundary, the span comes out as 0 or less and the
                        ' size breakdown is skipped for that log.
                        largeDia = CDbl(item("LargeEndDia"))
                        smallDia = CDbl(item("SmallEndDia"))
                        ' This is the area of a circle whose diameter is d / 12, so its radius is
                        ' d / 12 / 2. Example: d = 12 gives (0.5)^2 * 3.1416 = 0.7854, the value
                        ' hard-coded for the 12 boundary below.
                        largeArea = (largeDia / 12 / 2) ^ 2 * 3.1416
                        ' Both areas are computed before the decay branch, because every whole-log
                        ' weight, volume and span-1 share reads them.
                        smallArea = (smallDia / 12 / 2) ^ 2 * 3.1416

                        ' Decay classes 1 to 3 feed the sound totals and classes 4 and 5 the
                        ' rotten totals. thHr, vol and logCount take every class, so each stays
                        ' equal to its sound part plus its rotten part. Each class reads its own
                        ' SG column. Only the exact strings "1" to "5" match. Any other DecayClass
                        ' adds nothing to any total or count, here or in the size splits below.
                        If CStr(item("DecayClass")) = "1" Then
                            ' Volume is logLength / 12 * (5A + 5a + 2 * sqrt(A * a)). The weights
                            ' 5, 5 and 2 add up to 12, so when both end areas are equal this
                            ' reduces to logLength * A. The weight then multiplies that volume by
                            ' SGTh1 / 0.0160184 (about 62.43 times SGTh1) and by 0.0005. Example:
                            ' logLength 10, both diameters 12 and SGTh1 0.4 give a volume of 10 /
                            ' 12 * 9.4248 = 7.854 and a weight of 7.854 * 24.971 * 0.0005, about
                            ' 0.0981.
                            thSound += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                            ' thHr repeats the expression just added to thSound, so for classes 1
                            ' to 3 both rise by the same amount.
                            thHr += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                            ' Volume has no SG factor. Example: logLength 10 with end diameters 12
                            ' and 6 gives areas 0.7854 and 0.19635, so the volume is 10 / 12 *
                            ' (3.927 + 0.98175 + 0.7854) = 10 / 12 * 5.69415, about 4.745.
                            volSound += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5)
                            vol += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5)
                            ' countSound and logCount each rise by one for every accepted log of
                            ' classes 1 to 3, whatever its size.
                            countSound += 1
                            logCount += 1
                        ElseIf CStr(item("DecayClass")) = "2" Then
                            ' Class 2 uses the same formula with SGTh2, so the same log differs in
                            ' weight only through its SG value.
                            thSound += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                            thHr += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                            volSound += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5)
                            vol += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5)
                            countSound += 1
                            logCount += 1
                        ElseIf CStr(item("DecayClass")) = "3" Then
                            ' Class 3 reads SGTh3 and is the last class counted as sound.
                            thSound += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                            thHr += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                            volSound += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5)
                            vol += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5)
                            countSound += 1
                            logCount += 1
                        ElseIf CStr(item("DecayClass")) = "4" Then
                            ' Class 4 moves the weight into thRotten and volRotten instead, while
                            ' thHr and vol still take it.
                            thRotten += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                            thHr += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                            volRotten += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5)
                            vol += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5)
                            ' countRotten counts only decay classes 4 and 5.
                            countRotten += 1
                            logCount += 1
                        ElseIf CStr(item("DecayClass")) = "5" Then
                            ' Class 5 reads SGTh5 for its whole-log totals, but the row test above
                            ' requires SGTh5 for every log, whatever its class.
                            thRotten += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                            thHr += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                            volRotten += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5)
                            vol += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5)
                            countRotten += 1
                            logCount += 1
                        End If

                        ' These are the five size classes for the breakdown below: 1 under 6, 2
                        ' from 6 to under 9, 3 from 9 to under 12, 4 from 12 to under 20, and 5
                        ' from 20 up. The span is the number of classes from the small end to the
                        ' large end, counting both.
                        If largeDia >= 20 Then
                            ' Each boundary belongs to the class above it. Example: largeDia 12
                            ' gives class 4, and 11.9 gives class 3.
                            largeClass = 5
                        ElseIf largeDia >= 12 And largeDia < 20 Then
                            ' These branches also test the upper bound, although the earlier
                            ' branch has already ruled those values out.
                            largeClass = 4
                        ElseIf largeDia >= 9 And largeDia < 12 Then
                            largeClass = 3
                        ElseIf largeDia >= 6 And largeDia < 9 Then
                            largeClass = 2
                        Else
                            ' Class 1 has no lower limit here, so diameters under 3, as well as
                            ' zero or negative ones, all land in class 1.
                            largeClass = 1
                        End If
                        If smallDia >= 20 Then
                            ' smallDia is classed with the same thresholds, so a log with both
                            ' ends from 12 to under 20 gets a span of 1.
                            smallClass = 5
                        ElseIf smallDia >= 12 And smallDia < 20 Then
                            smallClass = 4
                        ElseIf smallDia >= 9 And smallDia < 12 Then
                            smallClass = 3
                        ElseIf smallDia >= 6 And smallDia < 9 Then
                            smallClass = 2
                        Else
                            smallClass = 1
                        End If
                        ' Span 1 means the whole log lies in one class. A span above 1 means the
                        ' log is cut at the class boundaries it crosses. If smallDia falls in a
                        ' higher class than largeDia, the span is 0 or less and neither block
                        ' runs. Such a log counts in the totals above but in no size class.
                        classSpan = largeClass - smallClass + 1

                        ' A log inside one class goes wholly to the class of its large end. Class
                        ' 1 takes only large ends of 3 or more, so a log with a large end under 3
                        ' counts in the totals but in no size class.
                        If classSpan = 1 Then
                            ' Under each decay class only one of the five If lines can match,
                            ' because their ranges do not overlap. A span-1 log therefore adds its
                            ' whole weight at most once.
                            If CStr(item("DecayClass")) = "1" Then
                                ' Example: largeDia 5 and smallDia 4 give a span of 1, and the
                                ' full log weight goes to thHrDc1Sz1. With largeDia 2.5, no line
                                ' matches and the size totals get nothing.
                                If largeDia >= 3 And largeDia < 6 Then thHrDc1Sz1 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                ' Example: largeDia 8 and smallDia 6.5 are both in class 2, so the
                                ' whole log weight goes to thHrDc1Sz2.
                                If largeDia >= 6 And largeDia < 9 Then thHrDc1Sz2 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                If largeDia >= 9 And largeDia < 12 Then thHrDc1Sz3 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                If largeDia >= 12 And largeDia < 20 Then thHrDc1Sz4 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                ' Size class 5 has no upper limit, so any large end of 20 or more
                                ' lands here.
                                If largeDia >= 20 Then thHrDc1Sz5 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "2" Then
                                If largeDia >= 3 And largeDia < 6 Then thHrDc2Sz1 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                If largeDia >= 6 And largeDia < 9 Then thHrDc2Sz2 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                If largeDia >= 9 And largeDia < 12 Then thHrDc2Sz3 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                If largeDia >= 12 And largeDia < 20 Then thHrDc2Sz4 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                If largeDia >= 20 Then thHrDc2Sz5 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "3" Then
                                If largeDia >= 3 And largeDia < 6 Then thHrDc3Sz1 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                If largeDia >= 6 And largeDia < 9 Then thHrDc3Sz2 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                If largeDia >= 9 And largeDia < 12 Then thHrDc3Sz3 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                If largeDia >= 12 And largeDia < 20 Then thHrDc3Sz4 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                If largeDia >= 20 Then thHrDc3Sz5 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "4" Then
                                ' Decay classes 4 and 5 fill their own ThHrDc4 and ThHrDc5 totals.
                                ' The size breakdown keeps all five decay classes apart instead of
                                ' merging them into sound and rotten.
                                If largeDia >= 3 And largeDia < 6 Then thHrDc4Sz1 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                If largeDia >= 6 And largeDia < 9 Then thHrDc4Sz2 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                If largeDia >= 9 And largeDia < 12 Then thHrDc4Sz3 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                If largeDia >= 12 And largeDia < 20 Then thHrDc4Sz4 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                If largeDia >= 20 Then thHrDc4Sz5 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "5" Then
                                If largeDia >= 3 And largeDia < 6 Then thHrDc5Sz1 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                If largeDia >= 6 And largeDia < 9 Then thHrDc5Sz2 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                If largeDia >= 9 And largeDia < 12 Then thHrDc5Sz3 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                If largeDia >= 12 And largeDia < 20 Then thHrDc5Sz4 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                If largeDia >= 20 Then thHrDc5Sz5 += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                            End If
                        End If

                        ' The log is cut wherever it crosses a class boundary, assuming the
                        ' diameter changes linearly along its length. lengthPerInch is the log
                        ' length per unit of diameter change. diaRange is always positive here: a
                        ' span above 1 means largeDia is in a higher class than smallDia. Segment
                        ' k holds the part of the log inside size class k. Segments the log does
                        ' not reach stay zero and add nothing.
                        If classSpan > 1 Then
                            ' Only the two end diameters set the taper, so diaRange is the total
                            ' drop in diameter over logLength.
                            diaRange = largeDia - smallDia
                            ' Example: logLength 20 with largeDia 14 and smallDia 4 gives diaRange
                            ' 10 and lengthPerInch 2, so each unit of diameter lost covers 2 units
                            ' of length.
                            lengthPerInch = logLength / diaRange
                            ' Every segment is cleared before the branches below set some of them,
                            ' so values from an earlier log cannot leak into this one. This scheme
                            ' never reads the sixth segment.
                            segLen1 = 0
                            segLen2 = 0
                            segLen3 = 0
                            segLen4 = 0
                            segLen5 = 0
                            segSmDia1 = 0
                            segSmDia2 = 0
                            segSmDia3 = 0
                            segSmDia4 = 0
                            segSmDia5 = 0
                            segLgDia1 = 0
                            segLgDia2 = 0
                            segLgDia3 = 0
                            segLgDia4 = 0
                            segLgDia5 = 0
                            segSmArea1 = 0
                            segSmArea2 = 0
                            segSmArea3 = 0
                            segSmArea4 = 0
                            segSmArea5 = 0
                            segLgArea1 = 0
                            segLgArea2 = 0
                            segLgArea3 = 0
                            segLgArea4 = 0
                            segLgArea5 = 0
                            ' An end segment runs from a log end to the nearest boundary. An inner
                            ' segment covers a whole class, so its length is the class width times
                            ' lengthPerInch: 8 for 12 to 20, and 3 for both 9 to 12 and 6 to 9.
                            ' Example: largeDia 15, smallDia 7 and logLength 16 give classes 4 and
                            ' 2, span 3 and lengthPerInch 2. Segment 4 is (15 - 12) * 2 = 6,
                            ' segment 3 is 3 * 2 = 6 and segment 2 is (9 - 7) * 2 = 4, which add
                            ' up to the full 16.
                            If classSpan = 2 Then
                                ' Within each span, the branch is picked by the class of largeDia.
                                ' Because the span is known, that also fixes the class of the
                                ' small end.
                                If largeDia >= 20 Then
                                    ' Example for span 2: largeDia 24, smallDia 16 and logLength
                                    ' 32 give lengthPerInch 4. Segment 5 is (24 - 20) * 4 = 16 and
                                    ' segment 4 is (20 - 16) * 4 = 16.
                                    segLen5 = (largeDia - 20) * lengthPerInch
                                    ' The two pieces meet at diameter 20, so their lengths add up
                                    ' to logLength: (largeDia - 20 + 20 - smallDia) *
                                    ' lengthPerInch = diaRange * lengthPerInch.
                                    segLen4 = (20 - smallDia) * lengthPerInch
                                    segLgDia5 = largeDia
                                    segSmDia5 = 20
                                    ' The outer end of the top segment keeps the log's own
                                    ' large-end area, and only its inner end takes a boundary
                                    ' area.
                                    segLgArea5 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    ' A segment end that sits on a boundary uses the area of that
                                    ' boundary diameter, from the same formula as largeArea. 20
                                    ' gives (20/24)^2 * 3.1416 = 2.181666..., 12 gives 0.7854, 9
                                    ' gives 0.4417875 and 6 gives 0.19635. Two neighbouring
                                    ' segments share the area at the boundary between them.
                                    segSmArea5 = 2.181666666666667
                                    segLgDia4 = 20
                                    segSmDia4 = smallDia
                                    segLgArea4 = 2.181666666666667
                                    ' The inner end of the bottom segment keeps the log's own
                                    ' small-end area.
                                    segSmArea4 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 12 And largeDia < 20 Then
                                    ' Example: largeDia 14, smallDia 10 and logLength 8 give
                                    ' lengthPerInch 2, segment 4 of (14 - 12) * 2 = 4 and segment
                                    ' 3 of (12 - 10) * 2 = 4.
                                    segLen4 = (largeDia - 12) * lengthPerInch
                                    segLen3 = (12 - smallDia) * lengthPerInch
                                    segLgDia4 = largeDia
                                    segSmDia4 = 12
                                    segLgArea4 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea4 = 0.7854
                                    segLgDia3 = 12
                                    segSmDia3 = smallDia
                                    segLgArea3 = 0.7854
                                    segSmArea3 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 9 And largeDia < 12 Then
                                    ' Example: largeDia 10, smallDia 8 and logLength 4 give
                                    ' lengthPerInch 2, segment 3 of 2 and segment 2 of 2.
                                    segLen3 = (largeDia - 9) * lengthPerInch
                                    segLen2 = (9 - smallDia) * lengthPerInch
                                    segLgDia3 = largeDia
                                    segSmDia3 = 9
                                    segLgArea3 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea3 = 0.4417875
                                    segLgDia2 = 9
                                    segSmDia2 = smallDia
                                    segLgArea2 = 0.4417875
                                    segSmArea2 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 6 And largeDia < 9 Then
                                    ' Example: largeDia 7, smallDia 4 and logLength 6 give
                                    ' lengthPerInch 2, segment 2 of 2 and segment 1 of 4. In this
                                    ' scheme, segment 1 takes the whole stretch below 6 even when
                                    ' smallDia is under 3.
                                    segLen2 = (largeDia - 6) * lengthPerInch
                                    segLen1 = (6 - smallDia) * lengthPerInch
                                    segLgDia2 = largeDia
                                    segSmDia2 = 6
                                    segLgArea2 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea2 = 0.19635
                                    segLgDia1 = 6
                                    segSmDia1 = smallDia
                                    segLgArea1 = 0.19635
                                    segSmArea1 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                End If
                            ElseIf classSpan = 3 Then
                                ' A span of 3 from a large end of 20 or more puts the small end
                                ' from 9 to under 12. Example: largeDia 22, smallDia 10 and
                                ' logLength 24 give lengthPerInch 2 and segments 5, 4 and 3 of 4,
                                ' 16 and 4, which add up to 24.
                                If largeDia >= 20 Then
                                    segLen5 = (largeDia - 20) * lengthPerInch
                                    ' The middle segment covers the full 12 to 20 class, a width
                                    ' of 8.
                                    segLen4 = 8 * lengthPerInch
                                    segLen3 = (12 - smallDia) * lengthPerInch
                                    segLgDia5 = largeDia
                                    segLgDia4 = 20
                                    segLgDia3 = 12
                                    segSmDia5 = 20
                                    segSmDia4 = 12
                                    segSmDia3 = smallDia
                                    segLgArea5 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea5 = 2.181666666666667
                                    ' Segment 4 runs between the fixed boundaries 20 and 12, so
                                    ' both of its end areas are constants.
                                    segLgArea4 = 2.181666666666667
                                    segSmArea4 = 0.7854
                                    segLgArea3 = 0.7854
                                    segSmArea3 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 12 And largeDia < 20 Then
                                    ' Example: largeDia 16, smallDia 8 and logLength 16 give
                                    ' lengthPerInch 2 and segments 4, 3 and 2 of 8, 6 and 2.
                                    segLen4 = (largeDia - 12) * lengthPerInch
                                    ' Segment 3 covers the full 9 to 12 class, a width of 3.
                                    segLen3 = 3 * lengthPerInch
                                    segLen2 = (9 - smallDia) * lengthPerInch
                                    segLgDia4 = largeDia
                                    segLgDia3 = 12
                                    segLgDia2 = 9
                                    segSmDia4 = 12
                                    segSmDia3 = 9
                                    segSmDia2 = smallDia
                                    segLgArea4 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea4 = 0.7854
                                    segLgArea3 = 0.7854
                                    segSmArea3 = 0.4417875
                                    segLgArea2 = 0.4417875
                                    segSmArea2 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 9 And largeDia < 12 Then
                                    ' Example: largeDia 10, smallDia 4 and logLength 12 give
                                    ' lengthPerInch 2 and segments 3, 2 and 1 of 2, 6 and 4.
                                    segLen3 = (largeDia - 9) * lengthPerInch
                                    ' Segment 2 covers the full 6 to 9 class, which is also 3
                                    ' wide.
                                    segLen2 = 3 * lengthPerInch
                                    segLen1 = (6 - smallDia) * lengthPerInch
                                    segLgDia3 = largeDia
                                    segLgDia2 = 9
                                    segLgDia1 = 6
                                    segSmDia3 = 9
                                    segSmDia2 = 6
                                    segSmDia1 = smallDia
                                    segLgArea3 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea3 = 0.4417875
                                    segLgArea2 = 0.4417875
                                    segSmArea2 = 0.19635
                                    segLgArea1 = 0.19635
                                    segSmArea1 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                End If
                            ElseIf classSpan = 4 Then
                                ' A span of 4 from a large end of 20 or more puts the small end
                                ' from 6 to under 9. Example: largeDia 21, smallDia 7 and
                                ' logLength 28 give lengthPerInch 2 and segments 5 down to 2 of 2,
                                ' 16, 6 and 4.
                                If largeDia >= 20 Then
                                    segLen5 = (largeDia - 20) * lengthPerInch
                                    segLen4 = 8 * lengthPerInch
                                    segLen3 = 3 * lengthPerInch
                                    segLen2 = (9 - smallDia) * lengthPerInch
                                    segLgDia5 = largeDia
                                    segLgDia4 = 20
                                    segLgDia3 = 12
                                    segLgDia2 = 9
                                    segSmDia5 = 20
                                    segSmDia4 = 12
                                    segSmDia3 = 9
                                    segSmDia2 = smallDia
                                    segLgArea5 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea5 = 2.181666666666667
                                    segLgArea4 = 2.181666666666667
                                    segSmArea4 = 0.7854
                                    segLgArea3 = 0.7854
                                    segSmArea3 = 0.4417875
                                    segLgArea2 = 0.4417875
                                    segSmArea2 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 12 And largeDia < 20 Then
                                    ' Here the small end is under 6. Example: largeDia 13,
                                    ' smallDia 3 and logLength 20 give lengthPerInch 2 and
                                    ' segments 4 down to 1 of 2, 6, 6 and 6.
                                    segLen4 = (largeDia - 12) * lengthPerInch
                                    segLen3 = 3 * lengthPerInch
                                    segLen2 = 3 * lengthPerInch
                                    segLen1 = (6 - smallDia) * lengthPerInch
                                    segLgDia4 = largeDia
                                    segLgDia3 = 12
                                    segLgDia2 = 9
                                    segLgDia1 = 6
                                    segSmDia4 = 12
                                    segSmDia3 = 9
                                    segSmDia2 = 6
                                    segSmDia1 = smallDia
                                    segLgArea4 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea4 = 0.7854
                                    segLgArea3 = 0.7854
                                    segSmArea3 = 0.4417875
                                    segLgArea2 = 0.4417875
                                    segSmArea2 = 0.19635
                                    segLgArea1 = 0.19635
                                    segSmArea1 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                End If
                            ElseIf classSpan = 5 Then
                                ' Span 5 requires largeDia of 20 or more and smallDia under 6, so
                                ' a single layout covers every case.
                                segLen5 = (largeDia - 20) * lengthPerInch
                                ' Example: largeDia 22, smallDia 2 and logLength 40 give
                                ' lengthPerInch 2 and segments 5 down to 1 of 4, 16, 6, 6 and 8,
                                ' which add up to 40.
                                segLen4 = 8 * lengthPerInch
                                segLen3 = 3 * lengthPerInch
                                segLen2 = 3 * lengthPerInch
                                segLen1 = (6 - smallDia) * lengthPerInch
                                segLgDia5 = largeDia
                                segLgDia4 = 20
                                segLgDia3 = 12
                                segLgDia2 = 9
                                segLgDia1 = 6
                                segSmDia5 = 20
                                segSmDia4 = 12
                                segSmDia3 = 9
                                segSmDia2 = 6
                                segSmDia1 = smallDia
                                segLgArea5 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                segSmArea5 = 2.181666666666667
                                segLgArea4 = 2.181666666666667
                                segSmArea4 = 0.7854
                                segLgArea3 = 0.7854
                                segSmArea3 = 0.4417875
                                segLgArea2 = 0.4417875
                                segSmArea2 = 0.19635
                                segLgArea1 = 0.19635
                                segSmArea1 = (smallDia / 12 / 2) ^ 2 * 3.1416
                            End If

                            ' Each segment's weight uses the same weighted end-area formula as the
                            ' whole log, with the segment's own length and end areas and the decay
                            ' class's SG column. Segment weights go only into the size-class
                            ' totals. thHr and vol already took the whole log above.
                            If CStr(item("DecayClass")) = "1" Then
                                ' A segment this log does not reach has length zero, so its line
                                ' adds zero. That is why all five lines can run without
                                ' conditions.
                                thHrDc1Sz1 += segLen1 / 12 * (5 * segLgArea1 + 5 * segSmArea1 + 2 * (segLgArea1 * segSmArea1) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                thHrDc1Sz2 += segLen2 / 12 * (5 * segLgArea2 + 5 * segSmArea2 + 2 * (segLgArea2 * segSmArea2) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                thHrDc1Sz3 += segLen3 / 12 * (5 * segLgArea3 + 5 * segSmArea3 + 2 * (segLgArea3 * segSmArea3) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                thHrDc1Sz4 += segLen4 / 12 * (5 * segLgArea4 + 5 * segSmArea4 + 2 * (segLgArea4 * segSmArea4) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                ' Example: the span-2 log with largeDia 24, smallDia 16 and
                                ' logLength 32 at SGTh1 0.4 gives segment 5 a volume of 16 / 12 *
                                ' (15.708 + 10.908 + 5.236), about 42.47. Its weight is about
                                ' 42.47 * 24.971 * 0.0005, or 0.530.
                                thHrDc1Sz5 += segLen5 / 12 * (5 * segLgArea5 + 5 * segSmArea5 + 2 * (segLgArea5 * segSmArea5) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "2" Then
                                ' Decay classes 2 to 5 repeat the five lines, each with its own SG
                                ' column and its own ThHrDc totals.
                                thHrDc2Sz1 += segLen1 / 12 * (5 * segLgArea1 + 5 * segSmArea1 + 2 * (segLgArea1 * segSmArea1) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                thHrDc2Sz2 += segLen2 / 12 * (5 * segLgArea2 + 5 * segSmArea2 + 2 * (segLgArea2 * segSmArea2) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                thHrDc2Sz3 += segLen3 / 12 * (5 * segLgArea3 + 5 * segSmArea3 + 2 * (segLgArea3 * segSmArea3) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                thHrDc2Sz4 += segLen4 / 12 * (5 * segLgArea4 + 5 * segSmArea4 + 2 * (segLgArea4 * segSmArea4) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                thHrDc2Sz5 += segLen5 / 12 * (5 * segLgArea5 + 5 * segSmArea5 + 2 * (segLgArea5 * segSmArea5) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "3" Then
                                thHrDc3Sz1 += segLen1 / 12 * (5 * segLgArea1 + 5 * segSmArea1 + 2 * (segLgArea1 * segSmArea1) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                thHrDc3Sz2 += segLen2 / 12 * (5 * segLgArea2 + 5 * segSmArea2 + 2 * (segLgArea2 * segSmArea2) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                thHrDc3Sz3 += segLen3 / 12 * (5 * segLgArea3 + 5 * segSmArea3 + 2 * (segLgArea3 * segSmArea3) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                thHrDc3Sz4 += segLen4 / 12 * (5 * segLgArea4 + 5 * segSmArea4 + 2 * (segLgArea4 * segSmArea4) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                thHrDc3Sz5 += segLen5 / 12 * (5 * segLgArea5 + 5 * segSmArea5 + 2 * (segLgArea5 * segSmArea5) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "4" Then
                                thHrDc4Sz1 += segLen1 / 12 * (5 * segLgArea1 + 5 * segSmArea1 + 2 * (segLgArea1 * segSmArea1) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                thHrDc4Sz2 += segLen2 / 12 * (5 * segLgArea2 + 5 * segSmArea2 + 2 * (segLgArea2 * segSmArea2) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                thHrDc4Sz3 += segLen3 / 12 * (5 * segLgArea3 + 5 * segSmArea3 + 2 * (segLgArea3 * segSmArea3) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                thHrDc4Sz4 += segLen4 / 12 * (5 * segLgArea4 + 5 * segSmArea4 + 2 * (segLgArea4 * segSmArea4) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                thHrDc4Sz5 += segLen5 / 12 * (5 * segLgArea5 + 5 * segSmArea5 + 2 * (segLgArea5 * segSmArea5) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "5" Then
                                thHrDc5Sz1 += segLen1 / 12 * (5 * segLgArea1 + 5 * segSmArea1 + 2 * (segLgArea1 * segSmArea1) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                thHrDc5Sz2 += segLen2 / 12 * (5 * segLgArea2 + 5 * segSmArea2 + 2 * (segLgArea2 * segSmArea2) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                thHrDc5Sz3 += segLen3 / 12 * (5 * segLgArea3 + 5 * segSmArea3 + 2 * (segLgArea3 * segSmArea3) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                thHrDc5Sz4 += segLen4 / 12 * (5 * segLgArea4 + 5 * segSmArea4 + 2 * (segLgArea4 * segSmArea4) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                thHrDc5Sz5 += segLen5 / 12 * (5 * segLgArea5 + 5 * segSmArea5 + 2 * (segLgArea5 * segSmArea5) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                            End If
                        End If

                        ' This is the second scheme, with six classes for the Fuel_ totals: 1
                        ' under 6, 2 from 6 to under 12, 3 from 12 to under 20, 4 from 20 to under
                        ' 35, 5 from 35 to under 50, and 6 from 50 up. It reuses largeClass,
                        ' smallClass and classSpan, so the five-class breakdown above must be
                        ' finished before this point.
                        If largeDia >= 50 Then
                            ' The same diameter can land in different classes under the two
                            ' schemes. Example: 12 is class 4 in the first scheme but class 3
                            ' here, and 9 is class 3 there but class 2 here.
                            largeClass = 6
                        ElseIf largeDia >= 35 And largeDia < 50 Then
                            largeClass = 5
                        ElseIf largeDia >= 20 And largeDia < 35 Then
                            largeClass = 4
                        ElseIf largeDia >= 12 And largeDia < 20 Then
                            largeClass = 3
                        ElseIf largeDia >= 6 And largeDia < 12 Then
                            largeClass = 2
                        Else
                            largeClass = 1
                        End If
                        ' smallDia is classed with the same six thresholds.
                        If smallDia >= 50 Then
                            smallClass = 6
                        ElseIf smallDia >= 35 And smallDia < 50 Then
                            smallClass = 5
                        ElseIf smallDia >= 20 And smallDia < 35 Then
                            smallClass = 4
                        ElseIf smallDia >= 12 And smallDia < 20 Then
                            smallClass = 3
                        ElseIf smallDia >= 6 And smallDia < 12 Then
                            smallClass = 2
                        Else
                            smallClass = 1
                        End If
                        ' Example: largeDia 40 and smallDia 8 give classes 5 and 2, so classSpan
                        ' is 4.
                        classSpan = largeClass - smallClass + 1

                        ' As in the first scheme, a log inside one class goes wholly to the bin of
                        ' its large end, and a large end under 3 falls in no bin. Decay classes 1
                        ' to 3 add to the _H bins and classes 4 and 5 to the _S bins.
                        If classSpan = 1 Then
                            ' Example: largeDia 8 and smallDia 7 are both in class 2, so the whole
                            ' log weight, at its class's SG, goes to fuel6to12H or fuel6to12S.
                            If CStr(item("DecayClass")) = "1" Then
                                If largeDia >= 3 And largeDia < 6 Then fuel3to6H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                If largeDia >= 6 And largeDia < 12 Then fuel6to12H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                If largeDia >= 12 And largeDia < 20 Then fuel12to20H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                If largeDia >= 20 And largeDia < 35 Then fuel20to35H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                If largeDia >= 35 And largeDia < 50 Then fuel35to50H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                ' The over-50 bin has no upper limit.
                                If largeDia >= 50 Then fuelGt50H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "2" Then
                                If largeDia >= 3 And largeDia < 6 Then fuel3to6H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                If largeDia >= 6 And largeDia < 12 Then fuel6to12H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                If largeDia >= 12 And largeDia < 20 Then fuel12to20H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                If largeDia >= 20 And largeDia < 35 Then fuel20to35H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                If largeDia >= 35 And largeDia < 50 Then fuel35to50H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                If largeDia >= 50 Then fuelGt50H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "3" Then
                                If largeDia >= 3 And largeDia < 6 Then fuel3to6H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                If largeDia >= 6 And largeDia < 12 Then fuel6to12H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                If largeDia >= 12 And largeDia < 20 Then fuel12to20H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                If largeDia >= 20 And largeDia < 35 Then fuel20to35H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                If largeDia >= 35 And largeDia < 50 Then fuel35to50H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                If largeDia >= 50 Then fuelGt50H += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "4" Then
                                ' Decay classes 4 and 5 write the same ranges into the _S bins
                                ' instead.
                                If largeDia >= 3 And largeDia < 6 Then fuel3to6S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                If largeDia >= 6 And largeDia < 12 Then fuel6to12S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                If largeDia >= 12 And largeDia < 20 Then fuel12to20S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                If largeDia >= 20 And largeDia < 35 Then fuel20to35S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                If largeDia >= 35 And largeDia < 50 Then fuel35to50S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                If largeDia >= 50 Then fuelGt50S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "5" Then
                                If largeDia >= 3 And largeDia < 6 Then fuel3to6S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                If largeDia >= 6 And largeDia < 12 Then fuel6to12S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                If largeDia >= 12 And largeDia < 20 Then fuel12to20S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                If largeDia >= 20 And largeDia < 35 Then fuel20to35S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                If largeDia >= 35 And largeDia < 50 Then fuel35to50S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                If largeDia >= 50 Then fuelGt50S += logLength / 12 * (5 * largeArea + 5 * smallArea + 2 * (largeArea * smallArea) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                            End If
                        End If

                        ' Unlike the first scheme, span 1 also enters this block. No branch below
                        ' handles span 1, so every segment stays zero and adds nothing.
                        ' lengthPerInch is never read in that case, even when equal diameters make
                        ' diaRange zero. A span of 0 or less is skipped here as well.
                        If Not classSpan < 1 Then
                            ' Dividing Doubles by zero gives Infinity or NaN rather than an
                            ' exception, so equal diameters here do not stop the method.
                            diaRange = largeDia - smallDia
                            lengthPerInch = logLength / diaRange
                            ' All six segments are cleared, including the sixth, which only this
                            ' scheme uses.
                            segLen1 = 0
                            segLen2 = 0
                            segLen3 = 0
                            segLen4 = 0
                            segLen5 = 0
                            segLen6 = 0
                            segSmDia1 = 0
                            segSmDia2 = 0
                            segSmDia3 = 0
                            segSmDia4 = 0
                            segSmDia5 = 0
                            segSmDia6 = 0
                            segLgDia1 = 0
                            segLgDia2 = 0
                            segLgDia3 = 0
                            segLgDia4 = 0
                            segLgDia5 = 0
                            segLgDia6 = 0
                            segSmArea1 = 0
                            segSmArea2 = 0
                            segSmArea3 = 0
                            segSmArea4 = 0
                            segSmArea5 = 0
                            segSmArea6 = 0
                            segLgArea1 = 0
                            segLgArea2 = 0
                            segLgArea3 = 0
                            segLgArea4 = 0
                            segLgArea5 = 0
                            segLgArea6 = 0
                            ' Inner segments in this scheme are 15 for 35 to 50 and for 20 to 35,
                            ' 8 for 12 to 20, and 6 for 6 to 12. Example: largeDia 15, smallDia 7
                            ' and logLength 16 give classes 3 and 2, span 2 and lengthPerInch 2.
                            ' Segment 3 is (15 - 12) * 2 = 6 and segment 2 is (12 - 7) * 2 = 10,
                            ' which add up to 16.
                            If classSpan = 2 Then
                                ' A span of 2 with a large end of 50 or more puts the small end
                                ' from 35 to under 50. Example: largeDia 54, smallDia 40 and
                                ' logLength 28 give lengthPerInch 2, segment 6 of 8 and segment 5
                                ' of 20.
                                If largeDia >= 50 Then
                                    segLen6 = (largeDia - 50) * lengthPerInch
                                    segLen5 = (50 - smallDia) * lengthPerInch
                                    segLgDia6 = largeDia
                                    segSmDia6 = 50
                                    segLgArea6 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    ' Boundary areas for this scheme come from the same formula:
                                    ' 50 gives (50/24)^2 * 3.1416 = 13.6354..., 35 gives
                                    ' 6.6813..., 20 gives 2.1816..., 12 gives 0.7854 and 6 gives
                                    ' 0.19635.
                                    segSmArea6 = 13.63541666666667
                                    segLgDia5 = 50
                                    segSmDia5 = smallDia
                                    segLgArea5 = 13.63541666666667
                                    segSmArea5 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 35 And largeDia < 50 Then
                                    ' Example: largeDia 40, smallDia 25 and logLength 30 give
                                    ' lengthPerInch 2, segment 5 of 10 and segment 4 of 20.
                                    segLen5 = (largeDia - 35) * lengthPerInch
                                    segLen4 = (35 - smallDia) * lengthPerInch
                                    segLgDia5 = largeDia
                                    segSmDia5 = 35
                                    segLgArea5 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea5 = 6.681354166666665
                                    segLgDia4 = 35
                                    segSmDia4 = smallDia
                                    segLgArea4 = 6.681354166666665
                                    segSmArea4 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 20 And largeDia < 35 Then
                                    ' Example: largeDia 24, smallDia 14 and logLength 20 give
                                    ' lengthPerInch 2, segment 4 of 8 and segment 3 of 12.
                                    segLen4 = (largeDia - 20) * lengthPerInch
                                    segLen3 = (20 - smallDia) * lengthPerInch
                                    segLgDia4 = largeDia
                                    segSmDia4 = 20
                                    segLgArea4 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea4 = 2.181666666666667
                                    segLgDia3 = 20
                                    segSmDia3 = smallDia
                                    segLgArea3 = 2.181666666666667
                                    segSmArea3 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 12 And largeDia < 20 Then
                                    segLen3 = (largeDia - 12) * lengthPerInch
                                    segLen2 = (12 - smallDia) * lengthPerInch
                                    segLgDia3 = largeDia
                                    segSmDia3 = 12
                                    segLgArea3 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea3 = 0.7854
                                    segLgDia2 = 12
                                    segSmDia2 = smallDia
                                    segLgArea2 = 0.7854
                                    segSmArea2 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 6 And largeDia < 12 Then
                                    ' Example: largeDia 8, smallDia 4 and logLength 8 give
                                    ' lengthPerInch 2, segment 2 of 4 and segment 1 of 4.
                                    segLen2 = (largeDia - 6) * lengthPerInch
                                    segLen1 = (6 - smallDia) * lengthPerInch
                                    segLgDia2 = largeDia
                                    segSmDia2 = 6
                                    segLgArea2 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea2 = 0.19635
                                    segLgDia1 = 6
                                    segSmDia1 = smallDia
                                    segLgArea1 = 0.19635
                                    segSmArea1 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                End If
                            ElseIf classSpan = 3 Then
                                ' Example: largeDia 52, smallDia 30 and logLength 44 give
                                ' lengthPerInch 2 and segments 6, 5 and 4 of 4, 30 and 10.
                                If largeDia >= 50 Then
                                    segLen6 = (largeDia - 50) * lengthPerInch
                                    ' The 35 to 50 class is 15 wide, and so is the 20 to 35 class.
                                    segLen5 = 15 * lengthPerInch
                                    segLen4 = (35 - smallDia) * lengthPerInch
                                    segLgDia6 = largeDia
                                    segLgDia5 = 50
                                    segLgDia4 = 35
                                    segSmDia6 = 50
                                    segSmDia5 = 35
                                    segSmDia4 = smallDia
                                    segLgArea6 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea6 = 13.63541666666667
                                    segLgArea5 = 13.63541666666667
                                    segSmArea5 = 6.681354166666665
                                    segLgArea4 = 6.681354166666665
                                    segSmArea4 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 35 And largeDia < 50 Then
                                    ' Example: largeDia 40, smallDia 15 and logLength 50 give
                                    ' lengthPerInch 2 and segments 5, 4 and 3 of 10, 30 and 10.
                                    segLen5 = (largeDia - 35) * lengthPerInch
                                    segLen4 = 15 * lengthPerInch
                                    segLen3 = (20 - smallDia) * lengthPerInch
                                    segLgDia5 = largeDia
                                    segLgDia4 = 35
                                    segLgDia3 = 20
                                    segSmDia5 = 35
                                    segSmDia4 = 20
                                    segSmDia3 = smallDia
                                    segLgArea5 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea5 = 6.681354166666665
                                    segLgArea4 = 6.681354166666665
                                    segSmArea4 = 2.181666666666667
                                    segLgArea3 = 2.181666666666667
                                    segSmArea3 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 20 And largeDia < 35 Then
                                    ' Example: largeDia 24, smallDia 8 and logLength 32 give
                                    ' lengthPerInch 2 and segments 4, 3 and 2 of 8, 16 and 8.
                                    segLen4 = (largeDia - 20) * lengthPerInch
                                    ' The 12 to 20 class is 8 wide.
                                    segLen3 = 8 * lengthPerInch
                                    segLen2 = (12 - smallDia) * lengthPerInch
                                    segLgDia4 = largeDia
                                    segLgDia3 = 20
                                    segLgDia2 = 12
                                    segSmDia4 = 20
                                    segSmDia3 = 12
                                    segSmDia2 = smallDia
                                    segLgArea4 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea4 = 2.181666666666667
                                    segLgArea3 = 2.181666666666667
                                    segSmArea3 = 0.7854
                                    segLgArea2 = 0.7854
                                    segSmArea2 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 12 And largeDia < 20 Then
                                    ' Example: largeDia 14, smallDia 4 and logLength 20 give
                                    ' lengthPerInch 2 and segments 3, 2 and 1 of 4, 12 and 4.
                                    segLen3 = (largeDia - 12) * lengthPerInch
                                    ' In this scheme the 6 to 12 class is 6 wide.
                                    segLen2 = 6 * lengthPerInch
                                    segLen1 = (6 - smallDia) * lengthPerInch
                                    segLgDia3 = largeDia
                                    segLgDia2 = 12
                                    segLgDia1 = 6
                                    segSmDia3 = 12
                                    segSmDia2 = 6
                                    segSmDia1 = smallDia
                                    segLgArea3 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea3 = 0.7854
                                    segLgArea2 = 0.7854
                                    segSmArea2 = 0.19635
                                    segLgArea1 = 0.19635
                                    segSmArea1 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                End If
                            ElseIf classSpan = 4 Then
                                ' Example: largeDia 55, smallDia 15 and logLength 80 give
                                ' lengthPerInch 2 and segments 6 down to 3 of 10, 30, 30 and 10.
                                If largeDia >= 50 Then
                                    segLen6 = (largeDia - 50) * lengthPerInch
                                    segLen5 = 15 * lengthPerInch
                                    segLen4 = 15 * lengthPerInch
                                    segLen3 = (20 - smallDia) * lengthPerInch
                                    segLgDia6 = largeDia
                                    segLgDia5 = 50
                                    segLgDia4 = 35
                                    segLgDia3 = 20
                                    segSmDia6 = 50
                                    segSmDia5 = 35
                                    segSmDia4 = 20
                                    segSmDia3 = smallDia
                                    segLgArea6 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea6 = 13.63541666666667
                                    segLgArea5 = 13.63541666666667
                                    segSmArea5 = 6.681354166666665
                                    segLgArea4 = 6.681354166666665
                                    segSmArea4 = 2.181666666666667
                                    segLgArea3 = 2.181666666666667
                                    segSmArea3 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 35 And largeDia < 50 Then
                                    ' Example: largeDia 40, smallDia 10 and logLength 60 give
                                    ' lengthPerInch 2 and segments 5 down to 2 of 10, 30, 16 and
                                    ' 4.
                                    segLen5 = (largeDia - 35) * lengthPerInch
                                    segLen4 = 15 * lengthPerInch
                                    segLen3 = 8 * lengthPerInch
                                    segLen2 = (12 - smallDia) * lengthPerInch
                                    segLgDia5 = largeDia
                                    segLgDia4 = 35
                                    segLgDia3 = 20
                                    segLgDia2 = 12
                                    segSmDia5 = 35
                                    segSmDia4 = 20
                                    segSmDia3 = 12
                                    segSmDia2 = smallDia
                                    segLgArea5 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea5 = 6.681354166666665
                                    segLgArea4 = 6.681354166666665
                                    segSmArea4 = 2.181666666666667
                                    segLgArea3 = 2.181666666666667
                                    segSmArea3 = 0.7854
                                    segLgArea2 = 0.7854
                                    segSmArea2 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia >= 20 And largeDia < 35 Then
                                    ' Example: largeDia 25, smallDia 5 and logLength 40 give
                                    ' lengthPerInch 2 and segments 4 down to 1 of 10, 16, 12 and
                                    ' 2.
                                    segLen4 = (largeDia - 20) * lengthPerInch
                                    segLen3 = 8 * lengthPerInch
                                    segLen2 = 6 * lengthPerInch
                                    segLen1 = (6 - smallDia) * lengthPerInch
                                    segLgDia4 = largeDia
                                    segLgDia3 = 20
                                    segLgDia2 = 12
                                    segLgDia1 = 6
                                    segSmDia4 = 20
                                    segSmDia3 = 12
                                    segSmDia2 = 6
                                    segSmDia1 = smallDia
                                    segLgArea4 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea4 = 2.181666666666667
                                    segLgArea3 = 2.181666666666667
                                    segSmArea3 = 0.7854
                                    segLgArea2 = 0.7854
                                    segSmArea2 = 0.19635
                                    segLgArea1 = 0.19635
                                    segSmArea1 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                End If
                            ElseIf classSpan = 5 Then
                                ' Span 5 arises two ways: largeDia of 50 or more with smallDia
                                ' from 6 to under 12, or largeDia from 35 to under 50 with
                                ' smallDia under 6.
                                If largeDia >= 50 Then
                                    ' Example: largeDia 52, smallDia 10 and logLength 84 give
                                    ' lengthPerInch 2 and segments 6 down to 2 of 4, 30, 30, 16
                                    ' and 4.
                                    segLen6 = (largeDia - 50) * lengthPerInch
                                    segLen5 = 15 * lengthPerInch
                                    segLen4 = 15 * lengthPerInch
                                    segLen3 = 8 * lengthPerInch
                                    segLen2 = (12 - smallDia) * lengthPerInch
                                    segLgDia6 = largeDia
                                    segLgDia5 = 50
                                    segLgDia4 = 35
                                    segLgDia3 = 20
                                    segLgDia2 = 12
                                    segSmDia6 = 50
                                    segSmDia5 = 35
                                    segSmDia4 = 20
                                    segSmDia3 = 12
                                    segSmDia2 = smallDia
                                    segLgArea6 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea6 = 13.63541666666667
                                    segLgArea5 = 13.63541666666667
                                    segSmArea5 = 6.681354166666665
                                    segLgArea4 = 6.681354166666665
                                    segSmArea4 = 2.181666666666667
                                    segLgArea3 = 2.181666666666667
                                    segSmArea3 = 0.7854
                                    segLgArea2 = 0.7854
                                    segSmArea2 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                ElseIf largeDia < 50 Then
                                    ' A span of 5 cannot start below 35, so this branch takes
                                    ' every remaining span-5 case. Example: largeDia 40, smallDia
                                    ' 4 and logLength 72 give lengthPerInch 2 and segments 5 down
                                    ' to 1 of 10, 30, 16, 12 and 4.
                                    segLen5 = (largeDia - 35) * lengthPerInch
                                    segLen4 = 15 * lengthPerInch
                                    segLen3 = 8 * lengthPerInch
                                    segLen2 = 6 * lengthPerInch
                                    segLen1 = (6 - smallDia) * lengthPerInch
                                    segLgDia5 = largeDia
                                    segLgDia4 = 35
                                    segLgDia3 = 20
                                    segLgDia2 = 12
                                    segLgDia1 = 6
                                    segSmDia5 = 35
                                    segSmDia4 = 20
                                    segSmDia3 = 12
                                    segSmDia2 = 6
                                    segSmDia1 = smallDia
                                    segLgArea5 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                    segSmArea5 = 6.681354166666665
                                    segLgArea4 = 6.681354166666665
                                    segSmArea4 = 2.181666666666667
                                    segLgArea3 = 2.181666666666667
                                    segSmArea3 = 0.7854
                                    segLgArea2 = 0.7854
                                    segSmArea2 = 0.19635
                                    segLgArea1 = 0.19635
                                    segSmArea1 = (smallDia / 12 / 2) ^ 2 * 3.1416
                                End If
                            ElseIf classSpan = 6 Then
                                ' Span 6 requires largeDia of 50 or more and smallDia under 6.
                                segLen6 = (largeDia - 50) * lengthPerInch
                                ' Example: largeDia 52, smallDia 4 and logLength 96 give
                                ' lengthPerInch 2 and segments 6 down to 1 of 4, 30, 30, 16, 12
                                ' and 4.
                                segLen5 = 15 * lengthPerInch
                                segLen4 = 15 * lengthPerInch
                                segLen3 = 8 * lengthPerInch
                                segLen2 = 6 * lengthPerInch
                                segLen1 = (6 - smallDia) * lengthPerInch
                                segLgDia6 = largeDia
                                segLgDia5 = 50
                                segLgDia4 = 35
                                segLgDia3 = 20
                                segLgDia2 = 12
                                segLgDia1 = 6
                                segSmDia6 = 50
                                segSmDia5 = 35
                                segSmDia4 = 20
                                segSmDia3 = 12
                                segSmDia2 = 6
                                segSmDia1 = smallDia
                                segLgArea6 = (largeDia / 12 / 2) ^ 2 * 3.1416
                                segSmArea6 = 13.63541666666667
                                segLgArea5 = 13.63541666666667
                                segSmArea5 = 6.681354166666665
                                segLgArea4 = 6.681354166666665
                                segSmArea4 = 2.181666666666667
                                segLgArea3 = 2.181666666666667
                                segSmArea3 = 0.7854
                                segLgArea2 = 0.7854
                                segSmArea2 = 0.19635
                                segLgArea1 = 0.19635
                                segSmArea1 = (smallDia / 12 / 2) ^ 2 * 3.1416
                            End If

                            ' Segment k feeds bin k, from segment 1 into the 3 to 6 bin up to
                            ' segment 6 into the over-50 bin. Segment 1 runs from smallDia up to 6
                            ' even when smallDia is under 3.
                            If CStr(item("DecayClass")) = "1" Then
                                ' Only the segments the log reaches are nonzero, so each line adds
                                ' either a segment weight or zero. For a span of 1, all six
                                ' segments are zero and the bins keep only the whole-log share
                                ' added above.
                                fuel3to6H += segLen1 / 12 * (5 * segLgArea1 + 5 * segSmArea1 + 2 * (segLgArea1 * segSmArea1) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                fuel6to12H += segLen2 / 12 * (5 * segLgArea2 + 5 * segSmArea2 + 2 * (segLgArea2 * segSmArea2) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                fuel12to20H += segLen3 / 12 * (5 * segLgArea3 + 5 * segSmArea3 + 2 * (segLgArea3 * segSmArea3) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                fuel20to35H += segLen4 / 12 * (5 * segLgArea4 + 5 * segSmArea4 + 2 * (segLgArea4 * segSmArea4) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                fuel35to50H += segLen5 / 12 * (5 * segLgArea5 + 5 * segSmArea5 + 2 * (segLgArea5 * segSmArea5) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                                ' fuelGt50H takes segment 6, the part of the log above diameter
                                ' 50.
                                fuelGt50H += segLen6 / 12 * (5 * segLgArea6 + 5 * segSmArea6 + 2 * (segLgArea6 * segSmArea6) ^ 0.5) * (CDbl(item("SGTh1")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "2" Then
                                fuel3to6H += segLen1 / 12 * (5 * segLgArea1 + 5 * segSmArea1 + 2 * (segLgArea1 * segSmArea1) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                fuel6to12H += segLen2 / 12 * (5 * segLgArea2 + 5 * segSmArea2 + 2 * (segLgArea2 * segSmArea2) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                fuel12to20H += segLen3 / 12 * (5 * segLgArea3 + 5 * segSmArea3 + 2 * (segLgArea3 * segSmArea3) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                fuel20to35H += segLen4 / 12 * (5 * segLgArea4 + 5 * segSmArea4 + 2 * (segLgArea4 * segSmArea4) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                fuel35to50H += segLen5 / 12 * (5 * segLgArea5 + 5 * segSmArea5 + 2 * (segLgArea5 * segSmArea5) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                                fuelGt50H += segLen6 / 12 * (5 * segLgArea6 + 5 * segSmArea6 + 2 * (segLgArea6 * segSmArea6) ^ 0.5) * (CDbl(item("SGTh2")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "3" Then
                                fuel3to6H += segLen1 / 12 * (5 * segLgArea1 + 5 * segSmArea1 + 2 * (segLgArea1 * segSmArea1) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                fuel6to12H += segLen2 / 12 * (5 * segLgArea2 + 5 * segSmArea2 + 2 * (segLgArea2 * segSmArea2) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                fuel12to20H += segLen3 / 12 * (5 * segLgArea3 + 5 * segSmArea3 + 2 * (segLgArea3 * segSmArea3) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                fuel20to35H += segLen4 / 12 * (5 * segLgArea4 + 5 * segSmArea4 + 2 * (segLgArea4 * segSmArea4) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                fuel35to50H += segLen5 / 12 * (5 * segLgArea5 + 5 * segSmArea5 + 2 * (segLgArea5 * segSmArea5) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                                fuelGt50H += segLen6 / 12 * (5 * segLgArea6 + 5 * segSmArea6 + 2 * (segLgArea6 * segSmArea6) ^ 0.5) * (CDbl(item("SGTh3")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "4" Then
                                ' Decay classes 4 and 5 put the same six segment weights into the
                                ' _S bins.
                                fuel3to6S += segLen1 / 12 * (5 * segLgArea1 + 5 * segSmArea1 + 2 * (segLgArea1 * segSmArea1) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                fuel6to12S += segLen2 / 12 * (5 * segLgArea2 + 5 * segSmArea2 + 2 * (segLgArea2 * segSmArea2) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                fuel12to20S += segLen3 / 12 * (5 * segLgArea3 + 5 * segSmArea3 + 2 * (segLgArea3 * segSmArea3) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                fuel20to35S += segLen4 / 12 * (5 * segLgArea4 + 5 * segSmArea4 + 2 * (segLgArea4 * segSmArea4) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                fuel35to50S += segLen5 / 12 * (5 * segLgArea5 + 5 * segSmArea5 + 2 * (segLgArea5 * segSmArea5) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                                fuelGt50S += segLen6 / 12 * (5 * segLgArea6 + 5 * segSmArea6 + 2 * (segLgArea6 * segSmArea6) ^ 0.5) * (CDbl(item("SGTh4")) / 0.0160184) * 0.0005
                            ElseIf CStr(item("DecayClass")) = "5" Then
                                fuel3to6S += segLen1 / 12 * (5 * segLgArea1 + 5 * segSmArea1 + 2 * (segLgArea1 * segSmArea1) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                fuel6to12S += segLen2 / 12 * (5 * segLgArea2 + 5 * segSmArea2 + 2 * (segLgArea2 * segSmArea2) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                fuel12to20S += segLen3 / 12 * (5 * segLgArea3 + 5 * segSmArea3 + 2 * (segLgArea3 * segSmArea3) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                fuel20to35S += segLen4 / 12 * (5 * segLgArea4 + 5 * segSmArea4 + 2 * (segLgArea4 * segSmArea4) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                fuel35to50S += segLen5 / 12 * (5 * segLgArea5 + 5 * segSmArea5 + 2 * (segLgArea5 * segSmArea5) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                                fuelGt50S += segLen6 / 12 * (5 * segLgArea6 + 5 * segSmArea6 + 2 * (segLgArea6 * segSmArea6) ^ 0.5) * (CDbl(item("SGTh5")) / 0.0160184) * 0.0005
                            End If
                        End If
                    End If

                Next

                ' The last group has no following row to end it, so it is finished here. When the
                ' source table has no rows, temprow is still Nothing and nothing is added.
                If Not temprow Is Nothing Then
                    ' The same zero test as inside the loop applies here. With no plotSize or no
                    ' plotCount, the last row is added with its totals unset.
                    If plotSize = 0 Or plotCount = 0 Then
                    Else
                        ' Example: a last group of one log weighing 0.0981, with plotSize 0.1 and
                        ' plotCount 1, gives a ThHr of 0.981.
                        temprow.ThHr = thHr / plotSize / plotCount
                        temprow.ThSound = thSound / plotSize / plotCount
                        temprow.Vol = vol / plotSize / plotCount
                        temprow.VolSound = volSound / plotSize / plotCount
                        temprow.VolRotten = volRotten / plotSize / plotCount
                        temprow.Count = logCount / plotSize / plotCount
                        temprow.CountSound = countSound / plotSize / plotCount
                        temprow.CountRotten = countRotten / plotSize / plotCount
                        temprow.ThHrDc1Sz1 = thHrDc1Sz1 / plotSize / plotCount
                        temprow.ThHrDc1Sz2 = thHrDc1Sz2 / plotSize / plotCount
                        temprow.ThHrDc1Sz3 = thHrDc1Sz3 / plotSize / plotCount
                        temprow.ThHrDc1Sz4 = thHrDc1Sz4 / plotSize / plotCount
                        temprow.ThHrDc1Sz5 = thHrDc1Sz5 / plotSize / plotCount
                        temprow.ThHrDc2Sz1 = thHrDc2Sz1 / plotSize / plotCount
                        temprow.ThHrDc2Sz2 = thHrDc2Sz2 / plotSize / plotCount
                        temprow.ThHrDc2Sz3 = thHrDc2Sz3 / plotSize / plotCount
                        temprow.ThHrDc2Sz4 = thHrDc2Sz4 / plotSize / plotCount
                        temprow.ThHrDc2Sz5 = thHrDc2Sz5 / plotSize / plotCount
                        temprow.ThHrDc3Sz1 = thHrDc3Sz1 / plotSize / plotCount
                        temprow.ThHrDc3Sz2 = thHrDc3Sz2 / plotSize / plotCount
                        temprow.ThHrDc3Sz3 = thHrDc3Sz3 / plotSize / plotCount
                        temprow.ThHrDc3Sz4 = thHrDc3Sz4 / plotSize / plotCount
                        temprow.ThHrDc3Sz5 = thHrDc3Sz5 / plotSize / plotCount
                        temprow.ThHrDc4Sz1 = thHrDc4Sz1 / plotSize / plotCount
                        temprow.ThHrDc4Sz2 = thHrDc4Sz2 / plotSize / plotCount
                        temprow.ThHrDc4Sz3 = thHrDc4Sz3 / plotSize / plotCount
                        temprow.ThHrDc4Sz4 = thHrDc4Sz4 / plotSize / plotCount
                        temprow.ThHrDc4Sz5 = thHrDc4Sz5 / plotSize / plotCount
                        temprow.ThHrDc5Sz1 = thHrDc5Sz1 / plotSize / plotCount
                        temprow.ThHrDc5Sz2 = thHrDc5Sz2 / plotSize / plotCount
                        temprow.ThHrDc5Sz3 = thHrDc5Sz3 / plotSize / plotCount
                        temprow.ThHrDc5Sz4 = thHrDc5Sz4 / plotSize / plotCount
                        temprow.ThHrDc5Sz5 = thHrDc5Sz5 / plotSize / plotCount
                        temprow.Fuel_3_6_H = fuel3to6H / plotSize / plotCount
                        temprow.Fuel_6_12_H = fuel6to12H / plotSize / plotCount
                        temprow.Fuel_12_20_H = fuel12to20H / plotSize / plotCount
                        temprow.Fuel_20_35_H = fuel20to35H / plotSize / plotCount
                        temprow.Fuel_35_50_H = fuel35to50H / plotSize / plotCount
                        temprow.Fuel_gt_50_H = fuelGt50H / plotSize / plotCount
                        temprow.Fuel_3_6_S = fuel3to6S / plotSize / plotCount
                        temprow.Fuel_6_12_S = fuel6to12S / plotSize / plotCount
                        temprow.Fuel_12_20_S = fuel12to20S / plotSize / plotCount
                        temprow.Fuel_20_35_S = fuel20to35S / plotSize / plotCount
                        temprow.Fuel_35_50_S = fuel35to50S / plotSize / plotCount
                        temprow.Fuel_gt_50_S = fuelGt50S / plotSize / plotCount
                        temprow.ThRotten = thRotten / plotSize / plotCount
                    End If
                    ' The row is added even when no log in the last group passed the measurement
                    ' test. Such a group then shows zero totals, or unset ones if the zero test
                    ' skipped the division.
                    WorkingDataset.DataSumFA_LogsStrata.AddDataSumFA_LogsStrataRow(temprow)
                End If
            Catch ex As Exception
                ' Any exception stops the whole summary, such as a missing column or a value that
                ' will not convert. Rows already added stay in the table, and the group in
                ' progress is not added.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region


    End Class

End Namespace
