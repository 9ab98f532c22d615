' Rolls point-level records of the ARSPoints_PointSum table up into summary rows, and drives the
' cover-points-layer summary steps. One mode writes one DataSum_ARSPoints row per group; the other
' writes a DataSum_ARSPoints_Strata row whose cover is averaged over plots. Both roll-up methods
' work the same way. They trim the caller's grouping list, sort a copy of the point-sum table by
' the remaining columns plus Item, and walk it once as a control break, writing a finished row
' whenever any group value changes. FillCoverPointsLayerSummaryData builds the grouping list, runs
' the fill steps in order and picks the plain or strata summary by StrataReport.
Imports System.Data.OleDb

Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary.GIS_Utils
Imports PELTALIN.Utilities
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Private Methods. "

        ''' <summary>
        ''' Produces one DataSum_ARSPoints row per distinct combination of grouping values, holding
        ''' percent cover and mean canopy heights. groupColumns is a List, a reference type, so the
        ''' removals and the Item addition below also change the caller's list.
        ''' </summary>
        Private Sub FillDataSum_ARSPointsDataTable(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

            Try

                Dim SortBuffer As New System.Text.StringBuilder
                Dim NewGroup As PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_ARSPointsRow = Nothing
                Dim Outer_SameGroup As Boolean = False

                ' Transect, point and the two sample-size columns are dropped from grouping, so
                ' one group spans every transect and point. NumTran and NumPtsTran are instead
                ' read from each group's first row and used as the cover denominator.
                If groupColumns.Contains(WorkingDataset.ARSPoints_Data.NumTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.ARSPoints_Data.NumTranColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.ARSPoints_Data.NumPtsTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.ARSPoints_Data.NumPtsTranColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.ARSPoints_Data.TransectColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.ARSPoints_Data.TransectColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.ARSPoints_Data.PointColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.ARSPoints_Data.PointColumn.ColumnName)


                ' Item is made the last grouping key, so each summary row is per item within the
                ' remaining groups. The Contains check keeps it from being added twice if the same
                ' list is passed again.
                If (Not groupColumns.Contains(WorkingDataset.ARSPoints_PointSum.ItemColumn.ColumnName)) Then

                    groupColumns.Add(WorkingDataset.ARSPoints_PointSum.ItemColumn.ColumnName)

                End If

                ' Builds a sort expression such as "ColA ASC, ColB ASC, Item ASC" in list order.
                ' The sort makes the rows of one group contiguous, which the single-pass grouping
                ' below depends on.
                For Each ColumnName As String In groupColumns

                    If SortBuffer.Length > 0 Then SortBuffer.Append(", ")

                    SortBuffer.Append(ColumnName)
                    SortBuffer.Append(" ASC")

                Next

                ' The sort is set on the table's shared DefaultView and stays there after this
                ' method returns. ToTable copies the rows, in sorted order, into a separate table,
                ' so the loop reads a fixed snapshot.
                WorkingDataset.ARSPoints_PointSum.DefaultView.Sort = SortBuffer.ToString
                Dim TempView As DataView = WorkingDataset.ARSPoints_PointSum.DefaultView
                Dim CPOQR As DataTable = TempView.ToTable()

                ' These are the per-group accumulators. cover sums Count, each *can counter holds
                ' how many rows had a non-null height, and each avg* variable holds the sum of
                ' those heights. They are reset only when a new group starts.
                Dim cover As Integer, topcan As Integer, low1can As Integer, low2can As Integer, low3can As Integer, low4can As Integer, low5can As Integer
                Dim avgtopcan As Double, avglow1can As Double, avglow2can As Double, avglow3can As Double, avglow4can As Double, avglow5can As Double
                Dim numtran As Integer, numpts As Integer

                ' In this control-break pass, each row either continues the open group in NewGroup
                ' or closes it and opens a new one.
                For Each CPOR As Data.DataRow In CPOQR.Rows

                    Outer_SameGroup = False

                    ' The first row has no open group, so it always starts one. For every later
                    ' row, each grouping column is compared with the open row's value, and the
                    ' loop stops at the first mismatch.
                    If (Not NewGroup Is Nothing) Then

                        Outer_SameGroup = True

                        For Each ColumnName As String In groupColumns
                            Outer_SameGroup = CompareColumnValues(CPOR(ColumnName), NewGroup(ColumnName))
                            If Not Outer_SameGroup Then Exit For
                        Next

                    End If

                    ' The previous group must be closed before the accumulators are reset below,
                    ' or the reset would erase its totals. Example: Count totals 12 with 5
                    ' transects of 10 points gives 12 / 50 * 100 = 24 cover. Heights 2.0 and 3.0
                    ' with one null height give an average of 2.5 over 2 rows, not over 3.
                    If Not Outer_SameGroup AndAlso Not NewGroup Is Nothing Then

                        If (numtran > 0 And numpts > 0) Then NewGroup.Cover = (cover * 1.0 / (numtran * numpts)) * 100
                        ' Each average is written only when at least one row in the group had that
                        ' height. A group with no readings keeps the field at its row default.
                        If (topcan > 0) Then NewGroup.AvgTopCanHt = avgtopcan / topcan
                        If (low1can > 0) Then NewGroup.AvgLowCan1Ht = avglow1can / low1can
                        If (low2can > 0) Then NewGroup.AvgLowCan2Ht = avglow2can / low2can
                        If (low3can > 0) Then NewGroup.AvgLowCan3Ht = avglow3can / low3can
                        If (low4can > 0) Then NewGroup.AvgLowCan4Ht = avglow4can / low4can
                        If (low5can > 0) Then NewGroup.AvgLowCan5Ht = avglow5can / low5can

                        ' The row is added only once it is complete. The new row created below
                        ' stays out of the table until its own group closes.
                        WorkingDataset.DataSum_ARSPoints.AddDataSum_ARSPointsRow(NewGroup)

                    End If

                    'start up a new sum group record if new                     
                    'Load the groups into the new record
                    If Not Outer_SameGroup Then

                        ' NewRow creates a detached row with the table's schema. Only non-null
                        ' grouping values are copied, so a null key leaves that column at the
                        ' row's default.
                        NewGroup = WorkingDataset.DataSum_ARSPoints.NewDataSum_ARSPointsRow

                        For Each ColumnName As String In groupColumns
                            If (Not IsDBNull(CPOR(ColumnName))) Then NewGroup(ColumnName) = CPOR(ColumnName)
                        Next

                        cover = 0
                        topcan = 0
                        low1can = 0
                        low2can = 0
                        low3can = 0
                        low4can = 0
                        low5can = 0
                        avgtopcan = 0
                        avglow1can = 0
                        avglow2can = 0
                        avglow3can = 0
                        avglow4can = 0
                        avglow5can = 0

                        ' Sample sizes come from the group's first row only. Later rows in the
                        ' same group do not re-read NumTran or NumPtsTran.
                        If (CPOR.IsNull("NumTran")) Then
                            numtran = 0
                        Else
                            numtran = CInt(CPOR("NumTran"))
                        End If

                        If (CPOR.IsNull("NumPtsTran")) Then
                            numpts = 0
                        Else
                            numpts = CInt(CPOR("NumPtsTran"))
                        End If
                    End If

                    ' Only rows with both an Item and a Count add to cover. A row with a null
                    ' height is skipped for that height's average without affecting the other
                    ' heights.
                    If Not CPOR.IsNull("Item") And (Not CPOR.IsNull("Count")) Then cover += CInt(CPOR("Count"))

                    If Not CPOR.IsNull("TopCanHt") Then
                        topcan += 1
                        avgtopcan += CDbl(CPOR("TopCanHt"))
                    End If

                    If Not CPOR.IsNull("LowCan1Ht") Then
                        low1can += 1
                        avglow1can += CDbl(CPOR("LowCan1Ht"))
                    End If

                    If Not CPOR.IsNull("LowCan2Ht") Then
                        low2can += 1
                        avglow2can += CDbl(CPOR("LowCan2Ht"))
                    End If

                    If Not CPOR.IsNull("LowCan3Ht") Then
                        low3can += 1
                        avglow3can += CDbl(CPOR("LowCan3Ht"))
                    End If

                    If Not CPOR.IsNull("LowCan4Ht") Then
                        low4can += 1
                        avglow4can += CDbl(CPOR("LowCan4Ht"))
                    End If

                    If Not CPOR.IsNull("LowCan5Ht") Then
                        low5can += 1
                        avglow5can += CDbl(CPOR("LowCan5Ht"))
                    End If

                Next

                ' The loop writes a group only when the next one starts, so the last open group is
                ' written here. An empty point-sum table leaves NewGroup as Nothing, and no row is
                ' added.
                If Not NewGroup Is Nothing Then

                    'If NumTran or NumPtsTran is zero, do not divide cover by zero.
                    If (numtran > 0 And numpts > 0) Then NewGroup.Cover = (cover * 1.0 / (numtran * numpts)) * 100
                    If (topcan > 0) Then NewGroup.AvgTopCanHt = avgtopcan / topcan
                    If (low1can > 0) Then NewGroup.AvgLowCan1Ht = avglow1can / low1can
                    If (low2can > 0) Then NewGroup.AvgLowCan2Ht = avglow2can / low2can
                    If (low3can > 0) Then NewGroup.AvgLowCan3Ht = avglow3can / low3can
                    If (low4can > 0) Then NewGroup.AvgLowCan4Ht = avglow4can / low4can
                    If (low5can > 0) Then NewGroup.AvgLowCan5Ht = avglow5can / low5can

                    WorkingDataset.DataSum_ARSPoints.AddDataSum_ARSPointsRow(NewGroup)

                End If

            Catch ex As Exception
                ' Any failure is logged and swallowed. Rows added before the failure remain in
                ' DataSum_ARSPoints, and the caller receives no signal.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' This strata-level variant runs the same grouping pass with two differences. Macroplot is
        ''' also removed from grouping, so each row combines plots. Cover is the sum of per-row
        ''' percentages divided by PlotCount, not one pooled percentage. groupColumns is changed in
        ''' place, as in the per-group method.
        ''' </summary>
        Private Sub FillDataSum_ARSPointsData_StrataTable(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

            Try

                Dim SortBuffer As New System.Text.StringBuilder
                Dim NewGroup As PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_ARSPoints_StrataRow = Nothing
                Dim Outer_SameGroup As Boolean = False

                ' The Macroplot name is taken from CF_Data's column. Removing it lets rows from
                ' different macroplots fall into the same strata group.
                If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.ARSPoints_Data.NumTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.ARSPoints_Data.NumTranColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.ARSPoints_Data.NumPtsTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.ARSPoints_Data.NumPtsTranColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.ARSPoints_Data.TransectColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.ARSPoints_Data.TransectColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.ARSPoints_Data.PointColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.ARSPoints_Data.PointColumn.ColumnName)

                If (Not groupColumns.Contains(WorkingDataset.ARSPoints_PointSum.ItemColumn.ColumnName)) Then
                    groupColumns.Add(WorkingDataset.ARSPoints_PointSum.ItemColumn.ColumnName)
                End If

                For Each ColumnName As String In groupColumns

                    If SortBuffer.Length > 0 Then SortBuffer.Append(", ")
                    SortBuffer.Append(ColumnName)
                    SortBuffer.Append(" ASC")

                Next

                WorkingDataset.ARSPoints_PointSum.DefaultView.Sort = SortBuffer.ToString
                Dim TempView As DataView = WorkingDataset.ARSPoints_PointSum.DefaultView
                Dim CPOQR As DataTable = TempView.ToTable()

                ' plotcount, like numtran and numpts, is read from each group's first row. cover
                ' is a Double here because it sums percentages rather than raw counts.
                Dim plotcount As Integer

                Dim cover As Double
                Dim topcan As Integer, low1can As Integer, low2can As Integer, low3can As Integer, low4can As Integer, low5can As Integer
                Dim avgtopcan As Double, avglow1can As Double, avglow2can As Double, avglow3can As Double, avglow4can As Double, avglow5can As Double
                Dim numtran As Integer, numpts As Integer

                For Each CPOR As Data.DataRow In CPOQR.Rows

                    Outer_SameGroup = False

                    If (Not NewGroup Is Nothing) Then

                        Outer_SameGroup = True

                        For Each ColumnName As String In groupColumns
                            Outer_SameGroup = CompareColumnValues(CPOR(ColumnName), NewGroup(ColumnName))
                            If Not Outer_SameGroup Then Exit For
                        Next

                    End If

                    If Not Outer_SameGroup AndAlso Not NewGroup Is Nothing Then

                        ' Example: two rows in a group have Counts 10 and 15, each with 5
                        ' transects of 10 points, so they add 20 and 30 to cover. With PlotCount
                        ' 2, the group gets (20 + 30) / 2 = 25. Cover stays unset if the first
                        ' row's NumTran, NumPtsTran or PlotCount was zero or null.
                        If (numtran > 0 And numpts > 0 And plotcount > 0) Then NewGroup.Cover = cover / plotcount
                        If (topcan > 0) Then NewGroup.AvgTopCanHt = avgtopcan / topcan
                        If (low1can > 0) Then NewGroup.AvgLowCan1Ht = avglow1can / low1can
                        If (low2can > 0) Then NewGroup.AvgLowCan2Ht = avglow2can / low2can
                        If (low3can > 0) Then NewGroup.AvgLowCan3Ht = avglow3can / low3can
                        If (low4can > 0) Then NewGroup.AvgLowCan4Ht = avglow4can / low4can
                        If (low5can > 0) Then NewGroup.AvgLowCan5Ht = avglow5can / low5can

                        WorkingDataset.DataSum_ARSPoints_Strata.AddDataSum_ARSPoints_StrataRow(NewGroup)

                    End If

                    'start up a new sum group record if new                     
                    'Load the groups into the new record
                    If Not Outer_SameGroup Then

                        NewGroup = WorkingDataset.DataSum_ARSPoints_Strata.NewDataSum_ARSPoints_StrataRow

                        For Each ColumnName As String In groupColumns
                            If (Not IsDBNull(CPOR(ColumnName))) Then NewGroup(ColumnName) = CPOR(ColumnName)
                        Next

                        cover = 0
                        topcan = 0
                        low1can = 0
                        low2can = 0
                        low3can = 0
                        low4can = 0
                        low5can = 0
                        avgtopcan = 0
                        avglow1can = 0
                        avglow2can = 0
                        avglow3can = 0
                        avglow4can = 0
                        avglow5can = 0

                        If (CPOR.IsNull("NumTran")) Then
                            numtran = 0
                        Else
                            numtran = CInt(CPOR("NumTran"))
                        End If

                        If (CPOR.IsNull("NumPtsTran")) Then
                            numpts = 0
                        Else
                            numpts = CInt(CPOR("NumPtsTran"))
                        End If
                        ' PlotCount is taken as stored in the row. It is the divisor for cover,
                        ' not a count of the rows seen in the group.
                        If (CPOR.IsNull("PlotCount")) Then
                            plotcount = 0
                        Else
                            plotcount = CInt(CPOR("PlotCount"))
                        End If
                    End If

                    ' Each row is turned into a percentage using its own NumTran and NumPtsTran
                    ' before summing. VB's / operator returns a Double, so 7 / 50 yields 0.14, not
                    ' 0.
                    If Not CPOR.IsNull("Item") And (Not CPOR.IsNull("Count") And Not CPOR.IsNull("NumTran") And Not CPOR.IsNull("NumPtsTran")) Then
                        cover += (CInt(CPOR("Count")) / (CInt(CPOR("NumTran")) * CInt(CPOR("NumPtsTran")))) * 100
                    End If

                    If Not CPOR.IsNull("TopCanHt") Then
                        topcan += 1
                        avgtopcan += CDbl(CPOR("TopCanHt"))
                    End If

                    If Not CPOR.IsNull("LowCan1Ht") Then
                        low1can += 1
                        avglow1can += CDbl(CPOR("LowCan1Ht"))
                    End If

                    If Not CPOR.IsNull("LowCan2Ht") Then
                        low2can += 1
                        avglow2can += CDbl(CPOR("LowCan2Ht"))
                    End If

                    If Not CPOR.IsNull("LowCan3Ht") Then
                        low3can += 1
                        avglow3can += CDbl(CPOR("LowCan3Ht"))
                    End If

                    If Not CPOR.IsNull("LowCan4Ht") Then
                        low4can += 1
                        avglow4can += CDbl(CPOR("LowCan4Ht"))
                    End If

                    If Not CPOR.IsNull("LowCan5Ht") Then
                        low5can += 1
                        avglow5can += CDbl(CPOR("LowCan5Ht"))
                    End If

                Next

                ' Writes the last open group, which the loop never closes itself.
                If Not NewGroup Is Nothing Then

                    If (numtran > 0 And numpts > 0 And plotcount > 0) Then NewGroup.Cover = cover / plotcount

                    If (topcan > 0) Then NewGroup.AvgTopCanHt = avgtopcan / topcan
                    If (low1can > 0) Then NewGroup.AvgLowCan1Ht = avglow1can / low1can
                    If (low2can > 0) Then NewGroup.AvgLowCan2Ht = avglow2can / low2can
                    If (low3can > 0) Then NewGroup.AvgLowCan3Ht = avglow3can / low3can
                    If (low4can > 0) Then NewGroup.AvgLowCan4Ht = avglow4can / low4can
                    If (low5can > 0) Then NewGroup.AvgLowCan5Ht = avglow5can / low5can

                    WorkingDataset.DataSum_ARSPoints_Strata.AddDataSum_ARSPoints_StrataRow(NewGroup)

                End If

            Catch ex As Exception
                ' Logged and swallowed, as in the per-group method. Rows already added to
                ' DataSum_ARSPoints_Strata stay in the dataset.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Runs the cover-points-layer summary for WorkingDataset. ErrMsg is ByRef and comes back
        ''' True when the point-sum step reports an error or an exception occurs here. StrataReport
        ''' chooses the strata summary over the per-group one.
        ''' </summary>
        Private Sub FillCoverPointsLayerSummaryData(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByRef ErrMsg As Boolean, ByVal StrataReport As Boolean)

            ' The list includes transect and point, so the point-sum step receives the full set of
            ' grouping columns. The summary step then receives the same list object afterward.
            Dim GroupCols As New List(Of String)

            Try

                GroupCols.Add(WorkingDataset.CoverPointsLayer_Data.StrataColumn.ColumnName)
                GroupCols.Add(WorkingDataset.CoverPointsLayer_Data.PlotCountColumn.ColumnName)
                GroupCols.Add(WorkingDataset.CoverPointsLayer_Data.RegUnitColumn.ColumnName)
                GroupCols.Add(WorkingDataset.CoverPointsLayer_Data.ProjUnitColumn.ColumnName)

                GroupCols.Add(WorkingDataset.CoverPointsLayer_Data.MacroplotColumn.ColumnName)
                GroupCols.Add(WorkingDataset.CoverPointsLayer_Data.MonStatusOrdColumn.ColumnName)
                GroupCols.Add(WorkingDataset.CoverPointsLayer_Data.MonStatusColumn.ColumnName)
                GroupCols.Add(WorkingDataset.CoverPointsLayer_Data.NumTranColumn.ColumnName)
                GroupCols.Add(WorkingDataset.CoverPointsLayer_Data.NumPtsTranColumn.ColumnName)
                GroupCols.Add(WorkingDataset.CoverPointsLayer_Data.TransectColumn.ColumnName)
                GroupCols.Add(WorkingDataset.CoverPointsLayer_Data.PointColumn.ColumnName)

                FillDataDefinition(WorkingDataset)
                FillCoverPointsLayer_DataTable(WorkingDataset)
                FillCoverPointsLayer_PointSumDataTable(WorkingDataset, GroupCols, ErrMsg)

                ' ErrMsg can be set by the point-sum call or can already be True on entry. Either
                ' way, no summary rows are built. When it is False, control falls through to the
                ' StrataReport choice.
                If (ErrMsg = True) Then Exit Sub
                If (Not StrataReport) Then
                    FillDataSum_CoverPointsLayerDataTable(WorkingDataset, GroupCols)
                Else
                    FillDataSum_CoverPointsLayerData_StrataTable(WorkingDataset, GroupCols)
                End If

            Catch ex As Exception
                ' The exception path also sets ErrMsg, so the caller can tell the summary did not
                ' complete.
                ErrMsg = True
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

    End Class

End Namespace
