Imports PELTALIN.DataAccessModule
Imports PELTALIN.Utilities
Imports PELTALIN.ClassLibrary.Analysis
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSetTableAdapters
Imports System.Text
Imports System.Data.SqlTypes

Namespace WinControls.Analysis

Partial Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl


    ''' <summary>
    ''' Builds one DataSumTDSpp row per run of equal groupColumns values, holding sums of
    ''' per-species counts, basal areas, heights and squared diameters. Plot sizes from the same
    ''' rows gate which count sums are written. groupColumns must name columns present in both
    ''' DataSumTD_Temp and DataSumTDSpp.
    ''' </summary>
    Private Sub FillTDSpp_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        ' A failure part way through is logged and swallowed. Records already added stay in
        ' DataSumTDSpp, and no further groups are written.
        Try
            'Comparative issue:
            'Chapter V has differing treeplotsize for condition, not plot-specific.  therefore, treeplot size for a team each chapter can vary (do not
            'assume that 5.10 has the same treeplotsize as 1.1.
            'This table assumes that treeplot size is consistent across the data.  Also, species is not repeated for a plot.
            Dim sortText As New StringBuilder
            Dim DataRecord As PELTALINSummaryDataSet.DataSumTDSppRow = Nothing
            Dim groupByRecord As Boolean = False
            With WorkingDataset.DataSumTD_Temp.DefaultView
                For Each groupCol As String In groupColumns
                    If sortText.Length > 0 Then
                        sortText.Append(", ")
                    End If
                    sortText.Append(groupCol)
                    sortText.Append(" ASC")
                Next
                ' The grouping below only detects a break between adjacent rows, so the rows must
                ' be sorted on every group column. Unsorted input would split one group into
                ' several records. Example: columns A and B give "A ASC, B ASC". This sets the
                ' Sort of the table's shared DefaultView.
                .Sort = sortText.ToString
            End With
            Dim dv As DataView = WorkingDataset.DataSumTD_Temp.DefaultView
            ' ToTable copies the rows in sorted order, so the loop reads a snapshot that later
            ' changes to the view's Sort do not affect.
            Dim dt As DataTable = dv.ToTable
            Dim dMatureSum, dSaplingSum, dSeedlingSum, dLiveSeedlingSum, dDeadSeedlingSum, dLiveSaplingSum, dDeadSaplingSum, dSnagSum, dTotalSum, dBASum, dBASaplingSum As Double
            Dim dLiCrBHtSum, dCrFuBHtSum, dCrScPctSum, dScorchHtSum, dCharHtSum, dHeightSum, dQMDSum, dDBH2Sum, dDBH2SumCount As Double
            Dim dPlotSize_Mature, dPlotSize_Sapling, dPlotSize_Seedling As Double
            Dim iMatureColCount, iSaplingColCount, iSeedlingColCount, iLiveSeedlingColCount, iDeadSeedlingColCount, iLiveSaplingColCount, iDeadSaplingColCount, iSnagColCount, iTotalColCount As Integer
            Dim iBAColCount, iBASaplingColCount, iLiCrBHtColCount, iCrFuBHtColCount, iCrScPctColCount, iScorchHtColCount, iCharHtColCount, iHeightColCount, iQMDColCount As Integer
            Dim writeData As Boolean
            For Each dr As DataRow In dt.Rows
                'need statement to group by each column... when break, write record.
                'if not groupby, create new record until new groupby value.
                'if none of the values are different from the current record, save data record to create the next record.
                'record will include the sum of the values for each column.
                'average for each column determined when table for report is populated.
                'for sums, visualbasic is assuming that numeric or textual values may appear... (ie: 5 and 1 could be returned as "6" or "51"... ss summed (for textual), each record needs to be typed for textual appending vs. numeric adding.
                '********
                'Don't want to group by species.  If species is included, there will be a null "species" for each plot which should not be repeated.
                '********
                groupByRecord = False
                ' With an empty group list the inner loop does not run and groupByRecord stays
                ' True, so every row lands in one record.
                If DataRecord IsNot Nothing Then
                    groupByRecord = True
                    For Each groupCol As String In groupColumns
                        ' The comparison is against the values copied into the record from the
                        ' group's first row. A null first value was not copied, so the record
                        ' keeps that column's default.
                        groupByRecord = CompareColumnValues(dr(groupCol), DataRecord(groupCol))
                        If groupByRecord = False Then Exit For
                    Next
                    If Not groupByRecord Then
                        'Add record to WorkingDataset.DataSumTDSpp
                        If writeData Then
                            'Only create avg when TreeCountBasis is met.... and do not create sums when counts are zero.
                            If iMatureColCount >= 0 And dPlotSize_Mature > 0 Then DataRecord.Mature = dMatureSum
                            If iSaplingColCount >= 0 And dPlotSize_Sapling > 0 Then DataRecord.Sapling = dSaplingSum
                            If iSeedlingColCount >= 0 And dPlotSize_Seedling > 0 Then DataRecord.Seedling = dSeedlingSum
                            If iLiveSeedlingColCount >= 0 And dPlotSize_Seedling > 0 Then DataRecord.LiveSeedling = dLiveSeedlingSum
                            If iDeadSeedlingColCount >= 0 And dPlotSize_Seedling > 0 Then DataRecord.DeadSeedling = dDeadSeedlingSum
                            If iLiveSaplingColCount >= 0 And dPlotSize_Sapling > 0 Then DataRecord.LiveSapling = dLiveSaplingSum
                            If iDeadSaplingColCount >= 0 And dPlotSize_Sapling > 0 Then DataRecord.DeadSapling = dDeadSaplingSum
                            If iSnagColCount >= 0 And dPlotSize_Mature > 0 Then DataRecord.Snag = dSnagSum
                            If iTotalColCount >= 0 And (dPlotSize_Mature > 0 Or dPlotSize_Sapling > 0 Or dPlotSize_Seedling > 0) Then DataRecord.Total = dTotalSum
                            If iBAColCount >= 0 And dPlotSize_Mature > 0 Then DataRecord.BA = dBASum
                            If iBASaplingColCount >= 0 And dPlotSize_Sapling > 0 Then DataRecord.BASapling = dBASaplingSum
                            ' Heights are stored as plain sums, and only when at least one value
                            ' was seen. Otherwise the column keeps the new row's default.
                            If iLiCrBHtColCount > 0 Then DataRecord.LiCrBHt = dLiCrBHtSum
                            If iCrFuBHtColCount > 0 Then DataRecord.CrFuBHt = dCrFuBHtSum
                            If iCrScPctColCount > 0 Then DataRecord.CrScPct = dCrScPctSum
                            If iScorchHtColCount > 0 Then DataRecord.ScorchHt = dScorchHtSum
                            If iCharHtColCount > 0 Then DataRecord.CharHt = dCharHtSum
                            If iHeightColCount > 0 Then DataRecord.Height = dHeightSum
                            If iQMDColCount > 0 Then DataRecord.QMD = dQMDSum
                            If iQMDColCount > 0 Then DataRecord.DBH2Sum = dDBH2Sum
                            If iQMDColCount > 0 Then DataRecord.DBH2SumCount = dDBH2SumCount
                            ' writeData is True for every group in this method, so each finished
                            ' group is added. The row from NewDataSumTDSppRow stays detached until
                            ' this call.
                            WorkingDataset.DataSumTDSpp.AddDataSumTDSppRow(DataRecord)
                        End If
                    End If
                End If
                If Not groupByRecord Then
                    DataRecord = WorkingDataset.DataSumTDSpp.NewDataSumTDSppRow
                    For Each groupCol As String In groupColumns
                        ' Null group values are not copied, so the record keeps the column default
                        ' for them.
                        If Not IsDBNull(dr(groupCol)) Then DataRecord(groupCol) = dr(groupCol)
                    Next
                    dMatureSum = 0
                    dSaplingSum = 0
                    dSeedlingSum = 0
                    dLiveSeedlingSum = 0
                    dDeadSeedlingSum = 0
                    dLiveSaplingSum = 0
                    dDeadSaplingSum = 0
                    dSnagSum = 0
                    dTotalSum = 0
                    dBASum = 0
                    dBASaplingSum = 0
                    dLiCrBHtSum = 0
                    dCrFuBHtSum = 0
                    dCrScPctSum = 0
                    dScorchHtSum = 0
                    dCharHtSum = 0
                    dHeightSum = 0
                    dQMDSum = 0
                    dDBH2Sum = 0
                    dDBH2SumCount = 0
                    iMatureColCount = 0
                    iSaplingColCount = 0
                    iSeedlingColCount = 0
                    iLiveSeedlingColCount = 0
                    iDeadSeedlingColCount = 0
                    iLiveSaplingColCount = 0
                    iDeadSaplingColCount = 0
                    iSnagColCount = 0
                    iTotalColCount = 0
                    iBAColCount = 0
                    iBASaplingColCount = 0
                    iLiCrBHtColCount = 0
                    iCrFuBHtColCount = 0
                    iCrScPctColCount = 0
                    iScorchHtColCount = 0
                    iCharHtColCount = 0
                    iHeightColCount = 0
                    iQMDColCount = 0
                    ' Plot sizes are reset with the sums, so one group's plot size never opens
                    ' another group's columns.
                    dPlotSize_Mature = 0
                    dPlotSize_Sapling = 0
                    dPlotSize_Seedling = 0
                    writeData = True
                End If
                ' Plot sizes are read for every row, with or without Species, and each non-null
                ' value overwrites the last. The last non-null plot size in the group therefore
                ' decides which sums are written.
                If Not dr.IsNull("TreePlotSize") Then dPlotSize_Mature = CDbl(dr.Item("TreePlotSize"))
                If Not dr.IsNull("SeedPlotSize") Then dPlotSize_Seedling = CDbl(dr.Item("SeedPlotSize"))
                If Not dr.IsNull("SapPlotSize") Then dPlotSize_Sapling = CDbl(dr.Item("SapPlotSize"))
                If Not dr.IsNull("Species") Then
                    If Not dr.IsNull("Mature") Then
                        dMatureSum += CDbl(dr.Item("Mature"))
                        dTotalSum += CDbl(dr.Item("Mature"))
                        iMatureColCount += 1
                        iTotalColCount += 1
                    End If
                    If Not dr.IsNull("Sapling") Then
                        dSaplingSum += CDbl(dr.Item("Sapling"))
                        dTotalSum += CDbl(dr.Item("Sapling"))
                        iSaplingColCount += 1
                        iTotalColCount += 1
                    End If
                    If Not dr.IsNull("Seedling") Then
                        dSeedlingSum += CDbl(dr.Item("Seedling"))
                        dTotalSum += CDbl(dr.Item("Seedling"))
                        iSeedlingColCount += 1
                        iTotalColCount += 1
                    End If
                    If Not dr.IsNull("LiveSeedling") Then
                        dLiveSeedlingSum += CDbl(dr.Item("LiveSeedling"))
                        iLiveSeedlingColCount += 1
                    End If
                    If Not dr.IsNull("DeadSeedling") Then
                        dDeadSeedlingSum += CDbl(dr.Item("DeadSeedling"))
                        iDeadSeedlingColCount += 1
                    End If
                    If Not dr.IsNull("LiveSapling") Then
                        dLiveSaplingSum += CDbl(dr.Item("LiveSapling"))
                        iLiveSaplingColCount += 1
                    End If
                    If Not dr.IsNull("DeadSapling") Then
                        dDeadSaplingSum += CDbl(dr.Item("DeadSapling"))
                        iDeadSaplingColCount += 1
                    End If
                    If Not dr.IsNull("Snag") Then
                        dSnagSum += CDbl(dr.Item("Snag"))
                        iSnagColCount += 1
                    End If
                    If Not dr.IsNull("BA") Then
                        dBASum += CDbl(dr.Item("BA"))
                        iBAColCount += 1
                    End If
                    If Not dr.IsNull("BASapling") Then
                        dBASaplingSum += CDbl(dr.Item("BASapling"))
                        iBASaplingColCount += 1
                    End If
                    If Not dr.IsNull("LiCrBHt") Then
                        dLiCrBHtSum += CDbl(dr.Item("LiCrBHt"))
                        iLiCrBHtColCount += 1
                    End If
                    If Not dr.IsNull("CrFuBHt") Then
                        dCrFuBHtSum += CDbl(dr.Item("CrFuBHt"))
                        iCrFuBHtColCount += 1
                    End If
                    If Not dr.IsNull("CrScPct") Then
                        dCrScPctSum += CDbl(dr.Item("CrScPct"))
                        iCrScPctColCount += 1
                    End If
                    If Not dr.IsNull("ScorchHt") Then
                        dScorchHtSum += CDbl(dr.Item("ScorchHt"))
                        iScorchHtColCount += 1
                    End If
                    If Not dr.IsNull("CharHt") Then
                        dCharHtSum += CDbl(dr.Item("CharHt"))
                        iCharHtColCount += 1
                    End If
                    If Not dr.IsNull("Height") Then
                        dHeightSum += CDbl(dr.Item("Height"))
                        iHeightColCount += 1
                    End If
                    ' Rows with a positive QMD must carry DBH2Sum and DBH2SumCount, because CDbl
                    ' raises on a null there. A zero QMD still adds to iQMDColCount but not to the
                    ' squared-diameter totals, so a group whose QMDs are all zero writes QMD,
                    ' DBH2Sum and DBH2SumCount as 0.
                    If Not dr.IsNull("QMD") Then
                        If CDbl(dr.Item("QMD")) > 0 Then  'some strata have recordings that are below dbh threshold for QMD.  do not include in average.  these records were in accordance with P2 protocol prior to v7.6, but are not dbh threshold compliant.
                            dQMDSum += CDbl(dr.Item("QMD"))
                            iQMDColCount += 1
                            dDBH2Sum += CDbl(dr.Item("DBH2Sum"))
                            dDBH2SumCount += CDbl(dr.Item("DBH2SumCount"))
                        Else
                            dQMDSum += CDbl(dr.Item("QMD"))
                            iQMDColCount += 1
                            dDBH2Sum += 0
                            dDBH2SumCount += 0
                        End If
                    End If
                Else
                    ' A row without Species adds nothing to the sums, but its plot sizes were
                    ' already read above.
                    writeData = True
                End If
            Next dr
            ' The last group has no following break, so it is written here. DataRecord is Nothing
            ' only when the table had no rows.
            If DataRecord IsNot Nothing Then
                If writeData Then
                    'Only create avg when TreeCountBasis is met.... and do not create sums when counts are zero.
                    If iMatureColCount >= 0 And dPlotSize_Mature > 0 Then DataRecord.Mature = dMatureSum
                    If iSaplingColCount >= 0 And dPlotSize_Sapling > 0 Then DataRecord.Sapling = dSaplingSum
                    If iSeedlingColCount >= 0 And dPlotSize_Seedling > 0 Then DataRecord.Seedling = dSeedlingSum
                    If iLiveSeedlingColCount >= 0 And dPlotSize_Seedling > 0 Then DataRecord.LiveSeedling = dLiveSeedlingSum
                    If iDeadSeedlingColCount >= 0 And dPlotSize_Seedling > 0 Then DataRecord.DeadSeedling = dDeadSeedlingSum
                    If iLiveSaplingColCount >= 0 And dPlotSize_Sapling > 0 Then DataRecord.LiveSapling = dLiveSaplingSum
                    If iDeadSaplingColCount >= 0 And dPlotSize_Sapling > 0 Then DataRecord.DeadSapling = dDeadSaplingSum
                    If iSnagColCount >= 0 And dPlotSize_Mature > 0 Then DataRecord.Snag = dSnagSum
                    If iTotalColCount >= 0 And (dPlotSize_Mature > 0 Or dPlotSize_Sapling > 0 Or dPlotSize_Seedling > 0) Then DataRecord.Total = dTotalSum
                    If iBAColCount >= 0 And dPlotSize_Mature > 0 Then DataRecord.BA = dBASum
                    If iBASaplingColCount >= 0 And dPlotSize_Sapling > 0 Then DataRecord.BASapling = dBASaplingSum
                    If iLiCrBHtColCount > 0 Then DataRecord.LiCrBHt = dLiCrBHtSum
                    If iCrFuBHtColCount > 0 Then DataRecord.CrFuBHt = dCrFuBHtSum
                    If iCrScPctColCount > 0 Then DataRecord.CrScPct = dCrScPctSum
                    If iScorchHtColCount > 0 Then DataRecord.ScorchHt = dScorchHtSum
                    If iCharHtColCount > 0 Then DataRecord.CharHt = dCharHtSum
                    If iHeightColCount > 0 Then DataRecord.Height = dHeightSum
                    If iQMDColCount > 0 Then DataRecord.QMD = dQMDSum
                    If iQMDColCount > 0 Then DataRecord.DBH2Sum = dDBH2Sum
                    If iQMDColCount > 0 Then DataRecord.DBH2SumCount = dDBH2SumCount
                    WorkingDataset.DataSumTDSpp.AddDataSumTDSppRow(DataRecord)
                End If
            End If
        Catch ex As Exception
            'Problem with this function, but failure is not a show-stopper.
            Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one DataSumTDSpp_Strata row per group with the macroplot removed from the grouping.
    ''' Counts and basal areas are averaged over the stratum plot counts, crown, scorch and height
    ''' values are averaged weighted by tree plot size, and QMD is recomputed from squared
    ''' diameters.
    ''' </summary>
    Private Sub FillTDSpp_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        ' A failure part way through is logged and swallowed. Records already added stay in
        ' DataSumTDSpp_Strata, and no further groups are written.
        Try
            'consolidates chapter v and other chaps to this level.
            'Comparative issue:
            'Chapter V has differing treeplotsize for condition, not plot-specific.  therefore, treeplot size for a team each chapter can vary (do not
            'assume that 5.10 has the same treeplotsize as 1.1.
            'This table assumes that treeplot size is consistent across the data.  Also, species is not repeated for a plot.
            Dim sortText As New StringBuilder
            Dim DataRecord As PELTALINSummaryDataSet.DataSumTDSpp_StrataRow = Nothing
            Dim groupByRecord As Boolean = False
            Dim dv As DataView
            Dim dt As DataTable

            Dim summarySortText As New StringBuilder
            Dim dvSummary As DataView
            Dim dtSummary As DataTable
            Dim summaryGroupColumns As New List(Of String)
            Dim columnsToSummarize As New List(Of String)
            Dim iMaxTreeCount, totalPlotMat, totalPlotSap, totalPlotSee As Integer
            Dim dMatureSum, dSaplingSum, dSeedlingSum, dLiveSeedlingSum, dDeadSeedlingSum, dLiveSaplingSum, dDeadSaplingSum, dSnagSum, dTotalSum, dBASum, dBASaplingSum As Double
            Dim dLiCrBHtSum, dCrFuBHtSum, dCrScPctSum, dScorchHtSum, dCharHtSum, dHeightSum, dQMDSum, dDBH2Sum_Strata, dDBH2SumCount_Strata As Double
            Dim iMatureColCount, iSaplingColCount, iSeedlingColCount, iLiveSeedlingColCount, iDeadSeedlingColCount, iLiveSaplingColCount, iDeadSaplingColCount, iSnagColCount, iTotalColCount, iBAColCount, iBASaplingColCount As Integer
            Dim dPlotSize_MatureSTotal, dPlotSize_CrFuBHtSTotal, dPlotSize_CrScPctSTotal, dPlotSize_ScorchHtSTotal, dPlotSize_CharHtSTotal, dPlotSize_SeedlingTotal As Double
            Dim iQMDColCount As Integer
            Dim writeData As Boolean
            'for diff macroplots to be accounted for.
            With WorkingDataset.DataSumTD_Temp.DefaultView
                For Each groupCol As String In groupColumns
                    If summarySortText.Length > 0 Then
                        summarySortText.Append(", ")
                    End If
                    summarySortText.Append(groupCol)
                    summarySortText.Append(" ASC")
                Next
                .Sort = summarySortText.ToString
            End With
            dvSummary = WorkingDataset.DataSumTD_Temp.DefaultView
            dtSummary = dvSummary.ToTable

            ' groupColumns is passed ByVal, but a List is a reference type, so this Remove also
            ' changes the caller's list. Dropping the macroplot from the grouping merges rows from
            ' different macroplots of one stratum into a single record.
            If groupColumns.Contains(WorkingDataset.TDTree_Data.MacroplotColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.TDTree_Data.MacroplotColumn.ColumnName)
            End If
            'for diff macroplots to be accounted for.
            With WorkingDataset.DataSumTD_Temp.DefaultView
                For Each groupCol As String In groupColumns
                    If sortText.Length > 0 Then
                        sortText.Append(", ")
                    End If
                    sortText.Append(groupCol)
                    sortText.Append(" ASC")
                Next
                .Sort = sortText.ToString
            End With
            dv = WorkingDataset.DataSumTD_Temp.DefaultView
            dt = dv.ToTable

            For Each dr As DataRow In dt.Rows
                'need statement to group by each column... when break, write record.
                'if not groupby, create new record until new groupby value.
                'if none of the values are different from the current record, save data record to create the next record.
                'record will include the sum of the values for each column.
                'average for each column determined when table for report is populated.
                'for sums, visualbasic is assuming that numeric or textual values may appear... (ie: 5 and 1 could be returned as "6" or "51"... ss summed (for textual), each record needs to be typed for textual appending vs. numeric adding.
                groupByRecord = False
                If DataRecord IsNot Nothing Then
                    groupByRecord = True
                    For Each groupCol As String In groupColumns
                        groupByRecord = CompareColumnValues(dr(groupCol), DataRecord(groupCol))
                        If groupByRecord = False Then Exit For
                    Next
                    If Not groupByRecord Then
                        If writeData Then
                            'check to ensure that all of the tree counts are similar... otherwise, let the user know that there are discrepancies in the data... somewhere.
                            If totalPlotMat <> totalPlotSap Or totalPlotMat <> totalPlotSee Or totalPlotSap <> totalPlotSee Then
                                _TotalTreeAvgNotAccurate = True
                            End If
                            If iMatureColCount = 0 Then
                            Else
                                ' This divides by the stratum's plot count from StrataCountTrees,
                                ' not by the number of rows summed, so plots with no value for the
                                ' group add nothing but still count. Example: a sum of 12 over 3
                                ' rows in a stratum of 4 plots gives 3. If totalPlotMat is 0, the
                                ' Double division gives Infinity, or NaN for a zero sum, without
                                ' raising.
                                DataRecord.Mature = dMatureSum / totalPlotMat       'averages for mature, sap and seedlings are done by the number of plots.... during report--  avg = sum/iMatureColCount
                            End If
                            If iSaplingColCount = 0 Then
                            Else
                                DataRecord.Sapling = dSaplingSum / totalPlotSap
                            End If
                            If iSeedlingColCount = 0 Then
                            Else
                                DataRecord.Seedling = dSeedlingSum / totalPlotSee
                            End If
                            If iLiveSeedlingColCount = 0 Then
                            Else
                                DataRecord.LiveSeedling = dLiveSeedlingSum / totalPlotSee
                            End If
                            If iDeadSeedlingColCount = 0 Then
                            Else
                                DataRecord.DeadSeedling = dDeadSeedlingSum / totalPlotSee
                            End If
                            If iLiveSaplingColCount = 0 Then
                            Else
                                DataRecord.LiveSapling = dLiveSaplingSum / totalPlotSap
                            End If
                            If iDeadSaplingColCount = 0 Then
                            Else
                                DataRecord.DeadSapling = dDeadSaplingSum / totalPlotSap
                            End If
                            If iSnagColCount = 0 Then
                            Else
                                DataRecord.Snag = dSnagSum / totalPlotMat
                            End If
                            If iTotalColCount = 0 Then
                            Else
                                ' dTotalSum mixes mature, sapling and seedling counts, so it is
                                ' divided by the largest of the three plot counts.
                                DataRecord.Total = dTotalSum / iMaxTreeCount
                            End If
                            If iBAColCount = 0 Then
                            Else
                                DataRecord.BA = dBASum / totalPlotMat
                            End If
                            If iBASaplingColCount = 0 Then
                            Else
                                DataRecord.BASapling = dBASaplingSum / totalPlotSap
                            End If
                            ' averages for these strata are based on plot size.
                            If dPlotSize_MatureSTotal > 0 Then DataRecord.LiCrBHt = dLiCrBHtSum / dPlotSize_MatureSTotal   'averages for strata's are done by treeplotsize-- average, if there are two records, first treeplot size = 24, second tree plot size = 12... (2/12)+(2/24) = dsum/iMatureColCount... borrow from plot avgs.
                            If dPlotSize_CrFuBHtSTotal > 0 Then DataRecord.CrFuBHt = dCrFuBHtSum / dPlotSize_CrFuBHtSTotal
                            If dPlotSize_CrScPctSTotal > 0 Then DataRecord.CrScPct = dCrScPctSum / dPlotSize_CrScPctSTotal
                            If dPlotSize_ScorchHtSTotal > 0 Then DataRecord.ScorchHt = dScorchHtSum / dPlotSize_ScorchHtSTotal
                            If dPlotSize_CharHtSTotal > 0 Then DataRecord.CharHt = dCharHtSum / dPlotSize_CharHtSTotal
                            If dPlotSize_SeedlingTotal > 0 Then DataRecord.Height = dHeightSum / dPlotSize_SeedlingTotal
                            ' On the strata row DBH2Sum holds the mean squared diameter, not a
                            ' sum, and QMD is its square root. Example: plots with DBH2Sum 100
                            ' over 4 trees and 50 over 1 tree give 150 / 5 = 30, so QMD = sqrt(30)
                            ' ≈ 5.48. When no row had a positive QMD, QMD is 0 and DBH2Sum and
                            ' DBH2SumCount stay unset.
                            If dDBH2SumCount_Strata > 0 Then DataRecord.DBH2Sum = dDBH2Sum_Strata / dDBH2SumCount_Strata
                            If dDBH2SumCount_Strata > 0 Then DataRecord.DBH2SumCount = dDBH2SumCount_Strata
                            If dDBH2SumCount_Strata = 0 Then
                                DataRecord.QMD = 0
                            Else
                                DataRecord.QMD = (dDBH2Sum_Strata / dDBH2SumCount_Strata) ^ 0.5
                            End If

                            WorkingDataset.DataSumTDSpp_Strata.AddDataSumTDSpp_StrataRow(DataRecord)
                        End If
                    End If
                End If
                If Not groupByRecord Then
                    ' This starts a new record and zeroes every accumulator before the stratum
                    ' counts for the group are read below.
                    DataRecord = WorkingDataset.DataSumTDSpp_Strata.NewDataSumTDSpp_StrataRow
                    For Each groupCol As String In groupColumns
                        If Not IsDBNull(dr(groupCol)) Then DataRecord(groupCol) = dr(groupCol)
                    Next
                    dMatureSum = 0
                    dSaplingSum = 0
                    dSeedlingSum = 0
                    dLiveSeedlingSum = 0
                    dDeadSeedlingSum = 0
                    dLiveSaplingSum = 0
                    dDeadSaplingSum = 0
                    dSnagSum = 0
                    dTotalSum = 0
                    dBASum = 0
                    dBASaplingSum = 0
                    dLiCrBHtSum = 0
                    dCrFuBHtSum = 0
                    dCrScPctSum = 0
                    dScorchHtSum = 0
                    dCharHtSum = 0
                    dHeightSum = 0
                    dQMDSum = 0
                    dDBH2Sum_Strata = 0
                    dDBH2SumCount_Strata = 0
                    iMatureColCount = 0
                    iSaplingColCount = 0
                    iSeedlingColCount = 0
                    iLiveSeedlingColCount = 0
                    iDeadSeedlingColCount = 0
                    iLiveSaplingColCount = 0
                    iDeadSaplingColCount = 0
                    iSnagColCount = 0
                    iTotalColCount = 0
                    iBAColCount = 0
                    iBASaplingColCount = 0
                    dPlotSize_MatureSTotal = 0
                    dPlotSize_CrFuBHtSTotal = 0
                    dPlotSize_CrScPctSTotal = 0
                    dPlotSize_ScorchHtSTotal = 0
                    dPlotSize_CharHtSTotal = 0
                    dPlotSize_SeedlingTotal = 0
                    iQMDColCount = 0

                    'to be used to determine if the total number of trees is consistent across strata.
                    'need to be the number associated with each row, not the total number for each column-- these
                    'could be different from Mature to Sapling based on macroplot dbh threshold.
                    'Therefore, a row could show 3 mature, 2 sapling, 1 seedling and these values are consistent across the plots.
                    'however, something messed up when others show that they all do not have the same number of trees.... can it occur
                    'that someone accidently hit a key?  zero? add?  subtract?  modifying the number recorded earlier...
                    'cannot assign as that system.datanull value
                    'determine strata count
                    If Not dr.IsNull("StrataCountTrees") Then
                        ' The three stratum counts are read only from the first row of each group,
                        ' so every row of a group is taken to carry the same counts. A null count
                        ' becomes 0.
                        totalPlotMat = CType(dr.Item("StrataCountTrees"), Integer)
                    Else
                        totalPlotMat = 0
                    End If
                    If Not dr.IsNull("StrataCountSaplings") Then
                        totalPlotSap = CType(dr.Item("StrataCountSaplings"), Integer)
                    Else
                        totalPlotSap = 0
                    End If
                    If Not dr.IsNull("StrataCountSeedlings") Then
                        totalPlotSee = CType(dr.Item("StrataCountSeedlings"), Integer)
                    Else
                        totalPlotSee = 0
                    End If
                    ' Example: 10 tree plots, 8 sapling plots and 10 seedling plots give 10. The
                    ' same counts set _TotalTreeAvgNotAccurate when the group is written.
                    iMaxTreeCount = Math.Max(totalPlotMat, totalPlotSap)
                    iMaxTreeCount = Math.Max(iMaxTreeCount, totalPlotSee)
                    'iMaxTreeCount is used to calc the strata total.

                    writeData = True
                End If
                If Not dr.IsNull("Species") Then
                    If Not dr.IsNull("Mature") Then
                        dMatureSum += CDbl(dr.Item("Mature"))
                        dTotalSum += CDbl(dr.Item("Mature"))
                        iMatureColCount += 1
                        iTotalColCount += 1
                    End If
                    If Not dr.IsNull("Sapling") Then
                        dSaplingSum += CDbl(dr.Item("Sapling"))
                        dTotalSum += CDbl(dr.Item("Sapling"))
                        iSaplingColCount += 1
                        iTotalColCount += 1
                    End If
                    If Not dr.IsNull("Seedling") Then
                        dSeedlingSum += CDbl(dr.Item("Seedling"))
                        dTotalSum += CDbl(dr.Item("Seedling"))
                        iSeedlingColCount += 1
                        iTotalColCount += 1
                    End If
                    If Not dr.IsNull("LiveSeedling") Then
                        dLiveSeedlingSum += CDbl(dr.Item("LiveSeedling"))
                        iLiveSeedlingColCount += 1
                    End If
                    If Not dr.IsNull("DeadSeedling") Then
                        dDeadSeedlingSum += CDbl(dr.Item("DeadSeedling"))
                        iDeadSeedlingColCount += 1
                    End If
                    If Not dr.IsNull("LiveSapling") Then
                        dLiveSaplingSum += CDbl(dr.Item("LiveSapling"))
                        iLiveSaplingColCount += 1
                    End If
                    If Not dr.IsNull("DeadSapling") Then
                        dDeadSaplingSum += CDbl(dr.Item("DeadSapling"))
                        iDeadSaplingColCount += 1
                    End If
                    If Not dr.IsNull("Snag") Then
                        dSnagSum += CDbl(dr.Item("Snag"))
                        iSnagColCount += 1
                    End If
                    If Not dr.IsNull("BA") Then
                        dBASum += CDbl(dr.Item("BA"))
                        iBAColCount += 1
                    End If
                    If Not dr.IsNull("BASapling") Then
                        dBASaplingSum += CDbl(dr.Item("BASapling"))
                        iBASaplingColCount += 1
                    End If
                    If Not dr.IsNull("LiCrBHt") And Not dr.IsNull("TreePlotSize") Then
                        ' The value is weighted by tree plot size, so a larger plot counts for
                        ' more in the strata mean. Example: LiCrBHt 2 on a plot of 24 and 4 on a
                        ' plot of 12 give (2*24 + 4*12) / (24 + 12) = 96 / 36 ≈ 2.67. A row
                        ' without TreePlotSize adds to neither the sum nor the divisor.
                        dLiCrBHtSum += CDbl(dr.Item("LiCrBHt")) * CDbl(dr.Item("TreePlotSize"))
                        dPlotSize_MatureSTotal += CDbl(dr.Item("TreePlotSize")) 'Get the count of plots that these averages are based, denominator count.
                        'find average, number of plots counting.
                    End If
                    If Not dr.IsNull("CrFuBHt") And Not dr.IsNull("TreePlotSize") Then
                        dCrFuBHtSum += CDbl(dr.Item("CrFuBHt")) * CDbl(dr.Item("TreePlotSize"))
                        dPlotSize_CrFuBHtSTotal += CDbl(dr.Item("TreePlotSize"))
                    End If
                    If Not dr.IsNull("CrScPct") And Not dr.IsNull("TreePlotSize") Then
                        dCrScPctSum += CDbl(dr.Item("CrScPct")) * CDbl(dr.Item("TreePlotSize"))
                        dPlotSize_CrScPctSTotal += CDbl(dr.Item("TreePlotSize"))
                    End If
                    If Not dr.IsNull("ScorchHt") And Not dr.IsNull("TreePlotSize") Then
                        dScorchHtSum += CDbl(dr.Item("ScorchHt")) * CDbl(dr.Item("TreePlotSize"))
                        dPlotSize_ScorchHtSTotal += CDbl(dr.Item("TreePlotSize"))
                    End If
                    If Not dr.IsNull("CharHt") And Not dr.IsNull("TreePlotSize") Then
                        dCharHtSum += CDbl(dr.Item("CharHt")) * CDbl(dr.Item("TreePlotSize"))
                        dPlotSize_CharHtSTotal += CDbl(dr.Item("TreePlotSize"))
                    End If
                    ' Height is weighted by TreePlotSize like the crown and scorch values, so
                    ' dPlotSize_SeedlingTotal holds tree plot sizes.
                    If Not dr.IsNull("Height") And Not dr.IsNull("TreePlotSize") Then
                        dHeightSum += CDbl(dr.Item("Height")) * CDbl(dr.Item("TreePlotSize"))
                        dPlotSize_SeedlingTotal += CDbl(dr.Item("TreePlotSize"))
                    End If

                    'qmds are being calculated... want to remove the qmd in case totalled tree data has an error... to calculate, use the following.
                    'The qmds from the plot level are summed and divided by the total count associated to obtain the qmd of all plots.  (sqrt(1a^2+2b^2+3c^2+nnn^2+yyy^2/8)
                    '1 is the plot #
                    '2 is the plot #
                    '3 is the plot #
                    '1a/1 is the dbhs squared + 2b/2 is the dbhs squared + 3c/3 is the dbhs squared... divided by the total tree count to obtain
                    'a mean qmd.  (sumdbhs squared)/8 is the mean.
                    'take the sum of the squared dbhs from the plot data for each plot.... and sum the counts of trees used to determine that sum...
                    'divide the sum of the dbhs squared by the tree count.... take the sqrt of this value.... this is the strata's qmd.
                    '1=2, 2=4, 3=6. 
                    'take the total dbhs squared 1+4+9.... 14
                    'take the total count of trees. = 3.... 14/3 =4   sqrt of 4 =2.... this is the qmd of all teh snag's dbhs.
                    If Not dr.IsNull("QMD") Then
                        'some strata have recordings that are below dbh threshold for QMD.  do not include in average.
                        'these records were in accordance with P2 protocol prior to v7.6, but are not dbh threshold compliant.
                        If CDbl(dr.Item("QMD")) > 0 Then
                            ' Only positive-QMD rows feed the squared-diameter totals from which
                            ' the strata QMD is computed. Zero rows add nothing to them.
                            dQMDSum += CDbl(dr.Item("QMD"))
                            iQMDColCount += 1
                            dDBH2Sum_Strata += CDbl(dr.Item("DBH2Sum"))
                            dDBH2SumCount_Strata += CDbl(dr.Item("DBH2SumCount"))
                        Else
                            dQMDSum += CDbl(dr.Item("QMD"))
                            iQMDColCount += 1
                            dDBH2Sum_Strata += 0
                            dDBH2SumCount_Strata += 0
                        End If

                    End If

                Else
                    ' A row without Species clears writeData, and nothing sets it again until the
                    ' next group starts. A group that contains such a row is therefore never added
                    ' here, whereas the plot-level pass sets writeData on the same case.
                    writeData = False
                End If
            Next dr
            ' The last group has no following break, so it is written here, subject to writeData
            ' like the others.
            If DataRecord IsNot Nothing Then
                If writeData Then
                    'check to ensure that all of the tree counts are similar... otherwise, let the user know that there are discrepancies in the data... somewhere.
                    If totalPlotMat <> totalPlotSap Or totalPlotMat <> totalPlotSee Or totalPlotSap <> totalPlotSee Then
                        _TotalTreeAvgNotAccurate = True
                    End If
                    If iMatureColCount = 0 Then
                    Else
                        DataRecord.Mature = dMatureSum / totalPlotMat       'averages for mature, sap and seedlings are done by the number of plots.... during report--  avg = sum/iMatureColCount
                    End If
                    If iSaplingColCount = 0 Then
                    Else
                        DataRecord.Sapling = dSaplingSum / totalPlotSap
                    End If
                    If iSeedlingColCount = 0 Then
                    Else
                        DataRecord.Seedling = dSeedlingSum / totalPlotSee
                    End If
                    If iLiveSeedlingColCount = 0 Then
                    Else
                        DataRecord.LiveSeedling = dLiveSeedlingSum / totalPlotSee
                    End If
                    If iDeadSeedlingColCount = 0 Then
                    Else
                        DataRecord.DeadSeedling = dDeadSeedlingSum / totalPlotSee
                    End If
                    If iLiveSaplingColCount = 0 Then
                    Else
                        DataRecord.LiveSapling = dLiveSaplingSum / totalPlotSap
                    End If
                    If iDeadSaplingColCount = 0 Then
                    Else
                        DataRecord.DeadSapling = dDeadSaplingSum / totalPlotSap
                    End If
                    If iSnagColCount = 0 Then
                    Else
                        DataRecord.Snag = dSnagSum / totalPlotMat
                    End If
                    If iTotalColCount = 0 Then
                    Else
                        DataRecord.Total = dTotalSum / iMaxTreeCount
                    End If
                    If iBAColCount = 0 Then
                    Else
                        DataRecord.BA = dBASum / totalPlotMat
                    End If
                    If iBASaplingColCount = 0 Then
                    Else
                        DataRecord.BASapling = dBASaplingSum / totalPlotSap
                    End If
                    If dPlotSize_MatureSTotal > 0 Then DataRecord.LiCrBHt = dLiCrBHtSum / dPlotSize_MatureSTotal   'averages for strata's are done by treeplotsize-- average, if there are two records, first treeplot size = 24, second tree plot size = 12... (2/12)+(2/24) = dsum/iMatureColCount... borrow from plot avgs.
                    If dPlotSize_CrFuBHtSTotal > 0 Then DataRecord.CrFuBHt = dCrFuBHtSum / dPlotSize_CrFuBHtSTotal
                    If dPlotSize_CrScPctSTotal > 0 Then DataRecord.CrScPct = dCrScPctSum / dPlotSize_CrScPctSTotal
                    If dPlotSize_ScorchHtSTotal > 0 Then DataRecord.ScorchHt = dScorchHtSum / dPlotSize_ScorchHtSTotal
                    If dPlotSize_CharHtSTotal > 0 Then DataRecord.CharHt = dCharHtSum / dPlotSize_CharHtSTotal
                    If dPlotSize_SeedlingTotal > 0 Then DataRecord.Height = dHeightSum / dPlotSize_SeedlingTotal
                    If dDBH2SumCount_Strata > 0 Then DataRecord.DBH2Sum = dDBH2Sum_Strata / dDBH2SumCount_Strata
                    If dDBH2SumCount_Strata > 0 Then DataRecord.DBH2SumCount = dDBH2SumCount_Strata
                    If dDBH2SumCount_Strata = 0 Then
                        DataRecord.QMD = 0
                    Else
                        DataRecord.QMD = Math.Pow(dDBH2Sum_Strata / dDBH2SumCount_Strata, 0.5)
                    End If
                    WorkingDataset.DataSumTDSpp_Strata.AddDataSumTDSpp_StrataRow(DataRecord)
                End If
            End If
        Catch ex As Exception
            'Problem with this function, but failure is not a show-stopper.
            Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


End Class

End Namespace
