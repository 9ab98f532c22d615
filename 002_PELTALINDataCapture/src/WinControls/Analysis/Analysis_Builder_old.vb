Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "My Code..."

        ''' <summary>
        ''' Builds one FuelCalc row per run of equal groupColumns values in FuelCalcTemp, averaging
        ''' each fuel field over the rows of that run. The rows are appended to
        ''' WorkingDataset.FuelCalc without clearing rows already there.
        ''' </summary>
        Private Sub FillFuelCalcStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            ' Joins the group columns in list order, so the first column in groupColumns is the
            ' primary sort key and each later column only breaks ties within the one before it.
            Dim strOrderBy As New Text.StringBuilder()
            ' Holds the FuelCalc row for the group that is currently open. It stays Nothing until
            ' the first source row is read, and both the in-loop flush and the final flush test it
            ' to tell whether a group exists yet.
            Dim r As PELTALINSummaryDataSet.FuelCalcRow = Nothing
            ' Set again for every source row. True means the row joins the open group, and False
            ' means the open group, if there is one, is flushed and a new row is started.
            Dim sameAsPrevious As Boolean = False
            ' Any exception from sorting, value conversion, dictionary lookup or adding a row ends
            ' the whole build at that point, because no step inside the loops catches errors on
            ' its own.
            Try
                ' With an empty groupColumns list the sort string stays empty and no column is
                ' compared below. Every row after the first then joins one single group.
                For Each strGroupColumn As String In groupColumns
                    ' The separator goes only between entries. One column gives "Strata ASC", two
                    ' give "Strata ASC, MonStatus ASC", and no string starts with a comma.
                    If strOrderBy.Length > 0 Then
                        strOrderBy.Append(", ")
                    End If
                    ' Column names are inserted as given and parsed by DataView.Sort. A name that
                    ' is not a FuelCalcTemp column makes the Sort assignment throw, and the catch
                    ' logs it before any FuelCalc row is built.
                    strOrderBy.Append(strGroupColumn)
                    strOrderBy.Append(" ASC")
                Next
                ' Grouping works by comparing each row with the row under construction, so rows
                ' with equal group values must be adjacent. Sorting ascending on every group
                ' column makes them so. Example: group columns Strata and MonStatus give "Strata
                ' ASC, MonStatus ASC".
                WorkingDataset.FuelCalcTemp.DefaultView.Sort = strOrderBy.ToString()
                ' The sort is set on the table's own DefaultView, so FuelCalcTemp's default view
                ' keeps this order after the method returns, and other code that reads that view
                ' sees it too.
                Dim view As DataView = WorkingDataset.FuelCalcTemp.DefaultView
                ' ToTable copies the rows in the view's sort order, and every later pass reads
                ' this copy rather than FuelCalcTemp.
                Dim table As DataTable = view.ToTable()
                'get the unique list of sites per status code per strata
                Dim stratumPlotCount As New Dictionary(Of String, Double)
                ' Seeds a zero count for every Strata and MonStatus pair that has both values set.
                ' This lets the increments below and the lookup at the end of each row find an
                ' existing key.
                For Each r2 As DataRow In table.Rows
                    ' The key is the Strata value followed directly by the MonStatus value. The
                    ' increment and the final lookup below build the key with the same expression,
                    ' so all three places have to stay alike for the lookups to find this entry.
                    If Not IsDBNull(r2.Item("Strata")) And Not IsDBNull(r2.Item("MonStatus")) Then
                        ' Repeated pairs are skipped here, so Add is never called twice with the
                        ' same key.
                        If Not stratumPlotCount.ContainsKey(r2.Item("Strata") & r2.Item("MonStatus")) Then
                            stratumPlotCount.Add(r2.Item("Strata") & r2.Item("MonStatus"), 0)
                        End If
                    End If
                Next
                ' Records each Strata, MonStatus and PlotID combination that has already been
                ' counted. Only its keys are used, as a membership test, and its values are never
                ' read.
                Dim uniquePlots As New Dictionary(Of String, Double)
                ' Relies on the seeding pass above. Any row that reaches the increment has a
                ' non-null Strata and MonStatus, so its pair key is already in stratumPlotCount
                ' and the read before the increment cannot miss.
                For Each r2 As DataRow In table.Rows
                    With r2
                        ' Each PlotID is counted once per Strata and MonStatus pair. It adds one
                        ' to that pair the first time the pair and plot occur together. Rows
                        ' missing Strata, MonStatus or PlotId add nothing.
                        If Not IsDBNull(r2.Item("Strata")) And Not IsDBNull(r2.Item("MonStatus")) And Not IsDBNull(r2.Item("PlotId")) Then
                            ' The pipe separators keep the three parts apart in the key. Example:
                            ' Strata "A", MonStatus "B" and PlotID 7 give "A|B|7".
                            Dim plotKey As String = r2.Item("Strata") & "|" & r2.Item("MonStatus") & "|" & r2.Item("PlotID")
                            If Not uniquePlots.ContainsKey(plotKey) Then
                                uniquePlots.Add(plotKey, 1)
                                ' Read, add one, write back under the pair key. Example: three
                                ' rows of one pair with plots 7, 7 and 9 give a count of 2,
                                ' because the second plot-7 row finds "…|7" already in uniquePlots
                                ' and adds nothing.
                                stratumPlotCount(r2.Item("Strata") & r2.Item("MonStatus")) = stratumPlotCount(r2.Item("Strata") & r2.Item("MonStatus")) + 1
                            End If
                        End If
                    End With
                Next

                ' Running totals for the open group, one for each averaged field. Each one is
                ' paired with a count declared below, and all of them are set back to zero
                ' together when a new group opens.
                Dim duffLoad As Double
                Dim duffDepth As Double
                Dim litterLoad As Double
                Dim oneHour As Double
                Dim tenHour As Double
                Dim hundredHour As Double
                Dim Dc1Sz1Tot As Double
                Dim DC1Sz2Tot As Double
                Dim DC1Sz3Tot As Double
                Dim DC1Sz4Tot As Double
                Dim DC1Sz5Tot As Double
                Dim DC2Sz1Tot As Double
                Dim DC2Sz2Tot As Double
                Dim DC2Sz3Tot As Double
                Dim DC2Sz4Tot As Double
                Dim DC2Sz5Tot As Double
                Dim DC3Sz1Tot As Double
                Dim DC3Sz2Tot As Double
                Dim DC3Sz3Tot As Double
                Dim DC3Sz4Tot As Double
                Dim DC3Sz5Tot As Double
                Dim DC4Sz1Tot As Double
                Dim DC4Sz2Tot As Double
                Dim DC4Sz3Tot As Double
                Dim DC4Sz4Tot As Double
                Dim DC4Sz5Tot As Double
                Dim DC5Sz1Tot As Double
                Dim DC5Sz2Tot As Double
                Dim DC5Sz3Tot As Double
                Dim DC5Sz4Tot As Double
                Dim DC5Sz5Tot As Double
                Dim grassDeadTot As Double
                Dim grassLiveTot As Double
                Dim shrubDeadTot As Double
                Dim shrubLiveTot As Double
                Dim lichen As Double
                Dim liveMoss As Double
                Dim deadMoss As Double
                Dim fuelbedDepth As Double
                Dim totalPileArea As Double
                Dim tkFractionGroundAreaPileCoveredTot As Double
                Dim totalPileMass As Double
                Dim pileLoadWholePlotTot As Double
                Dim standHeight As Double
                Dim canopyBaseHeight As Double
                Dim canopyBulkDensity As Double
                Dim canopyCover As Double
                ' Text rather than a number. It is carried over from the source rows and never
                ' averaged.
                Dim surfaceFuelModel As String = ""

                ' Counts of non-null values for each field in the open group. Each count is both
                ' the divisor of its average and the guard that decides whether that field is
                ' written at all.
                Dim duffLoadCount As Integer = 0
                Dim duffDepthCount As Integer = 0
                Dim litterLoadCount As Integer = 0
                Dim oneHourCount As Integer = 0
                Dim tenHourCount As Integer = 0
                Dim hundredHourCount As Integer = 0
                ' tkLitterCount, tkOneHourCount, tkTenHourCount and tkHundredHourCount are the
                ' counts for the ThousandHourDc5Sz1, Dc2Sz1, Dc3Sz1 and Dc4Sz1 values. The summing
                ' and averaging steps below pair them that way.
                Dim tkLitterCount As Integer = 0
                Dim tkOneHourCount As Integer = 0
                Dim tkTenHourCount As Integer = 0
                Dim tkHundredHourCount As Integer = 0
                Dim Dc1Sz1Count As Integer = 0
                Dim DC1Sz2Count As Integer = 0
                Dim DC1Sz3Count As Integer = 0
                Dim DC1Sz4Count As Integer = 0
                Dim DC1Sz5Count As Integer = 0
                Dim DC2Sz1Count As Integer = 0
                Dim DC2Sz2Count As Integer = 0
                Dim DC2Sz3Count As Integer = 0
                Dim DC2Sz4Count As Integer = 0
                Dim DC2Sz5Count As Integer = 0
                Dim DC3Sz1Count As Integer = 0
                Dim DC3Sz2Count As Integer = 0
                Dim DC3Sz3Count As Integer = 0
                Dim DC3Sz4Count As Integer = 0
                Dim DC3Sz5Count As Integer = 0
                Dim DC4Sz1Count As Integer = 0
                Dim DC4Sz2Count As Integer = 0
                Dim DC4Sz3Count As Integer = 0
                Dim DC4Sz4Count As Integer = 0
                Dim DC4Sz5Count As Integer = 0
                Dim DC5Sz1Count As Integer = 0
                Dim DC5Sz2Count As Integer = 0
                Dim DC5Sz3Count As Integer = 0
                Dim DC5Sz4Count As Integer = 0
                Dim DC5Sz5Count As Integer = 0
                ' The grass and shrub counts go up for every source row as well as for each
                ' non-null value. For any group with at least one row they are above zero, so they
                ' act only as guards and are never used as divisors.
                Dim grassDeadCount As Integer = 0
                Dim grassLiveCount As Integer = 0
                Dim shrubDeadCount As Integer = 0
                Dim shrubLiveCount As Integer = 0

                Dim lichenCount As Integer = 0
                Dim liveMossCount As Integer = 0
                Dim deadMossCount As Integer = 0
                Dim fuelbedDepthCount As Integer = 0
                Dim totalPileAreaCount As Integer = 0
                Dim tkFractionGroundAreaPileCoveredCount As Integer = 0
                Dim totalPileMassCount As Integer = 0
                Dim pileLoadWholePlotCount As Integer = 0
                Dim standHeightCount As Integer = 0
                Dim canopyBaseHeightCount As Integer = 0
                Dim canopyBulkDensityCount As Integer = 0
                Dim canopyCoverCount As Integer = 0

                ' Holds a plot count taken from stratumPlotCount, not a number of rows. Assigning
                ' the Double value to this Integer converts it. It is first set at the end of the
                ' first row, before any flush can read it.
                Dim rowCount As Integer = 0
                ' Single pass over the sorted copy. A change in any group column closes the
                ' current FuelCalc row and opens a new one.
                For Each r2 As DataRow In table.Rows
                    ' Cleared for every row, so when r is still Nothing the new-group branch below
                    ' runs.
                    sameAsPrevious = False
                    ' The first row has no open group, so sameAsPrevious stays False and a new row
                    ' is started without any flush.
                    If r IsNot Nothing Then 'a row has been created
                        'see if same plot is the same as those compared already
                        sameAsPrevious = True
                        Dim strColumnName As String
                        ' Compares the group columns in the same order as the sort expression,
                        ' against the values that were copied onto the open FuelCalc row.
                        For Each strColumnName In groupColumns
                            ' Stops at the first group column that differs; sameAsPrevious keeps
                            ' the result of the last comparison made.
                            sameAsPrevious = CompareColumnValues(r2.Item(strColumnName), r.Item(strColumnName))
                            ' One differing column is enough to close the group, so the remaining
                            ' columns are not compared.
                            If Not sameAsPrevious Then
                                Exit For
                            End If
                        Next
                        ' The finished group's averages must be written before the totals and
                        ' counts are reset below, or they would be overwritten by the next group's
                        ' values.
                        If Not sameAsPrevious Then
                            ' Each average divides by the count of non-null values seen for that
                            ' field, and a field with no values is left unset on the row. Example:
                            ' DuffLoad values 2.0, null and 4.0 give 6.0 / 2 = 3.0. CDec throws on
                            ' a value outside the Decimal range, which the catch logs.
                            If duffLoadCount > 0 Then r.DuffLoad = CDec(duffLoad) / duffLoadCount
                            If duffDepthCount > 0 Then r.DuffDepth = Convert.ToDouble(CDec(duffDepth) / duffDepthCount)
                            If litterLoadCount > 0 Then r.LitterLoad = CDec(litterLoad) / litterLoadCount
                            If oneHourCount > 0 Then r.OneHour = CDec(oneHour) / oneHourCount
                            If tenHourCount > 0 Then r.TenHour = CDec(tenHour) / tenHourCount
                            If hundredHourCount > 0 Then r.HundredHour = CDec(hundredHour) / hundredHourCount
                            ' Example: ThousandHourDc1Sz1 values 1.5 and 2.5 in a group give
                            ' Dc1Sz1Count 2 and an average of 4.0 / 2 = 2.0.
                            If Dc1Sz1Count > 0 Then r.ThousandHourDc1Sz1 = CDec(DC1Sz1Tot) / Dc1Sz1Count
                            If DC1Sz2Count > 0 Then r.ThousandHourDc1Sz2 = CDec(DC1Sz2Tot) / DC1Sz2Count
                            If DC1Sz3Count > 0 Then r.ThousandHourDc1Sz3 = CDec(DC1Sz3Tot) / DC1Sz3Count
                            If DC1Sz4Count > 0 Then r.ThousandHourDc1Sz4 = CDec(DC1Sz4Tot) / DC1Sz4Count
                            If DC1Sz5Count > 0 Then r.ThousandHourDc1Sz5 = CDec(DC1Sz5Tot) / DC1Sz5Count
                            ' ThousandHourDc2Sz1 is divided by tkOneHourCount, the counter that
                            ' goes up with each non-null ThousandHourDc2Sz1 value during summing,
                            ' so the divisor counts the same values as the total.
                            If tkOneHourCount > 0 Then r.ThousandHourDc2Sz1 = CDec(DC2Sz1Tot) / tkOneHourCount
                            If DC2Sz2Count > 0 Then r.ThousandHourDc2Sz2 = CDec(DC2Sz2Tot) / DC2Sz2Count
                            If DC2Sz3Count > 0 Then r.ThousandHourDc2Sz3 = CDec(DC2Sz3Tot) / DC2Sz3Count
                            If DC2Sz4Count > 0 Then r.ThousandHourDc2Sz4 = CDec(DC2Sz4Tot) / DC2Sz4Count
                            If DC2Sz5Count > 0 Then r.ThousandHourDc2Sz5 = CDec(DC2Sz5Tot) / DC2Sz5Count
                            ' ThousandHourDc3Sz1 is divided by tkTenHourCount, which goes up with
                            ' each non-null ThousandHourDc3Sz1 value.
                            If tkTenHourCount > 0 Then r.ThousandHourDc3Sz1 = CDec(DC3Sz1Tot) / tkTenHourCount
                            If DC3Sz2Count > 0 Then r.ThousandHourDc3Sz2 = CDec(DC3Sz2Tot) / DC3Sz2Count
                            If DC3Sz3Count > 0 Then r.ThousandHourDc3Sz3 = CDec(DC3Sz3Tot) / DC3Sz3Count
                            If DC3Sz4Count > 0 Then r.ThousandHourDc3Sz4 = CDec(DC3Sz4Tot) / DC3Sz4Count
                            If DC3Sz5Count > 0 Then r.ThousandHourDc3Sz5 = CDec(DC3Sz5Tot) / DC3Sz5Count
                            ' ThousandHourDc4Sz1 is divided by tkHundredHourCount, which goes up
                            ' with each non-null ThousandHourDc4Sz1 value.
                            If tkHundredHourCount > 0 Then r.ThousandHourDc4Sz1 = CDec(DC4Sz1Tot) / tkHundredHourCount
                            If DC4Sz2Count > 0 Then r.ThousandHourDc4Sz2 = CDec(DC4Sz2Tot) / DC4Sz2Count
                            If DC4Sz3Count > 0 Then r.ThousandHourDc4Sz3 = CDec(DC4Sz3Tot) / DC4Sz3Count
                            If DC4Sz4Count > 0 Then r.ThousandHourDc4Sz4 = CDec(DC4Sz4Tot) / DC4Sz4Count
                            If DC4Sz5Count > 0 Then r.ThousandHourDc4Sz5 = CDec(DC4Sz5Tot) / DC4Sz5Count
                            ' ThousandHourDc5Sz1 is divided by tkLitterCount, which goes up with
                            ' each non-null ThousandHourDc5Sz1 value.
                            If tkLitterCount > 0 Then r.ThousandHourDc5Sz1 = CDec(DC5Sz1Tot) / tkLitterCount
                            If DC5Sz2Count > 0 Then r.ThousandHourDc5Sz2 = CDec(DC5Sz2Tot) / DC5Sz2Count
                            If DC5Sz3Count > 0 Then r.ThousandHourDc5Sz3 = CDec(DC5Sz3Tot) / DC5Sz3Count
                            If DC5Sz4Count > 0 Then r.ThousandHourDc5Sz4 = CDec(DC5Sz4Tot) / DC5Sz4Count
                            If DC5Sz5Count > 0 Then r.ThousandHourDc5Sz5 = CDec(DC5Sz5Tot) / DC5Sz5Count
                            ' Grass and shrub totals are divided by the plot count of the stratum
                            ' and status, not by the number of non-null values, so a plot without
                            ' a record counts as zero. Example: a total of 6.0 over 3 plots gives
                            ' 2.0, even if only two rows had values.
                            If grassDeadCount > 0 Then r.GrassLoadDead = CDec(grassDeadTot) / rowCount
                            ' Because the guards are above zero for every non-empty group, all
                            ' four grass and shrub fields are always written. A group with no
                            ' values gets zero. A rowCount of zero, which occurs when no row of
                            ' that Strata and MonStatus had a PlotId, makes the Decimal division
                            ' throw, and the catch logs it.
                            If grassLiveCount > 0 Then r.GrassLoadLive = CDec(grassLiveTot) / rowCount
                            If shrubDeadCount > 0 Then r.ShrubLoadDead = CDec(shrubDeadTot) / rowCount
                            If shrubLiveCount > 0 Then r.ShrubLoadLive = CDec(shrubLiveTot) / rowCount
                            ' From here on each field goes back to the usual rule: its total
                            ' divided by its own count of non-null values.
                            If lichenCount > 0 Then r.LichenLoad = CDec(lichen) / lichenCount
                            If liveMossCount > 0 Then r.LiveMossLoad = CDec(liveMoss) / liveMossCount
                            If deadMossCount > 0 Then r.DeadMossLoad = CDec(deadMoss) / deadMossCount
                            If fuelbedDepthCount > 0 Then r.FuelBedDepth = CDec(fuelbedDepth) / fuelbedDepthCount
                            If totalPileAreaCount > 0 Then r.TotalPileArea = CDec(totalPileArea) / totalPileAreaCount
                            ' Example: FractionGroundAreaPileCovered values 0.2 and 0.4 give 0.6 /
                            ' 2 = 0.3.
                            If tkFractionGroundAreaPileCoveredCount > 0 Then r.FractionGroundAreaPileCovered = CDec(tkFractionGroundAreaPileCoveredTot) / tkFractionGroundAreaPileCoveredCount
                            If totalPileMassCount > 0 Then r.TotalPileMass = CDec(totalPileMass) / totalPileMassCount
                            If pileLoadWholePlotCount > 0 Then r.PileLoadWholePlot = CDec(pileLoadWholePlotTot) / pileLoadWholePlotCount
                            If standHeightCount > 0 Then r.StandHeight = CDec(standHeight) / standHeightCount
                            If canopyBaseHeightCount > 0 Then r.CanopyBaseHeight = CDec(canopyBaseHeight) / canopyBaseHeightCount
                            If canopyBulkDensityCount > 0 Then r.CanopyBulkDensity = CDec(canopyBulkDensity) / canopyBulkDensityCount
                            If canopyCoverCount > 0 Then r.CanopyCover = CDec(canopyCover) / canopyCoverCount
                            ' Holds the last non-null SurfaceFuelModel of the group, or an empty
                            ' string when no row had one.
                            r.SurfaceFuelModel = surfaceFuelModel
                            ' The row is added only once its group is complete, so FuelCalc never
                            ' holds a half-filled row.
                            WorkingDataset.FuelCalc.AddFuelCalcRow(r)
                        End If
                    End If
                    ' Runs for the first row and after each flush. It opens the new FuelCalc row
                    ' and clears every running total and count, so nothing from the previous group
                    ' carries over. The current row's values are added right after this block.
                    If Not sameAsPrevious Then
                        ' Only group column values are copied, and a null source value is skipped,
                        ' so the new row keeps its own default for that column. Later rows are
                        ' compared against what the row holds, not against the source row.
                        r = WorkingDataset.FuelCalc.NewFuelCalcRow
                        ' Only group columns are set on the new row. Every averaged field is
                        ' written later, at the flush, and only if its count is above zero.
                        For Each strColumnName As String In groupColumns
                            If Not IsDBNull(r2.Item(strColumnName)) Then
                                ' Set by column name, so each group column name must also exist in
                                ' FuelCalc. Otherwise this assignment throws.
                                r.Item(strColumnName) = r2.Item(strColumnName)

                            End If
                        Next

                        'initialize these values to zero for each site sampled with different status code
                        'duffload
                        duffLoad = 0
                        ' The totals are reset before the current row is summed below, so the
                        ' first row of a group starts from zero rather than from the previous
                        ' group's totals.
                        duffDepth = 0
                        litterLoad = 0
                        oneHour = 0
                        tenHour = 0
                        hundredHour = 0
                        Dc1Sz1Tot = 0
                        DC2Sz1Tot = 0
                        DC3Sz1Tot = 0
                        DC4Sz1Tot = 0
                        DC5Sz1Tot = 0
                        DC1Sz2Tot = 0
                        DC2Sz2Tot = 0
                        DC3Sz2Tot = 0
                        DC4Sz2Tot = 0
                        DC5Sz2Tot = 0
                        DC1Sz3Tot = 0
                        DC2Sz3Tot = 0
                        DC3Sz3Tot = 0
                        DC4Sz3Tot = 0
                        DC5Sz3Tot = 0
                        DC1Sz4Tot = 0
                        DC2Sz4Tot = 0
                        DC3Sz4Tot = 0
                        DC4Sz4Tot = 0
                        DC5Sz4Tot = 0
                        DC1Sz5Tot = 0
                        DC2Sz5Tot = 0
                        DC3Sz5Tot = 0
                        DC4Sz5Tot = 0
                        DC5Sz5Tot = 0
                        ' The grass and shrub totals are reset along with the rest, even though
                        ' their averages use a different divisor.
                        grassDeadTot = 0
                        grassLiveTot = 0
                        shrubDeadTot = 0
                        shrubLiveTot = 0

                        lichen = 0
                        liveMoss = 0
                        deadMoss = 0
                        fuelbedDepth = 0
                        totalPileArea = 0
                        tkFractionGroundAreaPileCoveredTot = 0
                        totalPileMass = 0
                        pileLoadWholePlotTot = 0
                        standHeight = 0
                        canopyBaseHeight = 0
                        canopyCover = 0
                        canopyBulkDensity = 0
                        ' An empty string here means no row in the new group has supplied a
                        ' SurfaceFuelModel yet.
                        surfaceFuelModel = ""

                        ' Each count has to be reset next to its total. A count that kept the
                        ' previous group's value would make the next average divide by too many
                        ' rows.
                        duffLoadCount = 0
                        duffDepthCount = 0
                        litterLoadCount = 0
                        oneHourCount = 0
                        tenHourCount = 0
                        hundredHourCount = 0
                        Dc1Sz1Count = 0
                        ' These four counts belong to ThousandHourDc2Sz1 through Dc5Sz1, so they
                        ' are reset with the other counts.
                        tkOneHourCount = 0
                        tkTenHourCount = 0
                        tkHundredHourCount = 0
                        tkLitterCount = 0
                        DC1Sz2Count = 0
                        DC2Sz2Count = 0
                        DC3Sz2Count = 0
                        DC4Sz2Count = 0
                        DC5Sz2Count = 0
                        DC1Sz3Count = 0
                        DC2Sz3Count = 0
                        DC3Sz3Count = 0
                        DC4Sz3Count = 0
                        DC5Sz3Count = 0
                        DC1Sz4Count = 0
                        DC2Sz4Count = 0
                        DC3Sz4Count = 0
                        DC4Sz4Count = 0
                        DC5Sz4Count = 0
                        DC1Sz5Count = 0
                        DC2Sz5Count = 0
                        DC3Sz5Count = 0
                        DC4Sz5Count = 0
                        DC5Sz5Count = 0
                        grassDeadCount = 0
                        grassLiveCount = 0
                        shrubDeadCount = 0
                        shrubLiveCount = 0

                        lichenCount = 0
                        liveMossCount = 0
                        deadMossCount = 0
                        fuelbedDepthCount = 0
                        totalPileAreaCount = 0
                        tkFractionGroundAreaPileCoveredCount = 0
                        totalPileMassCount = 0
                        pileLoadWholePlotCount = 0
                        standHeightCount = 0
                        canopyBaseHeightCount = 0
                        canopyBulkDensityCount = 0
                        canopyCoverCount = 0
                    End If
                    'sum load attributes
                    If r2.IsNull("DuffLoad") = False Then
                        ' r2.Item returns an Object that is converted to Double at run time for
                        ' the addition, so a value that cannot convert throws and ends the build.
                        ' Example: DuffLoad values 2.5 and 3.5 leave duffLoad 6.0 and
                        ' duffLoadCount 2.
                        duffLoad += r2.Item("DuffLoad")
                        duffLoadCount += 1
                    End If
                    If r2.IsNull("DuffDepth") = False Then
                        duffDepth += r2.Item("DuffDepth")
                        duffDepthCount += 1
                    End If
                    If r2.IsNull("LitterLoad") = False Then
                        litterLoad += r2.Item("LitterLoad")
                        litterLoadCount += 1
                    End If
                    If r2.IsNull("OneHour") = False Then
                        oneHour += r2.Item("OneHour")
                        oneHourCount += 1
                    End If
                    If r2.IsNull("TenHour") = False Then
                        tenHour += r2.Item("TenHour")
                        tenHourCount += 1
                    End If
                    If r2.IsNull("HundredHour") = False Then
                        hundredHour += r2.Item("HundredHour")
                        hundredHourCount += 1
                    End If
                    ' The 25 ThousandHour fields, diameter classes 1 to 5 by sizes 1 to 5, each
                    ' keep their own total and non-null count. Null values add nothing to either.
                    If r2.IsNull("ThousandHourDc1Sz1") = False Then
                        DC1Sz1Tot += r2.Item("ThousandHourDc1Sz1")
                        Dc1Sz1Count += 1
                    End If
                    ' Adds to tkOneHourCount, which is the count that the ThousandHourDc2Sz1
                    ' average divides by.
                    If r2.IsNull("ThousandHourDc2Sz1") = False Then
                        DC2Sz1Tot += r2.Item("ThousandHourDc2Sz1")
                        tkOneHourCount += 1
                    End If
                    ' Adds to tkTenHourCount, the divisor of the ThousandHourDc3Sz1 average.
                    If r2.IsNull("ThousandHourDc3Sz1") = False Then
                        DC3Sz1Tot += r2.Item("ThousandHourDc3Sz1")
                        tkTenHourCount += 1
                    End If
                    ' Adds to tkHundredHourCount, the divisor of the ThousandHourDc4Sz1 average.
                    If r2.IsNull("ThousandHourDc4Sz1") = False Then
                        DC4Sz1Tot += r2.Item("ThousandHourDc4Sz1")
                        tkHundredHourCount += 1
                    End If
                    ' Adds to tkLitterCount, the divisor of the ThousandHourDc5Sz1 average.
                    If r2.IsNull("ThousandHourDc5Sz1") = False Then
                        DC5Sz1Tot += r2.Item("ThousandHourDc5Sz1")
                        tkLitterCount += 1
                    End If
                    If r2.IsNull("ThousandHourDc1Sz2") = False Then
                        DC1Sz2Tot += r2.Item("ThousandHourDc1Sz2")
                        DC1Sz2Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc2Sz2") = False Then
                        DC2Sz2Tot += r2.Item("ThousandHourDc2Sz2")
                        DC2Sz2Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc3Sz2") = False Then
                        DC3Sz2Tot += r2.Item("ThousandHourDc3Sz2")
                        DC3Sz2Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc4Sz2") = False Then
                        DC4Sz2Tot += r2.Item("ThousandHourDc4Sz2")
                        DC4Sz2Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc5Sz2") = False Then
                        DC5Sz2Tot += r2.Item("ThousandHourDc5Sz2")
                        DC5Sz2Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc1Sz3") = False Then
                        DC1Sz3Tot += r2.Item("ThousandHourDc1Sz3")
                        DC1Sz3Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc2Sz3") = False Then
                        DC2Sz3Tot += r2.Item("ThousandHourDc2Sz3")
                        DC2Sz3Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc3Sz3") = False Then
                        DC3Sz3Tot += r2.Item("ThousandHourDc3Sz3")
                        DC3Sz3Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc4Sz3") = False Then
                        DC4Sz3Tot += r2.Item("ThousandHourDc4Sz3")
                        DC4Sz3Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc5Sz3") = False Then
                        DC5Sz3Tot += r2.Item("ThousandHourDc5Sz3")
                        DC5Sz3Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc1Sz4") = False Then
                        DC1Sz4Tot += r2.Item("ThousandHourDc1Sz4")
                        DC1Sz4Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc2Sz4") = False Then
                        DC2Sz4Tot += r2.Item("ThousandHourDc2Sz4")
                        DC2Sz4Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc3Sz4") = False Then
                        DC3Sz4Tot += r2.Item("ThousandHourDc3Sz4")
                        DC3Sz4Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc4Sz4") = False Then
                        DC4Sz4Tot += r2.Item("ThousandHourDc4Sz4")
                        DC4Sz4Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc5Sz4") = False Then
                        DC5Sz4Tot += r2.Item("ThousandHourDc5Sz4")
                        DC5Sz4Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc1Sz5") = False Then
                        DC1Sz5Tot += r2.Item("ThousandHourDc1Sz5")
                        DC1Sz5Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc2Sz5") = False Then
                        DC2Sz5Tot += r2.Item("ThousandHourDc2Sz5")
                        DC2Sz5Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc3Sz5") = False Then
                        DC3Sz5Tot += r2.Item("ThousandHourDc3Sz5")
                        DC3Sz5Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc4Sz5") = False Then
                        DC4Sz5Tot += r2.Item("ThousandHourDc4Sz5")
                        DC4Sz5Count += 1
                    End If
                    If r2.IsNull("ThousandHourDc5Sz5") = False Then
                        DC5Sz5Tot += r2.Item("ThousandHourDc5Sz5")
                        DC5Sz5Count += 1
                    End If
                    ' Only the total matters for the grass average, because the flush divides it
                    ' by rowCount. Example: GrassLoadDead values 1.0, null and 2.0 with rowCount 3
                    ' give 3.0 / 3 = 1.0.
                    If r2.IsNull("GrassLoadDead") = False Then
                        grassDeadTot += r2.Item("GrassLoadDead")
                        grassDeadCount += 1
                    End If
                    ' Runs for every row whatever its GrassLoadDead value, so a row with a value
                    ' adds two to grassDeadCount and a row without one adds one.
                    grassDeadCount += 1
                    If r2.IsNull("GrassLoadLive") = False Then
                        grassLiveTot += r2.Item("GrassLoadLive")
                        grassLiveCount += 1
                    End If
                    ' Raises grassLiveCount on every row in the same way.
                    grassLiveCount += 1
                    If r2.IsNull("ShrubLoadDead") = False Then
                        shrubDeadTot += r2.Item("ShrubLoadDead")
                        shrubDeadCount += 1
                    End If
                    ' Raises shrubDeadCount on every row in the same way.
                    shrubDeadCount += 1
                    If r2.IsNull("ShrubLoadLive") = False Then
                        shrubLiveTot += r2.Item("ShrubLoadLive")
                        shrubLiveCount += 1
                    End If
                    ' Raises shrubLiveCount on every row in the same way.
                    shrubLiveCount += 1

                    ' From lichen onward each field again counts only its non-null values.
                    If r2.IsNull("LichenLoad") = False Then
                        lichen += r2.Item("LichenLoad")
                        lichenCount += 1
                    End If
                    If r2.IsNull("LiveMossLoad") = False Then
                        liveMoss += r2.Item("LiveMossLoad")
                        liveMossCount += 1
                    End If
                    If r2.IsNull("DeadMossLoad") = False Then
                        deadMoss += r2.Item("DeadMossLoad")
                        deadMossCount += 1
                    End If
                    If r2.IsNull("FuelBedDepth") = False Then
                        fuelbedDepth += r2.Item("FuelBedDepth")
                        fuelbedDepthCount += 1
                    End If
                    If r2.IsNull("TotalPileArea") = False Then
                        totalPileArea += r2.Item("TotalPileArea")
                        totalPileAreaCount += 1
                    End If
                    ' The total and count names start with tk, but they collect the
                    ' FractionGroundAreaPileCovered column of the source row.
                    If r2.IsNull("FractionGroundAreaPileCovered") = False Then
                        tkFractionGroundAreaPileCoveredTot += r2.Item("FractionGroundAreaPileCovered")
                        tkFractionGroundAreaPileCoveredCount += 1
                    End If
                    If r2.IsNull("TotalPileMass") = False Then
                        totalPileMass += r2.Item("TotalPileMass")
                        totalPileMassCount += 1
                    End If
                    If r2.IsNull("PileLoadWholePlot") = False Then
                        pileLoadWholePlotTot += r2.Item("PileLoadWholePlot")
                        pileLoadWholePlotCount += 1
                    End If
                    ' The stand and canopy values are summed the same way and averaged over their
                    ' own non-null counts.
                    If r2.IsNull("StandHeight") = False Then
                        standHeight += r2.Item("StandHeight")
                        standHeightCount += 1
                    End If
                    If r2.IsNull("CanopyBaseHeight") = False Then
                        canopyBaseHeight += r2.Item("CanopyBaseHeight")
                        canopyBaseHeightCount += 1
                    End If
                    If r2.IsNull("CanopyBulkDensity") = False Then
                        canopyBulkDensity += r2.Item("CanopyBulkDensity")
                        canopyBulkDensityCount += 1
                    End If
                    If r2.IsNull("CanopyCover") = False Then
                        canopyCover += r2.Item("CanopyCover")
                        canopyCoverCount += 1
                    End If
                    If r2.IsNull("SurfaceFuelModel") = False Then
                        ' Later non-null values overwrite earlier ones, so the group keeps the
                        ' last value in sort order.
                        surfaceFuelModel = r2.Item("SurfaceFuelModel")
                    End If


                    ' rowCount is refreshed after every row, so when a group closes it holds the
                    ' plot count for the Strata and MonStatus of that group's last row. The grass
                    ' and shrub averages divide by it. Every row needs a non-null Strata and
                    ' MonStatus, because only those pairs were added to stratumPlotCount. A
                    ' missing key throws here, and the catch below logs it and ends the build.
                    rowCount = stratumPlotCount(r2.Item("Strata") & r2.Item("MonStatus"))
                Next
                ' The last group is never closed by a change of values inside the loop, so it is
                ' flushed here with the same rules. With an empty table r stays Nothing and
                ' nothing is added.
                If r IsNot Nothing Then
                    ' Repeats the in-loop flush field by field. The two blocks have to be changed
                    ' together, or the last group would be averaged differently from the others.
                    If duffLoadCount > 0 Then r.DuffLoad = CDec(duffLoad) / duffLoadCount
                    If duffDepthCount > 0 Then r.DuffDepth = Convert.ToDouble(CDec(duffDepth) / duffDepthCount)
                    If litterLoadCount > 0 Then r.LitterLoad = CDec(litterLoad) / litterLoadCount
                    If oneHourCount > 0 Then r.OneHour = CDec(oneHour) / oneHourCount
                    If tenHourCount > 0 Then r.TenHour = CDec(tenHour) / tenHourCount
                    If hundredHourCount > 0 Then r.HundredHour = CDec(hundredHour) / hundredHourCount
                    ' As in the loop, the Sz1 values for diameter classes 2 to 5 divide by the
                    ' tk-named counts.
                    If Dc1Sz1Count > 0 Then r.ThousandHourDc1Sz1 = CDec(DC1Sz1Tot) / Dc1Sz1Count
                    If DC1Sz2Count > 0 Then r.ThousandHourDc1Sz2 = CDec(DC1Sz2Tot) / DC1Sz2Count
                    If DC1Sz3Count > 0 Then r.ThousandHourDc1Sz3 = CDec(DC1Sz3Tot) / DC1Sz3Count
                    If DC1Sz4Count > 0 Then r.ThousandHourDc1Sz4 = CDec(DC1Sz4Tot) / DC1Sz4Count
                    If DC1Sz5Count > 0 Then r.ThousandHourDc1Sz5 = CDec(DC1Sz5Tot) / DC1Sz5Count
                    If tkOneHourCount > 0 Then r.ThousandHourDc2Sz1 = CDec(DC2Sz1Tot) / tkOneHourCount
                    If DC2Sz2Count > 0 Then r.ThousandHourDc2Sz2 = CDec(DC2Sz2Tot) / DC2Sz2Count
                    If DC2Sz3Count > 0 Then r.ThousandHourDc2Sz3 = CDec(DC2Sz3Tot) / DC2Sz3Count
                    If DC2Sz4Count > 0 Then r.ThousandHourDc2Sz4 = CDec(DC2Sz4Tot) / DC2Sz4Count
                    If DC2Sz5Count > 0 Then r.ThousandHourDc2Sz5 = CDec(DC2Sz5Tot) / DC2Sz5Count
                    If tkTenHourCount > 0 Then r.ThousandHourDc3Sz1 = CDec(DC3Sz1Tot) / tkTenHourCount
                    If DC3Sz2Count > 0 Then r.ThousandHourDc3Sz2 = CDec(DC3Sz2Tot) / DC3Sz2Count
                    If DC3Sz3Count > 0 Then r.ThousandHourDc3Sz3 = CDec(DC3Sz3Tot) / DC3Sz3Count
                    If DC3Sz4Count > 0 Then r.ThousandHourDc3Sz4 = CDec(DC3Sz4Tot) / DC3Sz4Count
                    If DC3Sz5Count > 0 Then r.ThousandHourDc3Sz5 = CDec(DC3Sz5Tot) / DC3Sz5Count
                    If tkHundredHourCount > 0 Then r.ThousandHourDc4Sz1 = CDec(DC4Sz1Tot) / tkHundredHourCount
                    If DC4Sz2Count > 0 Then r.ThousandHourDc4Sz2 = CDec(DC4Sz2Tot) / DC4Sz2Count
                    If DC4Sz3Count > 0 Then r.ThousandHourDc4Sz3 = CDec(DC4Sz3Tot) / DC4Sz3Count
                    If DC4Sz4Count > 0 Then r.ThousandHourDc4Sz4 = CDec(DC4Sz4Tot) / DC4Sz4Count
                    If DC4Sz5Count > 0 Then r.ThousandHourDc4Sz5 = CDec(DC4Sz5Tot) / DC4Sz5Count
                    If tkLitterCount > 0 Then r.ThousandHourDc5Sz1 = CDec(DC5Sz1Tot) / tkLitterCount
                    If DC5Sz2Count > 0 Then r.ThousandHourDc5Sz2 = CDec(DC5Sz2Tot) / DC5Sz2Count
                    If DC5Sz3Count > 0 Then r.ThousandHourDc5Sz3 = CDec(DC5Sz3Tot) / DC5Sz3Count
                    If DC5Sz4Count > 0 Then r.ThousandHourDc5Sz4 = CDec(DC5Sz4Tot) / DC5Sz4Count
                    If DC5Sz5Count > 0 Then r.ThousandHourDc5Sz5 = CDec(DC5Sz5Tot) / DC5Sz5Count
                    ' Same divisor as in the loop: rowCount as set by the final row read.
                    If grassDeadCount > 0 Then r.GrassLoadDead = CDec(grassDeadTot) / rowCount
                    If grassLiveCount > 0 Then r.GrassLoadLive = CDec(grassLiveTot) / rowCount
                    If shrubDeadCount > 0 Then r.ShrubLoadDead = CDec(shrubDeadTot) / rowCount
                    If shrubLiveCount > 0 Then r.ShrubLoadLive = CDec(shrubLiveTot) / rowCount
                    ' From here on each field again divides by its own non-null count.
                    If lichenCount > 0 Then r.LichenLoad = CDec(lichen) / lichenCount
                    If liveMossCount > 0 Then r.LiveMossLoad = CDec(liveMoss) / liveMossCount
                    If deadMossCount > 0 Then r.DeadMossLoad = CDec(deadMoss) / deadMossCount
                    If fuelbedDepthCount > 0 Then r.FuelBedDepth = CDec(fuelbedDepth) / fuelbedDepthCount
                    If totalPileAreaCount > 0 Then r.TotalPileArea = CDec(totalPileArea) / totalPileAreaCount
                    If tkFractionGroundAreaPileCoveredCount > 0 Then r.FractionGroundAreaPileCovered = CDec(tkFractionGroundAreaPileCoveredTot) / tkFractionGroundAreaPileCoveredCount
                    If totalPileMassCount > 0 Then r.TotalPileMass = CDec(totalPileMass) / totalPileMassCount
                    If pileLoadWholePlotCount > 0 Then r.PileLoadWholePlot = CDec(pileLoadWholePlotTot) / pileLoadWholePlotCount
                    If standHeightCount > 0 Then r.StandHeight = CDec(standHeight) / standHeightCount
                    If canopyBaseHeightCount > 0 Then r.CanopyBaseHeight = CDec(canopyBaseHeight) / canopyBaseHeightCount
                    If canopyBulkDensityCount > 0 Then r.CanopyBulkDensity = CDec(canopyBulkDensity) / canopyBulkDensityCount
                    If canopyCoverCount > 0 Then r.CanopyCover = CDec(canopyCover) / canopyCoverCount
                    ' Takes the last non-null SurfaceFuelModel of the final group, or an empty
                    ' string if that group had none.
                    r.SurfaceFuelModel = surfaceFuelModel
                    ' Adds the final group's row, the only row added outside the loop.
                    WorkingDataset.FuelCalc.AddFuelCalcRow(r)
                End If
            Catch ex As Exception
                ' Groups added before the exception stay in FuelCalc, and the remaining rows are
                ' not processed.
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub


#End Region

    End Class

End Namespace
