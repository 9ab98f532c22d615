' Averages biomass and fuel measures per stratum, and fills the photo load summary tables. Both
' methods work on a summary dataset passed in by the caller and add their result rows to its
' tables. The strata method sorts the already filled DataSum_Biomass_Fuels table on the grouping
' columns. It then walks the sorted copy once, closing a group whenever the key changes and
' writing one row of per-measure means for each group. The photo load method fills its source
' tables, builds the plot-level sums and optionally the strata sums, and then scales the load
' values when the metric radio button is checked. Neither method rethrows; any exception goes to
' LogExceptionInFunction.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSetTableAdapters
Imports System.Text
Imports System.Collections.Generic
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports Microsoft.VisualBasic
Imports System.Windows
Imports PELTALIN.ClassLibrary.WinControls
Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits AbstractBuilderControl

#Region "Form Controls"

#Region "radio buttons"


#End Region

#End Region

#Region "Sums and Means"

#Region "Strata"
    ''' <summary>
    ''' Writes one DataSum_Biomass_Fuels_Strata row per distinct combination of groupColumns values.
    ''' Each measure column of that row holds the mean of its non-null values across the group's
    ''' DataSum_Biomass_Fuels rows. groupColumns is the caller's own list instance, so removing
    ''' Macroplot below also changes the list the caller holds after this returns.
    ''' </summary>
    Private Sub FillBiomassFuels_DataSumStrata(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

        Try
            '***********************************************************************
            '*
            '* Purpose: Produce strata summary data table for the biomass/fuels
            '*          summary data. (DataSum_Biomass_Fuels_Strata)
            '*
            '***********************************************************************
            Dim DatasumString As New StringBuilder
            ' The strata row for the group being built. It stays Nothing until the first input row
            ' is read, so the first row always opens a group, and the final flush only runs if at
            ' least one group was opened.
            Dim mDataSumBiomassFuelsStrataRow As DataSum_Biomass_Fuels_StrataRow = Nothing
            ' True means the current input row matched the open group on every group column. False
            ' means any open group must be closed and a new one started.
            Dim NewRecord As Boolean = False

            ' Removing Macroplot from the key makes each strata row span all macroplots that share
            ' the remaining key values. The column name is taken from CF_Data, not from
            ' DataSum_Biomass_Fuels.
            If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)

            ' Builds a sort expression such as "Strata ASC, MonStatus ASC" from the remaining
            ' group columns. An empty list gives an empty sort, which leaves the view in its
            ' existing order.
            For Each col In groupColumns
                If DatasumString.Length > 0 Then DatasumString.Append(", ")
                DatasumString.Append(col)
                DatasumString.Append(" ASC")
            Next
            ' Sorting is required because each row is only compared with the open group. Rows with
            ' equal keys must be adjacent, or one group would be split into several strata rows.
            ' The sort stays set on the table's DefaultView after this method returns.
            WorkingDataset.DataSum_Biomass_Fuels.DefaultView.Sort = DatasumString.ToString
            Dim df As DataView = WorkingDataset.DataSum_Biomass_Fuels.DefaultView
            ' ToTable takes a snapshot in the sorted order, so the loop reads a copy and not the
            ' live table.
            Dim dt As DataTable = WorkingDataset.DataSum_Biomass_Fuels.DefaultView.ToTable
            ' Each measure keeps its own total and count, so its mean divides only by the rows
            ' where that measure is present, not by the group's row count.
            Dim totDuff As Double = 0
            Dim totUppDuff As Double = 0
            Dim totLowDuff As Double = 0
            Dim totLitter As Double = 0
            Dim totLichen As Double = 0
            Dim totLiveMoss As Double = 0
            Dim totDeadMoss As Double = 0
            Dim totOneHr As Double = 0
            Dim totTenHr As Double = 0
            Dim totHunHr As Double = 0
            Dim totThouHrSnd As Double = 0
            Dim totThouHrRott As Double = 0
            Dim totGT3To9Snd As Double = 0
            Dim totGT3To9Rott As Double = 0
            Dim totGT9To20Snd As Double = 0
            Dim totGT9To20Rott As Double = 0
            Dim totGT20Snd As Double = 0
            Dim totGT20Rott As Double = 0
            Dim totGrass As Double = 0
            Dim totShrub As Double = 0
            Dim totPiles As Double = 0
            Dim totCanFuel As Double = 0
            Dim totStandHt As Double = 0
            Dim totCanBaseHt As Double = 0
            Dim totCanFuelBD As Double = 0
            Dim Duffcnt As Integer = 0
            Dim UppDuffcnt As Integer = 0
            Dim LowDuffcnt As Integer = 0
            Dim Littercnt As Integer = 0
            Dim Lichencnt As Integer = 0
            Dim LiveMosscnt As Integer = 0
            Dim DeadMosscnt As Integer = 0
            Dim OneHrcnt As Integer = 0
            Dim TenHrcnt As Integer = 0
            Dim HunHrcnt As Integer = 0
            Dim ThouHrSndcnt As Integer = 0
            Dim ThouHrRottcnt As Integer = 0
            Dim GT3To9Sndcnt As Integer = 0
            Dim GT3To9Rottcnt As Integer = 0
            Dim GT9To20Sndcnt As Integer = 0
            Dim GT9To20Rottcnt As Integer = 0
            Dim GT20Sndcnt As Integer = 0
            Dim GT20Rottcnt As Integer = 0
            Dim Grasscnt As Integer = 0
            Dim Shrubcnt As Integer = 0
            Dim Pilescnt As Integer = 0
            Dim CanFuelcnt As Integer = 0
            Dim StandHtcnt As Integer = 0
            Dim CanBaseHtcnt As Integer = 0
            Dim CanFuelBDcnt As Integer = 0


            ' Control-break pass: a row either joins the open group or closes it and starts a new
            ' one. Its measures are then added to the totals in both cases.
            For Each r As DataRow In dt.Rows
                ' Reset before each row, so a row with no open group (the first row) falls through
                ' as a new group.
                NewRecord = False
                If mDataSumBiomassFuelsStrataRow IsNot Nothing Then
                    NewRecord = True
                    ' The first False from CompareColumnValues ends the scan, so a row stays in
                    ' the group only if every group column compares True. With an empty
                    ' groupColumns list, NewRecord stays True and every row lands in a single
                    ' group.
                    For Each col In groupColumns
                        NewRecord = CompareColumnValues(r.Item(col), mDataSumBiomassFuelsStrataRow.Item(col))
                        If NewRecord = False Then Exit For
                    Next
                    If NewRecord = False Then
                        ' A mean is written only for measures with at least one value; the others
                        ' are left unassigned on the row. Example: Duff values 2, null and 4 give
                        ' a total of 6 and a count of 2, so the mean is 3.
                        If Duffcnt > 0 Then mDataSumBiomassFuelsStrataRow.Duff = totDuff / Duffcnt
                        If UppDuffcnt > 0 Then mDataSumBiomassFuelsStrataRow.UppDuff = totUppDuff / UppDuffcnt
                        If LowDuffcnt > 0 Then mDataSumBiomassFuelsStrataRow.LowDuff = totLowDuff / LowDuffcnt
                        If Littercnt > 0 Then mDataSumBiomassFuelsStrataRow.Litter = totLitter / Littercnt
                        If Lichencnt > 0 Then mDataSumBiomassFuelsStrataRow.Lichen = totLichen / Lichencnt
                        If LiveMosscnt > 0 Then mDataSumBiomassFuelsStrataRow.LiveMoss = totLiveMoss / LiveMosscnt
                        If DeadMosscnt > 0 Then mDataSumBiomassFuelsStrataRow.DeadMoss = totDeadMoss / DeadMosscnt
                        If OneHrcnt > 0 Then mDataSumBiomassFuelsStrataRow.OneHr = totOneHr / OneHrcnt
                        If TenHrcnt > 0 Then mDataSumBiomassFuelsStrataRow.TenHr = totTenHr / TenHrcnt
                        If HunHrcnt > 0 Then mDataSumBiomassFuelsStrataRow.HunHr = totHunHr / HunHrcnt
                        If ThouHrSndcnt > 0 Then mDataSumBiomassFuelsStrataRow.ThouHrSnd = totThouHrSnd / ThouHrSndcnt
                        If ThouHrRottcnt > 0 Then mDataSumBiomassFuelsStrataRow.ThouHrRott = totThouHrRott / ThouHrRottcnt
                        If GT3To9Sndcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT3To9Snd = totGT3To9Snd / GT3To9Sndcnt
                        If GT3To9Rottcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT3To9Rott = totGT3To9Rott / GT3To9Rottcnt
                        If GT9To20Sndcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT9To20Snd = totGT9To20Snd / GT9To20Sndcnt
                        If GT9To20Rottcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT9To20Rott = totGT9To20Rott / GT9To20Rottcnt
                        If GT20Sndcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT20Snd = totGT20Snd / GT20Sndcnt
                        If GT20Rottcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT20Rott = totGT20Rott / GT20Rottcnt
                        If Grasscnt > 0 Then mDataSumBiomassFuelsStrataRow.Grass = totGrass / Grasscnt
                        If Shrubcnt > 0 Then mDataSumBiomassFuelsStrataRow.Shrub = totShrub / Shrubcnt
                        If Pilescnt > 0 Then mDataSumBiomassFuelsStrataRow.Piles = totPiles / Pilescnt
                        If CanFuelcnt > 0 Then mDataSumBiomassFuelsStrataRow.CanFuel = totCanFuel / CanFuelcnt
                        If StandHtcnt > 0 Then mDataSumBiomassFuelsStrataRow.StandHt = totStandHt / StandHtcnt
                        If CanBaseHtcnt > 0 Then mDataSumBiomassFuelsStrataRow.CanBaseHt = totCanBaseHt / CanBaseHtcnt
                        If CanFuelBDcnt > 0 Then mDataSumBiomassFuelsStrataRow.CanFuelBD = totCanFuelBD / CanFuelBDcnt
                        ' The row is added to the table only when its group closes, after all its
                        ' means have been set.
                        WorkingDataset.DataSum_Biomass_Fuels_Strata.AddDataSum_Biomass_Fuels_StrataRow(mDataSumBiomassFuelsStrataRow)
                    End If
                End If
                If NewRecord = False Then
                    ' The new row is created from the strata table but not added until its group
                    ' closes. Its key values come from the first row of the group.
                    mDataSumBiomassFuelsStrataRow = WorkingDataset.DataSum_Biomass_Fuels_Strata.NewDataSum_Biomass_Fuels_StrataRow
                    For Each col In groupColumns
                        ' DBNull key values are skipped, so those columns keep the new row's
                        ' default value.
                        If IsDBNull(r(col)) = False Then mDataSumBiomassFuelsStrataRow.Item(col) = r.Item(col)
                    Next
                    ' Totals and counts must be zeroed here, or the previous group's values would
                    ' carry into the new group's means.
                    totDuff = 0
                    totUppDuff = 0
                    totLowDuff = 0
                    totLitter = 0
                    totLichen = 0
                    totLiveMoss = 0
                    totDeadMoss = 0
                    totOneHr = 0
                    totTenHr = 0
                    totHunHr = 0
                    totThouHrSnd = 0
                    totThouHrRott = 0
                    totGT3To9Snd = 0
                    totGT3To9Rott = 0
                    totGT9To20Snd = 0
                    totGT9To20Rott = 0
                    totGT20Snd = 0
                    totGT20Rott = 0
                    totGrass = 0
                    totShrub = 0
                    totPiles = 0
                    totCanFuel = 0
                    totStandHt = 0
                    totCanBaseHt = 0
                    totCanFuelBD = 0
                    Duffcnt = 0
                    UppDuffcnt = 0
                    LowDuffcnt = 0
                    Littercnt = 0
                    Lichencnt = 0
                    LiveMosscnt = 0
                    DeadMosscnt = 0
                    OneHrcnt = 0
                    TenHrcnt = 0
                    HunHrcnt = 0
                    ThouHrSndcnt = 0
                    ThouHrRottcnt = 0
                    GT3To9Sndcnt = 0
                    GT3To9Rottcnt = 0
                    GT9To20Sndcnt = 0
                    GT9To20Rottcnt = 0
                    GT20Sndcnt = 0
                    GT20Rottcnt = 0
                    Grasscnt = 0
                    Shrubcnt = 0
                    Pilescnt = 0
                    CanFuelcnt = 0
                    StandHtcnt = 0
                    CanBaseHtcnt = 0
                    CanFuelBDcnt = 0

                End If
                ' Runs for every row, including the one that just opened a group, so that row's
                ' values are counted in its own group. Each non-null cell is added to its running
                ' total, and that measure's count goes up by one.
                If r.IsNull("Duff") = False Then
                    ' r.Item returns Object, so the addition to the Double total is resolved at
                    ' run time.
                    totDuff += r.Item("Duff")
                    Duffcnt += 1
                End If
                If r.IsNull("UppDuff") = False Then
                    totUppDuff += r.Item("UppDuff")
                    UppDuffcnt += 1
                End If
                If r.IsNull("LowDuff") = False Then
                    totLowDuff += r.Item("LowDuff")
                    LowDuffcnt += 1
                End If
                If r.IsNull("Litter") = False Then
                    totLitter += r.Item("Litter")
                    Littercnt += 1
                End If
                If r.IsNull("Lichen") = False Then
                    totLichen += r.Item("Lichen")
                    Lichencnt += 1
                End If
                If r.IsNull("LiveMoss") = False Then
                    totLiveMoss += r.Item("LiveMoss")
                    LiveMosscnt += 1
                End If
                If r.IsNull("DeadMoss") = False Then
                    totDeadMoss += r.Item("DeadMoss")
                    DeadMosscnt += 1
                End If
                If r.IsNull("OneHr") = False Then
                    totOneHr += r.Item("OneHr")
                    OneHrcnt += 1
                End If
                If r.IsNull("TenHr") = False Then
                    totTenHr += r.Item("TenHr")
                    TenHrcnt += 1
                End If
                If r.IsNull("HunHr") = False Then
                    totHunHr += r.Item("HunHr")
                    HunHrcnt += 1
                End If
                If r.IsNull("ThouHrSnd") = False Then
                    totThouHrSnd += r.Item("ThouHrSnd")
                    ThouHrSndcnt += 1
                End If
                If r.IsNull("ThouHrRott") = False Then
                    totThouHrRott += r.Item("ThouHrRott")
                    ThouHrRottcnt += 1
                End If
                If r.IsNull("GT3To9Snd") = False Then
                    totGT3To9Snd += r.Item("GT3To9Snd")
                    GT3To9Sndcnt += 1
                End If
                If r.IsNull("GT3To9Rott") = False Then
                    totGT3To9Rott += r.Item("GT3To9Rott")
                    GT3To9Rottcnt += 1
                End If
                If r.IsNull("GT9To20Snd") = False Then
                    totGT9To20Snd += r.Item("GT9To20Snd")
                    GT9To20Sndcnt += 1
                End If
                If r.IsNull("GT9To20Rott") = False Then
                    totGT9To20Rott += r.Item("GT9To20Rott")
                    GT9To20Rottcnt += 1
                End If
                If r.IsNull("GT20Snd") = False Then
                    totGT20Snd += r.Item("GT20Snd")
                    GT20Sndcnt += 1
                End If
                If r.IsNull("GT20Rott") = False Then
                    totGT20Rott += r.Item("GT20Rott")
                    GT20Rottcnt += 1
                End If
                If r.IsNull("Grass") = False Then
                    totGrass += r.Item("Grass")
                    Grasscnt += 1
                End If
                If r.IsNull("Shrub") = False Then
                    totShrub += r.Item("Shrub")
                    Shrubcnt += 1
                End If
                If r.IsNull("Piles") = False Then
                    totPiles += r.Item("Piles")
                    Pilescnt += 1
                End If
                If r.IsNull("CanFuel") = False Then
                    totCanFuel += r.Item("CanFuel")
                    CanFuelcnt += 1
                End If
                If r.IsNull("StandHt") = False Then
                    totStandHt += r.Item("StandHt")
                    StandHtcnt += 1
                End If
                If r.IsNull("CanBaseHt") = False Then
                    totCanBaseHt += r.Item("CanBaseHt")
                    CanBaseHtcnt += 1
                End If
                If r.IsNull("CanFuelBD") = False Then
                    totCanFuelBD += r.Item("CanFuelBD")
                    CanFuelBDcnt += 1
                End If
            Next
            'Insert last row
            If mDataSumBiomassFuelsStrataRow IsNot Nothing Then
                ' The loop only closes a group when a row with a different key arrives, so the
                ' last group is finished and added here. When the input table is empty, the row is
                ' still Nothing and nothing is added.
                If Duffcnt > 0 Then mDataSumBiomassFuelsStrataRow.Duff = totDuff / Duffcnt
                If UppDuffcnt > 0 Then mDataSumBiomassFuelsStrataRow.UppDuff = totUppDuff / UppDuffcnt
                If LowDuffcnt > 0 Then mDataSumBiomassFuelsStrataRow.LowDuff = totLowDuff / LowDuffcnt
                If Littercnt > 0 Then mDataSumBiomassFuelsStrataRow.Litter = totLitter / Littercnt
                If Lichencnt > 0 Then mDataSumBiomassFuelsStrataRow.Lichen = totLichen / Lichencnt
                If LiveMosscnt > 0 Then mDataSumBiomassFuelsStrataRow.LiveMoss = totLiveMoss / LiveMosscnt
                If DeadMosscnt > 0 Then mDataSumBiomassFuelsStrataRow.DeadMoss = totDeadMoss / DeadMosscnt
                If OneHrcnt > 0 Then mDataSumBiomassFuelsStrataRow.OneHr = totOneHr / OneHrcnt
                If TenHrcnt > 0 Then mDataSumBiomassFuelsStrataRow.TenHr = totTenHr / TenHrcnt
                If HunHrcnt > 0 Then mDataSumBiomassFuelsStrataRow.HunHr = totHunHr / HunHrcnt
                If ThouHrSndcnt > 0 Then mDataSumBiomassFuelsStrataRow.ThouHrSnd = totThouHrSnd / ThouHrSndcnt
                If ThouHrRottcnt > 0 Then mDataSumBiomassFuelsStrataRow.ThouHrRott = totThouHrRott / ThouHrRottcnt
                If GT3To9Sndcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT3To9Snd = totGT3To9Snd / GT3To9Sndcnt
                If GT3To9Rottcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT3To9Rott = totGT3To9Rott / GT3To9Rottcnt
                If GT9To20Sndcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT9To20Snd = totGT9To20Snd / GT9To20Sndcnt
                If GT9To20Rottcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT9To20Rott = totGT9To20Rott / GT9To20Rottcnt
                If GT20Sndcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT20Snd = totGT20Snd / GT20Sndcnt
                If GT20Rottcnt > 0 Then mDataSumBiomassFuelsStrataRow.GT20Rott = totGT20Rott / GT20Rottcnt
                If Grasscnt > 0 Then mDataSumBiomassFuelsStrataRow.Grass = totGrass / Grasscnt
                If Shrubcnt > 0 Then mDataSumBiomassFuelsStrataRow.Shrub = totShrub / Shrubcnt
                If Pilescnt > 0 Then mDataSumBiomassFuelsStrataRow.Piles = totPiles / Pilescnt
                If CanFuelcnt > 0 Then mDataSumBiomassFuelsStrataRow.CanFuel = totCanFuel / CanFuelcnt
                If StandHtcnt > 0 Then mDataSumBiomassFuelsStrataRow.StandHt = totStandHt / StandHtcnt
                If CanBaseHtcnt > 0 Then mDataSumBiomassFuelsStrataRow.CanBaseHt = totCanBaseHt / CanBaseHtcnt
                If CanFuelBDcnt > 0 Then mDataSumBiomassFuelsStrataRow.CanFuelBD = totCanFuelBD / CanFuelBDcnt
                WorkingDataset.DataSum_Biomass_Fuels_Strata.AddDataSum_Biomass_Fuels_StrataRow(mDataSumBiomassFuelsStrataRow)
            End If
        Catch ex As Exception
            ' The exception is logged and swallowed. Strata rows already added before the failure
            ' remain in the table, and the caller gets no signal.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Fills the photo load tables for either a plot-level report or a strata report. It then
    ''' scales the load columns of the table that report uses when radMetric is checked.
    ''' </summary>
    Private Sub FillPhotoLoadSummaryData(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal StrataReport As Boolean)

        Try
            '***********************************************************************
            '*
            '* Purpose: Fill PhotoLoad summary table.
            '*
            '***********************************************************************
            Dim GroupColumns As New List(Of String)
            ' The grouping key is eight PhotoLoad_Data columns, in this order. The same list
            ' instance is passed to both sum methods below.
            GroupColumns.Add(WorkingDataset.PhotoLoad_Data.StrataColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.PhotoLoad_Data.PlotCountColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.PhotoLoad_Data.RegUnitColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.PhotoLoad_Data.ProjUnitColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.PhotoLoad_Data.MacroplotColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.PhotoLoad_Data.MonStatusOrdColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.PhotoLoad_Data.MonStatusColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.PhotoLoad_Data.QuadratColumn.ColumnName)
            ' The definition and data tables are filled first, and the sum steps run only after
            ' both calls return.
            FillDataDefinition(WorkingDataset)
            FillPhotoLoad_DataTable(WorkingDataset)
            ' Both branches fill DataSumPhotoLoad. A strata report also fills the strata table
            ' afterwards with the same list instance, so any change the strata step makes to that
            ' list happens after the plot-level sums have used it.
            If StrataReport = False Then
                FillPhotoLoad_DataSum(WorkingDataset, GroupColumns)
            Else
                FillPhotoLoad_DataSum(WorkingDataset, GroupColumns)
                FillPhotoLoad_DataSumStrata(WorkingDataset, GroupColumns)
            End If
            ' Only the table matching the report type is scaled. In a strata report,
            ' DataSumPhotoLoad is filled but left unscaled.
            If StrataReport = False Then
                ' Scaling happens only when the metric radio button is checked; otherwise the
                ' values stay as the sum steps produced them.
                If radMetric.Checked = True Then
                    For Each row As PELTALINSummaryDataSet.DataSumPhotoLoadRow In WorkingDataset.DataSumPhotoLoad.Rows
                        ' Each of the nine load columns is multiplied by 0.22417; for example, 10
                        ' becomes 2.2417. The null checks keep missing values null instead of
                        ' reading them, which would throw for a typed row.
                        If Not row.IsDuffNull Then row.Duff *= 0.22417
                        If Not row.IsLitterNull Then row.Litter *= 0.22417
                        If Not row.IsOneHrNull Then row.OneHr *= 0.22417
                        If Not row.IsTenHrNull Then row.TenHr *= 0.22417
                        If Not row.IsHunHrNull Then row.HunHr *= 0.22417
                        If Not row.IsThHrNull Then row.ThHr *= 0.22417
                        If Not row.IsShrubNull Then row.Shrub *= 0.22417
                        If Not row.IsHerbNull Then row.Herb *= 0.22417
                        If Not row.IsOtherNull Then row.Other *= 0.22417
                    Next
                End If
            Else
                If radMetric.Checked = True Then
                    ' Applies the same factor to the same nine columns on each strata row.
                    For Each row As PELTALINSummaryDataSet.DataSumPhotoLoad_StrataRow In WorkingDataset.DataSumPhotoLoad_Strata.Rows
                        If Not row.IsDuffNull Then row.Duff *= 0.22417
                        If Not row.IsLitterNull Then row.Litter *= 0.22417
                        If Not row.IsOneHrNull Then row.OneHr *= 0.22417
                        If Not row.IsTenHrNull Then row.TenHr *= 0.22417
                        If Not row.IsHunHrNull Then row.HunHr *= 0.22417
                        If Not row.IsThHrNull Then row.ThHr *= 0.22417
                        If Not row.IsShrubNull Then row.Shrub *= 0.22417
                        If Not row.IsHerbNull Then row.Herb *= 0.22417
                        If Not row.IsOtherNull Then row.Other *= 0.22417
                    Next
                End If
            End If

        Catch ex As Exception
            ' As in the strata method, the failure is logged and not rethrown. Tables filled
            ' before the error keep what they already hold.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
End Class
End Namespace
