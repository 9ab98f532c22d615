Imports System.Text

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
  Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "  Private Methods  "
  'The properties here are actually DataCapture field names, so they exist in the VRTreeSpp summarization,
  'they'll aggregates differently than in the above standard summarizations. Therefore, we need a custom
  'summarization.  NOTE: the e_DBH is in data entry, not database; so data can't be summarized according to 
  'this unless in analysis mode (where it's converted to the database DBH).
  ' e_DBH is declared in Analysis_Builder.vb only (it was repeated here).

  ''' <summary>
  ''' Summarizes VRTree_Data into one DataSum_VRTreeSpp row per run of consecutive sorted rows that
  ''' share all groupColumns values. Per-tree weight is BAF / (DBH^2 * 0.00545415). For example, BAF
  ''' 10 and DBH 10 give 10 / 0.545415 ≈ 18.33. Trees with crown class BBD, CUS or DD are left out
  ''' of every sum.
  ''' </summary>
  Private Sub FillVRTreeSpp_DataSum(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
    Try
      Dim OrderByString As New StringBuilder
      Dim dsPeltalinSummaryDestRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_VRTreeSppRow = Nothing
      Dim boolNewRow As Boolean = False
      Dim boolIsCrwnCl As Boolean
      Dim dblBAFTPACurrent As Double
      Dim intTreeCountTPACurrent As Integer
      Dim dblBAFTPADead As Double
      Dim dblBAFTPA As Double
      Dim dblBAFTPAQMDLive As Double
      Dim dblTreeTPACurrent As Double
      Dim dblBAFTPALiveHSum As Double
      Dim dblBAFTPAHt As Double
      Dim dblBAFTPACrBaseHt As Double
      Dim dblBAFTPALiCrBHSum As Double
      Dim dblBAF As Double

      ' Builds a sort such as "Plot ASC, Species ASC". Grouping depends on this sort, because a
      ' group ends at the first row that differs, so equal keys must sit next to each other. An
      ' empty groupColumns gives no sort and makes every row one group.
      For Each name As String In groupColumns
        If OrderByString.Length > 0 Then OrderByString.Append(", ")
        OrderByString.Append(name)
        OrderByString.Append(" ASC")
      Next

      'Sort rows based on columnName contents.
      WorkingDataset.VRTree_Data.DefaultView.Sort = OrderByString.ToString

      'Now iterate through the rows and summarize
      Dim view As DataView = WorkingDataset.VRTree_Data.DefaultView
      ' ToTable copies the rows in sorted order. The DefaultView.Sort set above stays on
      ' VRTree_Data after this method returns.
      Dim initialViewTable As DataTable = view.ToTable
      For Each dr As DataRow In initialViewTable.Rows
        ' False here means "start a group". The first row always starts one because no destination
        ' row exists yet.
        boolNewRow = False
        If dsPeltalinSummaryDestRow IsNot Nothing Then

          boolNewRow = True
          ' boolNewRow stays True only while every group column matches the open row; True means
          ' "keep adding to the current group". With no group columns the loop never runs, so
          ' every row joins the first group.
          For Each name As String In groupColumns

            'compare the values in the row to the grouping row to see if we're adding a new row or adding to existing one.
            boolNewRow = CompareColumnValues(dr(name), dsPeltalinSummaryDestRow(name))

            'if the value is different then CompareColumnValues toggles the boolNewRow to indicate
            'these don't match, we've moved to a new row.
            If Not boolNewRow Then Exit For

          Next

          'ok, we're moving to a new row, this is for the row we're going to save
          '(if there are no rows, it's because we've just started a new one)
          If boolNewRow = False Then
            '+++++++++++++++++++ SAVE ROW ++++++++++++++++++++++++

            If dblBAF = 0 Then
            Else
              ' dblBAF comes from the first row of the group only. When that row has no BAF, BA is
              ' left unset even if later rows added to dblBAFTPA.
              dsPeltalinSummaryDestRow.BA = dblBAFTPA
            End If

            ' Each value is written only when its sum is non-zero; otherwise the field keeps the
            ' new row's default.
            If dblTreeTPACurrent = 0 Then
            Else
              ' QMD is the square root of the weighted mean DBH^2. With one tree of DBH 10 and
              ' weight 18.33, the sums are 1833.5 / 18.33 = 100, giving QMD 10.
              dsPeltalinSummaryDestRow.QMD = Math.Pow((dblBAFTPAQMDLive / dblTreeTPACurrent), (1 / 2))
              dsPeltalinSummaryDestRow.DBH2Sum = dblBAFTPAQMDLive
              dsPeltalinSummaryDestRow.DBH2SumCount = dblTreeTPACurrent
              dsPeltalinSummaryDestRow.Mature = dblBAFTPACurrent
            End If

            If dblBAFTPADead = 0 Then
            Else
              dsPeltalinSummaryDestRow.Snag = dblBAFTPADead
            End If

            If dblBAFTPAHt = 0 Then
            Else
              dsPeltalinSummaryDestRow.Height = dblBAFTPALiveHSum / dblBAFTPAHt
            End If

            If dblBAFTPACrBaseHt = 0 Then
            Else
              dsPeltalinSummaryDestRow.LiCrBHt = dblBAFTPALiCrBHSum / dblBAFTPACrBaseHt
            End If

            ' The finished row is added only when the next group begins. The last group is saved
            ' after the loop.
            WorkingDataset.DataSum_VRTreeSpp.AddDataSum_VRTreeSppRow(dsPeltalinSummaryDestRow)

          End If
        End If

        ' Starts a group from this row. Its key columns and the BAF used for the BA check are
        ' taken from it.
        If Not boolNewRow Then
          '+++++++++++++++++++ INITIALIZE NEW ROW ++++++++++++++++
          ' ok----it's set to add a new row to results or there are no rows yet.

          dsPeltalinSummaryDestRow = WorkingDataset.DataSum_VRTreeSpp.NewDataSum_VRTreeSppRow
          For Each colname As String In groupColumns
            ' Null key values are not copied. The new row keeps its default for that column, and
            ' later rows are compared against that default.
            If Not IsDBNull(dr(colname)) Then
              dsPeltalinSummaryDestRow(colname) = dr(colname)
            End If
          Next

          ' All sums restart for each group; none carry across groups.
          dblBAFTPACurrent = 0
          intTreeCountTPACurrent = 0
          dblBAFTPADead = 0
          dblBAFTPA = 0
          dblBAFTPAQMDLive = 0
          dblTreeTPACurrent = 0
          dblBAFTPALiveHSum = 0
          dblBAFTPAHt = 0
          dblBAFTPACrBaseHt = 0
          dblBAFTPALiCrBHSum = 0

          If dr.IsNull("BAF") Then
            dblBAF = 0
          Else
            dblBAF = dr("BAF")
          End If

        End If

        ' A null crown class counts as included. Only the exact strings BBD, CUS and DD exclude a
        ' tree.
        If dr.IsNull("CrwnCl") Then
          boolIsCrwnCl = True
        Else

          If CStr(dr("CrwnCl")) = "BBD" _
                      Or CStr(dr("CrwnCl")) = "CUS" _
                      Or CStr(dr("CrwnCl")) = "DD" Then
            boolIsCrwnCl = False
          Else
            boolIsCrwnCl = True
          End If

        End If

        '  MATURE.TPA = Œ(BAF/((DBH^2)*0.00545415)) (Œ: for status sum up)
        '
        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        If Not dr.IsNull("Status") And Not dr.IsNull("BAF") And Not dr.IsNull(e_DBH) Then
          ' A row with a null Status, BAF or DBH adds nothing here. Trees that are not "D" go to
          ' the live sums and "D" trees go to the snag sum; both must pass the crown class test.
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            dblBAFTPACurrent = dblBAFTPACurrent + (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415))
            intTreeCountTPACurrent = intTreeCountTPACurrent + 1
          ElseIf CStr(dr("Status")) = "D" And boolIsCrwnCl = True Then
            'TPA.DEAD.TPA = Œ(BAF/((DBH^2)*0.00545415)) (Œ: for status sum up)
            'NO conditions as above
            dblBAFTPADead = dblBAFTPADead + (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415))
          End If

        End If

        'BA.TPA = BAF*(#stems) (#stems: for status sum up)

        'if (exists (DBH) and exists (status) and (BAF) and (no NuLiStems))
        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        'AND #stems == 1 for live trees, #stems==0 for dead trees
        If Not dr.IsNull(e_DBH) And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And Not dr.IsNull("NuLiStems") Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            ' BA adds BAF per live stem, so BAF 10 with NuLiStems 3 adds 30. BA is taken straight
            ' from BAF and does not use the DBH weight.
            dblBAFTPA = dblBAFTPA + CType(dr("BAF"), Double) * CType(dr("NuLiStems"), Double)
            'store a running total of dbh^2 *(BAF/(0.005454xDBH^2))
            dblBAFTPAQMDLive = dblBAFTPAQMDLive + ((CType(dr(e_DBH), Double) ^ 2) * (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)))
            'store a running total of BAF/(0.005454xDBH^2))
            dblTreeTPACurrent = dblTreeTPACurrent + CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)
          End If
        End If


        'for nulistems is null add in when (exists (DBH) and exists (status) and (BAF) and (NuListems == dbNull))
        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        'NOTE:  NULISTEMS is REALLY A DATACAPTURE FIELD, there should be no null values here.
        'BAF is also really a datacapture field
        If Not dr.IsNull(e_DBH) And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And dr.IsNull("NuLiStems") Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            ' A null NuLiStems is counted as a single stem.
            dblBAFTPA = dblBAFTPA + CType(dr("BAF"), Double) * 1
            'store a running total of dbh^2 *(BAF/(0.005454xDBH^2))
            dblBAFTPAQMDLive = dblBAFTPAQMDLive + ((CType(dr(e_DBH), Double) ^ 2) * (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)))
            'store a running total of BAF/(0.005454xDBH^2))
            dblTreeTPACurrent = dblTreeTPACurrent + CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)
          End If
        End If

        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        'NOTE:  NULISTEMS is REALLY A DATACAPTURE FIELD, there should be no null values here.
        'BAF is also really a datacapture field
        If dr.IsNull(e_DBH) And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And Not dr.IsNull("NuLiStems") Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            ' Without a DBH the tree still adds to BA. No weight can be formed, so it is left out
            ' of QMD, TPA and the height means.
            dblBAFTPA = dblBAFTPA + CType(dr("BAF"), Double) * CType(dr("NuLiStems"), Double)
          End If
        End If


        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        'NOTE:  NULISTEMS is REALLY A DATACAPTURE FIELD, there should be no null values here.
        'BAF is also really a datacapture field
        If dr.IsNull(e_DBH) And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And dr.IsNull("NuLiStems") Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            ' With both DBH and NuLiStems null, the tree adds one BAF to BA and nothing else.
            dblBAFTPA = dblBAFTPA + CType(dr("BAF"), Double) * 1
            'we do NOT save a running total of BAF/(0.005454xDBH^2) because end result would be #numstems
          End If
        End If

        'HT.BAF.TPA = Œ(Height*BAF/((DBH^2)*0.00545415))/Œ(BAF/((DBH^2)*0.00545415)) (Œ/Œ: for status)
        If Not dr.IsNull("Ht") And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And Not dr.IsNull(e_DBH) Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            ' Height is a weighted mean. Trees with weights 18.33 and 4.58 and heights 60 and 80
            ' give (1099.8 + 366.4) / 22.91 ≈ 64. Trees with no Ht are left out of both sums, so
            ' they do not pull the mean down.
            dblBAFTPALiveHSum = dblBAFTPALiveHSum + CType(dr("Ht"), Double) * (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415))
            dblBAFTPAHt = dblBAFTPAHt + CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)
          End If
        End If

        'LI.CR.BCR = Œ(LiCrBHt*BAF/((DBH^2)*0.00545415))/Œ(BAF/((DBH^2)*0.00545415)) (Œ/Œ: for status)
        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        If Not dr.IsNull("LiCrBHt") And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And Not dr.IsNull(e_DBH) Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            ' Crown base height uses the same weighting as Height. Its own denominator only counts
            ' trees with a LiCrBHt value.
            dblBAFTPALiCrBHSum = dblBAFTPALiCrBHSum + CType(dr("LiCrBHt"), Double) * (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415))
            dblBAFTPACrBaseHt = dblBAFTPACrBaseHt + CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)
          End If
        End If

      Next

      'Save the last row (in the loop it' s in the next data row,
      'so can only check for preceding value in loop)
      'did not need to do that check after loop
      ' THERE CAN ONLY BE A LAST ROW IF THERE HAS ONE LOOP
      If dsPeltalinSummaryDestRow IsNot Nothing Then
        '+++++++++++++++++++ SAVE ROW ++++++++++++++++++++++++

        If dblBAF = 0 Then
        Else
          ' Saves the last open group. It exists only if at least one row was read; with no rows,
          ' nothing is added.
          dsPeltalinSummaryDestRow.BA = dblBAFTPA
        End If

        If dblTreeTPACurrent = 0 Then
        Else
          dsPeltalinSummaryDestRow.QMD = Math.Pow((dblBAFTPAQMDLive / dblTreeTPACurrent), (1 / 2))
          dsPeltalinSummaryDestRow.DBH2Sum = dblBAFTPAQMDLive
          dsPeltalinSummaryDestRow.DBH2SumCount = dblTreeTPACurrent
          dsPeltalinSummaryDestRow.Mature = dblBAFTPACurrent
        End If

        If dblBAFTPADead = 0 Then
        Else
          dsPeltalinSummaryDestRow.Snag = dblBAFTPADead
        End If


        If dblBAFTPAHt = 0 Then
        Else
          dsPeltalinSummaryDestRow.Height = dblBAFTPALiveHSum / dblBAFTPAHt
        End If

        If dblBAFTPACrBaseHt = 0 Then
        Else
          dsPeltalinSummaryDestRow.LiCrBHt = dblBAFTPALiCrBHSum / dblBAFTPACrBaseHt
        End If

        WorkingDataset.DataSum_VRTreeSpp.AddDataSum_VRTreeSppRow(dsPeltalinSummaryDestRow)
      End If

    Catch ex As Exception
      ' Any exception is logged and not rethrown. Summary rows added before the failure stay in
      ' DataSum_VRTreeSpp, and the rest are missing.
      ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
    End Try

  End Sub

  ''' <summary>
  ''' Same grouping and sums as FillVRTreeSpp_DataSum, written to DataSum_VRTreeSpp_Strata. BA,
  ''' Mature and Snag are divided by the group's PlotCount to give a mean per plot; QMD, Height and
  ''' LiCrBHt are ratios and are not divided.
  ''' </summary>
  Private Sub FillVRTreeSpp_DataSumStrata(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
    Try
      Dim OrderByString As New StringBuilder
      Dim dsPeltalinSummaryDestRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_VRTreeSpp_StrataRow = Nothing
      Dim boolNewRow As Boolean = False
      Dim boolIsCrwnCl As Boolean
      Dim intPlotCount As Integer
      Dim dblMature As Double
      Dim intMature As Integer
      Dim dblSnag As Double
      Dim dblBAFTPA As Double
      Dim DBH2SumTPACount As Double
      Dim dblTreeTPAQMD As Double
      Dim dblBAFTPALiveHSum As Double
      Dim dblBAFTPAHtCount As Double
      Dim dblBAFTPACrBaseHtCount As Double
      Dim dblBAFTPALiCrBHSum As Double
      Dim dblBAF As Double

      'Get rid of the "MACROPLOT" column. It's actually a "PLOT" column
      'Because the design is filled so that no macroplots exist,
      'the actual siteSpecies-plot value becomes the macroplot value
      If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then
        ' groupColumns is a shared List, so the caller also sees the macroplot column removed.
        groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
      End If

      For Each name As String In groupColumns
        If OrderByString.Length > 0 Then OrderByString.Append(", ")
        OrderByString.Append(name)
        OrderByString.Append(" ASC")
      Next

      'Sort rows based on columnName contents.
      WorkingDataset.VRTree_Data.DefaultView.Sort = OrderByString.ToString

      'Now iterate through the rows and summarize
      Dim view As DataView = WorkingDataset.VRTree_Data.DefaultView
      Dim initialViewTable As DataTable = view.ToTable
      For Each dr As DataRow In initialViewTable.Rows
        boolNewRow = False
        If dsPeltalinSummaryDestRow IsNot Nothing Then

          boolNewRow = True
          For Each name As String In groupColumns

            'compare the values in the row to the grouping row to see if we're adding a new row or adding to existing one.
            boolNewRow = CompareColumnValues(dr(name), dsPeltalinSummaryDestRow(name))

            'if the value is different then CompareColumnValues toggles the boolNewRow to indicate
            'these don't match, we've moved to a new row.
            If Not boolNewRow Then Exit For

          Next

          'ok, we're moving to a new row, this is for the row we're going to save
          '(if there are no rows, it's because we've just started a new one)
          If boolNewRow = False Then
            '+++++++++++++++++++ SAVE ROW ++++++++++++++++++++++++

            If dblBAF = 0 Or intPlotCount = 0 Then
            Else
              ' PlotCount comes from the first row of the group. Every row in a group is taken to
              ' carry the same count.
              dsPeltalinSummaryDestRow.BA = dblBAFTPA / intPlotCount
            End If

            If dblTreeTPAQMD = 0 Then
            Else
              dsPeltalinSummaryDestRow.QMD = Math.Pow((DBH2SumTPACount / dblTreeTPAQMD), (1 / 2))
              dsPeltalinSummaryDestRow.DBH2Sum = DBH2SumTPACount
              dsPeltalinSummaryDestRow.DBH2SumCount = dblTreeTPAQMD
              ' DBH2Sum and DBH2SumCount are stored as sums across all plots, not as per-plot
              ' means. This lets them be combined again into a QMD.
              If intPlotCount <> 0 Then dsPeltalinSummaryDestRow.Mature = dblMature / intPlotCount
            End If

            If dblSnag = 0 Or intPlotCount = 0 Then
            Else
              ' With three plots and a snag weight sum of 55, Snag = 55 / 3 ≈ 18.3 per plot.
              dsPeltalinSummaryDestRow.Snag = dblSnag / intPlotCount
            End If

            If dblBAFTPAHtCount = 0 Then
            Else
              dsPeltalinSummaryDestRow.Height = dblBAFTPALiveHSum / dblBAFTPAHtCount
            End If

            If dblBAFTPACrBaseHtCount = 0 Then
            Else
              dsPeltalinSummaryDestRow.LiCrBHt = dblBAFTPALiCrBHSum / dblBAFTPACrBaseHtCount
            End If

            WorkingDataset.DataSum_VRTreeSpp_Strata.AddDataSum_VRTreeSpp_StrataRow(dsPeltalinSummaryDestRow)
          End If

        End If

        If Not boolNewRow Then
          '+++++++++++++++++++ INITIALIZE NEW ROW ++++++++++++++++
          ' ok----it's set to add a new row to results or there are no rows yet.

          dsPeltalinSummaryDestRow = WorkingDataset.DataSum_VRTreeSpp_Strata.NewDataSum_VRTreeSpp_StrataRow
          For Each colname As String In groupColumns
            If Not IsDBNull(dr(colname)) Then
              dsPeltalinSummaryDestRow(colname) = dr(colname)
            End If
          Next

          dblMature = 0
          intMature = 0
          dblSnag = 0
          dblBAFTPA = 0
          DBH2SumTPACount = 0
          dblTreeTPAQMD = 0
          dblBAFTPALiveHSum = 0
          dblBAFTPAHtCount = 0
          dblBAFTPACrBaseHtCount = 0
          dblBAFTPALiCrBHSum = 0

          If dr.IsNull("BAF") Then
            dblBAF = 0
          Else
            dblBAF = dr("BAF")
          End If

          'number of plots in daTreeAllplotsForSitespecies
          If dr.IsNull("PlotCount") Then
            intPlotCount = 0
          Else
            intPlotCount = dr("PlotCount")
          End If
        End If


        ' The crown class test is repeated per row, since each tree carries its own class.
        If dr.IsNull("CrwnCl") Then
          boolIsCrwnCl = True
        Else

          If CStr(dr("CrwnCl")) = "BBD" _
                      Or CStr(dr("CrwnCl")) = "CUS" _
                      Or CStr(dr("CrwnCl")) = "DD" Then
            boolIsCrwnCl = False
          Else
            boolIsCrwnCl = True
          End If

        End If


        'MATURE.TPA = Œ(BAF/((DBH^2)*0.00545415)) (Œ: for status sum up)
        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        If Not dr.IsNull("Status") And Not dr.IsNull("BAF") And Not dr.IsNull(e_DBH) Then
          ' The same Status, BAF and DBH nulls skip the row. The live and dead split and the
          ' excluded crown classes match the per-plot method.
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            dblMature = dblMature + CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)
            intMature = intMature + 1
          ElseIf CStr(dr("Status")) = "D" And boolIsCrwnCl = True Then
            'TPA.DEAD.TPA = Œ(BAF/((DBH^2)*0.00545415)) (Œ: for status sum up)
            'NO conditions as above
            dblSnag = dblSnag + CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)
          End If

        End If

        'BA.TPA = BAF*(#stems) (#stems: for status sum up)
        'if (exists (DBH) and exists (status) and (BAF) and (no NuLiStems))
        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        'AND #stems == 1 for live trees, #stems==0 for dead trees
        If Not dr.IsNull(e_DBH) And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And Not dr.IsNull("NuLiStems") Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            ' BA here is summed over all plots in the group, and the per-plot mean is taken when
            ' the row is saved.
            dblBAFTPA = dblBAFTPA + CType(dr("BAF"), Double) * CType(dr("NuLiStems"), Double)
            'store a running total of dbh^2 *(BAF/(0.005454xDBH^2))
            DBH2SumTPACount = DBH2SumTPACount + ((CType(dr(e_DBH), Double) ^ 2) * (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)))
            'store a running total of BAF/(0.005454xDBH^2))
            dblTreeTPAQMD = dblTreeTPAQMD + (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415))
          End If
        End If


        'for nulistems is null add in when (exists (DBH) and exists (status) and (BAF) and (NuListems == dbNull))
        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        'NOTE:  NULISTEMS is REALLY A DATACAPTURE FIELD, there should be no null values here.
        'BAF is also really a datacapture field
        If Not dr.IsNull(e_DBH) And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And dr.IsNull("NuLiStems") Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            dblBAFTPA = dblBAFTPA + CType(dr("BAF"), Double) * 1
            'store a running total of dbh^2 *(BAF/(0.005454xDBH^2))
            DBH2SumTPACount = DBH2SumTPACount + ((CType(dr(e_DBH), Double) ^ 2) * (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)))
            'store a running total of BAF/(0.005454xDBH^2))
            dblTreeTPAQMD = dblTreeTPAQMD + (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415))
          End If
        End If

        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        'NOTE:  NULISTEMS is REALLY A DATACAPTURE FIELD, there should be no null values here.
        'BAF is also really a datacapture field
        If dr.IsNull(e_DBH) And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And Not dr.IsNull("NuLiStems") Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            ' A tree without a DBH adds to BA only, as in the per-plot method.
            dblBAFTPA = dblBAFTPA + CType(dr("BAF"), Double) * CType(dr("NuLiStems"), Double)
          End If
        End If


        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        'NOTE:  NULISTEMS is REALLY A DATACAPTURE FIELD, there should be no null values here.
        'BAF is also really a datacapture field
        If dr.IsNull(e_DBH) And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And dr.IsNull("NuLiStems") Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            dblBAFTPA = dblBAFTPA + CType(dr("BAF"), Double) * 1
            'we do NOT save a running total of BAF/(0.005454xDBH^2) because end result would be #numstems
          End If
        End If

        'HT.BAF.TPA = Œ(Height*BAF/((DBH^2)*0.00545415))/Œ(BAF/((DBH^2)*0.00545415)) (Œ/Œ: for status)
        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        If Not dr.IsNull("Ht") And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And Not dr.IsNull(e_DBH) Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            ' Height is a ratio of two weighted sums, so the number of plots cancels and it is not
            ' divided by PlotCount.
            dblBAFTPALiveHSum = dblBAFTPALiveHSum + CType(dr("Ht"), Double) * (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415))
            dblBAFTPAHtCount = dblBAFTPAHtCount + CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)
          End If
        End If

        'LI.CR.BCR = Œ(LiCrBHt*BAF/((DBH^2)*0.00545415))/Œ(BAF/((DBH^2)*0.00545415)) (Œ/Œ: for status)
        'NOT for dead trees with a BAF_Code of "D"
        'NOT for CUS, BBD or DD Crown Class
        If Not dr.IsNull("LiCrBHt") And Not dr.IsNull("Status") And Not dr.IsNull("BAF") And Not dr.IsNull(e_DBH) Then
          If (CStr(dr("Status")) <> "D" And boolIsCrwnCl = True) Then
            dblBAFTPALiCrBHSum = dblBAFTPALiCrBHSum + CType(dr("LiCrBHt"), Double) * (CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415))
            dblBAFTPACrBaseHtCount = dblBAFTPACrBaseHtCount + CType(dr("BAF"), Double) / ((CType(dr(e_DBH), Double) ^ 2) * 0.00545415)
          End If
        End If

      Next

      'Save the last row (in the loop it' s in the next data row,
      'so can only check for preceding value in loop)
      'did not need to do that check after loop
      ' THERE CAN ONLY BE A LAST ROW IF THERE HAS ONE LOOP
      If dsPeltalinSummaryDestRow IsNot Nothing Then
        '+++++++++++++++++++ SAVE ROW ++++++++++++++++++++++++

        If dblBAF = 0 Or intPlotCount = 0 Then
        Else
          ' The last group is divided by its own PlotCount, taken from its first row.
          dsPeltalinSummaryDestRow.BA = dblBAFTPA / intPlotCount
        End If

        If dblTreeTPAQMD = 0 Then
        Else
          dsPeltalinSummaryDestRow.QMD = Math.Pow((DBH2SumTPACount / dblTreeTPAQMD), (1 / 2))
          dsPeltalinSummaryDestRow.DBH2Sum = DBH2SumTPACount
          dsPeltalinSummaryDestRow.DBH2SumCount = dblTreeTPAQMD
          If intPlotCount <> 0 Then dsPeltalinSummaryDestRow.Mature = dblMature / intPlotCount
        End If

        If dblSnag = 0 Or intPlotCount = 0 Then
        Else
          dsPeltalinSummaryDestRow.Snag = dblSnag / intPlotCount
        End If


        If dblBAFTPAHtCount = 0 Then
        Else
          dsPeltalinSummaryDestRow.Height = dblBAFTPALiveHSum / dblBAFTPAHtCount
        End If

        If dblBAFTPACrBaseHtCount = 0 Then
        Else
          dsPeltalinSummaryDestRow.LiCrBHt = dblBAFTPALiCrBHSum / dblBAFTPACrBaseHtCount
        End If

        WorkingDataset.DataSum_VRTreeSpp_Strata.AddDataSum_VRTreeSpp_StrataRow(dsPeltalinSummaryDestRow)
      End If

    Catch ex As Exception
      ' Exceptions are logged and not rethrown. Rows added before the failure remain in
      ' DataSum_VRTreeSpp_Strata.
      ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
    End Try

  End Sub

#End Region
End Class
End Namespace
