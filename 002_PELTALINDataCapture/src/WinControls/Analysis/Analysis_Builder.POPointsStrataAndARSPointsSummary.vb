' Builds the summarized point-intercept tables used by the analysis reports.
' FillPOPoints_DataSumStrata walks the transect-summary rows in sorted order and collapses each
' run of matching rows into one strata summary row, dividing the totals by the transect count and
' plot count of that run. FillARSPointsSummaryData fills the ARS point tables in sequence on the
' shared dataset. It then summarizes them either per plot or per strata, and rescales the canopy
' heights when the metric option is selected.
Option Explicit On
Imports SandBar
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.StatisticalAnalysis
Imports PELTALIN.ClassLibrary.DataDefinitions.Constants
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ErrorModule
Imports System.Text
Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' groupColumns is changed in place, and because a List is a reference type the caller sees the
    ''' removals and additions even though it is passed ByVal.
    ''' </summary>
    Private Sub FillPOPoints_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

        Try
            Dim VBuild As New System.Text.StringBuilder
            Dim NewDataSumRow As PELTALINSummaryDataSet.DataSumPOPoints_StrataRow = Nothing
            Dim inGroup As Boolean = False

            ' Lifeform, canopy layer and macroplot are dropped from the grouping so that rows from
            ' different layers and macroplots fall into one strata group, while species, item and
            ' status are forced in so that each species/item/status keeps its own row.
            If groupColumns.Contains(WorkingDataset.POPoints_Data.LifeformColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.LifeformColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.POPoints_Data.CanopyLayerColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.CanopyLayerColumn.ColumnName)
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName)
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.ItemColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.ItemColumn.ColumnName)
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.StatusColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.StatusColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)

            ' The transect count columns are removed so that transects within a group merge
            ' instead of splitting the group; NumTran is still read later as the divisor.
            If groupColumns.Contains(WorkingDataset.POPoints_TranSum.NumTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_TranSum.NumTranColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.POPoints_TranSum.NumPtsTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_TranSum.NumPtsTranColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.POPoints_TranSum.TransectColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_TranSum.TransectColumn.ColumnName)

            ' Builds a sort expression such as "Strata ASC, Spp_GUID ASC". The grouping loop below
            ' only compares each row with the currently open summary row, so rows of one group
            ' must be adjacent or the group would be emitted several times.
            For Each column As String In groupColumns
                If VBuild.Length > 0 Then
                    VBuild.Append(", ")
                End If
                VBuild.Append(column)
                VBuild.Append(" ASC")
            Next

            With WorkingDataset.POPoints_TranSum
                .DefaultView.Sort = VBuild.ToString
            End With
            Dim view As DataView
            Dim POPS_dt As DataTable

            view = WorkingDataset.POPoints_TranSum.DefaultView
            ' ToTable copies the view's rows in their sorted order, which the loop below depends
            ' on.
            POPS_dt = view.ToTable()
            Dim maxPlots As Integer
            Dim numTrans As Integer
            Dim dblCount As Double = 0
            Dim dblHits As Double = 0
            Dim dblCover As Double = 0
            Dim dblOverlapCover As Double = 0
            Dim dblHeight As Double = 0
            Dim cntHt As Integer = 0

            For Each r As DataRow In POPS_dt.Rows

                inGroup = False
                If Not NewDataSumRow Is Nothing Then

                    inGroup = True
                    For Each column As String In groupColumns
                        ' Any column whose value differs ends the current group; the loop stops at
                        ' the first mismatch.
                        inGroup = CompareColumnValues(r(column), NewDataSumRow(column))
                        If Not inGroup Then Exit For
                    Next
                    If Not inGroup Then
                        'close out the previous record
                        If numTrans = 0 OrElse maxPlots = 0 Then
                        Else
                            ' Per-transect, per-plot average, e.g. Count totals of 12 over 3
                            ' transects and 2 plots gives 12 / 3 / 2 = 2. When either divisor is
                            ' zero the value is simply left unassigned instead of dividing by
                            ' zero.
                            NewDataSumRow.Count = (dblCount / numTrans) / maxPlots
                        End If
                        If numTrans = 0 OrElse maxPlots = 0 Then
                        Else
                            NewDataSumRow.Hits = (dblHits / numTrans) / maxPlots
                        End If
                        If numTrans = 0 OrElse maxPlots = 0 Then
                        Else
                            NewDataSumRow.Cover = (dblCover / numTrans) / maxPlots
                            NewDataSumRow.OverlapCover = (dblOverlapCover / numTrans) / maxPlots
                        End If
                        If cntHt = 0 Then
                        Else
                            ' Height is averaged only over rows that had a height, e.g. heights 10
                            ' and 20 in a group of three rows where one is null give 30 / 2 = 15.
                            NewDataSumRow.Height = (dblHeight / cntHt)
                        End If

                        ' A summary row is added only when its group closes, so the last group
                        ' needs the separate close-out after the loop.
                        WorkingDataset.DataSumPOPoints_Strata.AddDataSumPOPoints_StrataRow(NewDataSumRow)
                    End If
                End If
                If Not inGroup Then
                    'create a new record
                    NewDataSumRow = WorkingDataset.DataSumPOPoints_Strata.NewDataSumPOPoints_StrataRow()

                    For Each column As String In groupColumns
                        ' Null grouping values are not copied, leaving that column unset on the
                        ' new summary row.
                        If Not IsDBNull(r(column)) Then
                            NewDataSumRow(column) = r(column)
                        End If
                    Next

                    'initialize the data calc variables
                    dblCount = 0
                    dblHits = 0
                    dblCover = 0
                    dblOverlapCover = 0
                    dblHeight = 0
                    cntHt = 0

                    'get the tran/plot counts
                    If r.IsNull("NumTran") Then
                        ' NumTran and PlotCount come only from the first row of each group; values
                        ' on later rows of the same group are ignored.
                        numTrans = 0
                    Else
                        numTrans = CInt(r("NumTran"))
                    End If
                    If r.IsNull("PlotCount") Then
                        maxPlots = 0
                    Else
                        maxPlots = CInt(r("PlotCount"))
                    End If

                End If

                'save the record info
                If Not r.IsNull("Count") Then dblCount += CDbl(r("Count"))
                If Not r.IsNull("Hits") Then dblHits += CDbl(r("Hits"))
                If Not r.IsNull("Cover") Then dblCover += CDbl(r("Cover"))
                If Not r.IsNull("OverlapCover") Then dblOverlapCover += CDbl(r("OverlapCover"))
                ' cntHt counts only rows with a height, so null heights do not lower the average.
                If Not r.IsNull("Height") Then
                    dblHeight += CDbl(r("Height"))
                    cntHt += 1
                End If

            Next

            ' Closes the final open group, which the loop never reaches because no following row
            ' triggers a mismatch; with no input rows nothing is added.
            If Not NewDataSumRow Is Nothing Then
                'close out the previous record
                If numTrans = 0 OrElse maxPlots = 0 Then
                Else
                    NewDataSumRow.Count = (dblCount / numTrans) / maxPlots
                End If
                If numTrans = 0 OrElse maxPlots = 0 Then
                Else
                    NewDataSumRow.Hits = (dblHits / numTrans) / maxPlots
                End If
                If numTrans = 0 OrElse maxPlots = 0 Then
                Else
                    NewDataSumRow.Cover = (dblCover / numTrans) / maxPlots
                    NewDataSumRow.OverlapCover = (dblOverlapCover / numTrans) / maxPlots
                End If
                If cntHt = 0 Then
                Else
                    NewDataSumRow.Height = dblHeight / cntHt
                End If
                WorkingDataset.DataSumPOPoints_Strata.AddDataSumPOPoints_StrataRow(NewDataSumRow)
            End If

        Catch ex As Exception
            ' The exception is logged and not rethrown, so any summary rows already added stay in
            ' the table.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' ErrMsg is an output flag: it is checked after the point-sum step and set to True if anything
    ''' here throws. StrataReport selects which summary table is filled and converted.
    ''' </summary>
    Private Sub FillARSPointsSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, ByRef ErrMsg As Boolean, ByVal StrataReport As Boolean)

        Dim GroupColumns As New List(Of String)

        Try
            ' Groups ARS points down to the individual point within transect, macroplot and
            ' strata, so the point-sum step keeps one row per point.
            GroupColumns.Add(WorkingDataset.ARSPoints_Data.StrataColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.ARSPoints_Data.PlotCountColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.ARSPoints_Data.RegUnitColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.ARSPoints_Data.ProjUnitColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.ARSPoints_Data.MacroplotColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.ARSPoints_Data.MonStatusOrdColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.ARSPoints_Data.MonStatusColumn.ColumnName)


            GroupColumns.Add(WorkingDataset.ARSPoints_Data.NumTranColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.ARSPoints_Data.NumPtsTranColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.ARSPoints_Data.TransectColumn.ColumnName)
            GroupColumns.Add(WorkingDataset.ARSPoints_Data.PointColumn.ColumnName)

            ' The fill steps run in this order on the same dataset, and the same GroupColumns list
            ' is handed to both the point-sum and the summary step.
            FillDataDefinition(WorkingDataset)
            FillARSPoints_DataTable(WorkingDataset)
            FillARSPoints_PointSumDataTable(WorkingDataset, GroupColumns, ErrMsg)
            ' Stops before any summary is built when the point-sum step has flagged an error.
            If ErrMsg Then Exit Sub
            If Not StrataReport Then
                FillDataSum_ARSPointsDataTable(WorkingDataset, GroupColumns)
            Else
                FillDataSum_ARSPointsData_StrataTable(WorkingDataset, GroupColumns)

            End If
            If Not StrataReport Then
                ' Multiplying by 2.54 converts inch heights to centimetres, e.g. 10 becomes 25.4.
                ' Null averages are skipped so they stay null rather than failing on read.
                If radMetric.Checked Then
                    For Each row As PELTALINSummaryDataSet.DataSum_ARSPointsRow In WorkingDataset.DataSum_ARSPoints.Rows
                        If Not row.IsAvgTopCanHtNull Then row.AvgTopCanHt = row.AvgTopCanHt * 2.54
                        If Not row.IsAvgLowCan1HtNull Then row.AvgLowCan1Ht = row.AvgLowCan1Ht * 2.54
                        If Not row.IsAvgLowCan2HtNull Then row.AvgLowCan2Ht = row.AvgLowCan2Ht * 2.54
                        If Not row.IsAvgLowCan3HtNull Then row.AvgLowCan3Ht = row.AvgLowCan3Ht * 2.54
                        If Not row.IsAvgLowCan4HtNull Then row.AvgLowCan4Ht = row.AvgLowCan4Ht * 2.54
                        If Not row.IsAvgLowCan5HtNull Then row.AvgLowCan5Ht = row.AvgLowCan5Ht * 2.54
                    Next
                End If
            Else
                ' Same conversion applied to the strata summary table, since only that table was
                ' filled when StrataReport is True.
                If radMetric.Checked Then
                    For Each row As PELTALINSummaryDataSet.DataSum_ARSPoints_StrataRow In WorkingDataset.DataSum_ARSPoints_Strata.Rows
                        If Not row.IsAvgTopCanHtNull Then row.AvgTopCanHt = row.AvgTopCanHt * 2.54
                        If Not row.IsAvgLowCan1HtNull Then row.AvgLowCan1Ht = row.AvgLowCan1Ht * 2.54
                        If Not row.IsAvgLowCan2HtNull Then row.AvgLowCan2Ht = row.AvgLowCan2Ht * 2.54
                        If Not row.IsAvgLowCan3HtNull Then row.AvgLowCan3Ht = row.AvgLowCan3Ht * 2.54
                        If Not row.IsAvgLowCan4HtNull Then row.AvgLowCan4Ht = row.AvgLowCan4Ht * 2.54
                        If Not row.IsAvgLowCan5HtNull Then row.AvgLowCan5Ht = row.AvgLowCan5Ht * 2.54
                    Next
                End If

            End If
        Catch ex As Exception
            ' The flag is set before logging so the caller learns of the failure even though the
            ' exception is swallowed here.
            ErrMsg = True
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

End Class
End Namespace
