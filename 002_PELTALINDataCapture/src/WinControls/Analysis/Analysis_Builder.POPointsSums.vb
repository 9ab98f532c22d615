Imports PELTALIN.DataAccessModule
Imports System.Text
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Data Processing Methods"

#Region "Point Data Methods"

    ''' <summary>
    ''' Builds one POPoints_PointSum row for each distinct combination of groupColumns in
    ''' POPoints_Data, holding the number of hit rows and their mean Height. groupColumns is the
    ''' caller's list, and ByVal only copies the reference, so the Add calls below also change the
    ''' list for the steps that follow.
    ''' </summary>
    Private Sub FillPOPointsSpecies_PointSumDataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        Dim sort As New StringBuilder
        Dim summaryRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.POPoints_PointSumRow = Nothing
        Dim newRow As Boolean = False

        ' Spp_GUID, Item and Status are appended after any caller columns, so they become the last
        ' and finest sort keys and each species record forms its own group.
        Try
            'Add unique identifying columns to sort on
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName)
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.ItemColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.ItemColumn.ColumnName)
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.StatusColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.StatusColumn.ColumnName)

            'Create the sort string
            For Each column As String In groupColumns
                ' Column names are added unescaped, so each one must be a name that the DataView
                ' sort syntax accepts as it stands.
                If sort.Length > 0 Then sort.Append(", ")
                sort.Append(column)
                sort.Append(" ASC")
            Next column

            ' The grouping below relies on this sort: rows with equal group values must be
            ' adjacent, or one group would be emitted as several summary rows. Setting
            ' DefaultView.Sort changes the table's shared default view, and that view stays sorted
            ' this way after the method returns.
            WorkingDataset.POPoints_Data.DefaultView.Sort = sort.ToString

            Dim dv As DataView = WorkingDataset.POPoints_Data.DefaultView
            ' The loop walks this sorted copy, not POPoints_Data itself.
            Dim sortedDV As DataTable = dv.ToTable()

            'initialize the record counters
            Dim numPts As Integer
            Dim initHeight As Double
            Dim numHeightPts As Integer

            For Each dr As DataRow In sortedDV.Rows
                newRow = False

                'first if is used to process the previous row
                If Not summaryRow Is Nothing Then
                    'Check to see if the last row and the current row are related.
                    newRow = True
                    ' newRow stays True only while every group column matches the open summary
                    ' row. The first mismatch sets it False, which closes that row and opens a new
                    ' one for dr.
                    For Each col As String In groupColumns
                        newRow = CompareColumnValues(dr(col), summaryRow(col))
                        If newRow = False Then Exit For
                    Next col

                    If newRow = False Then
                        'if not a newrow then we are done finishing the record and can add it to the table
                        summaryRow.Count = numPts
                        ' With no heights in the group, Height is left unset rather than written
                        ' as 0.
                        If numHeightPts = 0 Then
                            'no height records.
                        Else
                            summaryRow.Height = initHeight / numHeightPts
                        End If
                        ' A summary row is added only when its group ends, so the last group is
                        ' never added inside the loop; the block after the loop adds it.
                        WorkingDataset.POPoints_PointSum.AddPOPoints_PointSumRow(summaryRow)
                    End If
                End If

                If newRow = False Then
                    'If row not related then create a new row and add the current row data
                    summaryRow = WorkingDataset.POPoints_PointSum.NewPOPoints_PointSumRow
                    For Each col As String In groupColumns
                        ' A DBNull group value is not copied, so that column keeps the new row's
                        ' initial value.
                        If Not IsDBNull(dr(col)) Then summaryRow(col) = dr(col)
                    Next col

                    'Set the statistic counters for this item
                    numPts = 0
                    initHeight = 0.0
                    numHeightPts = 0
                End If

                ' Example: three rows with an Item and heights 10, 20 and none give Count 3 and
                ' Height 15.
                If dr.IsNull("Item") = False Then numPts += 1
                If dr.IsNull("Height") = False Then
                    initHeight += CType(dr("Height"), Double)
                    numHeightPts += 1
                End If
            Next dr

            If Not summaryRow Is Nothing Then
                'after processing all rows in the subset, add the last row in the dataset to the table
                summaryRow.Count = numPts
                If numHeightPts = 0 Then
                    'no height records.
                Else
                    summaryRow.Height = initHeight / numHeightPts
                End If
                WorkingDataset.POPoints_PointSum.AddPOPoints_PointSumRow(summaryRow)
            End If
        Catch ex As Exception
            ' Errors are logged and swallowed. Rows already added to the summary table stay there,
            ' so a failure leaves a partial table and the caller is not told.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same grouping as the species version but produces one row per life form. The
    ''' species keys are taken out of the caller's groupColumns and Lifeform is put in, so the
    ''' caller's list is changed for later steps.
    ''' </summary>
    Private Sub FillPOPointsLifeForm_PointSumDataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        Dim sort As New StringBuilder
        Dim summaryRow As PELTALINDataAccess.PELTALINSummaryDataSet.POPoints_PointSumRow = Nothing
        Dim newRow As Boolean = False

        Try
            'Remove the species identifying columns
            If groupColumns.Contains(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.POPoints_Data.ItemColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.ItemColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.POPoints_Data.StatusColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.StatusColumn.ColumnName)

            'Add unique identifying columns to sort on
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.LifeformColumn.ColumnName) Then
                ' Status was removed just above and is re-added after Lifeform, which makes it the
                ' last sort key. If Lifeform is already in the list, Status stays out of the
                ' grouping.
                groupColumns.Add(WorkingDataset.POPoints_Data.LifeformColumn.ColumnName)
                groupColumns.Add(WorkingDataset.POPoints_Data.StatusColumn.ColumnName)
            End If


            'Create the sort string
            For Each column As String In groupColumns
                If sort.Length > 0 Then sort.Append(", ")
                sort.Append(column)
                sort.Append(" ASC")
            Next column

            WorkingDataset.POPoints_Data.DefaultView.Sort = sort.ToString

            Dim dv As DataView = WorkingDataset.POPoints_Data.DefaultView
            Dim sortedDV As DataTable = dv.ToTable()

            'initialize the record counters
            Dim numPts As Integer
            Dim initHeight As Double
            Dim numHeightPts As Integer

            For Each dr As DataRow In sortedDV.Rows
                newRow = False

                'first if is used to process the previous row
                If Not summaryRow Is Nothing Then
                    'Check to see if the last row and the current row are related.
                    newRow = True
                    For Each col As String In groupColumns
                        newRow = CompareColumnValues(dr(col), summaryRow(col))
                        If newRow = False Then Exit For
                    Next col

                    If newRow = False Then
                        'if not a newrow then we are done finishing the record and can add it to the table
                        summaryRow.Count = numPts
                        If numHeightPts = 0 Then
                            'no height records.
                        Else
                            summaryRow.Height = initHeight / numHeightPts
                        End If
                        WorkingDataset.POPoints_PointSum.AddPOPoints_PointSumRow(summaryRow)
                    End If
                End If

                If newRow = False Then
                    'If row not related then create a new row and add the current row data
                    summaryRow = WorkingDataset.POPoints_PointSum.NewPOPoints_PointSumRow
                    For Each col As String In groupColumns
                        If Not IsDBNull(dr(col)) Then
                            If col = "Lifeform" Then
                                summaryRow(col) = dr(col)
                                ' Item takes the life form value, so later steps that group on and
                                ' test Item treat the life form as the item.
                                summaryRow("Item") = dr(col)
                            Else
                                summaryRow(col) = dr(col)
                            End If
                        End If
                        'set the ID columns for this item
                        summaryRow(col) = dr(col)
                    Next col

                    'Set the statistic counters for this item
                    numPts = 0
                    initHeight = 0.0
                    numHeightPts = 0
                End If

                ' A row counts as a hit whenever Lifeform is set, whatever its species.
                If dr.IsNull("Lifeform") = False Then numPts += 1
                If dr.IsNull("Height") = False Then
                    initHeight += CType(dr("Height"), Double)
                    numHeightPts += 1
                End If
            Next dr

            If Not summaryRow Is Nothing Then
                'after processing all rows in the subset, add the last row in the dataset to the table
                summaryRow.Count = numPts
                If numHeightPts = 0 Then
                    'no height records.
                Else
                    summaryRow.Height = initHeight / numHeightPts
                End If
                WorkingDataset.POPoints_PointSum.AddPOPoints_PointSumRow(summaryRow)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Builds rows per canopy layer instead of per species or life form. Only biological records
    ''' are counted, and groups with no such record are left out.
    ''' </summary>
    Private Sub FillPOPointsBasal_PointSumDataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        Dim sort As New StringBuilder
        Dim summaryRow As PELTALINDataAccess.PELTALINSummaryDataSet.POPoints_PointSumRow = Nothing
        Dim newRow As Boolean = False

        Try
            'Remove the species and lifeform identifying columns
            If groupColumns.Contains(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.POPoints_Data.ItemColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.ItemColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.POPoints_Data.StatusColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.StatusColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.POPoints_Data.LifeformColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.LifeformColumn.ColumnName)

            'Add unique identifying columns to sort on
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.CanopyLayerColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.CanopyLayerColumn.ColumnName)
            ' NotBiological is a group key, so the biological and non-biological records of one
            ' layer form separate groups. Only the biological groups are ever counted.
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.NotBiologicalColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.NotBiologicalColumn.ColumnName)


            'Create the sort string
            For Each column As String In groupColumns
                If sort.Length > 0 Then sort.Append(", ")
                sort.Append(column)
                sort.Append(" ASC")
            Next column
            WorkingDataset.POPoints_Data.DefaultView.Sort = sort.ToString
            Dim dv As DataView = WorkingDataset.POPoints_Data.DefaultView
            Dim sortedDV As DataTable = dv.ToTable()

            'initialize the record counters
            Dim numPts As Integer
            ' hasHits starts True but is reset to False whenever a group opens, so it only reports
            ' whether the current group had a counted row.
            Dim hasHits As Boolean = True

            For Each dr As DataRow In sortedDV.Rows
                newRow = False

                'first if is used to process the previous row
                If Not summaryRow Is Nothing Then
                    'Check to see if the last row and the current row are related.
                    newRow = True
                    For Each col As String In groupColumns
                        newRow = CompareColumnValues(dr(col), summaryRow(col))
                        If newRow = False Then Exit For
                    Next col

                    If newRow = False Then
                        'if not a newrow then we are done finishing the record and can add it to the table
                        summaryRow.Count = numPts
                        ' Groups whose rows were all non-biological or had no layer are dropped,
                        ' not written with Count 0.
                        If hasHits Then WorkingDataset.POPoints_PointSum.AddPOPoints_PointSumRow(summaryRow)
                    End If
                End If

                If newRow = False Then
                    'If row not related then create a new row and add the current row data
                    summaryRow = WorkingDataset.POPoints_PointSum.NewPOPoints_PointSumRow
                    For Each col As String In groupColumns
                        If Not IsDBNull(dr(col)) Then
                            If col = "CanopyLayer" Then
                                ' The layer is shown as the Item: "Canopy" becomes "Foliar Cover",
                                ' "Surface" becomes "Basal Veg Cover", and any other layer keeps
                                ' its own name.
                                If CType(dr(col), String) = "Canopy" Then summaryRow("Item") = "Foliar Cover" Else If CType(dr(col), String) = "Surface" Then summaryRow("Item") = "Basal Veg Cover" Else summaryRow("Item") = CType(dr(col), String)
                            End If
                            summaryRow(col) = dr(col)
                        End If
                    Next col

                    'Set the statistic counters for this item
                    numPts = 0
                    hasHits = False
                End If

                ' AndAlso stops at the first False operand, so NotBiological is cast only on rows
                ' that have a CanopyLayer and a set NotBiological. A null NotBiological is not
                ' counted.
                If (Not dr.IsNull("CanopyLayer") AndAlso Not dr.IsNull("NotBiological") AndAlso CType(dr("NotBiological"), Boolean) = False) Then
                    numPts += 1
                    hasHits = True
                End If
            Next dr

            If Not summaryRow Is Nothing Then
                'after processing all rows in the subset, add the last row in the dataset to the table
                summaryRow.Count = numPts
                If hasHits Then WorkingDataset.POPoints_PointSum.AddPOPoints_PointSumRow(summaryRow)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Rolls POPoints_PointSum up into one POPoints_TranSum row per transect and item, so the point
    ''' sums must be filled first. Cover uses the number of points hit; OverlapCover uses the summed
    ''' per-point counts, so it grows when one point holds several hits.
    ''' </summary>
    Private Sub FillPOPoints_TranSumDataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        Dim sort As New StringBuilder
        Dim summaryRow As PELTALINDataAccess.PELTALINSummaryDataSet.POPoints_TranSumRow = Nothing
        Dim newRow As Boolean = False

        Try
            ' Dropping Point merges all point rows of one transect into a single group.
            If groupColumns.Contains(WorkingDataset.POPoints_Data.PointColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.PointColumn.ColumnName)

            If groupColumns.Contains(WorkingDataset.POPoints_Data.LifeformColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.POPoints_Data.LifeformColumn.ColumnName)
                ' Status is removed here only when Lifeform was in the list. In either case it is
                ' re-added below as the last key.
                groupColumns.Remove(WorkingDataset.POPoints_Data.StatusColumn.ColumnName)
            End If

            'Add unique identifying columns to sort on
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName)
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.ItemColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.ItemColumn.ColumnName)
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.StatusColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.StatusColumn.ColumnName)

            'Create the sort string
            For Each column As String In groupColumns
                If sort.Length > 0 Then sort.Append(", ")
                sort.Append(column)
                sort.Append(" ASC")
            Next column

            WorkingDataset.POPoints_PointSum.DefaultView.Sort = sort.ToString

            Dim dv As DataView = WorkingDataset.POPoints_PointSum.DefaultView
            Dim sortedDV As DataTable = dv.ToTable()

            'initialize the record counters
            Dim numPts As Integer
            Dim numHits As Integer
            Dim initNumPts As Integer
            Dim initHeight As Double
            Dim numHeightPts As Integer

            For Each dr As DataRow In sortedDV.Rows
                newRow = False

                'first if is used to process the previous row
                If Not summaryRow Is Nothing Then
                    'Check to see if the last row and the current row are related.
                    newRow = True
                    For Each col As String In groupColumns
                        newRow = CompareColumnValues(dr(col), summaryRow(col))
                        If newRow = False Then Exit For
                    Next col


                    If newRow = False Then
                        'if not a newrow then we are done finishing the record and can add it to the table
                        summaryRow.Count = numPts
                        summaryRow.Hits = numHits
                        ' A missing NumPtsTran reads as 0, and both covers are then written as 0
                        ' instead of being divided.
                        If initNumPts = 0 Then
                            summaryRow.Cover = 0
                            summaryRow.OverlapCover = 0
                        Else
                            ' Example: a transect of 50 points where the item was found at 10 of
                            ' them, with Counts summing to 14, gives Cover 20 and OverlapCover 28.
                            summaryRow.Cover = (CType(numHits, Double) / CType(initNumPts, Double)) * 100.0
                            summaryRow.OverlapCover = (CType(numPts, Double) / CType(initNumPts, Double)) * 100.0
                        End If
                        If numHeightPts = 0 Then
                            'no height records.
                        Else
                            summaryRow.Height = initHeight / numHeightPts
                        End If

                        WorkingDataset.POPoints_TranSum.AddPOPoints_TranSumRow(summaryRow)
                    End If
                End If

                If newRow = False Then
                    'If row not related then create a new row and add the current row data
                    summaryRow = WorkingDataset.POPoints_TranSum.NewPOPoints_TranSumRow
                    For Each col As String In groupColumns
                        If Not IsDBNull(dr(col)) Then summaryRow(col) = dr(col)
                    Next col

                    'Set the statistic counters for this item
                    numPts = 0
                    numHits = 0
                    initHeight = 0.0
                    numHeightPts = 0

                    'Check NumPtsTran, if it is null then the lifeform isn't valid for this transect
                    If dr.IsNull("NumPtsTran") Then
                        initNumPts = 0
                    Else
                        ' NumPtsTran is read only from the group's first row, so it must be the
                        ' same on every row of a transect group.
                        initNumPts = CType(dr("NumPtsTran"), Integer)
                    End If
                End If

                If dr.IsNull("Item") = False And dr.IsNull("Count") = False Then
                    ' Rows whose Item is "Basal" or "Canopy" count only when NotBiological is set
                    ' and False; a null NotBiological leaves them out. Every other item counts
                    ' whenever both Item and Count are set.
                    If (CType(dr("Item"), String) <> "Basal" And CType(dr("Item"), String) <> "Canopy") Then
                        ' Count adds the point's own count, while numHits adds one per point row.
                        numPts += CType(dr("Count"), Integer)
                        numHits += 1
                    Else
                        If dr.IsNull("NotBiological") = False Then
                            If CType(dr("NotBiological"), Boolean) = False Then
                                numPts += CType(dr("Count"), Integer)
                                numHits += 1
                            End If
                        End If
                    End If
                End If
                ' Height here is the plain mean of the per-point mean heights. For example, point
                ' means of 10 and 30 give 20, whatever the number of hits behind each.
                If dr.IsNull("Height") = False Then
                    initHeight += CType(dr("Height"), Double)
                    numHeightPts += 1
                End If
            Next dr
            If Not summaryRow Is Nothing Then
                'after processing all rows in the subset, add the last row in the dataset to the table
                summaryRow.Count = numPts
                summaryRow.Hits = numHits
                If initNumPts = 0 Then
                    summaryRow.Cover = 0
                    summaryRow.OverlapCover = 0
                Else
                    summaryRow.Cover = (CType(numHits, Double) / CType(initNumPts, Double)) * 100.0
                    summaryRow.OverlapCover = (CType(numPts, Double) / CType(initNumPts, Double)) * 100.0
                End If
                If numHeightPts = 0 Then
                    'no height records.
                Else
                    summaryRow.Height = initHeight / numHeightPts
                End If
                WorkingDataset.POPoints_TranSum.AddPOPoints_TranSumRow(summaryRow)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Averages POPoints_TranSum across transects into DataSumPOPoints, so the transect sums must
    ''' be filled first.
    ''' </summary>
    Private Sub FillPOPoints_DataSum(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        Dim sort As New StringBuilder
        Dim summaryRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSumPOPointsRow = Nothing
        Dim newRow As Boolean = False

        Try

            If groupColumns.Contains(WorkingDataset.POPoints_Data.LifeformColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.LifeformColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.POPoints_Data.CanopyLayerColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_Data.CanopyLayerColumn.ColumnName)

            'Add unique identifying columns to sort on
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.Spp_GUIDColumn.ColumnName)
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.ItemColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.ItemColumn.ColumnName)
            If Not groupColumns.Contains(WorkingDataset.POPoints_Data.StatusColumn.ColumnName) Then groupColumns.Add(WorkingDataset.POPoints_Data.StatusColumn.ColumnName)

            If groupColumns.Contains(WorkingDataset.POPoints_TranSum.NumTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_TranSum.NumTranColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.POPoints_TranSum.NumPtsTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_TranSum.NumPtsTranColumn.ColumnName)
            ' Removing Transect, NumTran and NumPtsTran lets all transects of an item fall into
            ' one group.
            If groupColumns.Contains(WorkingDataset.POPoints_TranSum.TransectColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.POPoints_TranSum.TransectColumn.ColumnName)

            'Create the sort string
            For Each column As String In groupColumns
                If sort.Length > 0 Then sort.Append(", ")
                sort.Append(column)
                sort.Append(" ASC")
            Next column

            WorkingDataset.POPoints_TranSum.DefaultView.Sort = sort.ToString

            Dim dv As DataView = WorkingDataset.POPoints_TranSum.DefaultView
            Dim sortedDV As DataTable = dv.ToTable()

            'initialize the record counters
            Dim initNumTran As Integer
            Dim initCount As Double
            Dim initHits As Double
            Dim initCover As Double
            Dim initOverlapCover As Double
            Dim initHeight As Double
            Dim numHeightPts As Integer

            For Each dr As DataRow In sortedDV.Rows
                newRow = False

                'first if is used to process the previous row
                If Not summaryRow Is Nothing Then
                    'Check to see if the last row and the current row are related.
                    newRow = True
                    For Each col As String In groupColumns
                        newRow = CompareColumnValues(dr(col), summaryRow(col))
                        If newRow = False Then Exit For
                    Next col

                    If newRow = False Then
                        'if not a newrow then we are done finishing the record and can add it to the table
                        If initNumTran = 0 Then
                            'skip divide by zero
                        Else
                            ' The divisor is NumTran from the group's first row, not the number of
                            ' rows seen, so a transect where the item was never recorded counts as
                            ' 0. Example: NumTran 4 with Cover 20 and 30 on two transects gives
                            ' Cover 12.5.
                            summaryRow.Count = initCount / initNumTran
                        End If
                        If initNumTran = 0 Then
                            ' skip divide by zero
                        Else
                            summaryRow.Hits = initHits / initNumTran
                        End If

                        If initNumTran = 0 Then
                            'skip divide by zero
                        Else
                            summaryRow.Cover = initCover / initNumTran
                            summaryRow.OverlapCover = initOverlapCover / initNumTran
                        End If

                        If numHeightPts = 0 Then
                            'no height records.
                        Else
                            ' Unlike the other values, Height divides by the number of transect
                            ' rows that have a height, so transects without the item do not lower
                            ' it.
                            summaryRow.Height = initHeight / numHeightPts
                        End If

                        WorkingDataset.DataSumPOPoints.AddDataSumPOPointsRow(summaryRow)
                    End If
                End If

                If newRow = False Then
                    'If row not related then create a new row and add the current row data
                    summaryRow = WorkingDataset.DataSumPOPoints.NewDataSumPOPointsRow
                    For Each col As String In groupColumns
                        If Not IsDBNull(dr(col)) Then summaryRow(col) = dr(col)
                    Next col

                    'Set the statistic counters for this item
                    initCount = 0.0
                    initHits = 0.0
                    initCover = 0.0
                    initOverlapCover = 0.0
                    initHeight = 0.0
                    numHeightPts = 0

                    If dr.IsNull("NumTran") Then
                        initNumTran = 0
                    Else
                        ' A missing NumTran gives 0, and Count, Hits, Cover and OverlapCover are
                        ' then left unset rather than divided.
                        initNumTran = CType(dr("NumTran"), Integer)
                    End If
                End If

                If dr.IsNull("Count") = False Then
                    initCount += CType(dr("Count"), Double)
                End If

                If dr.IsNull("Hits") = False Then
                    initHits += CType(dr("Hits"), Double)
                End If

                If dr.IsNull("Cover") = False Then
                    initCover += CType(dr("Cover"), Double)
                End If

                If dr.IsNull("OverlapCover") = False Then
                    initOverlapCover += CType(dr("OverlapCover"), Double)
                End If

                If dr.IsNull("Height") = False Then
                    initHeight += CType(dr("Height"), Double)
                    numHeightPts += 1
                End If
            Next dr

            If Not summaryRow Is Nothing Then
                'after processing all rows in the subset, add the last row in the dataset to the table
                If initNumTran = 0 Then
                    'skip divide by zero
                Else
                    summaryRow.Count = initCount / initNumTran
                End If

                If initNumTran = 0 Then
                    ' skip divide by zero
                Else
                    summaryRow.Hits = initHits / initNumTran
                End If

                If initNumTran = 0 Then
                    'skip divide by zero
                Else
                    summaryRow.Cover = initCover / initNumTran
                    summaryRow.OverlapCover = initOverlapCover / initNumTran
                End If

                If numHeightPts = 0 Then
                    'no height records.
                Else
                    summaryRow.Height = initHeight / numHeightPts
                End If

                WorkingDataset.DataSumPOPoints.AddDataSumPOPointsRow(summaryRow)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace
