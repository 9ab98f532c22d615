' Collapses the rows of the temporary summary table DataSumTD_Temp into one output row per
' distinct combination of the grouping columns. Each routine sorts the temp table by those
' columns, copies the sorted view, and walks the copy once, flushing the pending output row
' whenever CompareColumnValues finds a grouping value that differs from it. FillTD_DataSum writes
' plain per-group sums into DataSumTD. FillTD_DataSumStrata drops the Macroplot column from the
' grouping and divides by per-strata tallies or by plot-size weights, derives QMD from DBH2Sum,
' and writes to DataSumTD_Strata. Both expect DataSumTD_Temp to be filled beforehand.
Imports System.Text


Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.CFI
Imports PELTALIN.ClassLibrary.Extensions.CFITypeExtensions
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis


    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

        ''' <summary>
        ''' Builds DataSumTD rows holding the sum of every measure column over each group. A column
        ''' is written only when at least one input row in the group had a non-null value for it;
        ''' otherwise it is left as NewDataSumTDRow created it.
        ''' </summary>
        Private Sub FillTD_DataSum(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

            Try
                ' The sort expression lists the grouping columns in order, each ascending. For
                ' example, {"Plot", "Species"} gives "Plot ASC, Species ASC".
                Dim sort As New StringBuilder
                ' Holds the pending output row, which is filled but not yet added to DataSumTD. It
                ' stays Nothing until the first input row is read, so an empty temp table adds no
                ' rows.
                Dim DataSumRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumTDRow = Nothing
                Dim match As Boolean = False
                For Each col As String In groupColumns
                    If sort.Length > 0 Then sort.Append(", ")
                    sort.Append(col)
                    sort.Append(" ASC")
                Next

                ' Setting the sort on DefaultView changes the view that other users of
                ' DataSumTD_Temp see as well. ToTable then snapshots the rows in sorted order, so
                ' the rows of one group sit next to each other, which the single-pass group break
                ' below depends on.
                WorkingDataset.DataSumTD_Temp.DefaultView.Sort = sort.ToString
                Dim dv As DataView = WorkingDataset.DataSumTD_Temp.DefaultView

                Dim dt As DataTable = dv.ToTable
                ' Per-group running sums, with a matching Count variable for each. A Count
                ' variable records how many non-null values went into its sum and decides whether
                ' that column gets written at flush time.
                Dim Mature As Double
                Dim Sapling As Double
                Dim Seedling As Double
                Dim LiveSeedling As Double
                Dim DeadSeedling As Double
                Dim LiveSapling As Double
                Dim DeadSapling As Double
                Dim Snag As Double
                Dim Total As Double
                Dim BA As Double
                Dim BASapling As Double
                Dim LiCrBHt As Double
                Dim CrFuBHt As Double
                Dim CrScPct As Double
                Dim ScorchHt As Double
                Dim CharHt As Double
                Dim Height As Double
                Dim QMD As Double
                Dim DBH2Sum As Double
                Dim DBH2SumCount As Double
                Dim CountMature As Integer
                Dim CountSapling As Integer
                Dim CountSeedling As Integer
                Dim CountLiveSeedling As Integer
                Dim CountDeadSeedling As Integer
                Dim CountLiveSapling As Integer
                Dim CountDeadSapling As Integer
                Dim CountSnag As Integer
                Dim CountTotal As Integer
                Dim CountBA As Integer
                Dim CountBASapling As Integer
                Dim CountLiCrBHt As Integer
                Dim CountCrFuBHt As Integer
                Dim CountCrScPct As Integer
                Dim CountScorchHt As Integer
                Dim CountCharHt As Integer
                Dim CountHeight As Integer
                Dim CountQMD As Integer

                ' A new group starts when the current row's grouping values differ from the
                ' pending row's. The pending row is flushed and added first, then a fresh row is
                ' created and every accumulator is reset before the current row is summed.
                For Each r As DataRow In dt.Rows
                    match = False
                    ' For the first row there is no pending row, so match stays False and a new
                    ' group is started without any flush.
                    If Not DataSumRow Is Nothing Then
                        match = True
                        For Each col In groupColumns
                            ' Stops at the first differing column, so match ends True only when
                            ' every grouping column compares equal. With an empty groupColumns
                            ' list, match stays True and all rows fold into a single output row.
                            match = CompareColumnValues(r(col), DataSumRow(col))
                            If match = False Then
                                Exit For
                            End If
                        Next

                        ' Flushes the completed group. Only columns that received at least one
                        ' value are assigned, so an all-null measure in a group does not overwrite
                        ' the row's default with 0.
                        If match = False Then
                            If CountMature > 0 Then DataSumRow.Mature = Mature
                            If CountSapling > 0 Then DataSumRow.Sapling = Sapling
                            If CountSeedling > 0 Then DataSumRow.Seedling = Seedling
                            If CountLiveSeedling > 0 Then DataSumRow.LiveSeedling = LiveSeedling
                            If CountDeadSeedling > 0 Then DataSumRow.DeadSeedling = DeadSeedling
                            If CountLiveSapling > 0 Then DataSumRow.LiveSapling = LiveSapling
                            If CountDeadSapling > 0 Then DataSumRow.DeadSapling = DeadSapling
                            If CountSnag > 0 Then DataSumRow.Snag = Snag
                            If CountTotal > 0 Then DataSumRow.Total = Total
                            If CountBA > 0 Then DataSumRow.BA = BA
                            If CountBASapling > 0 Then DataSumRow.BASapling = BASapling
                            If CountLiCrBHt > 0 Then DataSumRow.LiCrBHt = LiCrBHt
                            If CountCrFuBHt > 0 Then DataSumRow.CrFuBHt = CrFuBHt
                            If CountCrScPct > 0 Then DataSumRow.CrScPct = CrScPct
                            If CountScorchHt > 0 Then DataSumRow.ScorchHt = ScorchHt
                            If CountCharHt > 0 Then DataSumRow.CharHt = CharHt
                            If CountHeight > 0 Then DataSumRow.Height = Height
                            ' QMD, DBH2Sum and DBH2SumCount share the CountQMD gate, because
                            ' DBH2Sum and DBH2SumCount are only accumulated inside the QMD branch
                            ' below.
                            If CountQMD > 0 Then DataSumRow.QMD = QMD
                            If CountQMD > 0 Then DataSumRow.DBH2Sum = DBH2Sum
                            If CountQMD > 0 Then DataSumRow.DBH2SumCount = DBH2SumCount

                            ' The row is added only once its group is complete. It must be added
                            ' after the assignments above, because the final group is added by the
                            ' block after the loop instead.
                            WorkingDataset.DataSumTD.AddDataSumTDRow(DataSumRow)
                        End If
                    End If

                    If match = False Then
                        ' The new row is detached from the table until one of the two add calls
                        ' adds it.
                        DataSumRow = WorkingDataset.DataSumTD.NewDataSumTDRow

                        For Each col As String In groupColumns

                            ' Null grouping values are not copied, so that column keeps the
                            ' default of the new row. Later rows are still compared against this
                            ' row through CompareColumnValues.
                            If IsDBNull(r.Item(col)) = False Then DataSumRow.Item(col) = r.Item(col)
                        Next
                        ' Every sum and count is reset so the new group starts from zero. Without
                        ' this, values from the previous group would carry over.
                        Mature = 0
                        Sapling = 0
                        Seedling = 0
                        LiveSeedling = 0
                        DeadSeedling = 0
                        LiveSapling = 0
                        DeadSapling = 0
                        Snag = 0
                        Total = 0
                        BA = 0
                        BASapling = 0
                        LiCrBHt = 0
                        CrFuBHt = 0
                        CrScPct = 0
                        ScorchHt = 0
                        CharHt = 0
                        Height = 0
                        QMD = 0
                        DBH2Sum = 0
                        DBH2SumCount = 0
                        CountMature = 0
                        CountSapling = 0
                        CountSeedling = 0
                        CountLiveSeedling = 0
                        CountDeadSeedling = 0
                        CountLiveSapling = 0
                        CountDeadSapling = 0
                        CountSnag = 0
                        CountTotal = 0
                        CountBA = 0
                        CountBASapling = 0
                        CountLiCrBHt = 0
                        CountCrFuBHt = 0
                        CountCrScPct = 0
                        CountScorchHt = 0
                        CountCharHt = 0
                        CountHeight = 0
                        CountQMD = 0

                    End If

                    ' Mature, Sapling and Seedling each also feed Total, and CountTotal counts
                    ' each contribution. For example, Mature 5, Sapling 3 and a null Seedling add
                    ' 8 to Total and 2 to CountTotal.
                    If Not r.IsNull("Mature") Then
                        Mature += CDbl(r("Mature"))
                        Total += CDbl(r("Mature"))
                        CountMature += 1
                        CountTotal += 1
                    End If

                    If Not r.IsNull("Sapling") Then
                        Sapling += CDbl(r("Sapling"))
                        Total += CDbl(r("Sapling"))
                        CountSapling += 1
                        CountTotal += 1
                    End If

                    If Not r.IsNull("Seedling") Then
                        Seedling += CDbl(r("Seedling"))
                        Total += CDbl(r("Seedling"))
                        CountSeedling += 1
                        CountTotal += 1
                    End If

                    ' The live and dead seedling and sapling splits are summed on their own and
                    ' are not added to Total.
                    If Not r.IsNull("LiveSeedling") Then
                        LiveSeedling += CDbl(r("LiveSeedling"))
                        CountLiveSeedling += 1
                    End If

                    If Not r.IsNull("DeadSeedling") Then
                        DeadSeedling += CDbl(r("DeadSeedling"))
                        CountDeadSeedling += 1
                    End If

                    If Not r.IsNull("LiveSapling") Then
                        LiveSapling += CDbl(r("LiveSapling"))
                        CountLiveSapling += 1
                    End If

                    If Not r.IsNull("DeadSapling") Then
                        DeadSapling += CDbl(r("DeadSapling"))
                        CountDeadSapling += 1
                    End If

                    If Not r.IsNull("Snag") Then
                        Snag += CDbl(r("Snag"))
                        CountSnag += 1
                    End If

                    If Not r.IsNull("BA") Then
                        BA += CDbl(r("BA"))
                        CountBA += 1
                    End If

                    If Not r.IsNull("BASapling") Then
                        BASapling += CDbl(r("BASapling"))
                        CountBASapling += 1
                    End If

                    If Not r.IsNull("LiCrBHt") Then
                        LiCrBHt += CDbl(r("LiCrBHt"))
                        CountLiCrBHt += 1
                    End If

                    If Not r.IsNull("CrFuBHt") Then
                        CrFuBHt += CDbl(r("CrFuBHt"))
                        CountCrFuBHt += 1
                    End If

                    If Not r.IsNull("CrScPct") Then
                        CrScPct += CDbl(r("CrScPct"))
                        CountCrScPct += 1
                    End If

                    If Not r.IsNull("ScorchHt") Then
                        ScorchHt += CDbl(r("ScorchHt"))
                        CountScorchHt += 1
                    End If

                    If Not r.IsNull("CharHt") Then
                        CharHt += CDbl(r("CharHt"))
                        CountCharHt += 1
                    End If

                    If Not r.IsNull("Height") Then
                        Height += CDbl(r("Height"))
                        CountHeight += 1
                    End If

                    ' Every non-null QMD is counted and summed, including zero or negative values.
                    ' DBH2Sum and DBH2SumCount are read from the row only when QMD is positive.
                    If Not r.IsNull("QMD") Then
                        If CDbl(r("QMD")) > 0 Then
                            QMD += CDbl(r("QMD"))
                            CountQMD += 1

                            DBH2Sum += CDbl(r("DBH2Sum"))
                            DBH2SumCount += CDbl(r("DBH2SumCount"))
                        Else
                            QMD += CDbl(r("QMD"))
                            CountQMD += 1

                            DBH2Sum += 0
                            DBH2SumCount += 0
                        End If

                    End If
                Next

                ' The last group is never flushed inside the loop, because no later row differs
                ' from it, so it is completed and added here.
                If Not DataSumRow Is Nothing Then
                    If CountMature > 0 Then DataSumRow.Mature = Mature
                    If CountSapling > 0 Then DataSumRow.Sapling = Sapling
                    If CountSeedling > 0 Then DataSumRow.Seedling = Seedling
                    If CountLiveSeedling > 0 Then DataSumRow.LiveSeedling = LiveSeedling
                    If CountDeadSeedling > 0 Then DataSumRow.DeadSeedling = DeadSeedling
                    If CountLiveSapling > 0 Then DataSumRow.LiveSapling = LiveSapling
                    If CountDeadSapling > 0 Then DataSumRow.DeadSapling = DeadSapling
                    If CountSnag > 0 Then DataSumRow.Snag = Snag
                    If CountTotal > 0 Then DataSumRow.Total = Total
                    If CountBA > 0 Then DataSumRow.BA = BA
                    If CountBASapling > 0 Then DataSumRow.BASapling = BASapling
                    If CountLiCrBHt > 0 Then DataSumRow.LiCrBHt = LiCrBHt
                    If CountCrFuBHt > 0 Then DataSumRow.CrFuBHt = CrFuBHt
                    If CountCrScPct > 0 Then DataSumRow.CrScPct = CrScPct
                    If CountScorchHt > 0 Then DataSumRow.ScorchHt = ScorchHt
                    If CountCharHt > 0 Then DataSumRow.CharHt = CharHt
                    If CountHeight > 0 Then DataSumRow.Height = Height
                    If CountQMD > 0 Then DataSumRow.QMD = QMD
                    If CountQMD > 0 Then DataSumRow.DBH2Sum = DBH2Sum
                    If CountQMD > 0 Then DataSumRow.DBH2SumCount = DBH2SumCount

                    WorkingDataset.DataSumTD.AddDataSumTDRow(DataSumRow)
                End If
            Catch ex As Exception
                ' Any exception ends the routine at that point. Groups already added stay in
                ' DataSumTD and the error goes to the shared logging routine.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Builds DataSumTD_Strata rows holding per-strata averages. Count measures are divided by
        ''' strata tallies read from the group's first row. Height and crown measures become means
        ''' weighted by TreePlotSize, with Snag used as the weight when the plot size is 0. QMD is
        ''' the square root of the pooled DBH2Sum divided by DBH2SumCount. _TotalTreeAvgNotAccurate
        ''' is set when the three tallies disagree.
        ''' </summary>
        Private Sub FillTD_DataSumStrata(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            Try
                Dim sort As New StringBuilder
                Dim DataSumRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumTD_StrataRow = Nothing
                Dim match As Boolean = False
                ' Removes the Macroplot column name from the caller's own list, since List is
                ' passed by reference. The caller sees the shorter list after this call returns,
                ' and rows from different macroplots of the same strata fall into one group.
                If groupColumns.Contains(WorkingDataset.TDTree_Data.MacroplotColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.TDTree_Data.MacroplotColumn.ColumnName)

                For Each col As String In groupColumns
                    If sort.Length > 0 Then sort.Append(", ")
                    sort.Append(col)
                    sort.Append(" ASC")
                Next

                ' Sorting by the remaining grouping columns keeps each strata's rows contiguous in
                ' the copied table, as the single-pass grouping requires.
                WorkingDataset.DataSumTD_Temp.DefaultView.Sort = sort.ToString
                Dim dv As DataView = WorkingDataset.DataSumTD_Temp.DefaultView
                Dim dt As DataTable = dv.ToTable
                ' CountTSGT, CountTSGS and CountTSGS2 hold the tree, sapling and seedling tallies
                ' of the current group. They serve as divisors for the count measures. CountSum is
                ' the largest of the three.
                Dim CountSum As Integer
                Dim CountTSGT As Integer
                Dim CountTSGS As Integer
                Dim CountTSGS2 As Integer
                Dim Mature As Double
                Dim Sapling As Double
                Dim Seedling As Double
                Dim LiveSeedling As Double
                Dim DeadSeedling As Double
                Dim LiveSapling As Double
                Dim DeadSapling As Double
                Dim Snag As Double
                Dim Total As Double
                Dim BA As Double
                Dim BASapling As Double
                Dim LiCrBHt As Double
                Dim CrFuBHt As Double
                Dim CrScPct As Double
                Dim ScorchHt As Double
                Dim CharHt As Double
                Dim Height As Double
                Dim QMD As Double
                Dim DBH2Sum As Double
                Dim DBH2SumCount As Double
                Dim CountMature As Integer
                Dim CountSapling As Integer
                Dim CountSeedling As Integer
                Dim CountLiveSeedling As Integer
                Dim CountDeadSeedling As Integer
                Dim CountLiveSapling As Integer
                Dim CountDeadSapling As Integer
                Dim CountSnag As Integer
                Dim CountTotal As Integer
                Dim CountBA As Integer
                Dim CountBASapling As Integer
                ' These counters are Double because they accumulate TreePlotSize or Snag weights
                ' rather than row counts.
                Dim CountLiCrBHt As Double
                Dim CountCrFuBHt As Double
                Dim CountCrScPct As Double
                Dim CountScorchHt As Double
                Dim CountCharHt As Double
                Dim CountHeight As Double
                Dim CountQMD As Integer

                ' Uses the same group-break pattern as FillTD_DataSum, but the flush divides the
                ' sums instead of storing them directly.
                For Each r As DataRow In dt.Rows
                    match = False
                    If Not DataSumRow Is Nothing Then
                        match = True
                        For Each col In groupColumns
                            match = CompareColumnValues(r(col), DataSumRow(col))
                            If match = False Then
                                Exit For
                            End If
                        Next

                        If match = False Then
                            ' Recomputed from the tallies of the group being closed. CountSum is
                            ' the divisor for Total, which mixes trees, saplings and seedlings.
                            CountSum = Math.Max(CountTSGT, CountTSGS)
                            CountSum = Math.Max(CountSum, CountTSGS2)

                            ' When the three tallies are not all equal, dividing Total by their
                            ' maximum gives only an approximate average, so the class-level flag
                            ' records that. The flag is only ever set to True here, never cleared.
                            If CountTSGT <> CountTSGS Or CountTSGT <> CountTSGS2 Or CountTSGS <> CountTSGS2 Then
                                _TotalTreeAvgNotAccurate = True
                            End If
                            ' An empty Then branch leaves the column at its default when no row in
                            ' the group had a value. Mature, Snag and BA are divided by the tree
                            ' tally, the sapling columns by the sapling tally, and the seedling
                            ' columns by the seedling tally.
                            If CountMature = 0 Then
                            Else
                                ' For example, Mature values 10 and 20 with StrataCountTrees 4
                                ' give 30 / 4 = 7.5. If the tally is 0 while values exist, the
                                ' Double division yields infinity or NaN rather than an exception.
                                DataSumRow.Mature = Mature / CountTSGT
                            End If
                            If CountSapling = 0 Then
                            Else
                                DataSumRow.Sapling = Sapling / CountTSGS
                            End If
                            If CountSeedling = 0 Then
                            Else
                                DataSumRow.Seedling = Seedling / CountTSGS2
                            End If
                            If CountLiveSeedling = 0 Then
                            Else
                                DataSumRow.LiveSeedling = LiveSeedling / CountTSGS2
                            End If
                            If CountDeadSeedling = 0 Then
                            Else
                                DataSumRow.DeadSeedling = DeadSeedling / CountTSGS2
                            End If
                            If CountLiveSapling = 0 Then
                            Else
                                DataSumRow.LiveSapling = LiveSapling / CountTSGS
                            End If
                            If CountDeadSapling = 0 Then
                            Else
                                DataSumRow.DeadSapling = DeadSapling / CountTSGS
                            End If
                            If CountSnag = 0 Then
                            Else
                                DataSumRow.Snag = Snag / CountTSGT
                            End If
                            If CountTotal = 0 Then
                            Else
                                ' For example, Total 12 with tallies 4, 6 and 3 gives CountSum 6
                                ' and a result of 2.
                                DataSumRow.Total = Total / CountSum
                            End If
                            If CountBA = 0 Then
                            Else
                                DataSumRow.BA = BA / CountTSGT
                            End If
                            If CountBASapling = 0 Then
                            Else
                                DataSumRow.BASapling = BASapling / CountTSGS
                            End If

                            ' These divide the weighted sums by the summed weights, giving
                            ' plot-size-weighted means. A column is skipped when its total weight
                            ' is 0.
                            If CountLiCrBHt > 0 Then DataSumRow.LiCrBHt = LiCrBHt / CountLiCrBHt
                            If CountCrFuBHt > 0 Then DataSumRow.CrFuBHt = CrFuBHt / CountCrFuBHt
                            If CountCrScPct > 0 Then DataSumRow.CrScPct = CrScPct / CountCrScPct
                            If CountScorchHt > 0 Then DataSumRow.ScorchHt = ScorchHt / CountScorchHt
                            If CountCharHt > 0 Then DataSumRow.CharHt = CharHt / CountCharHt
                            If CountHeight > 0 Then DataSumRow.Height = Height / CountHeight

                            ' DBH2Sum is stored as the pooled mean of the per-row sums over the
                            ' pooled count, not as the raw sum.
                            If DBH2SumCount > 0 Then DataSumRow.DBH2Sum = DBH2Sum / DBH2SumCount
                            If DBH2SumCount > 0 Then DataSumRow.DBH2SumCount = DBH2SumCount

                            ' For example, rows with DBH2Sum 200 and 300 and DBH2SumCount 2 and 3
                            ' give 500 / 5 = 100, so QMD is 10. The QMD values summed from the
                            ' rows are not used here. A group with no positive QMD gets QMD 0.
                            If DBH2SumCount = 0 Then
                                DataSumRow.QMD = 0
                            Else
                                DataSumRow.QMD = (DBH2Sum / DBH2SumCount) ^ 0.5
                            End If

                            WorkingDataset.DataSumTD_Strata.AddDataSumTD_StrataRow(DataSumRow)
                        End If
                    End If

                    If match = False Then
                        ' Starts a fresh detached row for the new strata and copies the grouping
                        ' values. Null grouping values are skipped.
                        DataSumRow = WorkingDataset.DataSumTD_Strata.NewDataSumTD_StrataRow
                        For Each col As String In groupColumns
                            If IsDBNull(r.Item(col)) = False Then DataSumRow.Item(col) = r.Item(col)
                        Next

                        ' Every accumulator is reset here, but the three tallies are not. They are
                        ' overwritten just below from the group's first row.
                        Mature = 0
                        Sapling = 0
                        Seedling = 0
                        LiveSeedling = 0
                        DeadSeedling = 0
                        LiveSapling = 0
                        DeadSapling = 0
                        Snag = 0
                        Total = 0
                        BA = 0
                        BASapling = 0
                        LiCrBHt = 0
                        CrFuBHt = 0
                        CrScPct = 0
                        ScorchHt = 0
                        CharHt = 0
                        Height = 0
                        QMD = 0
                        DBH2Sum = 0
                        DBH2SumCount = 0
                        CountMature = 0
                        CountSapling = 0
                        CountSeedling = 0
                        CountLiveSeedling = 0
                        CountDeadSeedling = 0
                        CountLiveSapling = 0
                        CountDeadSapling = 0
                        CountSnag = 0
                        CountTotal = 0
                        CountBA = 0
                        CountBASapling = 0
                        CountLiCrBHt = 0
                        CountCrFuBHt = 0
                        CountCrScPct = 0
                        CountScorchHt = 0
                        CountCharHt = 0
                        CountHeight = 0
                        CountQMD = 0

                        ' The tallies come only from the first row of each group; the same values
                        ' on later rows of the group are ignored. A null tally becomes 0, and the
                        ' assignment relies on implicit conversion from Object to Integer.
                        If Not r.IsNull("StrataCountTrees") Then CountTSGT = r("StrataCountTrees") Else _
                        CountTSGT = 0
                        If Not r.IsNull("StrataCountSaplings") Then CountTSGS = r("StrataCountSaplings") Else _
                        CountTSGS = 0
                        If Not r.IsNull("StrataCountSeedlings") Then CountTSGS2 = r("StrataCountSeedlings") Else _
                        CountTSGS2 = 0

                        ' The flush recomputes CountSum from the same tallies, so this value
                        ' matters only until the next flush.
                        CountSum = Math.Max(CountTSGT, CountTSGS)
                        CountSum = Math.Max(CountSum, CountTSGS2)

                    End If

                    ' The count measures are summed exactly as in FillTD_DataSum, including Total
                    ' taking Mature, Sapling and Seedling. The averaging happens at flush time.
                    If Not r.IsNull("Mature") Then
                        Mature += CDbl(r("Mature"))
                        Total += CDbl(r("Mature"))
                        CountMature += 1
                        CountTotal += 1
                    End If

                    If Not r.IsNull("Sapling") Then
                        Sapling += CDbl(r("Sapling"))
                        Total += CDbl(r("Sapling"))
                        CountSapling += 1
                        CountTotal += 1
                    End If

                    If Not r.IsNull("Seedling") Then
                        Seedling += CDbl(r("Seedling"))
                        Total += CDbl(r("Seedling"))
                        CountSeedling += 1
                        CountTotal += 1
                    End If

                    If Not r.IsNull("LiveSeedling") Then
                        LiveSeedling += CDbl(r("LiveSeedling"))
                        CountLiveSeedling += 1
                    End If

                    If Not r.IsNull("DeadSeedling") Then
                        DeadSeedling += CDbl(r("DeadSeedling"))
                        CountDeadSeedling += 1
                    End If

                    If Not r.IsNull("LiveSapling") Then
                        LiveSapling += CDbl(r("LiveSapling"))
                        CountLiveSapling += 1
                    End If

                    If Not r.IsNull("DeadSapling") Then
                        DeadSapling += CDbl(r("DeadSapling"))
                        CountDeadSapling += 1
                    End If

                    If Not r.IsNull("Snag") Then
                        Snag += CDbl(r("Snag"))
                        CountSnag += 1
                    End If

                    If Not r.IsNull("BA") Then
                        BA += CDbl(r("BA"))
                        CountBA += 1
                    End If

                    If Not r.IsNull("BASapling") Then
                        BASapling += CDbl(r("BASapling"))
                        CountBASapling += 1
                    End If

                    ' The QMD sum and CountQMD are tracked but not written to the output. Only the
                    ' DBH2Sum and DBH2SumCount pooled from rows with a positive QMD reach the
                    ' result.
                    If Not r.IsNull("QMD") Then
                        If CDbl(r("QMD")) > 0 Then
                            QMD += CDbl(r("QMD"))
                            CountQMD += 1

                            DBH2Sum += CDbl(r("DBH2Sum"))
                            DBH2SumCount += CDbl(r("DBH2SumCount"))
                        Else
                            QMD += CDbl(r("QMD"))
                            CountQMD += 1

                            DBH2Sum += 0
                            DBH2SumCount += 0
                        End If

                    End If

                    ' The height is weighted by TreePlotSize. For example, heights 10 at plot size
                    ' 2 and 20 at plot size 1 give (20 + 20) / 3, about 13.33. A row with plot
                    ' size 0 adds nothing to either the sum or the weight.
                    If r.IsNull("Height") = False And r.IsNull("TreePlotSize") = False Then
                        Height += CDbl(r("Height")) * CDbl(r("TreePlotSize"))
                        CountHeight += CDbl(r("TreePlotSize"))
                    End If


                    ' LiCrBHt uses the same weighting as Height and has no Snag fallback, so rows
                    ' with a zero plot size add nothing.
                    If r.IsNull("LiCrBHt") = False And r.IsNull("TreePlotSize") = False Then
                        LiCrBHt += CDbl(r("LiCrBHt")) * CDbl(r("TreePlotSize"))
                        CountLiCrBHt += CDbl(r("TreePlotSize"))
                    End If

                    ' When TreePlotSize is 0, the Snag value serves as the weight. If Snag is null
                    ' as well, the row is skipped for this measure.
                    If r.IsNull("CrFuBHt") = False And r.IsNull("TreePlotSize") = False Then
                        If CDbl(r("TreePlotSize")) > 0 Then
                            CrFuBHt += CDbl(r("CrFuBHt")) * CDbl(r("TreePlotSize"))
                            CountCrFuBHt += CDbl(r("TreePlotSize"))
                        Else
                            If r.IsNull("Snag") = False Then
                                CrFuBHt += CDbl(r("CrFuBHt")) * CDbl(r("Snag"))
                                CountCrFuBHt += CDbl(r("Snag"))
                            End If
                        End If
                    End If

                    ' CrScPct is weighted the same way as CrFuBHt, by plot size or, when that is
                    ' 0, by Snag.
                    If r.IsNull("CrScPct") = False And r.IsNull("TreePlotSize") = False Then
                        If CDbl(r("TreePlotSize")) > 0 Then
                            CrScPct += CDbl(r("CrScPct")) * CDbl(r("TreePlotSize"))
                            CountCrScPct += CDbl(r("TreePlotSize"))
                        Else
                            If r.IsNull("Snag") = False Then
                                CrScPct += CDbl(r("CrScPct")) * CDbl(r("Snag"))
                                CountCrScPct += CDbl(r("Snag"))
                            End If
                        End If
                    End If

                    ' ScorchHt is weighted the same way as CrFuBHt, by plot size or, when that is
                    ' 0, by Snag.
                    If r.IsNull("ScorchHt") = False And r.IsNull("TreePlotSize") = False Then
                        If CDbl(r("TreePlotSize")) > 0 Then
                            ScorchHt += CDbl(r("ScorchHt")) * CDbl(r("TreePlotSize"))
                            CountScorchHt += (CDbl(r("TreePlotSize")))
                        Else
                            If r.IsNull("Snag") = False Then
                                ScorchHt += CDbl(r("ScorchHt")) * CDbl(r("Snag"))
                                CountScorchHt += CDbl(r("Snag"))
                            End If
                        End If
                    End If

                    ' CharHt is weighted the same way as CrFuBHt, by plot size or, when that is 0,
                    ' by Snag.
                    If r.IsNull("CharHt") = False And r.IsNull("TreePlotSize") = False Then
                        If CDbl(r("TreePlotSize")) > 0 Then
                            CharHt += CDbl(r("CharHt")) * CDbl(r("TreePlotSize"))
                            CountCharHt += CDbl(r("TreePlotSize"))
                        Else
                            If r.IsNull("Snag") = False Then
                                CharHt += CDbl(r("CharHt")) * CDbl(r("Snag"))
                                CountCharHt += CDbl(r("Snag"))
                            End If
                        End If
                    End If

                Next

                ' Adds the last strata group, which the loop never flushes. The same divisions as
                ' the in-loop flush are repeated here, so any change to one block must be mirrored
                ' in the other.
                If Not DataSumRow Is Nothing Then
                    CountSum = Math.Max(CountTSGT, CountTSGS)
                    CountSum = Math.Max(CountSum, CountTSGS2)

                    If CountTSGT <> CountTSGS Or CountTSGT <> CountTSGS2 Or CountTSGS <> CountTSGS2 Then
                        _TotalTreeAvgNotAccurate = True
                    End If
                    If CountMature = 0 Then
                    Else
                        DataSumRow.Mature = Mature / CountTSGT
                    End If
                    If CountSapling = 0 Then
                    Else
                        DataSumRow.Sapling = Sapling / CountTSGS
                    End If
                    If CountSeedling = 0 Then
                    Else
                        DataSumRow.Seedling = Seedling / CountTSGS2
                    End If
                    If CountLiveSeedling = 0 Then
                    Else
                        DataSumRow.LiveSeedling = LiveSeedling / CountTSGS2
                    End If
                    If CountDeadSeedling = 0 Then
                    Else
                        DataSumRow.DeadSeedling = DeadSeedling / CountTSGS2
                    End If
                    If CountLiveSapling = 0 Then
                    Else
                        DataSumRow.LiveSapling = LiveSapling / CountTSGS
                    End If
                    If CountDeadSapling = 0 Then
                    Else
                        DataSumRow.DeadSapling = DeadSapling / CountTSGS
                    End If
                    If CountSnag = 0 Then
                    Else
                        DataSumRow.Snag = Snag / CountTSGT
                    End If
                    If CountTotal = 0 Then
                    Else
                        DataSumRow.Total = Total / CountSum
                    End If
                    If CountBA = 0 Then
                    Else
                        DataSumRow.BA = BA / CountTSGT
                    End If
                    If CountBASapling = 0 Then
                    Else
                        DataSumRow.BASapling = BASapling / CountTSGS
                    End If

                    If CountLiCrBHt > 0 Then DataSumRow.LiCrBHt = LiCrBHt / CountLiCrBHt
                    If CountCrFuBHt > 0 Then DataSumRow.CrFuBHt = CrFuBHt / CountCrFuBHt
                    If CountCrScPct > 0 Then DataSumRow.CrScPct = CrScPct / CountCrScPct
                    If CountScorchHt > 0 Then DataSumRow.ScorchHt = ScorchHt / CountScorchHt
                    If CountCharHt > 0 Then DataSumRow.CharHt = CharHt / CountCharHt
                    If CountHeight > 0 Then DataSumRow.Height = Height / CountHeight

                    If DBH2SumCount > 0 Then DataSumRow.DBH2Sum = DBH2Sum / DBH2SumCount
                    If DBH2SumCount > 0 Then DataSumRow.DBH2SumCount = DBH2SumCount

                    If DBH2SumCount = 0 Then
                        DataSumRow.QMD = 0
                    Else
                        DataSumRow.QMD = (DBH2Sum / DBH2SumCount) ^ 0.5
                    End If

                    ' This is the only add for the final group. An empty temp table leaves
                    ' DataSumRow as Nothing and skips this whole block.
                    WorkingDataset.DataSumTD_Strata.AddDataSumTD_StrataRow(DataSumRow)
                End If
            Catch ex As Exception
                ' Exceptions stop processing at the failing row. Groups added before the failure
                ' remain in DataSumTD_Strata, and the groupColumns list stays modified.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

    End Class
End Namespace
