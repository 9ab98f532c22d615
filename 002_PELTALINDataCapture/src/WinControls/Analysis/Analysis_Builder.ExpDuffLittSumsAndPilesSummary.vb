' Turns detail rows in the summary data set into summary rows, one for each distinct combination
' of grouping column values. The two ExpDuffLitt methods sort the detail table by their group
' columns, copy it in that order, and walk the copy once. Sums and counts build up row by row, and
' whenever the group values change, the previous summary row is finished and added to its table.
' The strata variant also divides each result by the PlotCount taken from the group's first row.
' The piles method builds its own group column list, calls FillDataDefinition and
' FillPiles_DataTable, then hands the list to the plain or strata piles routine, and rescales the
' resulting rows when the metric option is selected. Each method logs any exception and returns
' normally.
Option Strict On

Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ExtensionMethods
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule
Imports System.Text

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Produces one DataSumExpDuffLitt row per group of ExpDuffLitt_Data rows that share all values
    ''' in groupColumns. For each layer the summary holds two means, taken over the rows where that
    ''' layer's depth and BD are both non-null: the mean depth, and the mean of depth times BD times
    ''' 1.815. Total and TotalDep add up those per-layer means. Example: LittDep 2 and 4 with LittBD
    ''' 1 and 2 give LittDep 3 and Litter (2*1*1.815 + 4*2*1.815)/2 = 9.075.
    ''' </summary>
    Private Sub FillExpDuffLitt_DataSum(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

        Try

            ' groupColumns refers to the caller's list, so the Remove calls also change it for the
            ' caller. NumTran and Transect are dropped so that rows differing only in those
            ' columns fall into one group.
            Dim sort As New StringBuilder
            'Remove columns that do not need to be passed from the Datatable
            If groupColumns.Contains(WorkingDataset.ExpDuffLitt_Data.NumTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.ExpDuffLitt_Data.NumTranColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.ExpDuffLitt_Data.TransectColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.ExpDuffLitt_Data.TransectColumn.ColumnName)

            ' Builds a string such as "A ASC, B ASC". If no group columns remain, the string is
            ' empty and the view stays unsorted. The comparison loop below then never runs, so
            ' every row counts as the same group and one summary row results.
            For Each column As String In groupColumns
                'Build order by statement
                If sort.Length > 0 Then sort.Append(", ")
                sort.Append(column)
                sort.Append(" ASC")
            Next
            ' Sorting by exactly the group columns makes the single pass work, because rows of one
            ' group become adjacent. If a group were split into separate runs, it would produce
            ' several summary rows with the same key. The Sort stays set on the table's
            ' DefaultView after this method returns.
            WorkingDataset.ExpDuffLitt_Data.DefaultView.Sort = sort.ToString()

            Dim newView As System.Data.DataView = WorkingDataset.ExpDuffLitt_Data.DefaultView
            ' ToTable copies the rows in the view's sorted order, so the loop reads a sorted
            ' snapshot while the detail table keeps its own row order.
            Dim newTable As System.Data.DataTable = newView.ToTable()
            Dim GroupsEqual As Boolean = False
            ' Holds the summary row of the group being built. It is created with
            ' NewDataSumExpDuffLittRow but added to the table only when its group closes. Its
            ' stored group values are the key that the next rows are compared against.
            Dim LastDataSumExpDuffLittRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSumExpDuffLittRow = Nothing

            'Declare all variables that will be used to increment for each ExpDuffLitt data row
            Dim LitterDepth, LiveMossDepth, DeadMossDepth, UpperDuffDepth, LowerDuffDepth, LichenDepth, TreeDepth, FuelBedDepth As Double
            ' TotalBD and TreeDepth are not summed row by row. They are filled only when a group
            ' closes, as the sums of the per-layer BD means and depth means.
            Dim LitterBD, LiveMossBD, DeadMossBD, UpperDuffBD, LowerDuffBD, LichenBD, TotalBD As Double
            ' Each layer count is the number of rows that contributed to that layer. TreeCount
            ' counts contributions across all six layers, so it is above zero when at least one
            ' layer had data.
            Dim LitterCount, LiveMossCount, DeadMossCount, UpperDuffCount, LowerDuffCount, LichenCount, TreeCount, FuelBedCount As Integer

            ' Each pass either adds the row to the open group, or first closes that group, writes
            ' it out, and opens a new group keyed by this row.
            For Each row As System.Data.DataRow In newTable.Rows

                ' Starts as not equal, so the first row, which has no current summary row to
                ' compare with, opens a new group.
                GroupsEqual = False
                If LastDataSumExpDuffLittRow IsNot Nothing Then
                    GroupsEqual = True
                    For Each item As String In groupColumns
                        ' Compares each group column of the detail row with the value stored on
                        ' the current summary row and stops at the first difference. What counts
                        ' as equal is decided by CompareColumnValues.
                        GroupsEqual = CompareColumnValues(row(item), LastDataSumExpDuffLittRow(item))
                        If Not GroupsEqual Then Exit For
                    Next
                    'we have a new sort group and the next dataSumExpDuffLitt row is made
                    If Not GroupsEqual Then

                        ' Closes the previous group. A layer with a zero count is skipped, which
                        ' leaves its summary columns unset, adds nothing to the totals, and avoids
                        ' dividing by zero.
                        If Not (LitterCount = 0) Then
                            LastDataSumExpDuffLittRow.Litter = LitterBD / LitterCount
                            LastDataSumExpDuffLittRow.LittDep = LitterDepth / LitterCount
                            'BD Samp & Total BD Calc
                            TotalBD += LitterBD / LitterCount
                            ' TreeDepth collects the sum of per-layer mean depths for TotalDep, in
                            ' parallel with TotalBD for Total.
                            TreeDepth += LitterDepth / LitterCount
                        End If
                        If Not (LiveMossCount = 0) Then
                            LastDataSumExpDuffLittRow.LiveMoss = LiveMossBD / LiveMossCount
                            LastDataSumExpDuffLittRow.LiveMossDep = LiveMossDepth / LiveMossCount
                            'BD Samp & Total BD Calc
                            TotalBD += LiveMossBD / LiveMossCount
                            TreeDepth += LiveMossDepth / LiveMossCount
                        End If
                        If Not (DeadMossCount = 0) Then
                            LastDataSumExpDuffLittRow.DeadMoss = DeadMossBD / DeadMossCount
                            LastDataSumExpDuffLittRow.DeadMossDep = DeadMossDepth / DeadMossCount
                            'BD Samp & Total BD Calc
                            TotalBD += DeadMossBD / DeadMossCount
                            TreeDepth += DeadMossDepth / DeadMossCount
                        End If
                        If Not (UpperDuffCount = 0) Then
                            LastDataSumExpDuffLittRow.UpperDuff = UpperDuffBD / UpperDuffCount
                            LastDataSumExpDuffLittRow.UppDuffDep = UpperDuffDepth / UpperDuffCount
                            'BD Samp & Total BD Calc
                            TotalBD += UpperDuffBD / UpperDuffCount
                            TreeDepth += UpperDuffDepth / UpperDuffCount
                        End If
                        If Not (LowerDuffCount = 0) Then
                            LastDataSumExpDuffLittRow.LowerDuff = LowerDuffBD / LowerDuffCount
                            LastDataSumExpDuffLittRow.LowDuffDep = LowerDuffDepth / LowerDuffCount
                            'BD Samp & Total BD Calc
                            TotalBD += LowerDuffBD / LowerDuffCount
                            TreeDepth += LowerDuffDepth / LowerDuffCount
                        End If
                        If Not (LichenCount = 0) Then
                            LastDataSumExpDuffLittRow.Lichen = LichenBD / LichenCount
                            LastDataSumExpDuffLittRow.LichenDep = LichenDepth / LichenCount
                            'BD Samp & Total BD Calc
                            TotalBD += LichenBD / LichenCount
                            TreeDepth += LichenDepth / LichenCount
                        End If
                        ' Total and TotalDep are written only if at least one layer contributed.
                        ' Otherwise they stay unset instead of being written as 0.
                        If TreeCount > 0 Then
                            LastDataSumExpDuffLittRow.Total = TotalBD
                            LastDataSumExpDuffLittRow.TotalDep = TreeDepth
                        End If
                        ' FuelBedDep receives the group's summed fuel bed depth, not a mean.
                        ' FuelBedCount is only checked for whether any row had a value.
                        If FuelBedCount > 0 Then LastDataSumExpDuffLittRow.FuelBedDep = FuelBedDepth
                        'add row to the DataTable
                        WorkingDataset.DataSumExpDuffLitt.AddDataSumExpDuffLittRow(LastDataSumExpDuffLittRow)
                    End If
                End If

                ' True for the first row, and for any row whose group values differ from the open
                ' group. By this point the old group has already been flushed above.
                If Not GroupsEqual Then
                    'New group, add a new row
                    LastDataSumExpDuffLittRow = WorkingDataset.DataSumExpDuffLitt.NewDataSumExpDuffLittRow
                    'Go ahead and add the group column values to the new row, these will be the same for the entire group
                    For Each item As String In groupColumns
                        ' Null group values are not copied, so that column stays null on the
                        ' summary row. Later rows are compared against this stored value, not
                        ' against the first detail row.
                        If Not IsDBNull(row(item)) Then LastDataSumExpDuffLittRow(item) = row(item)
                    Next

                    'Reset all values
                    LitterDepth = 0.0 : LiveMossDepth = 0.0 : DeadMossDepth = 0.0 : UpperDuffDepth = 0.0 : LowerDuffDepth = 0.0 : LichenDepth = 0.0 : TreeDepth = 0.0 : FuelBedDepth = 0.0
                    ' Every accumulator is reset for each group. A leftover value would carry over
                    ' into the next group's means and totals.
                    LitterBD = 0.0 : LiveMossBD = 0.0 : DeadMossBD = 0.0 : UpperDuffBD = 0.0 : LowerDuffBD = 0.0 : LichenBD = 0.0 : TotalBD = 0.0
                    LitterCount = 0 : LiveMossCount = 0 : DeadMossCount = 0 : UpperDuffCount = 0 : LowerDuffCount = 0 : LichenCount = 0 : TreeCount = 0 : FuelBedCount = 0

                End If

                'Increment by Row Counts 
                If Not row.IsNull("LittDep") And Not row.IsNull("LittBD") Then
                    ' A row counts toward a layer only when both its depth and BD columns are
                    ' non-null. A row with only one of the two adds nothing to that layer.
                    LitterDepth += CDbl(row("LittDep"))
                    ' Each row's BD is weighted by that row's own depth and the fixed factor 1.815
                    ' before summing. Dividing later by the count therefore gives the mean of the
                    ' product, not the mean depth times the mean BD. The other layers below follow
                    ' the same pattern with their own column pairs.
                    LitterBD += CDbl(row("LittDep")) * CDbl(row("LittBD")) * 1.815
                    LitterCount += 1
                    ' TreeCount rises once per layer per row. For example, a row with litter and
                    ' upper duff data adds 2.
                    TreeCount += 1
                End If
                If Not row.IsNull("LiveMoss") And Not row.IsNull("LiveMossBD") Then
                    LiveMossDepth += CDbl(row("LiveMoss"))
                    LiveMossBD += CDbl(row("LiveMoss")) * CDbl(row("LiveMossBD")) * 1.815
                    LiveMossCount += 1
                    TreeCount += 1
                End If
                If Not row.IsNull("DeadMoss") And Not row.IsNull("DeadMossBD") Then
                    DeadMossDepth += CDbl(row("DeadMoss"))
                    DeadMossBD += CDbl(row("DeadMoss")) * CDbl(row("DeadMossBD")) * 1.815
                    DeadMossCount += 1
                    TreeCount += 1
                End If
                If Not row.IsNull("UppDuffDep") And Not row.IsNull("UpperDuffBD") Then
                    UpperDuffDepth += CDbl(row("UppDuffDep"))
                    UpperDuffBD += CDbl(row("UppDuffDep")) * CDbl(row("UpperDuffBD")) * 1.815
                    UpperDuffCount += 1
                    TreeCount += 1
                End If
                If Not row.IsNull("LowDuffDep") And Not row.IsNull("LowerDuffBD") Then
                    LowerDuffDepth += CDbl(row("LowDuffDep"))
                    LowerDuffBD += CDbl(row("LowDuffDep")) * CDbl(row("LowerDuffBD")) * 1.815
                    LowerDuffCount += 1
                    TreeCount += 1
                End If
                If Not row.IsNull("LichDep") And Not row.IsNull("LichenBD") Then
                    LichenDepth += CDbl(row("LichDep"))
                    LichenBD += CDbl(row("LichDep")) * CDbl(row("LichenBD")) * 1.815
                    LichenCount += 1
                    TreeCount += 1
                End If
                ' Fuel bed depth needs only its own column, has no BD weighting, and does not
                ' raise TreeCount.
                If Not row.IsNull("FuelBedDep") Then
                    FuelBedDepth += CDbl(row("FuelBedDep"))
                    FuelBedCount += 1
                End If

            Next
            'handle the last row
            If LastDataSumExpDuffLittRow IsNot Nothing Then
                ' The loop flushes a group only when the next group starts, so the last group is
                ' finished here with the same calculations. Any change to the per-group formulas
                ' must be made in both places. With no detail rows, the current row is still
                ' Nothing and no summary row is added.
                If Not (LitterCount = 0) Then
                    LastDataSumExpDuffLittRow.Litter = LitterBD / LitterCount
                    LastDataSumExpDuffLittRow.LittDep = LitterDepth / LitterCount
                    'BD Samp & Total BD Calc
                    TotalBD += LitterBD / LitterCount
                    TreeDepth += LitterDepth / LitterCount
                End If
                If Not (LiveMossCount = 0) Then
                    LastDataSumExpDuffLittRow.LiveMoss = LiveMossBD / LiveMossCount
                    LastDataSumExpDuffLittRow.LiveMossDep = LiveMossDepth / LiveMossCount
                    'BD Samp & Total BD Calc
                    TotalBD += LiveMossBD / LiveMossCount
                    TreeDepth += LiveMossDepth / LiveMossCount
                End If
                If Not (DeadMossCount = 0) Then
                    LastDataSumExpDuffLittRow.DeadMoss = DeadMossBD / DeadMossCount
                    LastDataSumExpDuffLittRow.DeadMossDep = DeadMossDepth / DeadMossCount
                    'BD Samp & Total BD Calc
                    TotalBD += DeadMossBD / DeadMossCount
                    TreeDepth += DeadMossDepth / DeadMossCount
                End If
                If Not (UpperDuffCount = 0) Then
                    LastDataSumExpDuffLittRow.UpperDuff = UpperDuffBD / UpperDuffCount
                    LastDataSumExpDuffLittRow.UppDuffDep = UpperDuffDepth / UpperDuffCount
                    'BD Samp & Total BD Calc
                    TotalBD += UpperDuffBD / UpperDuffCount
                    TreeDepth += UpperDuffDepth / UpperDuffCount
                End If
                If Not (LowerDuffCount = 0) Then
                    LastDataSumExpDuffLittRow.LowerDuff = LowerDuffBD / LowerDuffCount
                    LastDataSumExpDuffLittRow.LowDuffDep = LowerDuffDepth / LowerDuffCount
                    'BD Samp & Total BD Calc
                    TotalBD += LowerDuffBD / LowerDuffCount
                    TreeDepth += LowerDuffDepth / LowerDuffCount
                End If
                If Not (LichenCount = 0) Then
                    LastDataSumExpDuffLittRow.Lichen = LichenBD / LichenCount
                    LastDataSumExpDuffLittRow.LichenDep = LichenDepth / LichenCount
                    'BD Samp & Total BD Calc
                    TotalBD += LichenBD / LichenCount
                    TreeDepth += LichenDepth / LichenCount
                End If
                If TreeCount > 0 Then
                    LastDataSumExpDuffLittRow.Total = TotalBD
                    LastDataSumExpDuffLittRow.TotalDep = TreeDepth
                End If
                If FuelBedCount > 0 Then LastDataSumExpDuffLittRow.FuelBedDep = FuelBedDepth
                'add row to the DataTable
                WorkingDataset.DataSumExpDuffLitt.AddDataSumExpDuffLittRow(LastDataSumExpDuffLittRow)
            End If

        Catch ex As Exception
            ' A failure is logged and the method returns normally. Summary rows added before the
            ' failure remain in DataSumExpDuffLitt.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try


    End Sub

    ''' <summary>
    ''' Uses the same single-pass grouping as FillExpDuffLitt_DataSum but writes
    ''' DataSumExpDuffLitt_Strata rows. Macroplot is also dropped from the grouping, so rows from
    ''' different macroplots combine within each remaining group. Each layer value is its mean over
    ''' contributing rows divided by the group's PlotCount. Total and TotalDep add the undivided
    ''' layer means and divide that sum once.
    ''' </summary>
    Private Sub FillExpDuffLitt_DataSumStrata(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

        Try
            ' As in the non-strata method, the removals below change the caller's list. The
            ' Macroplot name comes from CF_Data's column, and removal matches by name only.
            Dim sort As New StringBuilder
            'Remove columns that do not need to be passed from the Datatable
            If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.ExpDuffLitt_Data.NumTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.ExpDuffLitt_Data.NumTranColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.ExpDuffLitt_Data.TransectColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.ExpDuffLitt_Data.TransectColumn.ColumnName)


            For Each column As String In groupColumns
                'Build order by statement
                If sort.Length > 0 Then sort.Append(", ")
                sort.Append(column)
                sort.Append(" ASC")
            Next
            ' The single pass below needs the rows of each group to be adjacent, which this sort
            ' by all group columns provides.
            WorkingDataset.ExpDuffLitt_Data.DefaultView.Sort = sort.ToString()

            Dim GroupsEqual As Boolean = False
            Dim LastDataSumExpDuffLittRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSumExpDuffLitt_StrataRow = Nothing
            Dim newView As System.Data.DataView = WorkingDataset.ExpDuffLitt_Data.DefaultView
            Dim newTable As System.Data.DataTable = newView.ToTable()

            'PlotCount for this group
            Dim PlotCount As Integer

            'Declare all variables that will be used to increment for each ExpDuffLitt data row
            Dim LitterDepth, LiveMossDepth, DeadMossDepth, UpperDuffDepth, LowerDuffDepth, LichenDepth, FuelBedDepth As Double
            Dim LitterBD, LiveMossBD, DeadMossBD, UpperDuffBD, LowerDuffBD As Double
            Dim TotalBD, LichenBD As Double
            ' TotalDepth does the job TreeDepth does in the non-strata method: it sums the
            ' per-layer mean depths before the division by PlotCount.
            Dim TotalDepth As Double
            Dim LitterCount, LiveMossCount, DeadMossCount, UpperDuffCount, LowerDuffCount, LichenCount, TreeCount, FuelBedCount As Integer

            For Each row As System.Data.DataRow In newTable.Rows
                GroupsEqual = False
                If LastDataSumExpDuffLittRow IsNot Nothing Then
                    GroupsEqual = True
                    For Each item As String In groupColumns
                        GroupsEqual = CompareColumnValues(row(item), LastDataSumExpDuffLittRow(item))
                        If Not GroupsEqual Then Exit For
                    Next
                    'we have a new sort group and the next dataSumExpDuffLitt row is made
                    If Not GroupsEqual Then

                        ' A layer is written only if it had data and PlotCount is non-zero.
                        ' Example: LitterBD 18.15 over 2 rows with PlotCount 4 gives Litter
                        ' 18.15/2/4 = 2.26875.
                        If Not (LitterCount = 0 Or PlotCount = 0) Then
                            LastDataSumExpDuffLittRow.Litter = LitterBD / LitterCount / PlotCount
                            LastDataSumExpDuffLittRow.LittDep = LitterDepth / LitterCount / PlotCount
                            'BD Samp & Total BD Calc
                            TotalBD += LitterBD / LitterCount
                            ' The totals add the layer mean without dividing by PlotCount, because
                            ' Total and TotalDep are divided once below. The result equals the sum
                            ' of the divided layer values.
                            TotalDepth += LitterDepth / LitterCount
                        End If
                        If Not (LiveMossCount = 0 Or PlotCount = 0) Then
                            LastDataSumExpDuffLittRow.LiveMoss = LiveMossBD / LiveMossCount / PlotCount
                            LastDataSumExpDuffLittRow.LiveMossDep = LiveMossDepth / LiveMossCount / PlotCount
                            'BD Samp & Total BD Calc
                            TotalBD += LiveMossBD / LiveMossCount
                            TotalDepth += LiveMossDepth / LiveMossCount
                        End If
                        If Not (DeadMossCount = 0 Or PlotCount = 0) Then
                            LastDataSumExpDuffLittRow.DeadMoss = DeadMossBD / DeadMossCount / PlotCount
                            LastDataSumExpDuffLittRow.DeadMossDep = DeadMossDepth / DeadMossCount / PlotCount
                            'BD Samp & Total BD Calc
                            TotalBD += DeadMossBD / DeadMossCount
                            TotalDepth += DeadMossDepth / DeadMossCount
                        End If
                        If Not (UpperDuffCount = 0 Or PlotCount = 0) Then
                            LastDataSumExpDuffLittRow.UpperDuff = UpperDuffBD / UpperDuffCount / PlotCount
                            LastDataSumExpDuffLittRow.UppDuffDep = UpperDuffDepth / UpperDuffCount / PlotCount
                            'BD Samp & Total BD Calc
                            TotalBD += UpperDuffBD / UpperDuffCount
                            TotalDepth += UpperDuffDepth / UpperDuffCount
                        End If
                        If Not (LowerDuffCount = 0 Or PlotCount = 0) Then
                            LastDataSumExpDuffLittRow.LowerDuff = LowerDuffBD / LowerDuffCount / PlotCount
                            LastDataSumExpDuffLittRow.LowDuffDep = LowerDuffDepth / LowerDuffCount / PlotCount
                            'BD Samp & Total BD Calc
                            TotalBD += LowerDuffBD / LowerDuffCount
                            TotalDepth += LowerDuffDepth / LowerDuffCount
                        End If
                        'BD Samp & Total BD Calc
                        If Not (LichenCount = 0 Or PlotCount = 0) Then
                            LastDataSumExpDuffLittRow.Lichen = LichenBD / LichenCount / PlotCount
                            LastDataSumExpDuffLittRow.LichenDep = LichenDepth / LichenCount / PlotCount
                            'BD Samp & Total BD Calc
                            TotalBD += LichenBD / LichenCount
                            TotalDepth += LichenDepth / LichenCount
                        End If
                        ' With PlotCount 0, the totals stay unset just like the layer columns.
                        If TreeCount > 0 And PlotCount > 0 Then
                            LastDataSumExpDuffLittRow.Total = TotalBD / PlotCount
                            LastDataSumExpDuffLittRow.TotalDep = TotalDepth / PlotCount
                        End If
                        ' Unlike the non-strata method, the summed fuel bed depth is divided by
                        ' PlotCount here.
                        If FuelBedCount > 0 And PlotCount > 0 Then LastDataSumExpDuffLittRow.FuelBedDep = FuelBedDepth / PlotCount
                        'add row to the DataTable
                        WorkingDataset.DataSumExpDuffLitt_Strata.AddDataSumExpDuffLitt_StrataRow(LastDataSumExpDuffLittRow)
                    End If
                End If

                If Not GroupsEqual Then
                    'New group, add a new row
                    LastDataSumExpDuffLittRow = WorkingDataset.DataSumExpDuffLitt_Strata.NewDataSumExpDuffLitt_StrataRow
                    'Go ahead and add the group column values to the new row, these will be the same for the entire group
                    For Each item As String In groupColumns
                        ' The group values come from the first row of the new group, which is then
                        ' the key for the rows that follow.
                        If Not IsDBNull(row(item)) Then LastDataSumExpDuffLittRow(item) = row(item)
                    Next

                    'Reset all values
                    LitterDepth = 0.0 : LiveMossDepth = 0.0 : DeadMossDepth = 0.0 : UpperDuffDepth = 0.0 : LowerDuffDepth = 0.0 : LichenDepth = 0.0 : TotalDepth = 0.0 : FuelBedDepth = 0.0
                    LitterBD = 0.0 : LiveMossBD = 0.0 : DeadMossBD = 0.0 : UpperDuffBD = 0.0 : LowerDuffBD = 0.0 : LichenBD = 0.0 : TotalBD = 0.0
                    LitterCount = 0 : LiveMossCount = 0 : DeadMossCount = 0 : UpperDuffCount = 0 : LowerDuffCount = 0 : LichenCount = 0 : TreeCount = 0 : FuelBedCount = 0
                    ' PlotCount is read only from the first row of each group. A null gives 0, and
                    ' the values that divide by it are then left unset rather than Infinity or NaN.
                    If row.IsNull("PlotCount") Then
                        PlotCount = 0
                    Else
                        ' CInt rounds a fractional value to the nearest whole number, with ties
                        ' going to the even number.
                        PlotCount = CInt(row("PlotCount"))
                    End If

                End If

                'Increment by Row Counts 
                If Not row.IsNull("LittDep") And Not row.IsNull("LittBD") Then
                    LitterDepth += CDbl(row("LittDep"))
                    ' Uses the same per-row weighting as the non-strata method: depth times BD
                    ' times 1.815.
                    LitterBD += CDbl(row("LittDep")) * CDbl(row("LittBD")) * 1.815
                    LitterCount += 1
                    TreeCount += 1
                End If
                If Not row.IsNull("LiveMoss") And Not row.IsNull("LiveMossBD") Then
                    LiveMossDepth += CDbl(row("LiveMoss"))
                    LiveMossBD += CDbl(row("LiveMoss")) * CDbl(row("LiveMossBD")) * 1.815
                    LiveMossCount += 1
                    TreeCount += 1
                End If
                If Not row.IsNull("DeadMoss") And Not row.IsNull("DeadMossBD") Then
                    DeadMossDepth += CDbl(row("DeadMoss"))
                    DeadMossBD += CDbl(row("DeadMoss")) * CDbl(row("DeadMossBD")) * 1.815
                    DeadMossCount += 1
                    TreeCount += 1
                End If
                If Not row.IsNull("UppDuffDep") And Not row.IsNull("UpperDuffBD") Then
                    UpperDuffDepth += CDbl(row("UppDuffDep"))
                    UpperDuffBD += CDbl(row("UppDuffDep")) * CDbl(row("UpperDuffBD")) * 1.815
                    UpperDuffCount += 1
                    TreeCount += 1
                End If
                If Not row.IsNull("LowDuffDep") And Not row.IsNull("LowerDuffBD") Then
                    LowerDuffDepth += CDbl(row("LowDuffDep"))
                    LowerDuffBD += CDbl(row("LowDuffDep")) * CDbl(row("LowerDuffBD")) * 1.815
                    LowerDuffCount += 1
                    TreeCount += 1
                End If
                If Not row.IsNull("LichDep") And Not row.IsNull("LichenBD") Then
                    LichenDepth += CDbl(row("LichDep"))
                    LichenBD += CDbl(row("LichDep")) * CDbl(row("LichenBD")) * 1.815
                    LichenCount += 1
                    TreeCount += 1
                End If
                If Not row.IsNull("FuelBedDep") Then
                    FuelBedDepth += CDbl(row("FuelBedDep"))
                    FuelBedCount += 1
                End If

            Next

            ' Flushes the last group exactly as the in-loop block does, so both blocks must change
            ' together. An empty detail table adds no strata row.
            If LastDataSumExpDuffLittRow IsNot Nothing Then
                If Not (LitterCount = 0 Or PlotCount = 0) Then
                    LastDataSumExpDuffLittRow.Litter = LitterBD / LitterCount / PlotCount
                    LastDataSumExpDuffLittRow.LittDep = LitterDepth / LitterCount / PlotCount
                    'BD Samp & Total BD Calc
                    TotalBD += LitterBD / LitterCount
                    TotalDepth += LitterDepth / LitterCount
                End If
                If Not (LiveMossCount = 0 Or PlotCount = 0) Then
                    LastDataSumExpDuffLittRow.LiveMoss = LiveMossBD / LiveMossCount / PlotCount
                    LastDataSumExpDuffLittRow.LiveMossDep = LiveMossDepth / LiveMossCount / PlotCount
                    'BD Samp & Total BD Calc
                    TotalBD += LiveMossBD / LiveMossCount
                    TotalDepth += LiveMossDepth / LiveMossCount
                End If
                If Not (DeadMossCount = 0 Or PlotCount = 0) Then
                    LastDataSumExpDuffLittRow.DeadMoss = DeadMossBD / DeadMossCount / PlotCount
                    LastDataSumExpDuffLittRow.DeadMossDep = DeadMossDepth / DeadMossCount / PlotCount
                    'BD Samp & Total BD Calc
                    TotalBD += DeadMossBD / DeadMossCount
                    TotalDepth += DeadMossDepth / DeadMossCount
                End If
                If Not (UpperDuffCount = 0 Or PlotCount = 0) Then
                    LastDataSumExpDuffLittRow.UpperDuff = UpperDuffBD / UpperDuffCount / PlotCount
                    LastDataSumExpDuffLittRow.UppDuffDep = UpperDuffDepth / UpperDuffCount / PlotCount
                    'BD Samp & Total BD Calc
                    TotalBD += UpperDuffBD / UpperDuffCount
                    TotalDepth += UpperDuffDepth / UpperDuffCount
                End If
                If Not (LowerDuffCount = 0 Or PlotCount = 0) Then
                    LastDataSumExpDuffLittRow.LowerDuff = LowerDuffBD / LowerDuffCount / PlotCount
                    LastDataSumExpDuffLittRow.LowDuffDep = LowerDuffDepth / LowerDuffCount / PlotCount
                    'BD Samp & Total BD Calc
                    TotalBD += LowerDuffBD / LowerDuffCount
                    TotalDepth += LowerDuffDepth / LowerDuffCount
                End If
                'BD Samp & Total BD Calc
                If Not (LichenCount = 0 Or PlotCount = 0) Then
                    LastDataSumExpDuffLittRow.Lichen = LichenBD / LichenCount / PlotCount
                    LastDataSumExpDuffLittRow.LichenDep = LichenDepth / LichenCount / PlotCount
                    'BD Samp & Total BD Calc
                    TotalBD += LichenBD / LichenCount
                    TotalDepth += LichenDepth / LichenCount
                End If
                If TreeCount > 0 And PlotCount > 0 Then
                    LastDataSumExpDuffLittRow.Total = TotalBD / PlotCount
                    LastDataSumExpDuffLittRow.TotalDep = TotalDepth / PlotCount
                End If
                If FuelBedCount > 0 And PlotCount > 0 Then LastDataSumExpDuffLittRow.FuelBedDep = FuelBedDepth / PlotCount
                'add row to the DataTable
                WorkingDataset.DataSumExpDuffLitt_Strata.AddDataSumExpDuffLitt_StrataRow(LastDataSumExpDuffLittRow)
            End If
        Catch ex As Exception
            ' A failure is logged and the method returns normally. Strata rows added before the
            ' failure remain in the table.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Summarises pile data either per group or per stratum, depending on StrataReport, then
    ''' converts the resulting summary rows in place when the metric option is selected.
    ''' </summary>
    Private Sub FillPilesSummaryData(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal StrataReport As Boolean)

        ' A new list is built on every call, so changes a summary routine makes to it do not carry
        ' over to the next call.
        Try
            'We need to group it by some common columns therefore easier to group the data table first

            Dim GroupColumns As New List(Of String)

            'Common columns in EVERY Table:
            GroupColumns.Add(WorkingDataset.Piles_Data.StrataColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.Piles_Data.PlotCountColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.Piles_Data.RegUnitColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.Piles_Data.ProjUnitColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.Piles_Data.MacroplotColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.Piles_Data.MonStatusOrdColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.Piles_Data.MonStatusColumn.ColumnName)

            FillDataDefinition(WorkingDataset)

            Dim PlotError As Boolean
            'No error checking yet
            FillPiles_DataTable(WorkingDataset, PlotError)

            ' StrataReport selects both the summary routine and, below, the table whose rows are
            ' converted. The two choices must stay aligned.
            If StrataReport = False Then
                FillPiles_DataSum(WorkingDataset, GroupColumns)
            Else
                FillPiles_DataSumStrata(WorkingDataset, GroupColumns)
            End If

            'Convert to metric
            If StrataReport = False Then
                ' Conversion runs after summarising, on the summary table that was just filled.
                ' Only non-null fields are scaled, so missing values stay null.
                If radMetric.Checked = True Then

                    For Each row As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_PilesRow In WorkingDataset.DataSum_Piles.Rows

                        ' Area, load and mass each use their own fixed factor, and machine and
                        ' hand piles use the same three factors.
                        If row.IsMachinePileAreaNull = False Then row.MachinePileArea = row.MachinePileArea * 0.0929
                        If row.IsMachinePileLoadNull = False Then row.MachinePileLoad = row.MachinePileLoad * 0.22417
                        If row.IsMachinePileMassNull = False Then row.MachinePileMass = row.MachinePileMass * 0.90718

                        If row.IsHandPileAreaNull = False Then row.HandPileArea = row.HandPileArea * 0.0929
                        If row.IsHandPileLoadNull = False Then row.HandPileLoad = row.HandPileLoad * 0.22417
                        If row.IsHandPileMassNull = False Then row.HandPileMass = row.HandPileMass * 0.90718

                    Next
                End If
            Else
                ' Strata rows get the same factors as the per-group rows above, so a change to one
                ' factor must be made in both loops.
                If radMetric.Checked = True Then

                    For Each row As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_PilesStrataRow In WorkingDataset.DataSum_PilesStrata.Rows

                        If row.IsMachinePileAreaNull = False Then row.MachinePileArea = row.MachinePileArea * 0.0929
                        If row.IsMachinePileLoadNull = False Then row.MachinePileLoad = row.MachinePileLoad * 0.22417
                        If row.IsMachinePileMassNull = False Then row.MachinePileMass = row.MachinePileMass * 0.90718

                        If row.IsHandPileAreaNull = False Then row.HandPileArea = row.HandPileArea * 0.0929
                        If row.IsHandPileLoadNull = False Then row.HandPileLoad = row.HandPileLoad * 0.22417
                        If row.IsHandPileMassNull = False Then row.HandPileMass = row.HandPileMass * 0.90718

                    Next
                End If
            End If

        Catch ex As Exception
            ' A failure is logged and the method returns normally. Any rows already summarised or
            ' converted keep their state at that point.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try


    End Sub

End Class
End Namespace
