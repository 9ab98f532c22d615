Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSetTableAdapters
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports System.Text
Imports PELTALIN.Utilities
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Fill Data Tables"
    ''' <summary>
    ''' Builds one DataSumFL_Temp row for each group of FLCoarse_Data rows that share the values in
    ''' groupColumns. Each piece's load is summed across the group and then divided by the group's
    ''' NumTran, so the stored values are means per transect. Any exception is logged and not
    ''' rethrown, and groups added before the failure stay in DataSumFL_Temp.
    ''' </summary>
    Private Sub FillFLCoarse_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        ' If a cast or column lookup throws partway, the group being built in currentRow is never
        ' added, so DataSumFL_Temp keeps only the groups that were complete before the failure and
        ' the sums in progress are lost.
        Try
            Dim orderBy As New StringBuilder
            ' currentRow stays Nothing until the first source row is read, and that is how the
            ' loop tells the first row from the rest. Until it is passed to AddDataSumFL_TempRow
            ' it is a detached row created from DataSumFL_Temp, so values set on it are not yet in
            ' the table.
            Dim currentRow As DataSumFL_TempRow = Nothing
            ' bIsSameGroup is decided again for every row and drives both steps in the loop. When
            ' it is False, the previous group, if any, is written out and a new group is opened
            ' from the current row.
            Dim bIsSameGroup As Boolean
            Dim nCtr As Integer = 0

            ' cdSum collects every counted piece of decay class 1 to 3 and crSum every piece of
            ' class 4 or 5, with no diameter limit. They become ThSound and ThRotten once divided
            ' by NumTran.
            Dim cdSum As Double = 0.0
            Dim crSum As Double = 0.0
            ' The six Sd accumulators hold the second pass's sound loads by diameter bin. They
            ' become the Th_…_Snd fields.
            Dim ct3_6Sd As Double = 0.0
            Dim ct6_12Sd As Double = 0.0
            Dim ct12_20Sd As Double = 0.0
            Dim ct20_35Sd As Double = 0.0
            Dim ct35_50Sd As Double = 0.0
            Dim ctGT50Sd As Double = 0.0
            ' The six R accumulators are the rotten counterparts of the Sd bins. They receive only
            ' decay classes 4 and 5 and become the Th_…_Rot fields.
            Dim ct3_6R As Double = 0.0
            Dim ct6_12R As Double = 0.0
            Dim ct12_20R As Double = 0.0
            Dim ct20_35R As Double = 0.0
            Dim ct35_50R As Double = 0.0
            Dim ctGT50R As Double = 0.0
            ' The 25 cdXSzY_Sum accumulators hold first-pass loads split by decay class X (1 to 5)
            ' and size class Y (1 to 5). Each one becomes ThousandHourDcXSzY.
            Dim cd1Sz1_Sum As Double = 0.0
            Dim cd2Sz1_Sum As Double = 0.0
            Dim cd3Sz1_Sum As Double = 0.0
            Dim cd4Sz1_Sum As Double = 0.0
            Dim cd5Sz1_Sum As Double = 0.0
            Dim cd1Sz2_Sum As Double = 0.0
            Dim cd2Sz2_Sum As Double = 0.0
            Dim cd3Sz2_Sum As Double = 0.0
            Dim cd4Sz2_Sum As Double = 0.0
            Dim cd5Sz2_Sum As Double = 0.0
            Dim cd1Sz3_Sum As Double = 0.0
            Dim cd2Sz3_Sum As Double = 0.0
            Dim cd3Sz3_Sum As Double = 0.0
            Dim cd4Sz3_Sum As Double = 0.0
            Dim cd5Sz3_Sum As Double = 0.0
            Dim cd1Sz4_Sum As Double = 0.0
            Dim cd2Sz4_Sum As Double = 0.0
            Dim cd3Sz4_Sum As Double = 0.0
            Dim cd4Sz4_Sum As Double = 0.0
            Dim cd5Sz4_Sum As Double = 0.0
            Dim cd1Sz5_Sum As Double = 0.0
            Dim cd2Sz5_Sum As Double = 0.0
            Dim cd3Sz5_Sum As Double = 0.0
            Dim cd4Sz5_Sum As Double = 0.0
            Dim cd5Sz5_Sum As Double = 0.0
            ' iNumTran, dblTranLen and nPlotCount are declared outside the loop, so they keep
            ' their values across all rows of a group. They are set when a group opens and are
            ' read when that group is written, either at the next key change or after the loop.
            Dim iNumTran As Integer
            ' dblTranLen is the divisor of every per-piece load. Because it is taken once per
            ' group, every row in a group is divided by the same transect length.
            Dim dblTranLen As Double
            Dim nPlotCount As Integer

            ' NumTran and Transect are taken out of the grouping keys so that all transects of one
            ' sample fall into the same group, where the per-transect sums are averaged by
            ' NumTran. List is a reference type, so these removals also change the caller's list
            ' even though it is passed ByVal.
            If groupColumns.Contains(WorkingDataset.FLCoarse_Data.NumTranColumn.ColumnName) Then
                ' List.Remove removes only the first matching entry. If the caller's list named
                ' NumTran twice, one copy would remain and would still act as a grouping key.
                groupColumns.Remove(WorkingDataset.FLCoarse_Data.NumTranColumn.ColumnName)
            End If

            If groupColumns.Contains(WorkingDataset.FLCoarse_Data.TransectColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.FLCoarse_Data.TransectColumn.ColumnName)
            End If

            ' The condition is a constant, so this block always runs. It only scopes the view, the
            ' copied table and the row loop.
            If True Then
                ' Each grouping column becomes "name ASC", and the entries are joined with commas.
                ' For example, columns A and B give "A ASC, B ASC". A name that is not a column of
                ' FLCoarse_Data makes the Sort assignment throw, so nothing is added.
                For Each S As String In groupColumns
                    If (orderBy.Length > 0) Then orderBy.Append(", ")
                    orderBy.Append(S)
                    orderBy.Append(" ASC")
                Next

                ' Group boundaries are found only by comparing each row with the one before it, so
                ' the rows must be sorted on every grouping column. Unsorted input would split one
                ' group into several output rows. If groupColumns is empty, the sort string is
                ' empty and every row lands in a single group.
                WorkingDataset.FLCoarse_Data.DefaultView.Sort = orderBy.ToString

                ' DefaultView belongs to the table itself, so the Sort set above stays on
                ' FLCoarse_Data.DefaultView after this method returns. Any other code that reads
                ' that view sees the same order.
                Dim fl_coarse_view = WorkingDataset.FLCoarse_Data.DefaultView

                Dim myTable As DataTable
                ' ToTable copies the view's rows in sorted order. Iterating FLCoarse_Data.Rows
                ' directly would ignore the sort.
                myTable = fl_coarse_view.ToTable()
                ' The loop reads rows of the sorted copy, which has the same column names as
                ' FLCoarse_Data. Lookups such as "Dia" and "NumTran" therefore resolve, and the
                ' source table is never changed here.
                For Each Row As DataRow In myTable.Rows
                    ' Resetting to False on every row means the first row, which skips the
                    ' comparison below, always opens a group.
                    bIsSameGroup = False

                    ' This comparison is skipped only for the first row. Every later row is
                    ' checked against the group that is currently open.
                    If Not currentRow Is Nothing Then
                        bIsSameGroup = True

                        ' With no grouping columns this loop never runs and bIsSameGroup stays
                        ' True, so only the first row starts a group.
                        For Each S As String In groupColumns
                            ' Each key of this source row is compared with the value copied into
                            ' currentRow when the group opened, not with the previous source row.
                            ' bIsSameGroup ends True only if every key column matched.
                            bIsSameGroup = CompareColumnValues(Row(S), currentRow(S))
                            ' Leaving at the first mismatch keeps bIsSameGroup False, so the key
                            ' columns after it are not compared.
                            If Not bIsSameGroup Then Exit For
                        Next

                        ' The finished group must be written before currentRow, the sums and
                        ' iNumTran are replaced below. Writing it afterwards would divide the old
                        ' sums by the next group's NumTran.
                        If Not bIsSameGroup Then

                            ' When NumTran is zero or null the row is still added. Its load,
                            ' PlotCount and PlotCountCoarse columns are left at their defaults
                            ' instead of being set to an infinite or NaN quotient.
                            If iNumTran <> 0 Then

                                ' Decay classes 1 to 3 feed ThSound and classes 4 and 5 feed
                                ' ThRotten. For example, per-transect sound loads of 9.3 and 4.1
                                ' with NumTran 2 give ThSound 6.7.
                                currentRow.ThSound = cdSum / iNumTran
                                currentRow.ThRotten = crSum / iNumTran
                                ' ThousandHourDcXSzY holds decay class X in first-pass size class
                                ' Y. The five fields for classes 1 to 3 sum to ThSound, up to
                                ' rounding, only when no counted piece of those classes had Dia
                                ' under 3.
                                currentRow.ThousandHourDc1Sz1 = cd1Sz1_Sum / iNumTran
                                currentRow.ThousandHourDc1Sz2 = cd1Sz2_Sum / iNumTran
                                currentRow.ThousandHourDc1Sz3 = cd1Sz3_Sum / iNumTran
                                currentRow.ThousandHourDc1Sz4 = cd1Sz4_Sum / iNumTran
                                currentRow.ThousandHourDc1Sz5 = cd1Sz5_Sum / iNumTran
                                currentRow.ThousandHourDc2Sz1 = cd2Sz1_Sum / iNumTran
                                currentRow.ThousandHourDc2Sz2 = cd2Sz2_Sum / iNumTran
                                currentRow.ThousandHourDc2Sz3 = cd2Sz3_Sum / iNumTran
                                currentRow.ThousandHourDc2Sz4 = cd2Sz4_Sum / iNumTran
                                currentRow.ThousandHourDc2Sz5 = cd2Sz5_Sum / iNumTran
                                currentRow.ThousandHourDc3Sz1 = cd3Sz1_Sum / iNumTran
                                currentRow.ThousandHourDc3Sz2 = cd3Sz2_Sum / iNumTran
                                currentRow.ThousandHourDc3Sz3 = cd3Sz3_Sum / iNumTran
                                currentRow.ThousandHourDc3Sz4 = cd3Sz4_Sum / iNumTran
                                currentRow.ThousandHourDc3Sz5 = cd3Sz5_Sum / iNumTran
                                currentRow.ThousandHourDc4Sz1 = cd4Sz1_Sum / iNumTran
                                currentRow.ThousandHourDc4Sz2 = cd4Sz2_Sum / iNumTran
                                currentRow.ThousandHourDc4Sz3 = cd4Sz3_Sum / iNumTran
                                currentRow.ThousandHourDc4Sz4 = cd4Sz4_Sum / iNumTran
                                currentRow.ThousandHourDc4Sz5 = cd4Sz5_Sum / iNumTran
                                currentRow.ThousandHourDc5Sz1 = cd5Sz1_Sum / iNumTran
                                currentRow.ThousandHourDc5Sz2 = cd5Sz2_Sum / iNumTran
                                currentRow.ThousandHourDc5Sz3 = cd5Sz3_Sum / iNumTran
                                currentRow.ThousandHourDc5Sz4 = cd5Sz4_Sum / iNumTran
                                currentRow.ThousandHourDc5Sz5 = cd5Sz5_Sum / iNumTran
                                ' The six Th_…_Snd fields come from the second pass and cover Dia
                                ' 3 and up without gaps. Together they equal ThSound, up to
                                ' rounding, only when no counted sound piece was under 3.
                                currentRow.Th_3_6_Snd = ct3_6Sd / iNumTran
                                currentRow.Th_6_12_Snd = ct6_12Sd / iNumTran
                                currentRow.Th_12_20_Snd = ct12_20Sd / iNumTran
                                currentRow.Th_20_35_Snd = ct20_35Sd / iNumTran
                                currentRow.Th_35_50_Snd = ct35_50Sd / iNumTran
                                currentRow.Th_GT_50_Snd = ctGT50Sd / iNumTran
                                ' The Th_…_Rot bins follow the same rule against ThRotten, using
                                ' only decay classes 4 and 5.
                                currentRow.Th_3_6_Rot = ct3_6R / iNumTran
                                currentRow.Th_6_12_Rot = ct6_12R / iNumTran
                                currentRow.Th_12_20_Rot = ct12_20R / iNumTran
                                currentRow.Th_20_35_Rot = ct20_35R / iNumTran
                                currentRow.Th_35_50_Rot = ct35_50R / iNumTran
                                currentRow.Th_GT_50_Rot = ctGT50R / iNumTran
                                ' PlotCount is copied from the group's opening row as it stands.
                                ' Unlike the load fields, it is not divided by NumTran.
                                currentRow.PlotCount = nPlotCount
                                ' Each group counts as one coarse plot, however many rows it held.
                                currentRow.PlotCountCoarse = 1
                            End If
                            ' Output rows are added in the sorted key order, one per group.
                            ' currentRow is replaced just below, so this added row is not touched
                            ' again by the method.
                            WorkingDataset.DataSumFL_Temp.AddDataSumFL_TempRow(currentRow)
                        End If
                    End If

                    ' This step runs for the first row and for every row whose keys differ from
                    ' the open group. For a new group it runs after the previous group has been
                    ' written, so the reset that follows cannot affect that group's values.
                    If Not bIsSameGroup Then
                        ' Every grouping column must also exist in DataSumFL_Temp. Otherwise
                        ' currentRow(S) throws on an unknown column name, and the fill stops
                        ' through the Catch with this group lost.
                        currentRow = WorkingDataset.DataSumFL_Temp.NewDataSumFL_TempRow()

                        For Each S As String In groupColumns
                            ' A null key value leaves that column unset on the new row.
                            If Not IsDBNull(Row(S)) Then
                                ' Later rows are compared with what currentRow holds. When the
                                ' opening row had a null key, they are compared against the new
                                ' row's own value for that column instead of the source value.
                                currentRow(S) = Row(S)
                            End If
                        Next S

                        ' The sums are cleared here, before the accumulation below, because the
                        ' row that opens a group also carries a measurement that has to be added.
                        cdSum = 0.0
                        ' All 39 accumulators are cleared here. A new accumulator must be cleared
                        ' in this list and also written out in both write-out blocks, or it would
                        ' carry totals from one group into the next.
                        crSum = 0.0
                        ct3_6Sd = 0.0
                        ct6_12Sd = 0.0
                        ct12_20Sd = 0.0
                        ct20_35Sd = 0.0
                        ct35_50Sd = 0.0
                        ctGT50Sd = 0.0
                        ct3_6R = 0.0
                        ct6_12R = 0.0
                        ct12_20R = 0.0
                        ct20_35R = 0.0
                        ct35_50R = 0.0
                        ctGT50R = 0.0
                        cd1Sz1_Sum = 0.0
                        cd2Sz1_Sum = 0.0
                        cd3Sz1_Sum = 0.0
                        cd4Sz1_Sum = 0.0
                        cd5Sz1_Sum = 0.0
                        cd1Sz2_Sum = 0.0
                        cd2Sz2_Sum = 0.0
                        cd3Sz2_Sum = 0.0
                        cd4Sz2_Sum = 0.0
                        cd5Sz2_Sum = 0.0
                        cd1Sz3_Sum = 0.0
                        cd2Sz3_Sum = 0.0
                        cd3Sz3_Sum = 0.0
                        cd4Sz3_Sum = 0.0
                        cd5Sz3_Sum = 0.0
                        cd1Sz4_Sum = 0.0
                        cd2Sz4_Sum = 0.0
                        cd3Sz4_Sum = 0.0
                        cd4Sz4_Sum = 0.0
                        cd5Sz4_Sum = 0.0
                        cd1Sz5_Sum = 0.0
                        cd2Sz5_Sum = 0.0
                        cd3Sz5_Sum = 0.0
                        cd4Sz5_Sum = 0.0
                        cd5Sz5_Sum = 0.0

                        ' NumTran, TranLen and PlotCount are read only from the first row of each
                        ' group. Different values on later rows of the same group are ignored.
                        If Row.IsNull("NumTran") Then
                            ' A null NumTran on the opening row gives 0, which sends the whole
                            ' group down the no-division branch when it is written. This happens
                            ' even if later rows in the group carry a NumTran.
                            iNumTran = 0
                        Else
                            ' A value that cannot be cast to Integer throws here and ends the
                            ' whole fill through the Catch.
                            iNumTran = CType(Row("NumTran"), Integer)
                        End If
                        If Row.IsNull("TranLen") Then
                            ' A null TranLen gives 0, which fails the TranLen > 0 test in both
                            ' passes, so no row of the group adds anything. The group is still
                            ' written, and when NumTran is nonzero its load fields are all 0.
                            dblTranLen = 0.0
                        Else
                            dblTranLen = CType(Row("TranLen"), Double)
                        End If
                        If Row.IsNull("PlotCount") Then
                            nPlotCount = 0
                        Else
                            ' PlotCount is read here only so that it can be stored on the output
                            ' row. It plays no part in the load arithmetic.
                            nPlotCount = CType(Row("PlotCount"), Integer)
                        End If
                    End If

                    ' A row adds nothing unless Dia, Slope, DecayCl and all five SGTh values are
                    ' present and the group's TranLen is positive. All five SGTh values are
                    ' required even though only the one for the row's own decay class is used. A
                    ' skipped row still belongs to its group and can still open or close one.
                    If (Not Row.IsNull("Dia") And Not Row.IsNull("SGTh1") And Not Row.IsNull("SGTh2") And Not Row.IsNull("SGTh3") And Not Row.IsNull("SGTh4") And Not Row.IsNull("SGTh5") And Not Row.IsNull("Slope") And Not Row.IsNull("DecayCl") And dblTranLen > 0.0) Then
                        ' Load per piece is 11.64 × Dia² × specific gravity × slope factor ÷
                        ' TranLen, where the slope factor sqrt(1 + (Slope/100)²) treats Slope as a
                        ' percent. Example: Dia 10, SGTh1 0.4, Slope 0 and TranLen 50 give 11.64 ×
                        ' 100 × 0.4 ÷ 50 = 9.312. At Slope 100 the factor is about 1.414 and the
                        ' result is about 13.17. DecayCl is compared as text, so any value other
                        ' than "1" to "5" adds nothing anywhere.
                        If CType(Row("DecayCl"), String) = "1" Then
                            ' Each decay class reads the SGTh column with its own number, so class
                            ' 1 pieces use SGTh1 and never SGTh2 to SGTh5. Classes 1 to 3 all add
                            ' to cdSum, which merges them into ThSound.
                            cdSum += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ' The size classes here are 3–6, 6–9, 9–12, 12–20 and 20 and up, each
                            ' with an inclusive lower bound. A Dia under 3 is still added to cdSum
                            ' or crSum but to no size class, so the class values can sum to less
                            ' than ThSound plus ThRotten.
                            If CType(Row("Dia"), Double) >= 3 And CType(Row("Dia"), Double) < 6 Then
                                ' The five size tests are separate If blocks, not an ElseIf chain.
                                ' Their ranges do not overlap, so each diameter still matches at
                                ' most one of them.
                                cd1Sz1_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            ' The bounds are half-open. Dia 6 fails "< 6" above and matches here.
                            ' With SGTh1 0.4, Slope 0 and TranLen 50 it adds 11.64 × 36 × 0.4 ÷ 50
                            ' = 3.35232 to both cdSum and cd1Sz2_Sum.
                            If CType(Row("Dia"), Double) >= 6 And CType(Row("Dia"), Double) < 9 Then
                                cd1Sz2_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 9 And CType(Row("Dia"), Double) < 12 Then
                                cd1Sz3_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 12 And CType(Row("Dia"), Double) < 20 Then
                                cd1Sz4_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            ' This class has no upper bound, so every Dia of 20 or more lands in
                            ' Sz5. The second pass splits the same pieces into 20–35, 35–50 and 50
                            ' and up.
                            If CType(Row("Dia"), Double) >= 20 Then
                                cd1Sz5_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                        ElseIf CType(Row("DecayCl"), String) = "2" Then
                            ' Class 2 repeats the class 1 structure with SGTh2 and its own five
                            ' cd2 size sums, and it still adds to cdSum.
                            cdSum += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            If CType(Row("Dia"), Double) >= 3 And CType(Row("Dia"), Double) < 6 Then
                                cd2Sz1_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 6 And CType(Row("Dia"), Double) < 9 Then
                                cd2Sz2_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 9 And CType(Row("Dia"), Double) < 12 Then
                                cd2Sz3_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 12 And CType(Row("Dia"), Double) < 20 Then
                                cd2Sz4_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 20 Then
                                cd2Sz5_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                        ElseIf CType(Row("DecayCl"), String) = "3" Then
                            ' Class 3 is the last class that counts toward cdSum and ThSound.
                            cdSum += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            If CType(Row("Dia"), Double) >= 3 And CType(Row("Dia"), Double) < 6 Then
                                cd3Sz1_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 6 And CType(Row("Dia"), Double) < 9 Then
                                cd3Sz2_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 9 And CType(Row("Dia"), Double) < 12 Then
                                cd3Sz3_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 12 And CType(Row("Dia"), Double) < 20 Then
                                cd3Sz4_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 20 Then
                                cd3Sz5_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                        ElseIf CType(Row("DecayCl"), String) = "4" Then
                            ' Class 4 sends its load to crSum instead. For example, Dia 40 with
                            ' SGTh4 0.2, Slope 0 and TranLen 50 gives 11.64 × 1600 × 0.2 ÷ 50 =
                            ' 74.496. That amount is added here to crSum and cd4Sz5_Sum, and in
                            ' the second pass to ct35_50R.
                            crSum += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            If CType(Row("Dia"), Double) >= 3 And CType(Row("Dia"), Double) < 6 Then
                                cd4Sz1_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 6 And CType(Row("Dia"), Double) < 9 Then
                                cd4Sz2_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 9 And CType(Row("Dia"), Double) < 12 Then
                                cd4Sz3_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 12 And CType(Row("Dia"), Double) < 20 Then
                                cd4Sz4_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 20 Then
                                cd4Sz5_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                        ElseIf CType(Row("DecayCl"), String) = "5" Then
                            ' Class 5 also feeds crSum, using SGTh5 and the cd5 size sums.
                            crSum += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            If CType(Row("Dia"), Double) >= 3 And CType(Row("Dia"), Double) < 6 Then
                                cd5Sz1_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 6 And CType(Row("Dia"), Double) < 9 Then
                                cd5Sz2_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 9 And CType(Row("Dia"), Double) < 12 Then
                                cd5Sz3_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 12 And CType(Row("Dia"), Double) < 20 Then
                                cd5Sz4_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                            If CType(Row("Dia"), Double) >= 20 Then
                                cd5Sz5_Sum += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                        End If
                    End If


                    ' This second pass over the same row uses a different set of diameter bins,
                    ' split into sound (decay 1–3) and rotten (decay 4–5). It applies the same
                    ' filter as the first pass, so both passes count the same rows.
                    If (Not Row.IsNull("Dia") And Not Row.IsNull("SGTh1") And Not Row.IsNull("SGTh2") And Not Row.IsNull("SGTh3") And Not Row.IsNull("SGTh4") And Not Row.IsNull("SGTh5") And Not Row.IsNull("Slope") And Not Row.IsNull("DecayCl") And dblTranLen > 0.0) Then
                        ' The bins are 3–6, 6–12, 12–20, 20–35, 35–50 and 50 and up. The ElseIf
                        ' chain puts each diameter into at most one bin, and a Dia under 3 goes
                        ' into none of them.
                        If (CType(Row("Dia"), Double) >= 3 And CType(Row("Dia"), Double) < 6) Then
                            ' Inside each bin, the decay class picks the SGTh column and decides
                            ' between the Sd and R accumulator. Classes 1 to 3 all add to the same
                            ' Sd variable, so the second pass keeps no split by decay class.
                            If CType(Row("DecayCl"), String) = "1" Then
                                ct3_6Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "2" Then
                                ct3_6Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "3" Then
                                ct3_6Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "4" Then
                                ' Rotten pieces in this bin use SGTh4 or SGTh5 according to their
                                ' class.
                                ct3_6R += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "5" Then
                                ct3_6R += ((11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5))) / dblTranLen
                            End If
                        ElseIf (CType(Row("Dia"), Double) >= 6 And CType(Row("Dia"), Double) < 12) Then
                            If CType(Row("DecayCl"), String) = "1" Then
                                ct6_12Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "2" Then
                                ct6_12Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "3" Then
                                ct6_12Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "4" Then
                                ct6_12R += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "5" Then
                                ct6_12R += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            End If
                        ElseIf (CType(Row("Dia"), Double) >= 12 And CType(Row("Dia"), Double) < 20) Then
                            If CType(Row("DecayCl"), String) = "1" Then
                                ct12_20Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "2" Then
                                ct12_20Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "3" Then
                                ct12_20Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "4" Then
                                ct12_20R += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "5" Then
                                ct12_20R += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            End If
                        ElseIf CType(Row("Dia"), Double) >= 20 And CType(Row("Dia"), Double) < 35 Then
                            If CType(Row("DecayCl"), String) = "1" Then
                                ct20_35Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "2" Then
                                ct20_35Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "3" Then
                                ct20_35Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "4" Then
                                ct20_35R += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "5" Then
                                ct20_35R += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            End If
                        ElseIf CType(Row("Dia"), Double) >= 35 And CType(Row("Dia"), Double) < 50 Then
                            If CType(Row("DecayCl"), String) = "1" Then
                                ct35_50Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "2" Then
                                ct35_50Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "3" Then
                                ct35_50Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "4" Then
                                ct35_50R += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "5" Then
                                ct35_50R += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            End If
                        ElseIf CType(Row("Dia"), Double) >= 50 Then
                            If CType(Row("DecayCl"), String) = "1" Then
                                ctGT50Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh1"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "2" Then
                                ctGT50Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh2"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "3" Then
                                ctGT50Sd += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh3"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "4" Then
                                ctGT50R += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh4"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            ElseIf CType(Row("DecayCl"), String) = "5" Then
                                ctGT50R += (11.64 * CType(Row("Dia"), Double) ^ 2 * CType(Row("SGTh5"), Double) * 1.0 * ((1 + (CType(Row("Slope"), Double) / 100) ^ 2) ^ 0.5)) / dblTranLen
                            End If
                        End If
                    End If
                Next
            End If

            ' The last group never meets a following row with different keys, so it is written
            ' here. currentRow is Nothing only when the table had no rows.
            If Not currentRow Is Nothing Then
                ' This repeats the in-loop write-out for the last group, using the NumTran,
                ' PlotCount and sums left from that group. The two blocks must stay identical: a
                ' field added to only one of them would be missing from either the last group or
                ' every earlier group.
                If iNumTran <> 0 Then
                    currentRow.ThSound = cdSum / iNumTran
                    currentRow.ThRotten = crSum / iNumTran
                    currentRow.ThousandHourDc1Sz1 = cd1Sz1_Sum / iNumTran
                    currentRow.ThousandHourDc1Sz2 = cd1Sz2_Sum / iNumTran
                    currentRow.ThousandHourDc1Sz3 = cd1Sz3_Sum / iNumTran
                    currentRow.ThousandHourDc1Sz4 = cd1Sz4_Sum / iNumTran
                    currentRow.ThousandHourDc1Sz5 = cd1Sz5_Sum / iNumTran
                    currentRow.ThousandHourDc2Sz1 = cd2Sz1_Sum / iNumTran
                    currentRow.ThousandHourDc2Sz2 = cd2Sz2_Sum / iNumTran
                    currentRow.ThousandHourDc2Sz3 = cd2Sz3_Sum / iNumTran
                    currentRow.ThousandHourDc2Sz4 = cd2Sz4_Sum / iNumTran
                    currentRow.ThousandHourDc2Sz5 = cd2Sz5_Sum / iNumTran
                    currentRow.ThousandHourDc3Sz1 = cd3Sz1_Sum / iNumTran
                    currentRow.ThousandHourDc3Sz2 = cd3Sz2_Sum / iNumTran
                    currentRow.ThousandHourDc3Sz3 = cd3Sz3_Sum / iNumTran
                    currentRow.ThousandHourDc3Sz4 = cd3Sz4_Sum / iNumTran
                    currentRow.ThousandHourDc3Sz5 = cd3Sz5_Sum / iNumTran
                    currentRow.ThousandHourDc4Sz1 = cd4Sz1_Sum / iNumTran
                    currentRow.ThousandHourDc4Sz2 = cd4Sz2_Sum / iNumTran
                    currentRow.ThousandHourDc4Sz3 = cd4Sz3_Sum / iNumTran
                    currentRow.ThousandHourDc4Sz4 = cd4Sz4_Sum / iNumTran
                    currentRow.ThousandHourDc4Sz5 = cd4Sz5_Sum / iNumTran
                    currentRow.ThousandHourDc5Sz1 = cd5Sz1_Sum / iNumTran
                    currentRow.ThousandHourDc5Sz2 = cd5Sz2_Sum / iNumTran
                    currentRow.ThousandHourDc5Sz3 = cd5Sz3_Sum / iNumTran
                    currentRow.ThousandHourDc5Sz4 = cd5Sz4_Sum / iNumTran
                    currentRow.ThousandHourDc5Sz5 = cd5Sz5_Sum / iNumTran
                    currentRow.Th_3_6_Snd = ct3_6Sd / iNumTran
                    currentRow.Th_6_12_Snd = ct6_12Sd / iNumTran
                    currentRow.Th_12_20_Snd = ct12_20Sd / iNumTran
                    currentRow.Th_20_35_Snd = ct20_35Sd / iNumTran
                    currentRow.Th_35_50_Snd = ct35_50Sd / iNumTran
                    currentRow.Th_GT_50_Snd = ctGT50Sd / iNumTran
                    currentRow.Th_3_6_Rot = ct3_6R / iNumTran
                    currentRow.Th_6_12_Rot = ct6_12R / iNumTran
                    currentRow.Th_12_20_Rot = ct12_20R / iNumTran
                    currentRow.Th_20_35_Rot = ct20_35R / iNumTran
                    currentRow.Th_35_50_Rot = ct35_50R / iNumTran
                    currentRow.Th_GT_50_Rot = ctGT50R / iNumTran
                    currentRow.PlotCount = nPlotCount
                    currentRow.PlotCountCoarse = 1
                End If
                ' The last group is added whether or not NumTran was zero, just as groups are
                ' inside the loop.
                WorkingDataset.DataSumFL_Temp.AddDataSumFL_TempRow(currentRow)
            End If


        Catch ex As Exception
            ' The caller gets no signal that anything failed, so it cannot tell a partial
            ' DataSumFL_Temp from a complete one. The Sort left on DefaultView and the NumTran and
            ' Transect removals from groupColumns also remain in place.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub


#End Region

End Class
End Namespace
