Option Strict On
Option Explicit On
Option Infer Off

Imports DataCapture.CommonClass
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary
Imports PELTALIN.Utilities
Imports System.Text
Imports DataCapture.MapLibrary
Imports DataCapture.My.Resources
Imports System.Data.SQLite

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region " Fire Laws "

    ''' <summary>
    ''' Builds one DataSumFL row for each distinct combination of groupColumns values found in
    ''' DataSumFL_Temp. That row holds the mean of every fuel and depth column over the rows of its
    ''' group. Nulls are skipped per column, so each mean has its own divisor: OneHr values 2, null
    ''' and 4 in one group give 6 / 2 = 3, not 6 / 3 = 2. Every name in groupColumns has to exist as
    ''' a column in both DataSumFL_Temp and DataSumFL. Rows are appended to
    ''' WorkingDataset.DataSumFL, which this method never clears, so rows already there stay ahead
    ''' of the new ones.
    ''' </summary>
    Private Sub FillFL_DataSum_FVS(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        ' The sort expression is built fresh on each call. A DefaultView sort set by an earlier
        ' call with other group columns is therefore replaced, not extended.
        Dim IdColumnsBuilder As New StringBuilder()
        ' CurrentSource is the summary row of the group now open, and stays Nothing until the
        ' first source row is read.
        Dim CurrentSource As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumFLRow = Nothing
        ' Declared as a plain DataRow because sourceTable is an untyped copy made by ToTable.
        ' Every column is read by name and comes back as Object, which is why each fuel value
        ' below goes through CType before it is summed.
        Dim SourceRow As DataRow
        ' Recomputed for every source row. Its value after the key comparison decides whether the
        ' open group is closed, and also whether a new summary row is started further down.
        Dim match As Boolean
        ' This is DataSumFL_Temp's shared default view, not a new DataView. The Sort set on it is
        ' therefore also what any other reader of that default view sees.
        Dim sourceView As DataView
        ' The loop iterates this detached copy, so it reads a snapshot. Its rows belong to no
        ' table in WorkingDataset, and nothing done in the loop changes DataSumFL_Temp.
        Dim sourceTable As DataTable
        ' Each summary column has a running sum here and a matching count below. Each pair is
        ' reset when a group starts and turned into a mean when the group closes. Adding a column
        ' means changing the declarations, the reset block, the accumulation block and both
        ' averaging blocks, and the two averaging blocks must stay identical.
        Dim tmpOneHr As Double
        ' Each sum holds the raw group total, not a running mean, until the group closes. The
        ' OneHr, TenHr, HunHr, ThSound and ThRotten sums are read again by the TotalWood and
        ' TotalAll formulas, so they must still be intact when those formulas run.
        Dim tmpTenHr As Double
        ' HunHr's sum is the third term in both total formulas as well as the source of its own
        ' mean.
        Dim tmpHunHr As Double
        ' FineWood's sum is used only for its own mean.
        Dim tmpFineWood As Double
        ' The ThSound and ThRotten sums are the fourth and fifth terms of both TotalWood and
        ' TotalAll.
        Dim tmpThSound As Double
        Dim tmpThRotten As Double
        ' These 25 sums, one for each ThousandHourDc*Sz* column, are divided only by their own
        ' counts and take part in no total.
        Dim tmpThousandHourDc1Sz1 As Double
        Dim tmpThousandHourDc2Sz1 As Double
        Dim tmpThousandHourDc3Sz1 As Double
        Dim tmpThousandHourDc4Sz1 As Double
        Dim tmpThousandHourDc5Sz1 As Double
        Dim tmpThousandHourDc1Sz2 As Double
        Dim tmpThousandHourDc2Sz2 As Double
        Dim tmpThousandHourDc3Sz2 As Double
        Dim tmpThousandHourDc4Sz2 As Double
        Dim tmpThousandHourDc5Sz2 As Double
        Dim tmpThousandHourDc1Sz3 As Double
        Dim tmpThousandHourDc2Sz3 As Double
        Dim tmpThousandHourDc3Sz3 As Double
        Dim tmpThousandHourDc4Sz3 As Double
        Dim tmpThousandHourDc5Sz3 As Double
        Dim tmpThousandHourDc1Sz4 As Double
        Dim tmpThousandHourDc2Sz4 As Double
        Dim tmpThousandHourDc3Sz4 As Double
        Dim tmpThousandHourDc4Sz4 As Double
        Dim tmpThousandHourDc5Sz4 As Double
        Dim tmpThousandHourDc1Sz5 As Double
        Dim tmpThousandHourDc2Sz5 As Double
        Dim tmpThousandHourDc3Sz5 As Double
        Dim tmpThousandHourDc4Sz5 As Double
        Dim tmpThousandHourDc5Sz5 As Double
        ' Six sound range sums start here, and six rotten range sums follow. Each is averaged
        ' alone and feeds no total.
        Dim tmpTh_3_6_Snd As Double
        Dim tmpTh_6_12_Snd As Double
        Dim tmpTh_12_20_Snd As Double
        Dim tmpTh_20_35_Snd As Double
        Dim tmpTh_35_50_Snd As Double
        Dim tmpTh_GT_50_Snd As Double
        Dim tmpTh_3_6_Rot As Double
        Dim tmpTh_6_12_Rot As Double
        Dim tmpTh_12_20_Rot As Double
        Dim tmpTh_20_35_Rot As Double
        Dim tmpTh_35_50_Rot As Double
        Dim tmpTh_GT_50_Rot As Double
        ' The Duff and Litter sums are read by the TotalAll formula as well as by their own means.
        Dim tmpDuff As Double
        Dim tmpLitter As Double
        ' The four depth sums are averaged alone and enter neither total.
        Dim tmpDuffDep As Double
        Dim tmpLittDep As Double
        Dim tmpTotDep As Double
        Dim tmpFuelBedDep As Double
        ' Counts are kept per column, not per row, because one row can hold a value in one column
        ' and null in another.
        Dim countOneHr As Integer
        ' Each per-column count below is the divisor for the sum of the same name. The two total
        ' counts are the exception: they are only tested against zero.
        Dim countTenHr As Integer
        Dim countHunHr As Integer
        Dim countFineWood As Integer
        ' countThSound and countThRotten divide both their own means and, through Math.Max, the
        ' matching terms inside TotalWood and TotalAll.
        Dim countThSound As Integer
        Dim countThRotten As Integer
        ' The 25 ThousandHour counts pair one to one with the ThousandHour sums above.
        Dim countThousandHourDc1Sz1 As Integer
        Dim countThousandHourDc2Sz1 As Integer
        Dim countThousandHourDc3Sz1 As Integer
        Dim countThousandHourDc4Sz1 As Integer
        Dim countThousandHourDc5Sz1 As Integer
        Dim countThousandHourDc1Sz2 As Integer
        Dim countThousandHourDc2Sz2 As Integer
        Dim countThousandHourDc3Sz2 As Integer
        Dim countThousandHourDc4Sz2 As Integer
        Dim countThousandHourDc5Sz2 As Integer
        Dim countThousandHourDc1Sz3 As Integer
        Dim countThousandHourDc2Sz3 As Integer
        Dim countThousandHourDc3Sz3 As Integer
        Dim countThousandHourDc4Sz3 As Integer
        Dim countThousandHourDc5Sz3 As Integer
        Dim countThousandHourDc1Sz4 As Integer
        Dim countThousandHourDc2Sz4 As Integer
        Dim countThousandHourDc3Sz4 As Integer
        Dim countThousandHourDc4Sz4 As Integer
        Dim countThousandHourDc5Sz4 As Integer
        Dim countThousandHourDc1Sz5 As Integer
        Dim countThousandHourDc2Sz5 As Integer
        Dim countThousandHourDc3Sz5 As Integer
        Dim countThousandHourDc4Sz5 As Integer
        Dim countThousandHourDc5Sz5 As Integer
        ' Twelve range counts, six sound and then six rotten, each paired with the range sum of
        ' the same name.
        Dim countTh_3_6_Snd As Integer
        Dim countTh_6_12_Snd As Integer
        Dim countTh_12_20_Snd As Integer
        Dim countTh_20_35_Snd As Integer
        Dim countTh_35_50_Snd As Integer
        Dim countTh_GT_50_Snd As Integer
        Dim countTh_3_6_Rot As Integer
        Dim countTh_6_12_Rot As Integer
        Dim countTh_12_20_Rot As Integer
        Dim countTh_20_35_Rot As Integer
        Dim countTh_35_50_Rot As Integer
        Dim countTh_GT_50_Rot As Integer
        ' Counts non-null values across OneHr, TenHr, HunHr, ThSound and ThRotten, not rows: one
        ' row holding OneHr and TenHr adds 2. It decides only whether TotalWood is written and is
        ' never used as a divisor.
        Dim countTotalWood As Integer
        ' countDuff is the divisor for the Duff mean and also for the Duff term of TotalAll, so
        ' both read the same figure.
        Dim countDuff As Integer
        Dim countLitter As Integer
        ' Works like countTotalWood, but over seven columns: the five wood classes plus Duff and
        ' Litter. A group with only Duff values gets a TotalAll equal to its Duff mean, while
        ' TotalWood stays unset.
        Dim countTotalAll As Integer
        ' The depth counts work like the fuel counts, one divisor per column, and none of them
        ' gates a total.
        Dim countDuffDep As Integer
        Dim countLittDep As Integer
        Dim countTotDep As Integer
        Dim countFuelBedDep As Integer

        ' Any exception ends the whole pass, including a cell that cannot be converted to Double
        ' or a group column missing from either table. Groups already added to DataSumFL stay
        ' there, and the group in progress is dropped.
        Try
            ' For groupColumns A and B this builds "A ASC, B ASC". Names are inserted without
            ' brackets, so they must be column names that the DataView sort syntax accepts as
            ' written. The direction only affects the output order; grouping only needs equal keys
            ' to sit next to each other.
            For Each colName As String In groupColumns
                ' The separator goes in before every name except the first. Two names give "A ASC,
                ' B ASC" with no leading or trailing comma.
                If IdColumnsBuilder.Length > 0 Then
                    IdColumnsBuilder.Append(", ")
                End If
                IdColumnsBuilder.Append(colName)
                ' Every key sorts ascending. The new DataSumFL rows are therefore added in
                ' ascending key order, after any rows the table already held.
                IdColumnsBuilder.Append(" ASC")
            Next

            ' The sort is what makes the single pass below work: rows with equal keys become
            ' adjacent, and each change of key closes a group. Without it, a key that reappeared
            ' later would get a second summary row. The sort stays set on DataSumFL_Temp's default
            ' view after this method returns.
            WorkingDataset.DataSumFL_Temp.DefaultView.Sort = IdcolumnsBuilder.ToString

            ' Taken after the sort is set, so the copy made from it on the next line is in key
            ' order.
            sourceView = WorkingDataset.DataSumFL_Temp.DefaultView
            ' ToTable copies the rows in the view's sort order, so iterating the copy follows the
            ' sort. With an empty groupColumns list the sort string is empty and the rows keep
            ' table order.
            sourceTable = sourceView.ToTable()


            ' VB names are case-insensitive, so this loop variable is the SourceRow declared above
            ' and used throughout the body.
            For Each sourceRow In sourceTable.Rows
                ' A False match at the end of this block means a new group must be opened. It
                ' stays False for the first row because no group is open yet.
                match = False
                ' CurrentSource is Nothing only while the first source row is handled. From then
                ' on it holds the open group until the method ends.
                If Not CurrentSource Is Nothing Then
                    ' Starting True means an empty groupColumns list never breaks a group, so
                    ' every row then falls into one summary row.
                    match = True

                    ' Keys are compared in the same order as the sort expression. The order only
                    ' affects how soon a mismatch is found, not the result.
                    For Each colName As String In groupColumns
                        ' After this loop match is True only when every group column compared
                        ' equal, because the first mismatch exits with False.
                        match = CompareColumnValues(sourceRow(colName), CurrentSource(colName))
                        ' The comparison reads the key from CurrentSource, the detached summary
                        ' row. When a key value was null and so not copied, the next row is
                        ' compared against whatever the new row holds in that column. Rows with
                        ' null keys then share a group only if CompareColumnValues treats those
                        ' two values as equal.
                        If Not match Then
                            ' Leaving at the first mismatch keeps match False. Without it, a later
                            ' column that compared equal would overwrite match with True, and the
                            ' two different keys would share a group.
                            Exit For
                        End If
                    Next
                    ' A key change closes the open group: its means are written and the row is
                    ' added before the accumulators are reset for the next group.
                    If Not match Then
                        ' Each mean is written only when the group had at least one non-null value
                        ' for that column; otherwise the field keeps the new row's default.
                        ' Without the guard, Double division would store 0 / 0 = NaN instead of
                        ' failing.
                        If countOneHr > 0 Then
                            ' With OneHr values 3 and 5 on two rows, the sum is 8 and the count is
                            ' 2, so OneHr is written as 4.
                            CurrentSource.OneHr = tmpOneHr / countOneHr
                        End If
                        If countTenHr > 0 Then
                            ' TenHr uses its own count, so a TenHr value on one row of three is
                            ' divided by 1, not 3.
                            CurrentSource.TenHr = tmpTenHr / countTenHr
                        End If
                        If countHunHr > 0 Then
                            ' HunHr follows the same rule. The same sum and count are read again
                            ' in both total formulas below.
                            CurrentSource.HunHr = tmpHunHr / countHunHr
                        End If
                        If countFineWood > 0 Then
                            ' FineWood is divided by its own count, which can differ from OneHr's.
                            ' FineWood present on three rows and OneHr on one divides by 3 and by
                            ' 1 respectively.
                            CurrentSource.FineWood = tmpFineWood / countFineWood
                        End If
                        If countThSound > 0 Then
                            ' The ThSound mean written here is the same value that TotalWood
                            ' rebuilds from this sum and count, so the field and its share of the
                            ' total agree.
                            CurrentSource.ThSound = tmpThSound / countThSound
                        End If
                        If countThRotten > 0 Then
                            CurrentSource.ThRotten = tmpThRotten / countThRotten
                        End If
                        If countThousandHourDc1Sz1 > 0 Then
                            ' Each ThousandHour mean divides by the rows that held a value in that
                            ' exact column. A group of four rows with a value in only one of them
                            ' gets that single value as its mean.
                            CurrentSource.ThousandHourDc1Sz1 = tmpThousandHourDc1Sz1 / countThousandHourDc1Sz1
                        End If
                        If countThousandHourDc2Sz1 > 0 Then
                            CurrentSource.ThousandHourDc2Sz1 = tmpThousandHourDc2Sz1 / countThousandHourDc2Sz1
                        End If
                        If countThousandHourDc3Sz1 > 0 Then
                            CurrentSource.ThousandHourDc3Sz1 = tmpThousandHourDc3Sz1 / countThousandHourDc3Sz1
                        End If
                        If countThousandHourDc4Sz1 > 0 Then
                            CurrentSource.ThousandHourDc4Sz1 = tmpThousandHourDc4Sz1 / countThousandHourDc4Sz1
                        End If
                        If countThousandHourDc5Sz1 > 0 Then
                            CurrentSource.ThousandHourDc5Sz1 = tmpThousandHourDc5Sz1 / countThousandHourDc5Sz1
                        End If
                        If countThousandHourDc1Sz2 > 0 Then
                            CurrentSource.ThousandHourDc1Sz2 = tmpThousandHourDc1Sz2 / countThousandHourDc1Sz2
                        End If
                        If countThousandHourDc2Sz2 > 0 Then
                            CurrentSource.ThousandHourDc2Sz2 = tmpThousandHourDc2Sz2 / countThousandHourDc2Sz2
                        End If
                        If countThousandHourDc3Sz2 > 0 Then
                            CurrentSource.ThousandHourDc3Sz2 = tmpThousandHourDc3Sz2 / countThousandHourDc3Sz2
                        End If
                        If countThousandHourDc4Sz2 > 0 Then
                            CurrentSource.ThousandHourDc4Sz2 = tmpThousandHourDc4Sz2 / countThousandHourDc4Sz2
                        End If
                        If countThousandHourDc5Sz2 > 0 Then
                            CurrentSource.ThousandHourDc5Sz2 = tmpThousandHourDc5Sz2 / countThousandHourDc5Sz2
                        End If
                        If countThousandHourDc1Sz3 > 0 Then
                            CurrentSource.ThousandHourDc1Sz3 = tmpThousandHourDc1Sz3 / countThousandHourDc1Sz3
                        End If
                        If countThousandHourDc2Sz3 > 0 Then
                            CurrentSource.ThousandHourDc2Sz3 = tmpThousandHourDc2Sz3 / countThousandHourDc2Sz3
                        End If
                        If countThousandHourDc3Sz3 > 0 Then
                            CurrentSource.ThousandHourDc3Sz3 = tmpThousandHourDc3Sz3 / countThousandHourDc3Sz3
                        End If
                        If countThousandHourDc4Sz3 > 0 Then
                            CurrentSource.ThousandHourDc4Sz3 = tmpThousandHourDc4Sz3 / countThousandHourDc4Sz3
                        End If
                        If countThousandHourDc5Sz3 > 0 Then
                            CurrentSource.ThousandHourDc5Sz3 = tmpThousandHourDc5Sz3 / countThousandHourDc5Sz3
                        End If
                        If countThousandHourDc1Sz4 > 0 Then
                            CurrentSource.ThousandHourDc1Sz4 = tmpThousandHourDc1Sz4 / countThousandHourDc1Sz4
                        End If
                        If countThousandHourDc2Sz4 > 0 Then
                            CurrentSource.ThousandHourDc2Sz4 = tmpThousandHourDc2Sz4 / countThousandHourDc2Sz4
                        End If
                        If countThousandHourDc3Sz4 > 0 Then
                            CurrentSource.ThousandHourDc3Sz4 = tmpThousandHourDc3Sz4 / countThousandHourDc3Sz4
                        End If
                        If countThousandHourDc4Sz4 > 0 Then
                            CurrentSource.ThousandHourDc4Sz4 = tmpThousandHourDc4Sz4 / countThousandHourDc4Sz4
                        End If
                        If countThousandHourDc5Sz4 > 0 Then
                            CurrentSource.ThousandHourDc5Sz4 = tmpThousandHourDc5Sz4 / countThousandHourDc5Sz4
                        End If
                        If countThousandHourDc1Sz5 > 0 Then
                            CurrentSource.ThousandHourDc1Sz5 = tmpThousandHourDc1Sz5 / countThousandHourDc1Sz5
                        End If
                        If countThousandHourDc2Sz5 > 0 Then
                            CurrentSource.ThousandHourDc2Sz5 = tmpThousandHourDc2Sz5 / countThousandHourDc2Sz5
                        End If
                        If countThousandHourDc3Sz5 > 0 Then
                            CurrentSource.ThousandHourDc3Sz5 = tmpThousandHourDc3Sz5 / countThousandHourDc3Sz5
                        End If
                        If countThousandHourDc4Sz5 > 0 Then
                            CurrentSource.ThousandHourDc4Sz5 = tmpThousandHourDc4Sz5 / countThousandHourDc4Sz5
                        End If
                        If countThousandHourDc5Sz5 > 0 Then
                            ' This is the last of the 25 ThousandHour means. Any of them with a
                            ' zero count is left as the new row holds it.
                            CurrentSource.ThousandHourDc5Sz5 = tmpThousandHourDc5Sz5 / countThousandHourDc5Sz5
                        End If
                        If countTh_3_6_Snd > 0 Then
                            ' The Th_ range means follow the same per-column divisor rule as the
                            ' ThousandHour means.
                            CurrentSource.Th_3_6_Snd = tmpTh_3_6_Snd / countTh_3_6_Snd
                        End If
                        If countTh_6_12_Snd > 0 Then
                            CurrentSource.Th_6_12_Snd = tmpTh_6_12_Snd / countTh_6_12_Snd
                        End If
                        If countTh_12_20_Snd > 0 Then
                            CurrentSource.Th_12_20_Snd = tmpTh_12_20_Snd / countTh_12_20_Snd
                        End If
                        If countTh_20_35_Snd > 0 Then
                            CurrentSource.Th_20_35_Snd = tmpTh_20_35_Snd / countTh_20_35_Snd
                        End If
                        If countTh_35_50_Snd > 0 Then
                            CurrentSource.Th_35_50_Snd = tmpTh_35_50_Snd / countTh_35_50_Snd
                        End If
                        If countTh_GT_50_Snd > 0 Then
                            CurrentSource.Th_GT_50_Snd = tmpTh_GT_50_Snd / countTh_GT_50_Snd
                        End If
                        If countTh_3_6_Rot > 0 Then
                            CurrentSource.Th_3_6_Rot = tmpTh_3_6_Rot / countTh_3_6_Rot
                        End If
                        If countTh_6_12_Rot > 0 Then
                            CurrentSource.Th_6_12_Rot = tmpTh_6_12_Rot / countTh_6_12_Rot
                        End If
                        If countTh_12_20_Rot > 0 Then
                            CurrentSource.Th_12_20_Rot = tmpTh_12_20_Rot / countTh_12_20_Rot
                        End If
                        If countTh_20_35_Rot > 0 Then
                            CurrentSource.Th_20_35_Rot = tmpTh_20_35_Rot / countTh_20_35_Rot
                        End If
                        If countTh_35_50_Rot > 0 Then
                            CurrentSource.Th_35_50_Rot = tmpTh_35_50_Rot / countTh_35_50_Rot
                        End If
                        If countTh_GT_50_Rot > 0 Then
                            ' This is the last range mean. None of the twelve range values reaches
                            ' TotalWood or TotalAll.
                            CurrentSource.Th_GT_50_Rot = tmpTh_GT_50_Rot / countTh_GT_50_Rot
                        End If
                        ' TotalWood is the sum of the wood class means, so a plot's fine and
                        ' coarse loads, which come on separate rows, add up. A single row with
                        ' OneHr 2, TenHr 4 and every other wood class null gives 2 + 4 = 6.
                        If countTotalWood > 0 Then
                            ' Math.Max(count, 1) lets a class with no values add its zero sum
                            ' divided by 1, so it contributes 0 rather than a 0 / 0 NaN. Because
                            ' each term is a class mean, rows with OneHr 2 / TenHr null and OneHr
                            ' 4 / TenHr 6 give 3 + 6 = 9. Averaging the row totals 2 and 10 would
                            ' give 6 instead.
                            CurrentSource.TotalWood = tmpOneHr / Math.Max(countOneHr, 1) + tmpTenHr / Math.Max(countTenHr, 1) + tmpHunHr / Math.Max(countHunHr, 1) + tmpThSound / Math.Max(countThSound, 1) + tmpThRotten / Math.Max(countThRotten, 1)
                        End If
                        If countDuff > 0 Then
                            ' The Duff mean is stored on its own here. TotalAll recomputes the
                            ' same figure from the same sum and count instead of reading this
                            ' field.
                            CurrentSource.Duff = tmpDuff / countDuff
                        End If
                        If countLitter > 0 Then
                            ' The Litter mean is computed the same way, and TotalAll adds it as
                            ' its last term.
                            CurrentSource.Litter = tmpLitter / countLitter
                        End If
                        ' TotalAll follows the same rule, with the Duff and Litter means added to
                        ' the wood classes.
                        If countTotalAll > 0 Then
                            ' Example: OneHr mean 3, Duff sum 10 over 2 rows and Litter sum 4 over
                            ' 1 row, with every other class empty, gives 3 + 0 + 0 + 0 + 0 + 5 + 4
                            ' = 12.
                            CurrentSource.TotalAll = tmpOneHr / Math.Max(countOneHr, 1) + tmpTenHr / Math.Max(countTenHr, 1) + tmpHunHr / Math.Max(countHunHr, 1) + tmpThSound / Math.Max(countThSound, 1) + tmpThRotten / Math.Max(countThRotten, 1) + tmpDuff / Math.Max(countDuff, 1) + tmpLitter / Math.Max(countLitter, 1)
                        End If
                        If countDuffDep > 0 Then
                            ' DuffDep values 2 and 4 on two rows give 3. A row with DuffDep null
                            ' does not lower the mean.
                            CurrentSource.DuffDep = tmpDuffDep / countDuffDep
                        End If
                        If countLittDep > 0 Then
                            ' LittDep follows the same rule, independently of DuffDep's count.
                            CurrentSource.LittDep = tmpLittDep / countLittDep
                        End If
                        If countTotDep > 0 Then
                            CurrentSource.TotDep = tmpTotDep / countTotDep
                        End If
                        If countFuelBedDep > 0 Then
                            ' At this point the row holds its key columns and every mean whose
                            ' count was positive. All other fields keep the defaults the row got
                            ' from NewDataSumFLRow.
                            CurrentSource.FuelBedDep = tmpFuelBedDep / countFuelBedDep
                        End If

                        'Add the row to the final DataTable
                        WorkingDataset.DataSumFL.AddDataSumFLRow(CurrentSource)
                    End If
                End If
                ' Reached for the first row and for every key change. The new row stays detached
                ' and is added to DataSumFL only when its group is closed.
                If Not match Then
                    ' Each group gets a new detached row, so no value from the previous group can
                    ' carry over. The previous CurrentSource was added to DataSumFL just above;
                    ' for the very first row there was none.
                    CurrentSource = WorkingDataset.DataSumFL.NewDataSumFLRow
                    ' Only the group columns are copied from the source row. The fuel and depth
                    ' fields stay empty until the group closes and its means are written.
                    For Each colName As String In groupColumns
                        ' A null key value is not copied, so that column keeps whatever default
                        ' DataSumFL gives a new row.
                        If Not IsDBNull(SourceRow(colName)) Then
                            ' The source value must be storable in DataSumFL's column of the same
                            ' name. A value that column cannot hold makes the assignment throw,
                            ' and the catch then ends the pass.
                            CurrentSource(colName) = SourceRow(colName)
                        End If
                    Next
                    ' All sums and counts go back to zero only after the previous group has been
                    ' written. Resetting before that write would leave that group with no means.
                    tmpOneHr = 0
                    ' For the first row the locals are already zero from their declarations, so
                    ' this reset matters only from the second group on. It still runs for the
                    ' first row because the same branch opens every group.
                    tmpTenHr = 0
                    tmpHunHr = 0
                    tmpFineWood = 0
                    tmpThSound = 0
                    tmpThRotten = 0
                    tmpThousandHourDc1Sz1 = 0
                    tmpThousandHourDc2Sz1 = 0
                    tmpThousandHourDc3Sz1 = 0
                    tmpThousandHourDc4Sz1 = 0
                    tmpThousandHourDc5Sz1 = 0
                    tmpThousandHourDc1Sz2 = 0
                    tmpThousandHourDc2Sz2 = 0
                    tmpThousandHourDc3Sz2 = 0
                    tmpThousandHourDc4Sz2 = 0
                    tmpThousandHourDc5Sz2 = 0
                    tmpThousandHourDc1Sz3 = 0
                    tmpThousandHourDc2Sz3 = 0
                    tmpThousandHourDc3Sz3 = 0
                    tmpThousandHourDc4Sz3 = 0
                    tmpThousandHourDc5Sz3 = 0
                    tmpThousandHourDc1Sz4 = 0
                    tmpThousandHourDc2Sz4 = 0
                    tmpThousandHourDc3Sz4 = 0
                    tmpThousandHourDc4Sz4 = 0
                    tmpThousandHourDc5Sz4 = 0
                    tmpThousandHourDc1Sz5 = 0
                    tmpThousandHourDc2Sz5 = 0
                    tmpThousandHourDc3Sz5 = 0
                    tmpThousandHourDc4Sz5 = 0
                    tmpThousandHourDc5Sz5 = 0
                    tmpTh_3_6_Snd = 0
                    tmpTh_6_12_Snd = 0
                    tmpTh_12_20_Snd = 0
                    tmpTh_20_35_Snd = 0
                    tmpTh_35_50_Snd = 0
                    tmpTh_GT_50_Snd = 0
                    tmpTh_3_6_Rot = 0
                    tmpTh_6_12_Rot = 0
                    tmpTh_12_20_Rot = 0
                    tmpTh_20_35_Rot = 0
                    tmpTh_35_50_Rot = 0
                    tmpTh_GT_50_Rot = 0
                    tmpDuff = 0
                    tmpLitter = 0
                    tmpDuffDep = 0
                    tmpLittDep = 0
                    tmpTotDep = 0
                    tmpFuelBedDep = 0
                    ' Counts are reset together with the sums. A count left over while its sum was
                    ' cleared would shrink later means: a new group's OneHr values 3 and 5, sum 8,
                    ' divided by a leftover 2 plus 2 new gives 2 instead of 4.
                    countOneHr = 0
                    countTenHr = 0
                    countHunHr = 0
                    countFineWood = 0
                    countThSound = 0
                    countThRotten = 0
                    countThousandHourDc1Sz1 = 0
                    countThousandHourDc2Sz1 = 0
                    countThousandHourDc3Sz1 = 0
                    countThousandHourDc4Sz1 = 0
                    countThousandHourDc5Sz1 = 0
                    countThousandHourDc1Sz2 = 0
                    countThousandHourDc2Sz2 = 0
                    countThousandHourDc3Sz2 = 0
                    countThousandHourDc4Sz2 = 0
                    countThousandHourDc5Sz2 = 0
                    countThousandHourDc1Sz3 = 0
                    countThousandHourDc2Sz3 = 0
                    countThousandHourDc3Sz3 = 0
                    countThousandHourDc4Sz3 = 0
                    countThousandHourDc5Sz3 = 0
                    countThousandHourDc1Sz4 = 0
                    countThousandHourDc2Sz4 = 0
                    countThousandHourDc3Sz4 = 0
                    countThousandHourDc4Sz4 = 0
                    countThousandHourDc5Sz4 = 0
                    countThousandHourDc1Sz5 = 0
                    countThousandHourDc2Sz5 = 0
                    countThousandHourDc3Sz5 = 0
                    countThousandHourDc4Sz5 = 0
                    countThousandHourDc5Sz5 = 0
                    countTh_3_6_Snd = 0
                    countTh_6_12_Snd = 0
                    countTh_12_20_Snd = 0
                    countTh_20_35_Snd = 0
                    countTh_35_50_Snd = 0
                    countTh_GT_50_Snd = 0
                    countTh_3_6_Rot = 0
                    countTh_6_12_Rot = 0
                    countTh_12_20_Rot = 0
                    countTh_20_35_Rot = 0
                    countTh_35_50_Rot = 0
                    countTh_GT_50_Rot = 0
                    ' The two total counts are cleared too. A leftover positive value would make
                    ' TotalWood or TotalAll be written as 0 for a next group that had no values in
                    ' those columns.
                    countTotalWood = 0
                    countDuff = 0
                    countLitter = 0
                    countTotalAll = 0
                    countDuffDep = 0
                    countLittDep = 0
                    countTotDep = 0
                    countFuelBedDep = 0
                End If
                ' OneHr, TenHr, HunHr, ThSound and ThRotten each feed their own sum and add one to
                ' each matching count, including those of TotalWood and TotalAll.
                If Not SourceRow.IsNull("OneHr") Then
                    ' IsNull and Item look the column up by name, so every fuel and depth column
                    ' read here has to exist in DataSumFL_Temp. A missing one throws, and the
                    ' catch stops the pass.
                    tmpOneHr += CType(SourceRow.Item("OneHr"), Double)
                    countOneHr += 1
                    ' Each non-null wood-class value raises both total counts. A row with OneHr,
                    ' TenHr and Duff set adds 2 to countTotalWood and 3 to countTotalAll.
                    countTotalWood += 1
                    countTotalAll += 1
                End If
                If Not SourceRow.IsNull("TenHr") Then
                    ' CType on the boxed cell accepts any numeric column type, so an integer 3
                    ' stored in TenHr is summed as 3.0.
                    tmpTenHr += CType(SourceRow.Item("TenHr"), Double)
                    countTenHr += 1
                    countTotalWood += 1
                    countTotalAll += 1
                End If
                If Not SourceRow.IsNull("HunHr") Then
                    ' HunHr is counted exactly like OneHr and TenHr, so it moves both total
                    ' counts.
                    tmpHunHr += CType(SourceRow.Item("HunHr"), Double)
                    countHunHr += 1
                    countTotalWood += 1
                    countTotalAll += 1
                End If
                ' FineWood is averaged on its own and enters neither TotalWood nor TotalAll.
                If Not SourceRow.IsNull("FineWood") Then
                    ' FineWood is summed and counted like any other column, but no total count
                    ' moves. A group with only FineWood values therefore gets neither TotalWood
                    ' nor TotalAll.
                    tmpFineWood += CType(SourceRow.Item("FineWood"), Double)
                    countFineWood += 1
                End If
                If Not SourceRow.IsNull("ThSound") Then
                    tmpThSound += CType(SourceRow.Item("ThSound"), Double)
                    countThSound += 1
                    countTotalWood += 1
                    countTotalAll += 1
                End If
                If Not SourceRow.IsNull("ThRotten") Then
                    ' ThRotten is the fifth and last column that raises countTotalWood.
                    tmpThRotten += CType(SourceRow.Item("ThRotten"), Double)
                    countThRotten += 1
                    countTotalWood += 1
                    countTotalAll += 1
                End If
                ' The ThousandHourDc*Sz* columns, and the Th_ sound and rotten ranges further
                ' down, are averaged on their own only. Only ThSound and ThRotten carry
                ' thousand-hour fuel into the totals.
                If Not SourceRow.IsNull("ThousandHourDc1Sz1") Then
                    ' A zero is not null, so it is summed and counted. Values 0 and 4 give a mean
                    ' of 2, while null and 4 give 4.
                    tmpThousandHourDc1Sz1 += CType(SourceRow.Item("ThousandHourDc1Sz1"), Double)
                    countThousandHourDc1Sz1 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc2Sz1") Then
                    tmpThousandHourDc2Sz1 += CType(SourceRow.Item("ThousandHourDc2Sz1"), Double)
                    countThousandHourDc2Sz1 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc3Sz1") Then
                    tmpThousandHourDc3Sz1 += CType(SourceRow.Item("ThousandHourDc3Sz1"), Double)
                    countThousandHourDc3Sz1 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc4Sz1") Then
                    tmpThousandHourDc4Sz1 += CType(SourceRow.Item("ThousandHourDc4Sz1"), Double)
                    countThousandHourDc4Sz1 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc5Sz1") Then
                    tmpThousandHourDc5Sz1 += CType(SourceRow.Item("ThousandHourDc5Sz1"), Double)
                    countThousandHourDc5Sz1 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc1Sz2") Then
                    tmpThousandHourDc1Sz2 += CType(SourceRow.Item("ThousandHourDc1Sz2"), Double)
                    countThousandHourDc1Sz2 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc2Sz2") Then
                    tmpThousandHourDc2Sz2 += CType(SourceRow.Item("ThousandHourDc2Sz2"), Double)
                    countThousandHourDc2Sz2 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc3Sz2") Then
                    tmpThousandHourDc3Sz2 += CType(SourceRow.Item("ThousandHourDc3Sz2"), Double)
                    countThousandHourDc3Sz2 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc4Sz2") Then
                    tmpThousandHourDc4Sz2 += CType(SourceRow.Item("ThousandHourDc4Sz2"), Double)
                    countThousandHourDc4Sz2 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc5Sz2") Then
                    tmpThousandHourDc5Sz2 += CType(SourceRow.Item("ThousandHourDc5Sz2"), Double)
                    countThousandHourDc5Sz2 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc1Sz3") Then
                    tmpThousandHourDc1Sz3 += CType(SourceRow.Item("ThousandHourDc1Sz3"), Double)
                    countThousandHourDc1Sz3 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc2Sz3") Then
                    tmpThousandHourDc2Sz3 += CType(SourceRow.Item("ThousandHourDc2Sz3"), Double)
                    countThousandHourDc2Sz3 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc3Sz3") Then
                    tmpThousandHourDc3Sz3 += CType(SourceRow.Item("ThousandHourDc3Sz3"), Double)
                    countThousandHourDc3Sz3 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc4Sz3") Then
                    tmpThousandHourDc4Sz3 += CType(SourceRow.Item("ThousandHourDc4Sz3"), Double)
                    countThousandHourDc4Sz3 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc5Sz3") Then
                    tmpThousandHourDc5Sz3 += CType(SourceRow.Item("ThousandHourDc5Sz3"), Double)
                    countThousandHourDc5Sz3 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc1Sz4") Then
                    tmpThousandHourDc1Sz4 += CType(SourceRow.Item("ThousandHourDc1Sz4"), Double)
                    countThousandHourDc1Sz4 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc2Sz4") Then
                    tmpThousandHourDc2Sz4 += CType(SourceRow.Item("ThousandHourDc2Sz4"), Double)
                    countThousandHourDc2Sz4 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc3Sz4") Then
                    tmpThousandHourDc3Sz4 += CType(SourceRow.Item("ThousandHourDc3Sz4"), Double)
                    countThousandHourDc3Sz4 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc4Sz4") Then
                    tmpThousandHourDc4Sz4 += CType(SourceRow.Item("ThousandHourDc4Sz4"), Double)
                    countThousandHourDc4Sz4 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc5Sz4") Then
                    tmpThousandHourDc5Sz4 += CType(SourceRow.Item("ThousandHourDc5Sz4"), Double)
                    countThousandHourDc5Sz4 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc1Sz5") Then
                    tmpThousandHourDc1Sz5 += CType(SourceRow.Item("ThousandHourDc1Sz5"), Double)
                    countThousandHourDc1Sz5 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc2Sz5") Then
                    tmpThousandHourDc2Sz5 += CType(SourceRow.Item("ThousandHourDc2Sz5"), Double)
                    countThousandHourDc2Sz5 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc3Sz5") Then
                    tmpThousandHourDc3Sz5 += CType(SourceRow.Item("ThousandHourDc3Sz5"), Double)
                    countThousandHourDc3Sz5 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc4Sz5") Then
                    tmpThousandHourDc4Sz5 += CType(SourceRow.Item("ThousandHourDc4Sz5"), Double)
                    countThousandHourDc4Sz5 += 1
                End If
                If Not SourceRow.IsNull("ThousandHourDc5Sz5") Then
                    tmpThousandHourDc5Sz5 += CType(SourceRow.Item("ThousandHourDc5Sz5"), Double)
                    countThousandHourDc5Sz5 += 1
                End If
                ' The sound ranges each add only to their own sum and count. No total count moves
                ' here.
                If Not SourceRow.IsNull("Th_3_6_Snd") Then
                    tmpTh_3_6_Snd += CType(SourceRow.Item("Th_3_6_Snd"), Double)
                    countTh_3_6_Snd += 1
                End If
                If Not SourceRow.IsNull("Th_6_12_Snd") Then
                    tmpTh_6_12_Snd += CType(SourceRow.Item("Th_6_12_Snd"), Double)
                    countTh_6_12_Snd += 1
                End If
                If Not SourceRow.IsNull("Th_12_20_Snd") Then
                    tmpTh_12_20_Snd += CType(SourceRow.Item("Th_12_20_Snd"), Double)
                    countTh_12_20_Snd += 1
                End If
                If Not SourceRow.IsNull("Th_20_35_Snd") Then
                    tmpTh_20_35_Snd += CType(SourceRow.Item("Th_20_35_Snd"), Double)
                    countTh_20_35_Snd += 1
                End If
                If Not SourceRow.IsNull("Th_35_50_Snd") Then
                    tmpTh_35_50_Snd += CType(SourceRow.Item("Th_35_50_Snd"), Double)
                    countTh_35_50_Snd += 1
                End If
                If Not SourceRow.IsNull("Th_GT_50_Snd") Then
                    tmpTh_GT_50_Snd += CType(SourceRow.Item("Th_GT_50_Snd"), Double)
                    countTh_GT_50_Snd += 1
                End If
                ' The rotten ranges use the same rule as the sound ranges just above.
                If Not SourceRow.IsNull("Th_3_6_Rot") Then
                    tmpTh_3_6_Rot += CType(SourceRow.Item("Th_3_6_Rot"), Double)
                    countTh_3_6_Rot += 1
                End If
                If Not SourceRow.IsNull("Th_6_12_Rot") Then
                    tmpTh_6_12_Rot += CType(SourceRow.Item("Th_6_12_Rot"), Double)
                    countTh_6_12_Rot += 1
                End If
                If Not SourceRow.IsNull("Th_12_20_Rot") Then
                    tmpTh_12_20_Rot += CType(SourceRow.Item("Th_12_20_Rot"), Double)
                    countTh_12_20_Rot += 1
                End If
                If Not SourceRow.IsNull("Th_20_35_Rot") Then
                    tmpTh_20_35_Rot += CType(SourceRow.Item("Th_20_35_Rot"), Double)
                    countTh_20_35_Rot += 1
                End If
                If Not SourceRow.IsNull("Th_35_50_Rot") Then
                    tmpTh_35_50_Rot += CType(SourceRow.Item("Th_35_50_Rot"), Double)
                    countTh_35_50_Rot += 1
                End If
                If Not SourceRow.IsNull("Th_GT_50_Rot") Then
                    tmpTh_GT_50_Rot += CType(SourceRow.Item("Th_GT_50_Rot"), Double)
                    countTh_GT_50_Rot += 1
                End If
                ' Duff and Litter enter TotalAll but not TotalWood.
                If Not SourceRow.IsNull("Duff") Then
                    ' Duff raises countTotalAll only. A group with Duff but no wood-class values
                    ' has TotalAll written and TotalWood left unset.
                    tmpDuff += CType(SourceRow.Item("Duff"), Double)
                    countDuff += 1
                    countTotalAll += 1
                End If
                If Not SourceRow.IsNull("Litter") Then
                    ' Litter behaves the same as Duff: it moves countTotalAll but not
                    ' countTotalWood.
                    tmpLitter += CType(SourceRow.Item("Litter"), Double)
                    countLitter += 1
                    countTotalAll += 1
                End If
                ' The depth columns feed no total. TotDep and FuelBedDep are averaged as stored,
                ' not rebuilt from DuffDep and LittDep.
                If Not SourceRow.IsNull("DuffDep") Then
                    ' The depth columns move no total count at all.
                    tmpDuffDep += CType(SourceRow.Item("DuffDep"), Double)
                    countDuffDep += 1
                End If
                If Not SourceRow.IsNull("LittDep") Then
                    ' LittDep is counted apart from DuffDep, so the two means can have different
                    ' divisors within one group.
                    tmpLittDep += CType(SourceRow.Item("LittDep"), Double)
                    countLittDep += 1
                End If
                If Not SourceRow.IsNull("TotDep") Then
                    tmpTotDep += CType(SourceRow.Item("TotDep"), Double)
                    countTotDep += 1
                End If
                ' FuelBedDep is the last column read for each row. After it the loop moves on, and
                ' a key change on the next row closes this group.
                If Not SourceRow.IsNull("FuelBedDep") Then
                    tmpFuelBedDep += CType(SourceRow.Item("FuelBedDep"), Double)
                    countFuelBedDep += 1
                End If
            Next
            ' The loop closes a group only when the key changes, so the last group is written
            ' here. CurrentSource is still Nothing only when DataSumFL_Temp had no rows, and then
            ' nothing is added.
            If Not CurrentSource Is Nothing Then
                ' This block must match the in-loop averaging block exactly, or the last group
                ' would be summarised differently from the others.
                If countOneHr > 0 Then
                    ' When there is a single group, for instance with an empty groupColumns list,
                    ' every one of its means is written only by this block, because the loop
                    ' itself never closes a group.
                    CurrentSource.OneHr = tmpOneHr / countOneHr
                End If
                If countTenHr > 0 Then
                    CurrentSource.TenHr = tmpTenHr / countTenHr
                End If
                If countHunHr > 0 Then
                    CurrentSource.HunHr = tmpHunHr / countHunHr
                End If
                If countFineWood > 0 Then
                    ' FineWood's final mean again uses only its own count.
                    CurrentSource.FineWood = tmpFineWood / countFineWood
                End If
                If countThSound > 0 Then
                    CurrentSource.ThSound = tmpThSound / countThSound
                End If
                If countThRotten > 0 Then
                    CurrentSource.ThRotten = tmpThRotten / countThRotten
                End If
                If countThousandHourDc1Sz1 > 0 Then
                    CurrentSource.ThousandHourDc1Sz1 = tmpThousandHourDc1Sz1 / countThousandHourDc1Sz1
                End If
                If countThousandHourDc2Sz1 > 0 Then
                    CurrentSource.ThousandHourDc2Sz1 = tmpThousandHourDc2Sz1 / countThousandHourDc2Sz1
                End If
                If countThousandHourDc3Sz1 > 0 Then
                    CurrentSource.ThousandHourDc3Sz1 = tmpThousandHourDc3Sz1 / countThousandHourDc3Sz1
                End If
                If countThousandHourDc4Sz1 > 0 Then
                    CurrentSource.ThousandHourDc4Sz1 = tmpThousandHourDc4Sz1 / countThousandHourDc4Sz1
                End If
                If countThousandHourDc5Sz1 > 0 Then
                    CurrentSource.ThousandHourDc5Sz1 = tmpThousandHourDc5Sz1 / countThousandHourDc5Sz1
                End If
                If countThousandHourDc1Sz2 > 0 Then
                    CurrentSource.ThousandHourDc1Sz2 = tmpThousandHourDc1Sz2 / countThousandHourDc1Sz2
                End If
                If countThousandHourDc2Sz2 > 0 Then
                    CurrentSource.ThousandHourDc2Sz2 = tmpThousandHourDc2Sz2 / countThousandHourDc2Sz2
                End If
                If countThousandHourDc3Sz2 > 0 Then
                    CurrentSource.ThousandHourDc3Sz2 = tmpThousandHourDc3Sz2 / countThousandHourDc3Sz2
                End If
                If countThousandHourDc4Sz2 > 0 Then
                    CurrentSource.ThousandHourDc4Sz2 = tmpThousandHourDc4Sz2 / countThousandHourDc4Sz2
                End If
                If countThousandHourDc5Sz2 > 0 Then
                    CurrentSource.ThousandHourDc5Sz2 = tmpThousandHourDc5Sz2 / countThousandHourDc5Sz2
                End If
                If countThousandHourDc1Sz3 > 0 Then
                    CurrentSource.ThousandHourDc1Sz3 = tmpThousandHourDc1Sz3 / countThousandHourDc1Sz3
                End If
                If countThousandHourDc2Sz3 > 0 Then
                    CurrentSource.ThousandHourDc2Sz3 = tmpThousandHourDc2Sz3 / countThousandHourDc2Sz3
                End If
                If countThousandHourDc3Sz3 > 0 Then
                    CurrentSource.ThousandHourDc3Sz3 = tmpThousandHourDc3Sz3 / countThousandHourDc3Sz3
                End If
                If countThousandHourDc4Sz3 > 0 Then
                    CurrentSource.ThousandHourDc4Sz3 = tmpThousandHourDc4Sz3 / countThousandHourDc4Sz3
                End If
                If countThousandHourDc5Sz3 > 0 Then
                    CurrentSource.ThousandHourDc5Sz3 = tmpThousandHourDc5Sz3 / countThousandHourDc5Sz3
                End If
                If countThousandHourDc1Sz4 > 0 Then
                    CurrentSource.ThousandHourDc1Sz4 = tmpThousandHourDc1Sz4 / countThousandHourDc1Sz4
                End If
                If countThousandHourDc2Sz4 > 0 Then
                    CurrentSource.ThousandHourDc2Sz4 = tmpThousandHourDc2Sz4 / countThousandHourDc2Sz4
                End If
                If countThousandHourDc3Sz4 > 0 Then
                    CurrentSource.ThousandHourDc3Sz4 = tmpThousandHourDc3Sz4 / countThousandHourDc3Sz4
                End If
                If countThousandHourDc4Sz4 > 0 Then
                    CurrentSource.ThousandHourDc4Sz4 = tmpThousandHourDc4Sz4 / countThousandHourDc4Sz4
                End If
                If countThousandHourDc5Sz4 > 0 Then
                    CurrentSource.ThousandHourDc5Sz4 = tmpThousandHourDc5Sz4 / countThousandHourDc5Sz4
                End If
                If countThousandHourDc1Sz5 > 0 Then
                    CurrentSource.ThousandHourDc1Sz5 = tmpThousandHourDc1Sz5 / countThousandHourDc1Sz5
                End If
                If countThousandHourDc2Sz5 > 0 Then
                    CurrentSource.ThousandHourDc2Sz5 = tmpThousandHourDc2Sz5 / countThousandHourDc2Sz5
                End If
                If countThousandHourDc3Sz5 > 0 Then
                    CurrentSource.ThousandHourDc3Sz5 = tmpThousandHourDc3Sz5 / countThousandHourDc3Sz5
                End If
                If countThousandHourDc4Sz5 > 0 Then
                    CurrentSource.ThousandHourDc4Sz5 = tmpThousandHourDc4Sz5 / countThousandHourDc4Sz5
                End If
                If countThousandHourDc5Sz5 > 0 Then
                    CurrentSource.ThousandHourDc5Sz5 = tmpThousandHourDc5Sz5 / countThousandHourDc5Sz5
                End If
                If countTh_3_6_Snd > 0 Then
                    CurrentSource.Th_3_6_Snd = tmpTh_3_6_Snd / countTh_3_6_Snd
                End If
                If countTh_6_12_Snd > 0 Then
                    CurrentSource.Th_6_12_Snd = tmpTh_6_12_Snd / countTh_6_12_Snd
                End If
                If countTh_12_20_Snd > 0 Then
                    CurrentSource.Th_12_20_Snd = tmpTh_12_20_Snd / countTh_12_20_Snd
                End If
                If countTh_20_35_Snd > 0 Then
                    CurrentSource.Th_20_35_Snd = tmpTh_20_35_Snd / countTh_20_35_Snd
                End If
                If countTh_35_50_Snd > 0 Then
                    CurrentSource.Th_35_50_Snd = tmpTh_35_50_Snd / countTh_35_50_Snd
                End If
                If countTh_GT_50_Snd > 0 Then
                    CurrentSource.Th_GT_50_Snd = tmpTh_GT_50_Snd / countTh_GT_50_Snd
                End If
                If countTh_3_6_Rot > 0 Then
                    CurrentSource.Th_3_6_Rot = tmpTh_3_6_Rot / countTh_3_6_Rot
                End If
                If countTh_6_12_Rot > 0 Then
                    CurrentSource.Th_6_12_Rot = tmpTh_6_12_Rot / countTh_6_12_Rot
                End If
                If countTh_12_20_Rot > 0 Then
                    CurrentSource.Th_12_20_Rot = tmpTh_12_20_Rot / countTh_12_20_Rot
                End If
                If countTh_20_35_Rot > 0 Then
                    CurrentSource.Th_20_35_Rot = tmpTh_20_35_Rot / countTh_20_35_Rot
                End If
                If countTh_35_50_Rot > 0 Then
                    CurrentSource.Th_35_50_Rot = tmpTh_35_50_Rot / countTh_35_50_Rot
                End If
                If countTh_GT_50_Rot > 0 Then
                    CurrentSource.Th_GT_50_Rot = tmpTh_GT_50_Rot / countTh_GT_50_Rot
                End If
                If countTotalWood > 0 Then
                    ' These are the same Math.Max terms as in the loop. A wood class with no
                    ' values in this last group adds 0 to its TotalWood.
                    CurrentSource.TotalWood = tmpOneHr / Math.Max(countOneHr, 1) + tmpTenHr / Math.Max(countTenHr, 1) + tmpHunHr / Math.Max(countHunHr, 1) + tmpThSound / Math.Max(countThSound, 1) + tmpThRotten / Math.Max(countThRotten, 1)
                End If
                If countDuff > 0 Then
                    ' The Duff mean of the last group. The TotalAll line below recomputes it from
                    ' the same sum and count.
                    CurrentSource.Duff = tmpDuff / countDuff
                End If
                If countLitter > 0 Then
                    CurrentSource.Litter = tmpLitter / countLitter
                End If
                If countTotalAll > 0 Then
                    ' These are the same seven terms as the TotalAll computed in the loop, so the
                    ' last group's total is built the same way.
                    CurrentSource.TotalAll = tmpOneHr / Math.Max(countOneHr, 1) + tmpTenHr / Math.Max(countTenHr, 1) + tmpHunHr / Math.Max(countHunHr, 1) + tmpThSound / Math.Max(countThSound, 1) + tmpThRotten / Math.Max(countThRotten, 1) + tmpDuff / Math.Max(countDuff, 1) + tmpLitter / Math.Max(countLitter, 1)
                End If
                If countDuffDep > 0 Then
                    ' The depth means of the last group are computed independently of one another,
                    ' as in the loop.
                    CurrentSource.DuffDep = tmpDuffDep / countDuffDep
                End If
                If countLittDep > 0 Then
                    CurrentSource.LittDep = tmpLittDep / countLittDep
                End If
                If countTotDep > 0 Then
                    CurrentSource.TotDep = tmpTotDep / countTotDep
                End If
                If countFuelBedDep > 0 Then
                    ' Once this last group is added, IdColumnsBuilder and all sums and counts go
                    ' out of scope. Only the new DataSumFL rows and the default-view sort carry
                    ' over from this call.
                    CurrentSource.FuelBedDep = tmpFuelBedDep / countFuelBedDep
                End If

                'Add the last row to the final DataTable
                WorkingDataset.DataSumFL.AddDataSumFLRow(CurrentSource)
            End If
        Catch ex As Exception
            ' The exception is logged and not rethrown, so the method returns normally even when
            ' only some of the groups were added.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


#End Region

End Class
End Namespace
