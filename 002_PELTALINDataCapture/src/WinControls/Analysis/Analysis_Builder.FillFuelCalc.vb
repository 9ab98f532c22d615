' Collapses the rows of the dataset's FuelCalcTemp table into one FuelCalc row per run of equal
' values in the caller's grouping columns, averaging each fuel, pile and canopy value over the
' rows of that group. A copy of FuelCalcTemp is sorted by the grouping columns so that rows with
' equal keys sit next to each other, and the copy is then walked once. For the group in progress,
' the loop keeps a running sum and a non-null count for every value column. When a record's key
' differs from the open group, that group's averages are written into its output row and the row
' is added to FuelCalc before a new group starts; the last group is written after the loop. All
' working state is local, so the only shared state touched is WorkingDataset's FuelCalcTemp view
' and its FuelCalc table.
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.UserInfo.UserLevels
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.BarPostProcessing
Imports PELTALIN.GroundCoverCalculations
Imports PELTALIN.Utilities
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataCapture.CustomDataTypes
Imports PELTALIN.DataCapture.WinControls
Imports PELTALIN.DataCapture.WinControls.Analysis.FieldMapping
Imports PELTALIN.DataCapture.WinControls.Analysis.StandardCalculations
Imports PELTALIN.PELTALINWinForms
Imports PELTALIN.DataCapture.Utilities
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Data.SqlClient
Imports System.Text


Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits AbstractBuilderControl

#Region "FuelCalc"
    ''' <summary>
    ''' Requires every name in groupColumns, and every value column read below, to exist in
    ''' FuelCalcTemp, and the grouping columns to exist in FuelCalc too; a missing column makes the
    ''' row indexer throw, and the Catch ends the method. WorkingDataset is passed ByRef but never
    ''' reassigned, so the caller only sees rows added to its FuelCalc table. Nothing here clears or
    ''' checks FuelCalc first: output rows are only ever added.
    ''' </summary>
    Private Sub FillFuelCalc(ByRef WorkingDataset As PELTALINSummaryDataSet, groupColumns As List(Of String))
        ' Becomes the DataView sort string, one "Column ASC" term per grouping column, joined by
        ' commas.
        Dim SortExpression As New Text.StringBuilder

        ' Output row for the group being accumulated. It is Nothing until the first record is
        ' read, which is how the loop tells the first record apart from a group break. It is
        ' created detached and only joins FuelCalc through AddFuelCalcRow when its group closes.
        Dim CurrentFuelCalcRow As PELTALINSummaryDataSet.FuelCalcRow = Nothing
        ' Inside the loop, True means the current record has the same key as the open group. False
        ' means a new group must start, either because none is open yet or because the key
        ' changed.
        Dim addedToFuelCalc = False

        Try
            For Each groupColumn In groupColumns
                ' The separator is written before every term except the first, so the string never
                ' starts or ends with a comma. With an empty groupColumns the string stays empty,
                ' and assigning an empty Sort leaves the view unordered.
                If SortExpression.Length > 0 Then
                    SortExpression.Append(", ")
                End If
                ' For groupColumns {"PlotID", "Visit"} the loop builds "PlotID ASC, Visit ASC",
                ' which sorts by PlotID and then by Visit within equal PlotIDs.
                SortExpression.Append(groupColumn)
                SortExpression.Append(" ASC")
            Next

            ' Setting Sort on DefaultView also changes the view any other code reads through
            ' FuelCalcTemp.DefaultView, and the view stays sorted after this method returns. The
            ' sort is required because the loop only compares each record with the open group;
            ' unsorted, two rows with the same key that are not adjacent would produce two
            ' separate FuelCalc rows for that key.
            WorkingDataset.FuelCalcTemp.DefaultView.Sort = SortExpression.ToString()
            Dim dv As DataView = WorkingDataset.FuelCalcTemp.DefaultView

            ' ToTable copies the view's rows, in sorted order, into a new DataTable, so the loop
            ' walks a fixed snapshot. Rows added to WorkingDataset.FuelCalc during the loop go to
            ' a different table and cannot disturb the iteration.
            Dim FuelCalc As DataTable = dv.ToTable()

            ' Each Double declared here is the running sum of one source column for the open
            ' group. Each pairs with an Integer count, declared further down, of how many rows
            ' gave a non-null value; at close-out the output value is sum divided by count.
            Dim DuffLoad As Double = 0.0

            Dim DuffDepth As Double = 0.0

            Dim LitterLoad As Double = 0.0

            Dim OneHour As Double = 0.0

            Dim TenHour As Double = 0.0

            Dim HundredHour As Double = 0.0

            ' Twenty-five ThousandHour sums follow, one for each Dc1 to Dc5 by Sz1 to Sz5
            ' combination. Each is handled exactly like the single-value columns, with its own
            ' sum, count, reset and close-out line.
            Dim ThousandHourDc1Sz1 As Double = 0.0

            Dim ThousandHourDc2Sz1 As Double = 0.0

            Dim ThousandHourDc3Sz1 As Double = 0.0

            Dim ThousandHourDc4Sz1 As Double = 0.0

            Dim ThousandHourDc5Sz1 As Double = 0.0

            Dim ThousandHourDc1Sz2 As Double = 0.0

            Dim ThousandHourDc2Sz2 As Double = 0.0

            Dim ThousandHourDc3Sz2 As Double = 0.0

            Dim ThousandHourDc4Sz2 As Double = 0.0

            Dim ThousandHourDc5Sz2 As Double = 0.0

            Dim ThousandHourDc1Sz3 As Double = 0.0

            Dim ThousandHourDc2Sz3 As Double = 0.0

            Dim ThousandHourDc3Sz3 As Double = 0.0

            Dim ThousandHourDc4Sz3 As Double = 0.0

            Dim ThousandHourDc5Sz3 As Double = 0.0

            Dim ThousandHourDc1Sz4 As Double = 0.0

            Dim ThousandHourDc2Sz4 As Double = 0.0

            Dim ThousandHourDc3Sz4 As Double = 0.0

            Dim ThousandHourDc4Sz4 As Double = 0.0

            Dim ThousandHourDc5Sz4 As Double = 0.0

            Dim ThousandHourDc1Sz5 As Double = 0.0

            Dim ThousandHourDc2Sz5 As Double = 0.0

            Dim ThousandHourDc3Sz5 As Double = 0.0

            Dim ThousandHourDc4Sz5 As Double = 0.0

            Dim ThousandHourDc5Sz5 As Double = 0.0

            Dim GrassLoadDead As Double = 0.0

            Dim GrassLoadLive As Double = 0.0

            Dim ShrubLoadDead As Double = 0.0

            Dim ShrubLoadLive As Double = 0.0

            Dim LichenLoad As Double = 0.0

            Dim LiveMossLoad As Double = 0.0

            Dim DeadMossLoad As Double = 0.0

            Dim FuelBedDepth As Double = 0.0

            ' The pile values are averaged like every other column. TotalPileArea and
            ' TotalPileMass in the output are therefore means over the group's rows, not totals
            ' across the group.
            Dim TotalPileArea As Double = 0.0

            Dim FractionGroundAreaPileCovered As Double = 0.0

            Dim TotalPileMass As Double = 0.0

            Dim PileLoadWholePlot As Double = 0.0

            Dim StandHeight As Double = 0.0

            Dim CanopyBaseHeight As Double = 0.0

            Dim CanopyBulkDensity As Double = 0.0

            Dim CanopyCover As Double = 0.0

            ' Not averaged: this holds the most recent non-null SurfaceFuelModel text seen in the
            ' open group, or the empty string if the group has none.
            Dim SurfaceFuelModel As String = ""

            ' Counts are kept per column rather than per row because a column can be null in some
            ' rows of a group and filled in others, and dividing by the row count would pull the
            ' average toward zero. For a group whose DuffLoad values are 2.0, null and 4.0,
            ' DuffCount ends at 2 and the output is 6.0 / 2 = 3.0, not 6.0 / 3 = 2.0.
            Dim DuffCount As Integer = 0

            Dim DuffDepthCount As Integer = 0

            Dim LitterCount As Integer = 0

            Dim OneHourCount As Integer = 0

            Dim TenHourCount As Integer = 0

            Dim HundredHourCount As Integer = 0

            ' A count still at zero when the group closes means the matching output column is
            ' never assigned, so it keeps whatever default the new row was given.
            Dim ThousandHourDc1Sz1Count As Integer = 0

            Dim ThousandHourDc2Sz1Count As Integer = 0

            Dim ThousandHourDc3Sz1Count As Integer = 0

            Dim ThousandHourDc4Sz1Count As Integer = 0

            Dim ThousandHourDc5Sz1Count As Integer = 0

            Dim ThousandHourDc1Sz2Count As Integer = 0

            Dim ThousandHourDc2Sz2Count As Integer = 0

            Dim ThousandHourDc3Sz2Count As Integer = 0

            Dim ThousandHourDc4Sz2Count As Integer = 0

            Dim ThousandHourDc5Sz2Count As Integer = 0

            Dim ThousandHourDc1Sz3Count As Integer = 0

            Dim ThousandHourDc2Sz3Count As Integer = 0

            Dim ThousandHourDc3Sz3Count As Integer = 0

            Dim ThousandHourDc4Sz3Count As Integer = 0

            Dim ThousandHourDc5Sz3Count As Integer = 0

            Dim ThousandHourDc1Sz4Count As Integer = 0

            Dim ThousandHourDc2Sz4Count As Integer = 0

            Dim ThousandHourDc3Sz4Count As Integer = 0

            Dim ThousandHourDc4Sz4Count As Integer = 0

            Dim ThousandHourDc5Sz4Count As Integer = 0

            Dim ThousandHourDc1Sz5Count As Integer = 0

            Dim ThousandHourDc2Sz5Count As Integer = 0

            Dim ThousandHourDc3Sz5Count As Integer = 0

            Dim ThousandHourDc4Sz5Count As Integer = 0

            Dim ThousandHourDc5Sz5Count As Integer = 0

            Dim GrassLoadDeadCount As Integer = 0

            Dim GrassLoadLiveCount As Integer = 0

            Dim ShrubLoadDeadCount As Integer = 0

            Dim ShrubLoadLiveCount As Integer = 0

            Dim LichenLoadCount As Integer = 0

            Dim LiveMossLoadCount As Integer = 0

            Dim DeadMossLoadCount As Integer = 0

            Dim FuelBedDepthCount As Integer = 0

            Dim TotalPileAreaCount As Integer = 0

            Dim FractionGroundAreaPileCoveredCount As Integer = 0

            Dim TotalPileMassCount As Integer = 0

            Dim PileLoadWholePlotCount As Integer = 0

            Dim StandHeightCount As Integer = 0

            Dim CanopyBaseHeightCount As Integer = 0

            Dim CanopyBulkDensityCount As Integer = 0

            Dim CanopyCoverCount As Integer = 0

            ' Each pass does three things in a fixed order: close the open group if this record's
            ' key differs, open a new group if needed, then add this record's values to the sums.
            ' Closing has to come before the reset, or the finished group's sums would be cleared
            ' before they were written out.
            For Each CurrentRecord As DataRow In FuelCalc.Rows
                ' Cleared for every record; only the key comparison below can set it back to True.
                addedToFuelCalc = False

                ' The first record skips the comparison entirely and falls through to the
                ' new-group branch with addedToFuelCalc still False.
                If Not CurrentFuelCalcRow Is Nothing Then
                    ' Starts as True so that, with an empty groupColumns list, the comparison loop
                    ' never runs and every record counts as part of the first group. That case
                    ' yields a single FuelCalc row averaged over the whole table.
                    addedToFuelCalc = True
                    For Each groupColumn In groupColumns
                        ' CompareColumnValues decides equality one grouping column at a time,
                        ' against the values copied into the open output row. The first mismatch
                        ' ends the check, so the key only counts as equal when every grouping
                        ' column matches. Null key values are not copied into that row, so for
                        ' such a column the record is compared with the row's default instead.
                        addedToFuelCalc = CompareColumnValues(CurrentRecord(groupColumn), CurrentFuelCalcRow(groupColumn))
                        If Not addedToFuelCalc Then Exit For
                    Next

                    ' The key changed, so the open group is complete. Its averages are written and
                    ' its row added before this record is used to start the next group.
                    If Not addedToFuelCalc Then
                        'we have all our FuelCalcs added here set them and add them to the dataset
                        If DuffCount > 0 Then CurrentFuelCalcRow.DuffLoad = CDec(DuffLoad) / DuffCount
                        ' CDec turns the Double sum into a Decimal before dividing by the Integer
                        ' count, so the division is done in Decimal. A sum outside the Decimal
                        ' range, or NaN, makes CDec throw, and the Catch then ends the whole
                        ' method with this group unsaved.
                        If DuffDepthCount > 0 Then CurrentFuelCalcRow.DuffDepth = CDec(DuffDepth) / DuffDepthCount
                        If LitterCount > 0 Then CurrentFuelCalcRow.LitterLoad = CDec(LitterLoad) / LitterCount
                        If OneHourCount > 0 Then CurrentFuelCalcRow.OneHour = CDec(OneHour) / OneHourCount
                        If TenHourCount > 0 Then CurrentFuelCalcRow.TenHour = CDec(TenHour) / TenHourCount
                        If HundredHourCount > 0 Then CurrentFuelCalcRow.HundredHour = CDec(HundredHour) / HundredHourCount
                        ' Here the ThousandHour lines run Dc-major, while the declarations and the
                        ' accumulation run Sz-major. The order has no effect because each output
                        ' column is independent, but any added class has to appear in the
                        ' declarations, both resets, the accumulation and both close-out blocks.
                        If ThousandHourDc1Sz1Count > 0 Then CurrentFuelCalcRow.ThousandHourDc1Sz1 = CDec(ThousandHourDc1Sz1) / ThousandHourDc1Sz1Count
                        If ThousandHourDc1Sz2Count > 0 Then CurrentFuelCalcRow.ThousandHourDc1Sz2 = CDec(ThousandHourDc1Sz2) / ThousandHourDc1Sz2Count
                        If ThousandHourDc1Sz3Count > 0 Then CurrentFuelCalcRow.ThousandHourDc1Sz3 = CDec(ThousandHourDc1Sz3) / ThousandHourDc1Sz3Count
                        If ThousandHourDc1Sz4Count > 0 Then CurrentFuelCalcRow.ThousandHourDc1Sz4 = CDec(ThousandHourDc1Sz4) / ThousandHourDc1Sz4Count
                        If ThousandHourDc1Sz5Count > 0 Then CurrentFuelCalcRow.ThousandHourDc1Sz5 = CDec(ThousandHourDc1Sz5) / ThousandHourDc1Sz5Count
                        If ThousandHourDc2Sz1Count > 0 Then CurrentFuelCalcRow.ThousandHourDc2Sz1 = CDec(ThousandHourDc2Sz1) / ThousandHourDc2Sz1Count
                        If ThousandHourDc2Sz2Count > 0 Then CurrentFuelCalcRow.ThousandHourDc2Sz2 = CDec(ThousandHourDc2Sz2) / ThousandHourDc2Sz2Count
                        If ThousandHourDc2Sz3Count > 0 Then CurrentFuelCalcRow.ThousandHourDc2Sz3 = CDec(ThousandHourDc2Sz3) / ThousandHourDc2Sz3Count
                        If ThousandHourDc2Sz4Count > 0 Then CurrentFuelCalcRow.ThousandHourDc2Sz4 = CDec(ThousandHourDc2Sz4) / ThousandHourDc2Sz4Count
                        If ThousandHourDc2Sz5Count > 0 Then CurrentFuelCalcRow.ThousandHourDc2Sz5 = CDec(ThousandHourDc2Sz5) / ThousandHourDc2Sz5Count
                        If ThousandHourDc3Sz1Count > 0 Then CurrentFuelCalcRow.ThousandHourDc3Sz1 = CDec(ThousandHourDc3Sz1) / ThousandHourDc3Sz1Count
                        If ThousandHourDc3Sz2Count > 0 Then CurrentFuelCalcRow.ThousandHourDc3Sz2 = CDec(ThousandHourDc3Sz2) / ThousandHourDc3Sz2Count
                        If ThousandHourDc3Sz3Count > 0 Then CurrentFuelCalcRow.ThousandHourDc3Sz3 = CDec(ThousandHourDc3Sz3) / ThousandHourDc3Sz3Count
                        If ThousandHourDc3Sz4Count > 0 Then CurrentFuelCalcRow.ThousandHourDc3Sz4 = CDec(ThousandHourDc3Sz4) / ThousandHourDc3Sz4Count
                        If ThousandHourDc3Sz5Count > 0 Then CurrentFuelCalcRow.ThousandHourDc3Sz5 = CDec(ThousandHourDc3Sz5) / ThousandHourDc3Sz5Count
                        If ThousandHourDc4Sz1Count > 0 Then CurrentFuelCalcRow.ThousandHourDc4Sz1 = CDec(ThousandHourDc4Sz1) / ThousandHourDc4Sz1Count
                        If ThousandHourDc4Sz2Count > 0 Then CurrentFuelCalcRow.ThousandHourDc4Sz2 = CDec(ThousandHourDc4Sz2) / ThousandHourDc4Sz2Count
                        If ThousandHourDc4Sz3Count > 0 Then CurrentFuelCalcRow.ThousandHourDc4Sz3 = CDec(ThousandHourDc4Sz3) / ThousandHourDc4Sz3Count
                        If ThousandHourDc4Sz4Count > 0 Then CurrentFuelCalcRow.ThousandHourDc4Sz4 = CDec(ThousandHourDc4Sz4) / ThousandHourDc4Sz4Count
                        If ThousandHourDc4Sz5Count > 0 Then CurrentFuelCalcRow.ThousandHourDc4Sz5 = CDec(ThousandHourDc4Sz5) / ThousandHourDc4Sz5Count
                        If ThousandHourDc5Sz1Count > 0 Then CurrentFuelCalcRow.ThousandHourDc5Sz1 = CDec(ThousandHourDc5Sz1) / ThousandHourDc5Sz1Count
                        If ThousandHourDc5Sz2Count > 0 Then CurrentFuelCalcRow.ThousandHourDc5Sz2 = CDec(ThousandHourDc5Sz2) / ThousandHourDc5Sz2Count
                        If ThousandHourDc5Sz3Count > 0 Then CurrentFuelCalcRow.ThousandHourDc5Sz3 = CDec(ThousandHourDc5Sz3) / ThousandHourDc5Sz3Count
                        If ThousandHourDc5Sz4Count > 0 Then CurrentFuelCalcRow.ThousandHourDc5Sz4 = CDec(ThousandHourDc5Sz4) / ThousandHourDc5Sz4Count
                        If ThousandHourDc5Sz5Count > 0 Then CurrentFuelCalcRow.ThousandHourDc5Sz5 = CDec(ThousandHourDc5Sz5) / ThousandHourDc5Sz5Count
                        ' Dead and live grass, and below them dead and live shrub, are written as
                        ' separate averages; no combined load is formed here.
                        If GrassLoadDeadCount > 0 Then CurrentFuelCalcRow.GrassLoadDead = CDec(GrassLoadDead) / GrassLoadDeadCount
                        If GrassLoadLiveCount > 0 Then CurrentFuelCalcRow.GrassLoadLive = CDec(GrassLoadLive) / GrassLoadLiveCount
                        If ShrubLoadDeadCount > 0 Then CurrentFuelCalcRow.ShrubLoadDead = CDec(ShrubLoadDead) / ShrubLoadDeadCount
                        If ShrubLoadLiveCount > 0 Then CurrentFuelCalcRow.ShrubLoadLive = CDec(ShrubLoadLive) / ShrubLoadLiveCount
                        If LichenLoadCount > 0 Then CurrentFuelCalcRow.LichenLoad = CDec(LichenLoad) / LichenLoadCount
                        If LiveMossLoadCount > 0 Then CurrentFuelCalcRow.LiveMossLoad = CDec(LiveMossLoad) / LiveMossLoadCount
                        If DeadMossLoadCount > 0 Then CurrentFuelCalcRow.DeadMossLoad = CDec(DeadMossLoad) / DeadMossLoadCount
                        If FuelBedDepthCount > 0 Then CurrentFuelCalcRow.FuelBedDepth = CDec(FuelBedDepth) / FuelBedDepthCount
                        ' Averaged like the load columns: with TotalPileArea values of 10 and 30
                        ' in a two-row group, the output is 20.
                        If TotalPileAreaCount > 0 Then CurrentFuelCalcRow.TotalPileArea = CDec(TotalPileArea) / TotalPileAreaCount
                        If FractionGroundAreaPileCoveredCount > 0 Then CurrentFuelCalcRow.FractionGroundAreaPileCovered = CDec(FractionGroundAreaPileCovered) / FractionGroundAreaPileCoveredCount
                        If TotalPileMassCount > 0 Then CurrentFuelCalcRow.TotalPileMass = CDec(TotalPileMass) / TotalPileMassCount
                        If PileLoadWholePlotCount > 0 Then CurrentFuelCalcRow.PileLoadWholePlot = CDec(PileLoadWholePlot) / PileLoadWholePlotCount
                        If StandHeightCount > 0 Then CurrentFuelCalcRow.StandHeight = CDec(StandHeight) / StandHeightCount
                        If CanopyBaseHeightCount > 0 Then CurrentFuelCalcRow.CanopyBaseHeight = CDec(CanopyBaseHeight) / CanopyBaseHeightCount
                        If CanopyBulkDensityCount > 0 Then CurrentFuelCalcRow.CanopyBulkDensity = CDec(CanopyBulkDensity) / CanopyBulkDensityCount
                        If CanopyCoverCount > 0 Then CurrentFuelCalcRow.CanopyCover = CDec(CanopyCover) / CanopyCoverCount
                        ' Assigned unconditionally, so a group with no non-null fuel model gets
                        ' the empty string rather than the column's default.
                        CurrentFuelCalcRow.SurfaceFuelModel = SurfaceFuelModel
                        ' After this call the row belongs to FuelCalc. CurrentFuelCalcRow still
                        ' refers to it until the new-group branch below replaces it, which happens
                        ' straight away because addedToFuelCalc is False on this path.
                        WorkingDataset.FuelCalc.AddFuelCalcRow(CurrentFuelCalcRow)
                    End If
                End If

                ' Runs for the first record and after every group break. It opens a new output row
                ' and clears every sum and count so the new group starts from nothing.
                If Not addedToFuelCalc Then
                    ' NewFuelCalcRow only builds a row with FuelCalc's schema; the row is not in
                    ' the table until AddFuelCalcRow. An exception while this group is being built
                    ' therefore leaves no partial row in FuelCalc.
                    CurrentFuelCalcRow = WorkingDataset.FuelCalc.NewFuelCalcRow()
                    'create a new fuel calc row
                    For Each groupColumn In groupColumns
                        ' Null key values are skipped, leaving the new row's default in that
                        ' column. Non-null values are copied from the group's first record, and
                        ' later records of the group are compared against them.
                        If Not IsDBNull(CurrentRecord(groupColumn)) Then
                            CurrentFuelCalcRow(groupColumn) = CurrentRecord(groupColumn)
                        End If
                    Next

                    'Set the values all back to zero
                    DuffLoad = 0.0
                    ' Every sum that feeds the close-out blocks must be reset here. A variable
                    ' left out would carry the previous group's total into the next group's
                    ' average.
                    DuffDepth = 0.0
                    LitterLoad = 0.0
                    OneHour = 0.0
                    TenHour = 0.0
                    HundredHour = 0.0
                    ThousandHourDc1Sz1 = 0.0
                    ThousandHourDc2Sz1 = 0.0
                    ThousandHourDc3Sz1 = 0.0
                    ThousandHourDc4Sz1 = 0.0
                    ThousandHourDc5Sz1 = 0.0
                    ThousandHourDc1Sz2 = 0.0
                    ThousandHourDc2Sz2 = 0.0
                    ThousandHourDc3Sz2 = 0.0
                    ThousandHourDc4Sz2 = 0.0
                    ThousandHourDc5Sz2 = 0.0
                    ThousandHourDc1Sz3 = 0.0
                    ThousandHourDc2Sz3 = 0.0
                    ThousandHourDc3Sz3 = 0.0
                    ThousandHourDc4Sz3 = 0.0
                    ThousandHourDc5Sz3 = 0.0
                    ThousandHourDc1Sz4 = 0.0
                    ThousandHourDc2Sz4 = 0.0
                    ThousandHourDc3Sz4 = 0.0
                    ThousandHourDc4Sz4 = 0.0
                    ThousandHourDc5Sz4 = 0.0
                    ThousandHourDc1Sz5 = 0.0
                    ThousandHourDc2Sz5 = 0.0
                    ThousandHourDc3Sz5 = 0.0
                    ThousandHourDc4Sz5 = 0.0
                    ThousandHourDc5Sz5 = 0.0
                    GrassLoadDead = 0.0
                    GrassLoadLive = 0.0
                    ShrubLoadDead = 0.0
                    ShrubLoadLive = 0.0
                    LichenLoad = 0.0
                    LiveMossLoad = 0.0
                    DeadMossLoad = 0.0
                    FuelBedDepth = 0.0
                    TotalPileArea = 0.0
                    FractionGroundAreaPileCovered = 0.0
                    TotalPileMass = 0.0
                    PileLoadWholePlot = 0.0
                    StandHeight = 0.0
                    CanopyBaseHeight = 0.0
                    CanopyCover = 0.0
                    CanopyBulkDensity = 0.0
                    ' Reset so that a group with no fuel model of its own cannot inherit the
                    ' previous group's value.
                    SurfaceFuelModel = ""

                    'Set all the counts back to zero
                    DuffCount = 0
                    ' Counts must be reset together with their sums. A stale count would divide
                    ' the new group's sum by too many rows.
                    DuffDepthCount = 0
                    LitterCount = 0
                    OneHourCount = 0
                    TenHourCount = 0
                    HundredHourCount = 0
                    ThousandHourDc1Sz1Count = 0
                    ThousandHourDc2Sz1Count = 0
                    ThousandHourDc3Sz1Count = 0
                    ThousandHourDc4Sz1Count = 0
                    ThousandHourDc5Sz1Count = 0
                    ThousandHourDc1Sz2Count = 0
                    ThousandHourDc2Sz2Count = 0
                    ThousandHourDc3Sz2Count = 0
                    ThousandHourDc4Sz2Count = 0
                    ThousandHourDc5Sz2Count = 0
                    ThousandHourDc1Sz3Count = 0
                    ThousandHourDc2Sz3Count = 0
                    ThousandHourDc3Sz3Count = 0
                    ThousandHourDc4Sz3Count = 0
                    ThousandHourDc5Sz3Count = 0
                    ThousandHourDc1Sz4Count = 0
                    ThousandHourDc2Sz4Count = 0
                    ThousandHourDc3Sz4Count = 0
                    ThousandHourDc4Sz4Count = 0
                    ThousandHourDc5Sz4Count = 0
                    ThousandHourDc1Sz5Count = 0
                    ThousandHourDc2Sz5Count = 0
                    ThousandHourDc3Sz5Count = 0
                    ThousandHourDc4Sz5Count = 0
                    ThousandHourDc5Sz5Count = 0
                    GrassLoadDeadCount = 0
                    GrassLoadLiveCount = 0
                    ShrubLoadDeadCount = 0
                    ShrubLoadLiveCount = 0
                    LichenLoadCount = 0
                    LiveMossLoadCount = 0
                    DeadMossLoadCount = 0
                    FuelBedDepthCount = 0
                    TotalPileAreaCount = 0
                    FractionGroundAreaPileCoveredCount = 0
                    TotalPileMassCount = 0
                    PileLoadWholePlotCount = 0
                    StandHeightCount = 0
                    CanopyBaseHeightCount = 0
                    CanopyBulkDensityCount = 0
                    CanopyCoverCount = 0
                End If

                ' Accumulation runs for every record, including the one that just opened a new
                ' group, so a group's first record is counted in that group. Null cells add to
                ' neither the sum nor the count. A non-null value that CType cannot turn into a
                ' Double throws, and the Catch ends the method.
                If Not CurrentRecord.IsNull("DuffLoad") Then
                    DuffLoad = DuffLoad + CType(CurrentRecord("DuffLoad"), Double)
                    DuffCount = DuffCount + 1
                End If
                ' DuffDepth has its own count separate from DuffCount, so a record with a load but
                ' no depth still adds to the load average and leaves the depth average alone.
                If Not CurrentRecord.IsNull("DuffDepth") Then
                    DuffDepth = DuffDepth + CType(CurrentRecord("DuffDepth"), Double)
                    DuffDepthCount = DuffDepthCount + 1
                End If

                If Not CurrentRecord.IsNull("LitterLoad") Then
                    LitterLoad = LitterLoad + CType(CurrentRecord("LitterLoad"), Double)
                    LitterCount = LitterCount + 1
                End If

                If Not CurrentRecord.IsNull("OneHour") Then
                    OneHour = OneHour + CType(CurrentRecord("OneHour"), Double)
                    OneHourCount = OneHourCount + 1
                End If

                If Not CurrentRecord.IsNull("TenHour") Then
                    TenHour = TenHour + CType(CurrentRecord("TenHour"), Double)
                    TenHourCount = TenHourCount + 1
                End If

                If Not CurrentRecord.IsNull("HundredHour") Then
                    HundredHour = HundredHour + CType(CurrentRecord("HundredHour"), Double)
                    HundredHourCount = HundredHourCount + 1
                End If

                ' Each ThousandHour class keeps its own sum and count, so a class recorded on only
                ' some rows is averaged over just those rows. For example, a class with values 1.5
                ' and 2.5 in two of four rows gives 2.0.
                If Not CurrentRecord.IsNull("ThousandHourDc1Sz1") Then
                    ThousandHourDc1Sz1 = ThousandHourDc1Sz1 + CType(CurrentRecord("ThousandHourDc1Sz1"), Double)
                    ThousandHourDc1Sz1Count = ThousandHourDc1Sz1Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc2Sz1") Then
                    ThousandHourDc2Sz1 = ThousandHourDc2Sz1 + CType(CurrentRecord("ThousandHourDc2Sz1"), Double)
                    ThousandHourDc2Sz1Count = ThousandHourDc2Sz1Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc3Sz1") Then
                    ThousandHourDc3Sz1 = ThousandHourDc3Sz1 + CType(CurrentRecord("ThousandHourDc3Sz1"), Double)
                    ThousandHourDc3Sz1Count = ThousandHourDc3Sz1Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc4Sz1") Then
                    ThousandHourDc4Sz1 = ThousandHourDc4Sz1 + CType(CurrentRecord("ThousandHourDc4Sz1"), Double)
                    ThousandHourDc4Sz1Count = ThousandHourDc4Sz1Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc5Sz1") Then
                    ThousandHourDc5Sz1 = ThousandHourDc5Sz1 + CType(CurrentRecord("ThousandHourDc5Sz1"), Double)
                    ThousandHourDc5Sz1Count = ThousandHourDc5Sz1Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc1Sz2") Then
                    ThousandHourDc1Sz2 = ThousandHourDc1Sz2 + CType(CurrentRecord("ThousandHourDc1Sz2"), Double)
                    ThousandHourDc1Sz2Count = ThousandHourDc1Sz2Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc2Sz2") Then
                    ThousandHourDc2Sz2 = ThousandHourDc2Sz2 + CType(CurrentRecord("ThousandHourDc2Sz2"), Double)
                    ThousandHourDc2Sz2Count = ThousandHourDc2Sz2Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc3Sz2") Then
                    ThousandHourDc3Sz2 = ThousandHourDc3Sz2 + CType(CurrentRecord("ThousandHourDc3Sz2"), Double)
                    ThousandHourDc3Sz2Count = ThousandHourDc3Sz2Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc4Sz2") Then
                    ThousandHourDc4Sz2 = ThousandHourDc4Sz2 + CType(CurrentRecord("ThousandHourDc4Sz2"), Double)
                    ThousandHourDc4Sz2Count = ThousandHourDc4Sz2Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc5Sz2") Then
                    ThousandHourDc5Sz2 = ThousandHourDc5Sz2 + CType(CurrentRecord("ThousandHourDc5Sz2"), Double)
                    ThousandHourDc5Sz2Count = ThousandHourDc5Sz2Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc1Sz3") Then
                    ThousandHourDc1Sz3 = ThousandHourDc1Sz3 + CType(CurrentRecord("ThousandHourDc1Sz3"), Double)
                    ThousandHourDc1Sz3Count = ThousandHourDc1Sz3Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc2Sz3") Then
                    ThousandHourDc2Sz3 = ThousandHourDc2Sz3 + CType(CurrentRecord("ThousandHourDc2Sz3"), Double)
                    ThousandHourDc2Sz3Count = ThousandHourDc2Sz3Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc3Sz3") Then
                    ThousandHourDc3Sz3 = ThousandHourDc3Sz3 + CType(CurrentRecord("ThousandHourDc3Sz3"), Double)
                    ThousandHourDc3Sz3Count = ThousandHourDc3Sz3Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc4Sz3") Then
                    ThousandHourDc4Sz3 = ThousandHourDc4Sz3 + CType(CurrentRecord("ThousandHourDc4Sz3"), Double)
                    ThousandHourDc4Sz3Count = ThousandHourDc4Sz3Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc5Sz3") Then
                    ThousandHourDc5Sz3 = ThousandHourDc5Sz3 + CType(CurrentRecord("ThousandHourDc5Sz3"), Double)
                    ThousandHourDc5Sz3Count = ThousandHourDc5Sz3Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc1Sz4") Then
                    ThousandHourDc1Sz4 = ThousandHourDc1Sz4 + CType(CurrentRecord("ThousandHourDc1Sz4"), Double)
                    ThousandHourDc1Sz4Count = ThousandHourDc1Sz4Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc2Sz4") Then
                    ThousandHourDc2Sz4 = ThousandHourDc2Sz4 + CType(CurrentRecord("ThousandHourDc2Sz4"), Double)
                    ThousandHourDc2Sz4Count = ThousandHourDc2Sz4Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc3Sz4") Then
                    ThousandHourDc3Sz4 = ThousandHourDc3Sz4 + CType(CurrentRecord("ThousandHourDc3Sz4"), Double)
                    ThousandHourDc3Sz4Count = ThousandHourDc3Sz4Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc4Sz4") Then
                    ThousandHourDc4Sz4 = ThousandHourDc4Sz4 + CType(CurrentRecord("ThousandHourDc4Sz4"), Double)
                    ThousandHourDc4Sz4Count = ThousandHourDc4Sz4Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc5Sz4") Then
                    ThousandHourDc5Sz4 = ThousandHourDc5Sz4 + CType(CurrentRecord("ThousandHourDc5Sz4"), Double)
                    ThousandHourDc5Sz4Count = ThousandHourDc5Sz4Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc1Sz5") Then
                    ThousandHourDc1Sz5 = ThousandHourDc1Sz5 + CType(CurrentRecord("ThousandHourDc1Sz5"), Double)
                    ThousandHourDc1Sz5Count = ThousandHourDc1Sz5Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc2Sz5") Then
                    ThousandHourDc2Sz5 = ThousandHourDc2Sz5 + CType(CurrentRecord("ThousandHourDc2Sz5"), Double)
                    ThousandHourDc2Sz5Count = ThousandHourDc2Sz5Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc3Sz5") Then
                    ThousandHourDc3Sz5 = ThousandHourDc3Sz5 + CType(CurrentRecord("ThousandHourDc3Sz5"), Double)
                    ThousandHourDc3Sz5Count = ThousandHourDc3Sz5Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc4Sz5") Then
                    ThousandHourDc4Sz5 = ThousandHourDc4Sz5 + CType(CurrentRecord("ThousandHourDc4Sz5"), Double)
                    ThousandHourDc4Sz5Count = ThousandHourDc4Sz5Count + 1
                End If

                If Not CurrentRecord.IsNull("ThousandHourDc5Sz5") Then
                    ThousandHourDc5Sz5 = ThousandHourDc5Sz5 + CType(CurrentRecord("ThousandHourDc5Sz5"), Double)
                    ThousandHourDc5Sz5Count = ThousandHourDc5Sz5Count + 1
                End If

                ' Live and dead grass are summed separately. A record with only one of them filled
                ' affects only that average.
                If Not CurrentRecord.IsNull("GrassLoadDead") Then
                    GrassLoadDead = GrassLoadDead + CType(CurrentRecord("GrassLoadDead"), Double)
                    GrassLoadDeadCount = GrassLoadDeadCount + 1
                End If

                If Not CurrentRecord.IsNull("GrassLoadLive") Then
                    GrassLoadLive = GrassLoadLive + CType(CurrentRecord("GrassLoadLive"), Double)
                    GrassLoadLiveCount = GrassLoadLiveCount + 1
                End If

                If Not CurrentRecord.IsNull("ShrubLoadDead") Then
                    ShrubLoadDead = ShrubLoadDead + CType(CurrentRecord("ShrubLoadDead"), Double)
                    ShrubLoadDeadCount = ShrubLoadDeadCount + 1
                End If

                If Not CurrentRecord.IsNull("ShrubLoadLive") Then
                    ShrubLoadLive = ShrubLoadLive + CType(CurrentRecord("ShrubLoadLive"), Double)
                    ShrubLoadLiveCount = ShrubLoadLiveCount + 1
                End If

                If Not CurrentRecord.IsNull("LichenLoad") Then
                    LichenLoad = LichenLoad + CType(CurrentRecord("LichenLoad"), Double)
                    LichenLoadCount = LichenLoadCount + 1
                End If

                If Not CurrentRecord.IsNull("LiveMossLoad") Then
                    LiveMossLoad = LiveMossLoad + CType(CurrentRecord("LiveMossLoad"), Double)
                    LiveMossLoadCount = LiveMossLoadCount + 1
                End If

                If Not CurrentRecord.IsNull("DeadMossLoad") Then
                    DeadMossLoad = DeadMossLoad + CType(CurrentRecord("DeadMossLoad"), Double)
                    DeadMossLoadCount = DeadMossLoadCount + 1
                End If

                ' FuelBedDepth is a plain mean of the depths recorded in the group and is not
                ' weighted by any load value in the same row.
                If Not CurrentRecord.IsNull("FuelBedDepth") Then
                    FuelBedDepth = FuelBedDepth + CType(CurrentRecord("FuelBedDepth"), Double)
                    FuelBedDepthCount = FuelBedDepthCount + 1
                End If

                If Not CurrentRecord.IsNull("TotalPileArea") Then
                    TotalPileArea = TotalPileArea + CType(CurrentRecord("TotalPileArea"), Double)
                    TotalPileAreaCount = TotalPileAreaCount + 1
                End If

                ' This fraction is averaged directly across rows, not recomputed from the averaged
                ' pile area. The code never relates the two columns, so they can disagree in the
                ' output.
                If Not CurrentRecord.IsNull("FractionGroundAreaPileCovered") Then
                    FractionGroundAreaPileCovered = FractionGroundAreaPileCovered + CType(CurrentRecord("FractionGroundAreaPileCovered"), Double)
                    FractionGroundAreaPileCoveredCount = FractionGroundAreaPileCoveredCount + 1
                End If

                If Not CurrentRecord.IsNull("TotalPileMass") Then
                    TotalPileMass = TotalPileMass + CType(CurrentRecord("TotalPileMass"), Double)
                    TotalPileMassCount = TotalPileMassCount + 1
                End If

                If Not CurrentRecord.IsNull("PileLoadWholePlot") Then
                    PileLoadWholePlot = PileLoadWholePlot + CType(CurrentRecord("PileLoadWholePlot"), Double)
                    PileLoadWholePlotCount = PileLoadWholePlotCount + 1
                End If

                ' The four canopy values are averaged like the fuel loads, with equal weight for
                ' each row that gives a value, whatever else is in that row.
                If Not CurrentRecord.IsNull("StandHeight") Then
                    StandHeight = StandHeight + CType(CurrentRecord("StandHeight"), Double)
                    StandHeightCount = StandHeightCount + 1
                End If

                If Not CurrentRecord.IsNull("CanopyBaseHeight") Then
                    CanopyBaseHeight = CanopyBaseHeight + CType(CurrentRecord("CanopyBaseHeight"), Double)
                    CanopyBaseHeightCount = CanopyBaseHeightCount + 1
                End If

                If Not CurrentRecord.IsNull("CanopyBulkDensity") Then
                    CanopyBulkDensity = CanopyBulkDensity + CType(CurrentRecord("CanopyBulkDensity"), Double)
                    CanopyBulkDensityCount = CanopyBulkDensityCount + 1
                End If

                If Not CurrentRecord.IsNull("CanopyCover") Then
                    CanopyCover = CanopyCover + CType(CurrentRecord("CanopyCover"), Double)
                    CanopyCoverCount = CanopyCoverCount + 1
                End If

                ' Overwrites rather than accumulates, so the value written at close-out is that of
                ' the last record in the group with a non-null model. The sort only orders by the
                ' grouping columns, so when records in one group carry different models, nothing
                ' here decides which of them comes last.
                If Not CurrentRecord.IsNull("SurfaceFuelModel") Then
                    SurfaceFuelModel = CType(CurrentRecord("SurfaceFuelModel"), String)
                End If
            Next

            'we have all our FuelCalcs added here set them and add them to the dataset
            If Not CurrentFuelCalcRow Is Nothing Then
                ' Close-out for the final group, which never sees a key change inside the loop. It
                ' mirrors the block inside the loop and must be kept in step with it.
                ' CurrentFuelCalcRow is Nothing only when FuelCalcTemp had no rows, and then
                ' nothing is added.
                If DuffCount > 0 Then CurrentFuelCalcRow.DuffLoad = CDec(DuffLoad) / DuffCount
                If DuffDepthCount > 0 Then CurrentFuelCalcRow.DuffDepth = CDec(DuffDepth) / DuffDepthCount
                If LitterCount > 0 Then CurrentFuelCalcRow.LitterLoad = CDec(LitterLoad) / LitterCount
                If OneHourCount > 0 Then CurrentFuelCalcRow.OneHour = CDec(OneHour) / OneHourCount
                If TenHourCount > 0 Then CurrentFuelCalcRow.TenHour = CDec(TenHour) / TenHourCount
                If HundredHourCount > 0 Then CurrentFuelCalcRow.HundredHour = CDec(HundredHour) / HundredHourCount
                If ThousandHourDc1Sz1Count > 0 Then CurrentFuelCalcRow.ThousandHourDc1Sz1 = CDec(ThousandHourDc1Sz1) / ThousandHourDc1Sz1Count
                If ThousandHourDc1Sz2Count > 0 Then CurrentFuelCalcRow.ThousandHourDc1Sz2 = CDec(ThousandHourDc1Sz2) / ThousandHourDc1Sz2Count
                If ThousandHourDc1Sz3Count > 0 Then CurrentFuelCalcRow.ThousandHourDc1Sz3 = CDec(ThousandHourDc1Sz3) / ThousandHourDc1Sz3Count
                If ThousandHourDc1Sz4Count > 0 Then CurrentFuelCalcRow.ThousandHourDc1Sz4 = CDec(ThousandHourDc1Sz4) / ThousandHourDc1Sz4Count
                If ThousandHourDc1Sz5Count > 0 Then CurrentFuelCalcRow.ThousandHourDc1Sz5 = CDec(ThousandHourDc1Sz5) / ThousandHourDc1Sz5Count
                If ThousandHourDc2Sz1Count > 0 Then CurrentFuelCalcRow.ThousandHourDc2Sz1 = CDec(ThousandHourDc2Sz1) / ThousandHourDc2Sz1Count
                If ThousandHourDc2Sz2Count > 0 Then CurrentFuelCalcRow.ThousandHourDc2Sz2 = CDec(ThousandHourDc2Sz2) / ThousandHourDc2Sz2Count
                If ThousandHourDc2Sz3Count > 0 Then CurrentFuelCalcRow.ThousandHourDc2Sz3 = CDec(ThousandHourDc2Sz3) / ThousandHourDc2Sz3Count
                If ThousandHourDc2Sz4Count > 0 Then CurrentFuelCalcRow.ThousandHourDc2Sz4 = CDec(ThousandHourDc2Sz4) / ThousandHourDc2Sz4Count
                If ThousandHourDc2Sz5Count > 0 Then CurrentFuelCalcRow.ThousandHourDc2Sz5 = CDec(ThousandHourDc2Sz5) / ThousandHourDc2Sz5Count
                If ThousandHourDc3Sz1Count > 0 Then CurrentFuelCalcRow.ThousandHourDc3Sz1 = CDec(ThousandHourDc3Sz1) / ThousandHourDc3Sz1Count
                If ThousandHourDc3Sz2Count > 0 Then CurrentFuelCalcRow.ThousandHourDc3Sz2 = CDec(ThousandHourDc3Sz2) / ThousandHourDc3Sz2Count
                If ThousandHourDc3Sz3Count > 0 Then CurrentFuelCalcRow.ThousandHourDc3Sz3 = CDec(ThousandHourDc3Sz3) / ThousandHourDc3Sz3Count
                If ThousandHourDc3Sz4Count > 0 Then CurrentFuelCalcRow.ThousandHourDc3Sz4 = CDec(ThousandHourDc3Sz4) / ThousandHourDc3Sz4Count
                If ThousandHourDc3Sz5Count > 0 Then CurrentFuelCalcRow.ThousandHourDc3Sz5 = CDec(ThousandHourDc3Sz5) / ThousandHourDc3Sz5Count
                If ThousandHourDc4Sz1Count > 0 Then CurrentFuelCalcRow.ThousandHourDc4Sz1 = CDec(ThousandHourDc4Sz1) / ThousandHourDc4Sz1Count
                If ThousandHourDc4Sz2Count > 0 Then CurrentFuelCalcRow.ThousandHourDc4Sz2 = CDec(ThousandHourDc4Sz2) / ThousandHourDc4Sz2Count
                If ThousandHourDc4Sz3Count > 0 Then CurrentFuelCalcRow.ThousandHourDc4Sz3 = CDec(ThousandHourDc4Sz3) / ThousandHourDc4Sz3Count
                If ThousandHourDc4Sz4Count > 0 Then CurrentFuelCalcRow.ThousandHourDc4Sz4 = CDec(ThousandHourDc4Sz4) / ThousandHourDc4Sz4Count
                If ThousandHourDc4Sz5Count > 0 Then CurrentFuelCalcRow.ThousandHourDc4Sz5 = CDec(ThousandHourDc4Sz5) / ThousandHourDc4Sz5Count
                If ThousandHourDc5Sz1Count > 0 Then CurrentFuelCalcRow.ThousandHourDc5Sz1 = CDec(ThousandHourDc5Sz1) / ThousandHourDc5Sz1Count
                If ThousandHourDc5Sz2Count > 0 Then CurrentFuelCalcRow.ThousandHourDc5Sz2 = CDec(ThousandHourDc5Sz2) / ThousandHourDc5Sz2Count
                If ThousandHourDc5Sz3Count > 0 Then CurrentFuelCalcRow.ThousandHourDc5Sz3 = CDec(ThousandHourDc5Sz3) / ThousandHourDc5Sz3Count
                If ThousandHourDc5Sz4Count > 0 Then CurrentFuelCalcRow.ThousandHourDc5Sz4 = CDec(ThousandHourDc5Sz4) / ThousandHourDc5Sz4Count
                If ThousandHourDc5Sz5Count > 0 Then CurrentFuelCalcRow.ThousandHourDc5Sz5 = CDec(ThousandHourDc5Sz5) / ThousandHourDc5Sz5Count
                If GrassLoadDeadCount > 0 Then CurrentFuelCalcRow.GrassLoadDead = CDec(GrassLoadDead) / GrassLoadDeadCount
                If GrassLoadLiveCount > 0 Then CurrentFuelCalcRow.GrassLoadLive = CDec(GrassLoadLive) / GrassLoadLiveCount
                If ShrubLoadDeadCount > 0 Then CurrentFuelCalcRow.ShrubLoadDead = CDec(ShrubLoadDead) / ShrubLoadDeadCount
                If ShrubLoadLiveCount > 0 Then CurrentFuelCalcRow.ShrubLoadLive = CDec(ShrubLoadLive) / ShrubLoadLiveCount
                If LichenLoadCount > 0 Then CurrentFuelCalcRow.LichenLoad = CDec(LichenLoad) / LichenLoadCount
                If LiveMossLoadCount > 0 Then CurrentFuelCalcRow.LiveMossLoad = CDec(LiveMossLoad) / LiveMossLoadCount
                If DeadMossLoadCount > 0 Then CurrentFuelCalcRow.DeadMossLoad = CDec(DeadMossLoad) / DeadMossLoadCount
                If FuelBedDepthCount > 0 Then CurrentFuelCalcRow.FuelBedDepth = CDec(FuelBedDepth) / FuelBedDepthCount
                If TotalPileAreaCount > 0 Then CurrentFuelCalcRow.TotalPileArea = CDec(TotalPileArea) / TotalPileAreaCount
                If FractionGroundAreaPileCoveredCount > 0 Then CurrentFuelCalcRow.FractionGroundAreaPileCovered = CDec(FractionGroundAreaPileCovered) / FractionGroundAreaPileCoveredCount
                If TotalPileMassCount > 0 Then CurrentFuelCalcRow.TotalPileMass = CDec(TotalPileMass) / TotalPileMassCount
                If PileLoadWholePlotCount > 0 Then CurrentFuelCalcRow.PileLoadWholePlot = CDec(PileLoadWholePlot) / PileLoadWholePlotCount
                If StandHeightCount > 0 Then CurrentFuelCalcRow.StandHeight = CDec(StandHeight) / StandHeightCount
                If CanopyBaseHeightCount > 0 Then CurrentFuelCalcRow.CanopyBaseHeight = CDec(CanopyBaseHeight) / CanopyBaseHeightCount
                If CanopyBulkDensityCount > 0 Then CurrentFuelCalcRow.CanopyBulkDensity = CDec(CanopyBulkDensity) / CanopyBulkDensityCount
                If CanopyCoverCount > 0 Then CurrentFuelCalcRow.CanopyCover = CDec(CanopyCover) / CanopyCoverCount
                CurrentFuelCalcRow.SurfaceFuelModel = SurfaceFuelModel
                ' Adds the last group's row. At this point each run of equal keys in the sorted
                ' copy has produced one FuelCalc row, added in sort order.
                WorkingDataset.FuelCalc.AddFuelCalcRow(CurrentFuelCalcRow)
            End If

        Catch ex As Exception
            ' Any exception from sorting, a missing column, a conversion or adding a row is passed
            ' to LogExceptionInFunction and is not rethrown here. The caller continues with
            ' whatever FuelCalc rows were added before the failure, and the group being built at
            ' that moment is lost.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region
End Class
End Namespace
