' Builds report summary tables inside a PELTALINSummaryDataSet supplied by the caller. The photo
' load path sorts the per-plot summary rows by the grouping columns and collapses each run of rows
' with equal keys into one strata row holding the averages of its non-null measurements. The FA
' logs path refills the raw log table and stops with a warning if fuel constants are missing.
' Otherwise it builds either the per-plot or the strata summary from one shared grouping list, and
' rescales the filled table when metric output is selected. Exceptions are logged and not
' rethrown, so callers receive whatever was built before a failure.
Imports System
Imports System.Text
Imports System.Data
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.Utilities
Imports VB = Microsoft.VisualBasic
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Linq

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Data Photo Load Summary Data"
  ''' <summary>
  ''' Fill Photo Load by strata data 
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub FillPhotoLoad_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
    ' Any exception is logged and swallowed, so strata rows added before the failure stay in the
    ' table.
    Try
      Dim colsJoin As New System.Text.StringBuilder
      ' sumRow is the strata row for the group being read. It stays Nothing until the first data
      ' row arrives, which is how the loop recognises that first row.
      Dim sumRow As PELTALINSummaryDataSet.DataSumPhotoLoad_StrataRow = Nothing
      Dim bEquals As Boolean = False
      Dim dv As DataView
      Dim newTable As DataTable
      ' Each *Cnt counts the non-null values of one measurement in the current group, and the
      ' matching *Avg holds their running sum. When the group closes, sum divided by count becomes
      ' the stored average.
      Dim duffCnt As Integer
      Dim litterCnt As Integer
      Dim oneRevCnt As Integer
      Dim tenRevCnt As Integer
      Dim hunRevCnt As Integer
      Dim thouRevCnt As Integer
      Dim shrubCnt As Integer
      Dim herbCnt As Integer
      Dim otherCnt As Integer
      Dim plotCnt As Integer
      Dim duffAvg As Double
      Dim litterAvg As Double
      Dim ohrAvg As Double
      Dim thrAvg As Double
      Dim hhrAvg As Double
      Dim thhrAvg As Double
      Dim shrubAvg As Double
      Dim herbAvg As Double
      Dim otherAvg As Double


      ' Macroplot and Quadrat are dropped so that rows from different plots merge into one strata
      ' row. Remove works on the caller's list object, so the caller sees the shorter list after
      ' this call returns.
      If groupColumns.Contains(WorkingDataset.PhotoLoad_Data.MacroplotColumn.ColumnName) Then _
          groupColumns.Remove(WorkingDataset.PhotoLoad_Data.MacroplotColumn.ColumnName)

      If groupColumns.Contains(WorkingDataset.PhotoLoad_Data.QuadratColumn.ColumnName) Then _
          groupColumns.Remove(WorkingDataset.PhotoLoad_Data.QuadratColumn.ColumnName)

      ' Builds the sort expression. For example, Strata and MonStatus give "Strata ASC, MonStatus
      ' ASC". An empty list gives an empty sort expression, which leaves rows in source order.
      For Each colName As String In groupColumns
        If colsJoin.Length > 0 Then colsJoin.Append(", ")
        colsJoin.Append(colName)
        colsJoin.Append(" ASC")
      Next

      ' Sorting is what makes the grouping work, because the loop only detects a key change
      ' between adjacent rows, so equal keys must sit together. ToTable copies the rows in view
      ' order, so the loop follows the sort.
      WorkingDataset.DataSumPhotoLoad.DefaultView.Sort = colsJoin.ToString
      dv = WorkingDataset.DataSumPhotoLoad.DefaultView
      newTable = dv.ToTable
      For Each dr As DataRow In newTable.Rows
        ' bEquals stays False for the first row, because sumRow is Nothing, and that forces a new
        ' group to open.
        bEquals = False

        If Not sumRow Is Nothing Then

          ' Starts True so that, with no group columns, every row after the first counts as the
          ' same group and the whole table yields one strata row.
          bEquals = True
          For Each groupCol As String In groupColumns

            ' Each key is compared with the current strata row, where null keys were never copied.
            ' The first column that differs ends the check.
            bEquals = CompareColumnValues(dr(groupCol), sumRow(groupCol))

            If Not bEquals Then _
                Exit For

          Next

          If Not bEquals Then

            ' Averages are written only when the group's first row had a positive PlotCount.
            ' Otherwise the strata row is still added, but with only its key columns filled.
            If plotCnt > 0 Then
              'begin averages
              If duffCnt > 0 Then
                ' The divisor is the number of non-null values, not plotCnt. For example, Duff
                ' values of 2, null and 4 give 6 / 2 = 3.
                sumRow.Duff = duffAvg / duffCnt
              End If

              If litterCnt > 0 Then
                sumRow.Litter = litterAvg / litterCnt
              End If

              If oneRevCnt > 0 Then
                sumRow.OneHr = ohrAvg / oneRevCnt
              End If

              If tenRevCnt > 0 Then
                sumRow.TenHr = thrAvg / tenRevCnt
              End If

              If hunRevCnt > 0 Then
                sumRow.HunHr = hhrAvg / hunRevCnt
              End If

              If thouRevCnt > 0 Then
                sumRow.ThHr = thhrAvg / thouRevCnt
              End If

              If shrubCnt > 0 Then
                sumRow.Shrub = shrubAvg / shrubCnt
              End If

              If herbCnt > 0 Then
                sumRow.Herb = herbAvg / herbCnt
              End If

              If otherCnt > 0 Then
                sumRow.Other = otherAvg / otherCnt
              End If
            End If

            ' The finished group is added here, before sumRow is replaced by a new row below.
            WorkingDataset.DataSumPhotoLoad_Strata.AddDataSumPhotoLoad_StrataRow(sumRow)
          End If
        End If
        ' Reached for the first row and on every key change. It opens a new group with this row as
        ' its first member.
        If Not bEquals Then
          sumRow = WorkingDataset.DataSumPhotoLoad_Strata.NewDataSumPhotoLoad_StrataRow()
          For Each col As String In groupColumns
            ' Null keys are skipped, so that column keeps the new row's default value.
            If Not IsDBNull(dr(col)) Then _
                sumRow(col) = dr(col)
          Next
          ' PlotCount is read only from the group's first row; later rows in the same group do not
          ' change it.
          If dr.IsNull("PlotCount") Then
            plotCnt = 0
          Else
            plotCnt = CInt(dr("PlotCount"))
          End If
          ' Counters and sums are reset so one group's values cannot leak into the next group's
          ' averages.
          duffCnt = 0
          litterCnt = 0
          oneRevCnt = 0
          tenRevCnt = 0
          hunRevCnt = 0
          thouRevCnt = 0
          shrubCnt = 0
          herbCnt = 0
          otherCnt = 0

          'begin sum
          duffAvg = 0
          litterAvg = 0
          ohrAvg = 0
          thrAvg = 0
          hhrAvg = 0
          thhrAvg = 0
          shrubAvg = 0
          herbAvg = 0
          otherAvg = 0
        End If


        ' Every row adds its non-null values, including the row that just opened the group. A null
        ' cell changes neither the sum nor the count.
        If Not dr.IsNull("Duff") Then
          duffAvg += CDbl(dr("Duff"))
          duffCnt += 1
        End If

        If Not dr.IsNull("LItter") Then
          litterAvg += CDbl(dr("LItter"))
          litterCnt += 1
        End If
        'begin sums
        If Not dr.IsNull("OneHr") Then
          ohrAvg += CDbl(dr("OneHr"))
          oneRevCnt += 1
        End If
        If Not dr.IsNull("TenHr") Then
          thrAvg += CDbl(dr("TenHr"))
          tenRevCnt += 1
        End If
        If Not dr.IsNull("HunHr") Then
          hhrAvg += CDbl(dr("HunHr"))
          hunRevCnt += 1
        End If
        If Not dr.IsNull("ThHr") Then
          thhrAvg += CDbl(dr("ThHr"))
          thouRevCnt += 1
        End If
        If Not dr.IsNull("Shrub") Then
          shrubAvg += CDbl(dr("Shrub"))
          shrubCnt += 1
        End If
        If Not dr.IsNull("Herb") Then
          herbAvg += CDbl(dr("Herb"))
          herbCnt += 1
        End If
        If Not dr.IsNull("Other") Then
          otherAvg += CDbl(dr("Other"))
          otherCnt += 1
        End If
      Next

      'add the last row
      If Not sumRow Is Nothing Then

        If plotCnt > 0 Then
          'Begin averages
          If plotCnt > 0 Then
            If duffCnt > 0 Then
              sumRow.Duff = duffAvg / duffCnt
            End If

            If litterCnt > 0 Then
              sumRow.Litter = litterAvg / litterCnt
            End If

            If oneRevCnt > 0 Then
              sumRow.OneHr = ohrAvg / oneRevCnt
            End If

            If tenRevCnt > 0 Then
              sumRow.TenHr = thrAvg / tenRevCnt
            End If

            If hunRevCnt > 0 Then
              sumRow.HunHr = hhrAvg / hunRevCnt
            End If

            If thouRevCnt > 0 Then
              sumRow.ThHr = thhrAvg / thouRevCnt
            End If

            If shrubCnt > 0 Then
              sumRow.Shrub = shrubAvg / shrubCnt
            End If

            If herbCnt > 0 Then
              sumRow.Herb = herbAvg / herbCnt
            End If

            If otherCnt > 0 Then
              sumRow.Other = otherAvg / otherCnt
            End If
          End If
          'end averages
        End If

        ' The row is added whether or not averages were written, which matches how groups are
        ' closed inside the loop.
        WorkingDataset.DataSumPhotoLoad_Strata.AddDataSumPhotoLoad_StrataRow(sumRow)
      End If

    Catch ex As Exception
      PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
    End Try
  End Sub
#End Region

#Region " Facets Logs Data "
  ''' <summary>
  ''' Fill FA Logs summary Data Table
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub FillFA_LogsSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal StrataReport As Boolean)
    Try
      ' The order of this list sets the order of the sort keys and the group columns used by the
      ' summary methods. The PlotCount entry takes only its column name from the Piles_Data table.
      Dim groupCols As New List(Of String)
      Dim missingConstants As Boolean

      groupCols.Add(WorkingDataset.FA_Logs_Data.StrataColumn.ColumnName)
      groupCols.Add(WorkingDataset.Piles_Data.PlotCountColumn.ColumnName)
      groupCols.Add(WorkingDataset.FA_Logs_Data.RegUnitColumn.ColumnName)
      groupCols.Add(WorkingDataset.FA_Logs_Data.ProjUnitColumn.ColumnName)
      groupCols.Add(WorkingDataset.FA_Logs_Data.MacroplotColumn.ColumnName)
      groupCols.Add(WorkingDataset.FA_Logs_Data.MonStatusOrdColumn.ColumnName)
      groupCols.Add(WorkingDataset.FA_Logs_Data.MonStatusColumn.ColumnName)


      ' Reset before the fill and read right after it to decide whether any summary is built.
      missingConstants = False

      FillDataDefinition(WorkingDataset)

      ' Clearing first keeps rows from an earlier run out of this fill.
      WorkingDataset.FA_Logs_Data.Clear()
      FillFA_Logs_DataTable(WorkingDataset, missingConstants)

      ' When fuel constants are missing, the user is warned and the method returns before any
      ' summary is built or converted.
      If missingConstants Then
        MsgBox("Missing fuel constants.     " & vbNewLine & "No data will display on report.     ", vbExclamation, "Summary Report Error")
        Return
      End If

      ' StrataReport selects which summary table is filled here and, below, which table gets the
      ' metric conversion.
      If Not StrataReport Then
        FillFA_Logs_DataSum(WorkingDataset, groupCols)
      Else
        FillFA_Logs_DataSumStrata(WorkingDataset, groupCols)
      End If

      If Not StrataReport Then
        'CONVERTS TO METRIC AFTER LOOKUPS
        If radMetric.Checked Then
          ' The conversion runs after summarising, so averages are computed in source units and
          ' each stored value is scaled exactly once. Null cells stay null. For example, a ThHr of
          ' 10 becomes 2.2417.
          For Each row As PELTALINSummaryDataSet.DataSumFA_LogsRow In WorkingDataset.DataSumFA_Logs.Rows
            If Not row.IsThHrNull Then row.ThHr = row.ThHr * 0.22417
            If Not row.IsThSoundNull Then row.ThSound = row.ThSound * 0.22417
            If Not row.IsThRottenNull Then row.ThRotten = row.ThRotten * 0.22417
            'ac to ha
            If Not row.IsVolNull Then row.Vol = row.Vol * 0.06997222864
            If Not row.IsVolSoundNull Then row.VolSound = row.VolSound * 0.06997222864
            If Not row.IsVolRottenNull Then row.VolRotten = row.VolRotten * 0.06997222864
            'stems/ac to stems/ha
            If Not row.IsCountNull Then row.Count = row.Count * 2.47105
            If Not row.IsCountSoundNull Then row.CountSound = row.CountSound * 2.47105
            If Not row.IsCountRottenNull Then row.CountRotten = row.CountRotten * 2.47105

            ' All 25 ThHrDc*Sz* cells and the twelve Fuel_* columns use the same factor as ThHr,
            ' so their totals stay consistent with it.
            If Not row.IsThHrDc1Sz1Null Then row.ThHrDc1Sz1 = row.ThHrDc1Sz1 * 0.22417
            If Not row.IsThHrDc2Sz1Null Then row.ThHrDc2Sz1 = row.ThHrDc2Sz1 * 0.22417
            If Not row.IsThHrDc3Sz1Null Then row.ThHrDc3Sz1 = row.ThHrDc3Sz1 * 0.22417
            If Not row.IsThHrDc4Sz1Null Then row.ThHrDc4Sz1 = row.ThHrDc4Sz1 * 0.22417
            If Not row.IsThHrDc5Sz1Null Then row.ThHrDc5Sz1 = row.ThHrDc5Sz1 * 0.22417

            If Not row.IsThHrDc1Sz2Null Then row.ThHrDc1Sz2 = row.ThHrDc1Sz2 * 0.22417
            If Not row.IsThHrDc2Sz2Null Then row.ThHrDc2Sz2 = row.ThHrDc2Sz2 * 0.22417
            If Not row.IsThHrDc3Sz2Null Then row.ThHrDc3Sz2 = row.ThHrDc3Sz2 * 0.22417
            If Not row.IsThHrDc4Sz2Null Then row.ThHrDc4Sz2 = row.ThHrDc4Sz2 * 0.22417
            If Not row.IsThHrDc5Sz2Null Then row.ThHrDc5Sz2 = row.ThHrDc5Sz2 * 0.22417

            If Not row.IsThHrDc1Sz3Null Then row.ThHrDc1Sz3 = row.ThHrDc1Sz3 * 0.22417
            If Not row.IsThHrDc2Sz3Null Then row.ThHrDc2Sz3 = row.ThHrDc2Sz3 * 0.22417
            If Not row.IsThHrDc3Sz3Null Then row.ThHrDc3Sz3 = row.ThHrDc3Sz3 * 0.22417
            If Not row.IsThHrDc4Sz3Null Then row.ThHrDc4Sz3 = row.ThHrDc4Sz3 * 0.22417
            If Not row.IsThHrDc5Sz3Null Then row.ThHrDc5Sz3 = row.ThHrDc5Sz3 * 0.22417

            If Not row.IsThHrDc1Sz4Null Then row.ThHrDc1Sz4 = row.ThHrDc1Sz4 * 0.22417
            If Not row.IsThHrDc2Sz4Null Then row.ThHrDc2Sz4 = row.ThHrDc2Sz4 * 0.22417
            If Not row.IsThHrDc3Sz4Null Then row.ThHrDc3Sz4 = row.ThHrDc3Sz4 * 0.22417
            If Not row.IsThHrDc4Sz4Null Then row.ThHrDc4Sz4 = row.ThHrDc4Sz4 * 0.22417
            If Not row.IsThHrDc5Sz4Null Then row.ThHrDc5Sz4 = row.ThHrDc5Sz4 * 0.22417

            If Not row.IsThHrDc1Sz5Null Then row.ThHrDc1Sz5 = row.ThHrDc1Sz5 * 0.22417
            If Not row.IsThHrDc2Sz5Null Then row.ThHrDc2Sz5 = row.ThHrDc2Sz5 * 0.22417
            If Not row.IsThHrDc3Sz5Null Then row.ThHrDc3Sz5 = row.ThHrDc3Sz5 * 0.22417
            If Not row.IsThHrDc4Sz5Null Then row.ThHrDc4Sz5 = row.ThHrDc4Sz5 * 0.22417
            If Not row.IsThHrDc5Sz5Null Then row.ThHrDc5Sz5 = row.ThHrDc5Sz5 * 0.22417

            If Not row.IsFuel_3_6_HNull Then row.Fuel_3_6_H = row.Fuel_3_6_H * 0.22417
            If Not row.IsFuel_6_12_HNull Then row.Fuel_6_12_H = row.Fuel_6_12_H * 0.22417
            If Not row.IsFuel_12_20_HNull Then row.Fuel_12_20_H = row.Fuel_12_20_H * 0.22417
            If Not row.IsFuel_20_35_HNull Then row.Fuel_20_35_H = row.Fuel_20_35_H * 0.22417
            If Not row.IsFuel_35_50_HNull Then row.Fuel_35_50_H = row.Fuel_35_50_H * 0.22417
            If Not row.IsFuel_gt_50_HNull Then row.Fuel_gt_50_H = row.Fuel_gt_50_H * 0.22417
            If Not row.IsFuel_3_6_SNull Then row.Fuel_3_6_S = row.Fuel_3_6_S * 0.22417
            If Not row.IsFuel_6_12_SNull Then row.Fuel_6_12_S = row.Fuel_6_12_S * 0.22417
            If Not row.IsFuel_12_20_SNull Then row.Fuel_12_20_S = row.Fuel_12_20_S * 0.22417
            If Not row.IsFuel_20_35_SNull Then row.Fuel_20_35_S = row.Fuel_20_35_S * 0.22417
            If Not row.IsFuel_35_50_SNull Then row.Fuel_35_50_S = row.Fuel_35_50_S * 0.22417
            If Not row.IsFuel_gt_50_SNull Then row.Fuel_gt_50_S = row.Fuel_gt_50_S * 0.22417


          Next
        End If
      Else
        If radMetric.Checked Then
          ' The strata rows get the same factors as the per-plot rows, so both report paths show
          ' matching units.
          For Each row As PELTALINSummaryDataSet.DataSumFA_LogsStrataRow In WorkingDataset.DataSumFA_LogsStrata.Rows
            If Not row.IsThHrNull Then row.ThHr = row.ThHr * 0.22417
            If Not row.IsThSoundNull Then row.ThSound = row.ThSound * 0.22417
            If Not row.IsThRottenNull Then row.ThRotten = row.ThRotten * 0.22417
            'ac to ha
            If Not row.IsVolNull Then row.Vol = row.Vol * 0.06997222864
            If Not row.IsVolSoundNull Then row.VolSound = row.VolSound * 0.06997222864
            If Not row.IsVolRottenNull Then row.VolRotten = row.VolRotten * 0.06997222864
            'stems/ac to stems/ha
            If Not row.IsCountNull Then row.Count = row.Count * 2.47105
            If Not row.IsCountSoundNull Then row.CountSound = row.CountSound * 2.47105
            If Not row.IsCountRottenNull Then row.CountRotten = row.CountRotten * 2.47105

            If Not row.IsThHrDc1Sz1Null Then row.ThHrDc1Sz1 = row.ThHrDc1Sz1 * 0.22417
            If Not row.IsThHrDc2Sz1Null Then row.ThHrDc2Sz1 = row.ThHrDc2Sz1 * 0.22417
            If Not row.IsThHrDc3Sz1Null Then row.ThHrDc3Sz1 = row.ThHrDc3Sz1 * 0.22417
            If Not row.IsThHrDc4Sz1Null Then row.ThHrDc4Sz1 = row.ThHrDc4Sz1 * 0.22417
            If Not row.IsThHrDc5Sz1Null Then row.ThHrDc5Sz1 = row.ThHrDc5Sz1 * 0.22417

            If Not row.IsThHrDc1Sz2Null Then row.ThHrDc1Sz2 = row.ThHrDc1Sz2 * 0.22417
            If Not row.IsThHrDc2Sz2Null Then row.ThHrDc2Sz2 = row.ThHrDc2Sz2 * 0.22417
            If Not row.IsThHrDc3Sz2Null Then row.ThHrDc3Sz2 = row.ThHrDc3Sz2 * 0.22417
            If Not row.IsThHrDc4Sz2Null Then row.ThHrDc4Sz2 = row.ThHrDc4Sz2 * 0.22417
            If Not row.IsThHrDc5Sz2Null Then row.ThHrDc5Sz2 = row.ThHrDc5Sz2 * 0.22417

            If Not row.IsThHrDc1Sz3Null Then row.ThHrDc1Sz3 = row.ThHrDc1Sz3 * 0.22417
            If Not row.IsThHrDc2Sz3Null Then row.ThHrDc2Sz3 = row.ThHrDc2Sz3 * 0.22417
            If Not row.IsThHrDc3Sz3Null Then row.ThHrDc3Sz3 = row.ThHrDc3Sz3 * 0.22417
            If Not row.IsThHrDc4Sz3Null Then row.ThHrDc4Sz3 = row.ThHrDc4Sz3 * 0.22417
            If Not row.IsThHrDc5Sz3Null Then row.ThHrDc5Sz3 = row.ThHrDc5Sz3 * 0.22417

            If Not row.IsThHrDc1Sz4Null Then row.ThHrDc1Sz4 = row.ThHrDc1Sz4 * 0.22417
            If Not row.IsThHrDc2Sz4Null Then row.ThHrDc2Sz4 = row.ThHrDc2Sz4 * 0.22417
            If Not row.IsThHrDc3Sz4Null Then row.ThHrDc3Sz4 = row.ThHrDc3Sz4 * 0.22417
            If Not row.IsThHrDc4Sz4Null Then row.ThHrDc4Sz4 = row.ThHrDc4Sz4 * 0.22417
            If Not row.IsThHrDc5Sz4Null Then row.ThHrDc5Sz4 = row.ThHrDc5Sz4 * 0.22417

            If Not row.IsThHrDc1Sz5Null Then row.ThHrDc1Sz5 = row.ThHrDc1Sz5 * 0.22417
            If Not row.IsThHrDc2Sz5Null Then row.ThHrDc2Sz5 = row.ThHrDc2Sz5 * 0.22417
            If Not row.IsThHrDc3Sz5Null Then row.ThHrDc3Sz5 = row.ThHrDc3Sz5 * 0.22417
            If Not row.IsThHrDc4Sz5Null Then row.ThHrDc4Sz5 = row.ThHrDc4Sz5 * 0.22417
            If Not row.IsThHrDc5Sz5Null Then row.ThHrDc5Sz5 = row.ThHrDc5Sz5 * 0.22417

            If Not row.IsFuel_3_6_HNull Then row.Fuel_3_6_H = row.Fuel_3_6_H * 0.22417
            If Not row.IsFuel_6_12_HNull Then row.Fuel_6_12_H = row.Fuel_6_12_H * 0.22417
            If Not row.IsFuel_12_20_HNull Then row.Fuel_12_20_H = row.Fuel_12_20_H * 0.22417
            If Not row.IsFuel_20_35_HNull Then row.Fuel_20_35_H = row.Fuel_20_35_H * 0.22417
            If Not row.IsFuel_35_50_HNull Then row.Fuel_35_50_H = row.Fuel_35_50_H * 0.22417
            If Not row.IsFuel_gt_50_HNull Then row.Fuel_gt_50_H = row.Fuel_gt_50_H * 0.22417
            If Not row.IsFuel_3_6_SNull Then row.Fuel_3_6_S = row.Fuel_3_6_S * 0.22417
            If Not row.IsFuel_6_12_SNull Then row.Fuel_6_12_S = row.Fuel_6_12_S * 0.22417
            If Not row.IsFuel_12_20_SNull Then row.Fuel_12_20_S = row.Fuel_12_20_S * 0.22417
            If Not row.IsFuel_20_35_SNull Then row.Fuel_20_35_S = row.Fuel_20_35_S * 0.22417
            If Not row.IsFuel_35_50_SNull Then row.Fuel_35_50_S = row.Fuel_35_50_S * 0.22417
            If Not row.IsFuel_gt_50_SNull Then row.Fuel_gt_50_S = row.Fuel_gt_50_S * 0.22417

          Next
        End If

      End If

    Catch ex As Exception
      PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
      ' A summary left partial and unconverted by the failure is not shown.
      WorkingDataset.DataSumFA_Logs.Clear()
    End Try

  End Sub
#End Region

End Class
End Namespace
