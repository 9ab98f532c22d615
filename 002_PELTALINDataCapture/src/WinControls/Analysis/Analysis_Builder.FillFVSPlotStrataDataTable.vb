' Collapses the plot rows of the FVS_Plot table into one FVS_Plot_Strata row for each distinct
' combination of twelve identifying columns, but only when one of the two strata radio buttons is
' checked. The rows are first sorted on those columns so that matching rows sit next to each
' other, and then read in a single pass. Each run of matching rows is summed into local
' accumulators. When the key changes, the finished stratum row is filled with per-column averages
' and added to the dataset. Num_Plots is summed rather than averaged, three columns get fixed
' values, and errors are logged and swallowed.
Imports System.Text
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.StatisticalAnalysis.FVSBiomassCalculator
Imports PELTALIN.StatisticalAnalysis

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Build FVS Output Datasets "


    ''' <summary>
    ''' Builds and adds strata rows to WorkingDataset.FVS_Plot_Strata and returns nothing. Rows
    ''' added before an exception stay in the table, because the catch only logs.
    ''' </summary>
    Private Sub FillFVSPlotStrata_DataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)
        ' These column names form both the sort key and the grouping key, so adding or removing
        ' one changes how plots are merged into strata. Each name is also copied into the stratum
        ' row, so it must exist in FVS_Plot_Strata as well.
        Dim SortColumns As New List(Of String)
        Dim SortString As New StringBuilder
        ' Holds the detached stratum row being built. It is Nothing until the first plot row is
        ' read, which is how the loop recognises its first pass.
        Dim NewStrata As PELTALINDataAccess.PELTALINSummaryDataSet.FVS_Plot_StrataRow = Nothing
        ' Going by how it is used below, True means the current plot row joins the stratum in
        ' progress, and False means a new stratum must start.
        Dim IsDiffStrata As Boolean = False
        Dim dv As DataView
        Dim FVS_Plot As DataTable
        ' NumTot_* are per-column counts of non-null values and serve as the divisors. Because
        ' each column keeps its own count, a null in one column does not lower the average of
        ' another.
        Dim NumTot_InvYear, NumTot_Aspect, NumTot_Slope, NumTot_ElevFt As Integer
        Dim NumTot_0_25_H, NumTot_25_1_H, NumTot_1_3_H, NumTot_3_6_H, NumTot_6_12_H, NumTot_12_20_H, NumTot_20_35_H, NumTot_35_50_H, NumTot_gt_50_H As Integer
        Dim NumTot_3_6_S, NumTot_6_12_S, NumTot_12_20_S, NumTot_20_35_S, NumTot_35_50_S, NumTot_gt_50_S As Integer
        Dim NumTot_Litter, NumTot_Duff, NumTot_DGMeasure As Integer
        ' NumTotal* hold the running sums matching the NumTot_* counts. Year and DG_Measure sum as
        ' Integer, while the measurements sum as Double.
        Dim NumTotalInvYear As Integer
        Dim NumTotalAspect, NumTotalSlope, NumTotalElevFt As Double
        ' Sum of Num_Plots over the stratum. It is written out unchanged rather than divided.
        Dim NumTotalTrees As Integer
        Dim NumTotal_0_25_H, NumTotal_25_1_H, NumTotal_1_3_H, NumTotal_3_6_H, NumTotal_6_12_H, NumTotal_12_20_H, NumTotal_20_35_H, NumTotal_35_50_H, NumTotal_gt_50_H As Double
        Dim NumTotal_3_6_S, NumTotal_6_12_S, NumTotal_12_20_S, NumTotal_20_35_S, NumTotal_35_50_S, NumTotal_gt_50_S As Double
        Dim NumTotal_Litter, NumTotal_Duff As Double
        Dim NumTotal_DGTrans As Integer
        Try

            ' With neither option checked, the method adds no rows at all.
            If radFVSStrata.Checked Or radFVSOneStand.Checked Then
                SortColumns.Add(WorkingDataset.FVS_Plot.Stand_CNColumn.ColumnName)
                SortColumns.Add(WorkingDataset.FVS_Plot.Stand_IDColumn.ColumnName)
                SortColumns.Add(WorkingDataset.FVS_Plot.StandPlot_CNColumn.ColumnName)
                SortColumns.Add(WorkingDataset.FVS_Plot.StandPlot_IDColumn.ColumnName)
                SortColumns.Add(WorkingDataset.FVS_Plot.VariantColumn.ColumnName)
                SortColumns.Add(WorkingDataset.FVS_Plot.GroupsColumn.ColumnName)
                SortColumns.Add(WorkingDataset.FVS_Plot.RegionColumn.ColumnName)
                SortColumns.Add(WorkingDataset.FVS_Plot.ForestColumn.ColumnName)
                SortColumns.Add(WorkingDataset.FVS_Plot.DistrictColumn.ColumnName)
                SortColumns.Add(WorkingDataset.FVS_Plot.CompartmentColumn.ColumnName)
                SortColumns.Add(WorkingDataset.FVS_Plot.PV_CodeColumn.ColumnName)
                SortColumns.Add(WorkingDataset.FVS_Plot.PV_Ref_CodeColumn.ColumnName)

                ' Produces "col1 ASC, col2 ASC, ..." in list order, with the separator added only
                ' before the second and later names.
                For Each col As String In SortColumns
                    If SortString.Length > 0 Then SortString.Append(", ")
                    SortString.Append(col)
                    SortString.Append(" ASC")
                Next
                ' Setting Sort on DefaultView changes the table's default view, and this ordering
                ' remains after the method returns.
                WorkingDataset.FVS_Plot.DefaultView.Sort = SortString.ToString
                dv = WorkingDataset.FVS_Plot.DefaultView
                ' ToTable copies the rows in sorted order into a new table, so the loop reads a
                ' snapshot and never the live FVS_Plot rows.
                FVS_Plot = dv.ToTable

                ' The single-pass grouping depends on the sort. Rows with equal keys are adjacent,
                ' so a key change means the previous stratum is complete. Unsorted input would
                ' split one stratum into several rows.
                For Each ReadRow As DataRow In FVS_Plot.Rows
                    IsDiffStrata = False
                    ' On the first row NewStrata is Nothing, so IsDiffStrata stays False and the
                    ' branch below creates the first stratum without writing anything.
                    If NewStrata IsNot Nothing Then
                        IsDiffStrata = True
                        ' The row stays in the current stratum only if CompareColumnValues returns
                        ' True for every sort column. The first False ends the check and marks a
                        ' stratum boundary.
                        For Each col As String In SortColumns
                            IsDiffStrata = CompareColumnValues(ReadRow(col), NewStrata(col))
                            If Not IsDiffStrata Then Exit For
                        Next
                        ' The key changed, so the accumulated stratum is finalised before the
                        ' current row starts a new one. This block must match the flush after the
                        ' loop.
                        If Not IsDiffStrata Then
                            'write previous row...
                            If NumTot_InvYear > 0 Then NewStrata.Inv_Year = CInt(NumTotalInvYear / NumTot_InvYear)
                            ' Math.Round with no mode also rounds half to even. For example,
                            ' aspects 44 and 45 average to 44.5 and round to 44.
                            If NumTot_Aspect > 0 Then NewStrata.Aspect = Math.Round(NumTotalAspect / NumTot_Aspect, 0)
                            If NumTot_Slope > 0 Then NewStrata.Slope = Math.Round(NumTotalSlope / NumTot_Slope, 0)
                            ' Elevation keeps one decimal. For example, 5000, 5001 and 5003 sum to
                            ' 15004, and 15004 divided by 3 is 5001.33, which rounds to 5001.3.
                            If NumTot_ElevFt > 0 Then NewStrata.ElevFt = Math.Round(NumTotalElevFt / NumTot_ElevFt, 1)
                            ' These three values are constants written to every stratum row,
                            ' whatever the plot rows held.
                            NewStrata.Basal_Area_Factor = 0.0
                            NewStrata.Inv_Plot_Size = 1.0
                            NewStrata.Brk_DBH = 999.0
                            NewStrata.Num_Plots = NumTotalTrees
                            ' Each fuel column is averaged over only the rows where it was
                            ' non-null, rounded to two decimals. For example, 1.234 and 2.0 give
                            ' 3.234 divided by 2, which is 1.617, rounded to 1.62.
                            If NumTot_0_25_H > 0 Then NewStrata.Fuel_0_25_H = Math.Round(NumTotal_0_25_H / NumTot_0_25_H, 2)
                            If NumTot_25_1_H > 0 Then NewStrata.Fuel_25_1_H = Math.Round(NumTotal_25_1_H / NumTot_25_1_H, 2)
                            If NumTot_1_3_H > 0 Then NewStrata.Fuel_1_3_H = Math.Round(NumTotal_1_3_H / NumTot_1_3_H, 2)
                            If NumTot_3_6_H > 0 Then NewStrata.Fuel_3_6_H = Math.Round(NumTotal_3_6_H / NumTot_3_6_H, 2)
                            If NumTot_6_12_H > 0 Then NewStrata.Fuel_6_12_H = Math.Round(NumTotal_6_12_H / NumTot_6_12_H, 2)
                            If NumTot_12_20_H > 0 Then NewStrata.Fuel_12_20_H = Math.Round(NumTotal_12_20_H / NumTot_12_20_H, 2)
                            If NumTot_20_35_H > 0 Then NewStrata.Fuel_20_35_H = Math.Round(NumTotal_20_35_H / NumTot_20_35_H, 2)
                            If NumTot_35_50_H > 0 Then NewStrata.Fuel_35_50_H = Math.Round(NumTotal_35_50_H / NumTot_35_50_H, 2)
                            If NumTot_gt_50_H > 0 Then NewStrata.Fuel_gt_50_H = Math.Round(NumTotal_gt_50_H / NumTot_gt_50_H, 2)

                            If NumTot_3_6_S > 0 Then NewStrata.Fuel_3_6_S = Math.Round(NumTotal_3_6_S / NumTot_3_6_S, 2)
                            If NumTot_6_12_S > 0 Then NewStrata.Fuel_6_12_S = Math.Round(NumTotal_6_12_S / NumTot_6_12_S, 2)
                            If NumTot_12_20_S > 0 Then NewStrata.Fuel_12_20_S = Math.Round(NumTotal_12_20_S / NumTot_12_20_S, 2)
                            If NumTot_20_35_S > 0 Then NewStrata.Fuel_20_35_S = Math.Round(NumTotal_20_35_S / NumTot_20_35_S, 2)
                            If NumTot_35_50_S > 0 Then NewStrata.Fuel_35_50_S = Math.Round(NumTotal_35_50_S / NumTot_35_50_S, 2)
                            If NumTot_gt_50_S > 0 Then NewStrata.Fuel_gt_50_S = Math.Round(NumTotal_gt_50_S / NumTot_gt_50_S, 2)

                            If NumTot_Litter > 0 Then NewStrata.Fuel_Litter = Math.Round(NumTotal_Litter / NumTot_Litter, 2)
                            If NumTot_Duff > 0 Then NewStrata.Fuel_Duff = Math.Round(NumTotal_Duff / NumTot_Duff, 2)
                            ' DG_Measure is averaged as an Integer and rounded half to even by
                            ' CInt, like Inv_Year.
                            If NumTot_DGMeasure > 0 Then NewStrata.DG_Measure = CInt(NumTotal_DGTrans / NumTot_DGMeasure)
                            ' The row was detached since NewFVS_Plot_StrataRow, and it enters the
                            ' table only here. Unfinished strata are therefore never visible in
                            ' FVS_Plot_Strata.
                            WorkingDataset.FVS_Plot_Strata.AddFVS_Plot_StrataRow(NewStrata)
                        End If
                    End If
                    ' This branch runs for the first row and for every key change, opening a fresh
                    ' stratum seeded from the current row.
                    If Not IsDiffStrata Then
                        ' NewFVS_Plot_StrataRow creates a row with the table's schema but does not
                        ' add it. Adding happens at the flush.
                        NewStrata = WorkingDataset.FVS_Plot_Strata.NewFVS_Plot_StrataRow
                        ' Key values are copied so that later rows compare against this stratum.
                        ' Null keys are skipped and left at the new row's default.
                        For Each col As String In SortColumns
                            If Not IsDBNull(ReadRow(col)) Then NewStrata(col) = ReadRow(col)
                        Next
                        ' Every counter and sum is zeroed so that averages do not carry over from
                        ' the previous stratum. A variable left out of this reset would mix two
                        ' strata.
                        NumTot_InvYear = 0
                        NumTot_Aspect = 0
                        NumTot_Slope = 0
                        NumTot_ElevFt = 0
                        NumTot_0_25_H = 0
                        NumTot_25_1_H = 0
                        NumTot_1_3_H = 0
                        NumTot_3_6_H = 0
                        NumTot_6_12_H = 0
                        NumTot_12_20_H = 0
                        NumTot_20_35_H = 0
                        NumTot_35_50_H = 0
                        NumTot_gt_50_H = 0
                        NumTot_3_6_S = 0
                        NumTot_6_12_S = 0
                        NumTot_12_20_S = 0
                        NumTot_20_35_S = 0
                        NumTot_35_50_S = 0
                        NumTot_gt_50_S = 0
                        NumTot_Litter = 0
                        NumTot_Duff = 0
                        NumTot_DGMeasure = 0
                        NumTotalInvYear = 0
                        NumTotalAspect = 0.0
                        NumTotalSlope = 0.0
                        NumTotalElevFt = 0.0
                        NumTotalTrees = 0
                        NumTotal_0_25_H = 0.0
                        NumTotal_25_1_H = 0.0
                        NumTotal_1_3_H = 0.0
                        NumTotal_3_6_H = 0.0
                        NumTotal_6_12_H = 0.0
                        NumTotal_12_20_H = 0.0
                        NumTotal_20_35_H = 0.0
                        NumTotal_35_50_H = 0.0
                        NumTotal_gt_50_H = 0.0
                        NumTotal_3_6_S = 0.0
                        NumTotal_6_12_S = 0.0
                        NumTotal_12_20_S = 0.0
                        NumTotal_20_35_S = 0.0
                        NumTotal_35_50_S = 0.0
                        NumTotal_gt_50_S = 0.0
                        NumTotal_Litter = 0.0
                        NumTotal_Duff = 0.0
                        NumTotal_DGTrans = 0
                    End If
                    ' Every row, including the one that opened the stratum, adds its values here.
                    ' The reset above must come first, or the new stratum's first row would be
                    ' counted in the old one.
                    If Not (ReadRow.IsNull("Num_Plots")) Then NumTotalTrees += CInt(ReadRow("Num_Plots"))
                    ' Each non-null value raises both the sum and its own count. A null adds
                    ' nothing and does not count as zero.
                    If Not (ReadRow.IsNull("Inv_Year")) Then
                        NumTotalInvYear += CInt(ReadRow("Inv_Year"))
                        NumTot_InvYear += 1
                    End If
                    If Not (ReadRow.IsNull("Aspect")) Then
                        NumTotalAspect += CDbl(ReadRow("Aspect"))
                        NumTot_Aspect += 1
                    End If
                    If Not (ReadRow.IsNull("Slope")) Then
                        NumTotalSlope += CDbl(ReadRow("Slope"))
                        NumTot_Slope += 1
                    End If
                    If Not (ReadRow.IsNull("Elevft")) Then
                        NumTotalElevFt += CDbl(ReadRow("Elevft"))
                        NumTot_ElevFt += 1
                    End If
                    ' The H fuel columns follow the same sum-and-count pattern, one pair per
                    ' column.
                    If Not (ReadRow.IsNull("Fuel_0_25_H")) Then
                        NumTotal_0_25_H += CDbl(ReadRow("Fuel_0_25_H"))
                        NumTot_0_25_H += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_25_1_H")) Then
                        NumTotal_25_1_H += CDbl(ReadRow("Fuel_25_1_H"))
                        NumTot_25_1_H += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_1_3_H")) Then
                        NumTotal_1_3_H += CDbl(ReadRow("Fuel_1_3_H"))
                        NumTot_1_3_H += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_3_6_H")) Then
                        NumTotal_3_6_H += CDbl(ReadRow("Fuel_3_6_H"))
                        NumTot_3_6_H += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_6_12_H")) Then
                        NumTotal_6_12_H += CDbl(ReadRow("Fuel_6_12_H"))
                        NumTot_6_12_H += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_12_20_H")) Then
                        NumTotal_12_20_H += CDbl(ReadRow("Fuel_12_20_H"))
                        NumTot_12_20_H += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_20_35_H")) Then
                        NumTotal_20_35_H += CDbl(ReadRow("Fuel_20_35_H"))
                        NumTot_20_35_H += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_35_50_H")) Then
                        NumTotal_35_50_H += CDbl(ReadRow("Fuel_35_50_H"))
                        NumTot_35_50_H += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_gt_50_H")) Then
                        NumTotal_gt_50_H += CDbl(ReadRow("Fuel_gt_50_H"))
                        NumTot_gt_50_H += 1
                    End If

                    ' The S fuel columns use the same pattern.
                    If Not (ReadRow.IsNull("Fuel_3_6_S")) Then
                        NumTotal_3_6_S += CDbl(ReadRow("Fuel_3_6_S"))
                        NumTot_3_6_S += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_6_12_S")) Then
                        NumTotal_6_12_S += CDbl(ReadRow("Fuel_6_12_S"))
                        NumTot_6_12_S += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_12_20_S")) Then
                        NumTotal_12_20_S += CDbl(ReadRow("Fuel_12_20_S"))
                        NumTot_12_20_S += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_20_35_S")) Then
                        NumTotal_20_35_S += CDbl(ReadRow("Fuel_20_35_S"))
                        NumTot_20_35_S += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_35_50_S")) Then
                        NumTotal_35_50_S += CDbl(ReadRow("Fuel_35_50_S"))
                        NumTot_35_50_S += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_gt_50_S")) Then
                        NumTotal_gt_50_S += CDbl(ReadRow("Fuel_gt_50_S"))
                        NumTot_gt_50_S += 1
                    End If

                    ' Litter and duff use the same pattern.
                    If Not (ReadRow.IsNull("Fuel_Litter")) Then
                        NumTotal_Litter += CDbl(ReadRow("Fuel_Litter"))
                        NumTot_Litter += 1
                    End If
                    If Not (ReadRow.IsNull("Fuel_Duff")) Then
                        NumTotal_Duff += CDbl(ReadRow("Fuel_Duff"))
                        NumTot_Duff += 1
                    End If
                    ' DG_Measure is cast with CInt, so a fractional stored value is rounded before
                    ' it is summed.
                    If Not (ReadRow.IsNull("DG_Measure")) Then
                        NumTotal_DGTrans += CInt(ReadRow("DG_Measure"))
                        NumTot_DGMeasure += 1
                    End If
                Next ReadRow
                ' The last stratum has no following row to trigger a key change, so it is flushed
                ' here. If the table had no rows, NewStrata is still Nothing and nothing is added.
                If NewStrata IsNot Nothing Then
                    'write previous row...
                    If NumTot_InvYear > 0 Then NewStrata.Inv_Year = CInt(NumTotalInvYear / NumTot_InvYear)
                    If NumTot_Aspect > 0 Then NewStrata.Aspect = Math.Round(NumTotalAspect / NumTot_Aspect, 0)
                    If NumTot_Slope > 0 Then NewStrata.Slope = Math.Round(NumTotalSlope / NumTot_Slope, 0)
                    If NumTot_ElevFt > 0 Then NewStrata.ElevFt = Math.Round(NumTotalElevFt / NumTot_ElevFt, 1)
                    NewStrata.Basal_Area_Factor = 0.0
                    NewStrata.Inv_Plot_Size = 1.0
                    NewStrata.Brk_DBH = 999.0
                    NewStrata.Num_Plots = NumTotalTrees
                    If NumTot_0_25_H > 0 Then NewStrata.Fuel_0_25_H = Math.Round(NumTotal_0_25_H / NumTot_0_25_H, 2)
                    If NumTot_25_1_H > 0 Then NewStrata.Fuel_25_1_H = Math.Round(NumTotal_25_1_H / NumTot_25_1_H, 2)
                    If NumTot_1_3_H > 0 Then NewStrata.Fuel_1_3_H = Math.Round(NumTotal_1_3_H / NumTot_1_3_H, 2)
                    If NumTot_3_6_H > 0 Then NewStrata.Fuel_3_6_H = Math.Round(NumTotal_3_6_H / NumTot_3_6_H, 2)
                    If NumTot_6_12_H > 0 Then NewStrata.Fuel_6_12_H = Math.Round(NumTotal_6_12_H / NumTot_6_12_H, 2)
                    If NumTot_12_20_H > 0 Then NewStrata.Fuel_12_20_H = Math.Round(NumTotal_12_20_H / NumTot_12_20_H, 2)
                    If NumTot_20_35_H > 0 Then NewStrata.Fuel_20_35_H = Math.Round(NumTotal_20_35_H / NumTot_20_35_H, 2)
                    If NumTot_35_50_H > 0 Then NewStrata.Fuel_35_50_H = Math.Round(NumTotal_35_50_H / NumTot_35_50_H, 2)
                    If NumTot_gt_50_H > 0 Then NewStrata.Fuel_gt_50_H = Math.Round(NumTotal_gt_50_H / NumTot_gt_50_H, 2)

                    If NumTot_3_6_S > 0 Then NewStrata.Fuel_3_6_S = Math.Round(NumTotal_3_6_S / NumTot_3_6_S, 2)
                    If NumTot_6_12_S > 0 Then NewStrata.Fuel_6_12_S = Math.Round(NumTotal_6_12_S / NumTot_6_12_S, 2)
                    If NumTot_12_20_S > 0 Then NewStrata.Fuel_12_20_S = Math.Round(NumTotal_12_20_S / NumTot_12_20_S, 2)
                    If NumTot_20_35_S > 0 Then NewStrata.Fuel_20_35_S = Math.Round(NumTotal_20_35_S / NumTot_20_35_S, 2)
                    If NumTot_35_50_S > 0 Then NewStrata.Fuel_35_50_S = Math.Round(NumTotal_35_50_S / NumTot_35_50_S, 2)
                    If NumTot_gt_50_S > 0 Then NewStrata.Fuel_gt_50_S = Math.Round(NumTotal_gt_50_S / NumTot_gt_50_S, 2)

                    If NumTot_Litter > 0 Then NewStrata.Fuel_Litter = Math.Round(NumTotal_Litter / NumTot_Litter, 2)
                    If NumTot_Duff > 0 Then NewStrata.Fuel_Duff = Math.Round(NumTotal_Duff / NumTot_Duff, 2)
                    If NumTot_DGMeasure > 0 Then NewStrata.DG_Measure = CInt(NumTotal_DGTrans / NumTot_DGMeasure)
                    ' This adds the final stratum, so a table of N distinct keys yields exactly N
                    ' rows.
                    WorkingDataset.FVS_Plot_Strata.AddFVS_Plot_StrataRow(NewStrata)
                End If

            End If

        Catch ex As Exception
            ' The exception is logged and not rethrown, so callers get no signal of failure and
            ' FVS_Plot_Strata may hold only part of the strata.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

End Class
End Namespace
