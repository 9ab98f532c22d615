Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.PELTALINClass
Imports PELTALIN.DataCapture.WinControls.Analysis.Analysis_Settings_Global
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataCapture.Parameters.WinForm.WinCntrl.ParamViewer
Imports PELTALIN.DataCapture.SettingsConfiguration.WinControls
Imports PELTALIN.DataCapture.Analytics.WinForm
Imports PELTALIN.DataCapture.Sync.WinForm.LoadData
Imports PELTALIN.ClassLibrary

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder

        Inherits AbstractBuilderControl

#Region "FL_DataSum"

        ''' <summary>
        ''' Builds one DataSumFL row per distinct combination of groupColumns from the rows of
        ''' DataSumFL_Temp. Each measurement is summed over the group's rows, not averaged. A field
        ''' is written only if at least one row had a non-null value for it; otherwise it keeps
        ''' whatever NewDataSumFLRow gave it. An empty source table adds no rows. An empty
        ''' groupColumns list puts every row into a single summary row, because the key comparison
        ''' loop at 159 then has nothing to check and dataAggResult stays True.
        ''' </summary>
        Private Sub FillFL_DataSum(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, groupColumns As List(Of String))

            ' Every step runs inside this Try, including building the sort and reading the view,
            ' so any failure ends the method through the Catch below. A name in groupColumns that
            ' DataSumFL_Temp lacks makes the Sort assignment throw before any row is read. A name
            ' that DataSumFL lacks throws at the first key copy, before any group has been added.
            Try

                Dim sortStringBuilder As New System.Text.StringBuilder
                ' Holds the summary row of the group that is currently open. It serves two
                ' purposes: it is the row whose fields get the totals when the group closes, and
                ' it holds the key values that each new source row is compared against. Nothing
                ' means no group has been opened yet, which is true only before the loop's first
                ' row.
                Dim dataSumFLRow As PELTALINSummaryDataSet.DataSumFLRow = Nothing
                ' True while the current source row belongs to the open group. It is recomputed
                ' for every row. Its value after the key check decides two things: whether the
                ' open group is written and whether a new summary row is started.
                Dim dataAggResult As Boolean = False

                ' Builds the sort expression from groupColumns in the order given, so the first
                ' group column becomes the primary sort key. Example: Plot then Date gives "Plot
                ' ASC, Date ASC". The comma goes only between entries, so an empty list gives an
                ' empty expression and the view keeps no sort order.
                For Each column As String In groupColumns
                    If sortStringBuilder.Length > 0 Then
                        sortStringBuilder.Append(", ")
                    End If
                    sortStringBuilder.Append(column)
                    sortStringBuilder.Append(" ASC")
                Next

                ' Grouping depends on this sort. The scan below only closes a group when the key
                ' changes from one row to the next, so rows with equal keys must be adjacent.
                ' Without the sort, one key split across the table would produce several summary
                ' rows. The sort stays set on DataSumFL_Temp's DefaultView after this method
                ' returns.
                WorkingDataset.DataSumFL_Temp.DefaultView.Sort = sortStringBuilder.ToString()

                ' This is DataSumFL_Temp's shared DefaultView, not a new DataView. The Sort set
                ' above therefore applies here, and so does any RowFilter already set on that
                ' view. Rows the view hides are left out of the copy made below.
                Dim dataView As DataView = WorkingDataset.DataSumFL_Temp.DefaultView
                ' ToTable copies the rows in the view's sorted order. Iterating
                ' DataSumFL_Temp.Rows directly would ignore the sort. The loop reads only this
                ' copy.
                Dim dataTable As DataTable = dataView.ToTable

                'Summation variables
                Dim Sz_1_OneHr As Double
                Dim Sz_1_TenHr As Double
                Dim Sz_1_HunHr As Double
                Dim Sz_1_FineWood As Double
                Dim Sz_1_ThSound As Double
                Dim Sz_1_ThRotten As Double
                Dim Sz_1_1000_DC1 As Double
                Dim Sz_1_1000_DC2 As Double
                Dim Sz_1_1000_DC3 As Double
                Dim Sz_1_1000_DC4 As Double
                Dim Sz_1_1000_DC5 As Double
                Dim Sz_2_1000_DC1 As Double
                Dim Sz_2_1000_DC2 As Double
                Dim Sz_2_1000_DC3 As Double
                Dim Sz_2_1000_DC4 As Double
                Dim Sz_2_1000_DC5 As Double
                Dim Sz_3_1000_DC1 As Double
                Dim Sz_3_1000_DC2 As Double
                Dim Sz_3_1000_DC3 As Double
                Dim Sz_3_1000_DC4 As Double
                Dim Sz_3_1000_DC5 As Double
                Dim Sz_4_1000_DC1 As Double
                Dim Sz_4_1000_DC2 As Double
                Dim Sz_4_1000_DC3 As Double
                Dim Sz_4_1000_DC4 As Double
                Dim Sz_4_1000_DC5 As Double
                Dim Sz_5_1000_DC1 As Double
                Dim Sz_5_1000_DC2 As Double
                Dim Sz_5_1000_DC3 As Double
                Dim Sz_5_1000_DC4 As Double
                Dim Sz_5_1000_DC5 As Double
                ' The SzGT_ sums belong to the Th_ size-range columns. SzGT_3_6_Snd is written to
                ' Th_3_6_Snd, SzGT_GT_50_Rot to Th_GT_50_Rot, and so on, with a separate sound and
                ' rotten sum for each of the six ranges.
                Dim SzGT_3_6_Snd As Double
                Dim SzGT_6_12_Snd As Double
                Dim SzGT_12_20_Snd As Double
                Dim SzGT_20_35_Snd As Double
                Dim SzGT_35_50_Snd As Double
                Dim SzGT_GT_50_Snd As Double
                Dim SzGT_3_6_Rot As Double
                Dim SzGT_6_12_Rot As Double
                Dim SzGT_12_20_Rot As Double
                Dim SzGT_20_35_Rot As Double
                Dim SzGT_35_50_Rot As Double
                Dim SzGT_GT_50_Rot As Double
                ' TotalWood and TotalDF collect values from several columns rather than one.
                ' TotalWood takes the five wood columns, and TotalDF takes those five plus Duff
                ' and Litter. TotalDF is written to the TotalAll field, not to a field of its own
                ' name.
                Dim TotalWood As Double
                Dim Duff As Double
                Dim Litter As Double
                Dim TotalDF As Double
                ' The depth sums are totals like every other field here. A group of three rows,
                ' each with DuffDep 2.0, is written as DuffDep 6.0.
                Dim DuffDep As Double
                Dim LittDep As Double
                Dim TotDep As Double
                Dim FuelBedDep As Double

                'Field count variables
                Dim Sz_1_OneHr_count As Integer
                ' Each sum has a counter with the same name plus _count. The counters are read
                ' only in the count > 0 tests that guard each field write, and they never enter
                ' any arithmetic on the sums.
                Dim Sz_1_TenHr_count As Integer
                Dim Sz_1_HunHr_count As Integer
                Dim Sz_1_FineWood_count As Integer
                Dim Sz_1_ThSound_count As Integer
                Dim Sz_1_ThRotten_count As Integer
                Dim Sz_1_1000_DC1_count As Integer
                Dim Sz_1_1000_DC2_count As Integer
                Dim Sz_1_1000_DC3_count As Integer
                Dim Sz_1_1000_DC4_count As Integer
                Dim Sz_1_1000_DC5_count As Integer
                Dim Sz_2_1000_DC1_count As Integer
                Dim Sz_2_1000_DC2_count As Integer
                Dim Sz_2_1000_DC3_count As Integer
                Dim Sz_2_1000_DC4_count As Integer
                Dim Sz_2_1000_DC5_count As Integer
                Dim Sz_3_1000_DC1_count As Integer
                Dim Sz_3_1000_DC2_count As Integer
                Dim Sz_3_1000_DC3_count As Integer
                Dim Sz_3_1000_DC4_count As Integer
                Dim Sz_3_1000_DC5_count As Integer
                Dim Sz_4_1000_DC1_count As Integer
                Dim Sz_4_1000_DC2_count As Integer
                Dim Sz_4_1000_DC3_count As Integer
                Dim Sz_4_1000_DC4_count As Integer
                Dim Sz_4_1000_DC5_count As Integer
                Dim Sz_5_1000_DC1_count As Integer
                Dim Sz_5_1000_DC2_count As Integer
                Dim Sz_5_1000_DC3_count As Integer
                Dim Sz_5_1000_DC4_count As Integer
                Dim Sz_5_1000_DC5_count As Integer
                Dim SzGT_3_6_Snd_count As Integer
                Dim SzGT_6_12_Snd_count As Integer
                Dim SzGT_12_20_Snd_count As Integer
                Dim SzGT_20_35_Snd_count As Integer
                Dim SzGT_35_50_Snd_count As Integer
                Dim SzGT_GT_50_Snd_count As Integer
                Dim SzGT_3_6_Rot_count As Integer
                Dim SzGT_6_12_Rot_count As Integer
                Dim SzGT_12_20_Rot_count As Integer
                Dim SzGT_20_35_Rot_count As Integer
                Dim SzGT_35_50_Rot_count As Integer
                Dim SzGT_GT_50_Rot_count As Integer
                Dim TotalWood_count As Integer
                Dim Duff_count As Integer
                Dim Litter_count As Integer
                Dim TotalDF_count As Integer
                Dim DuffDep_count As Integer
                Dim LittDep_count As Integer
                Dim TotDep_count As Integer
                Dim FuelBedDep_count As Integer


                ' Trace with groupColumns {Plot} and sorted Plot values A, A, B. The first A opens
                ' a summary row, and the second A matches and only adds to the sums. B fails the
                ' key check, so the A row is written with both rows' totals and a B row is opened.
                ' B is written after the loop, so DataSumFL gains two rows.
                For Each dataRow As DataRow In dataTable.Rows

                    ' Clearing the flag first is what makes the very first row open a group. With
                    ' dataSumFLRow still Nothing, the key check is skipped and False reaches the
                    ' new-row step.
                    dataAggResult = False
                    ' Runs when a group is already open. The current row continues that group only
                    ' if every group column compares equal through CompareColumnValues. The first
                    ' mismatch stops the comparison and closes the group.
                    If Not dataSumFLRow Is Nothing Then
                        ' After the inner loop this holds the result of the last comparison made.
                        ' It is True only when every column matched, and it becomes False at the
                        ' first column that did not.
                        dataAggResult = True
                        For Each column As String In groupColumns
                            ' The comparison is against the value stored in the summary row, not
                            ' the previous source row. If a key was null in the group's first row,
                            ' the summary row kept its default for that column. A later null is
                            ' then compared with that default, and whether they match is decided
                            ' inside CompareColumnValues.
                            dataAggResult = CompareColumnValues(dataRow.Item(column), dataSumFLRow.Item(column))
                            If Not dataAggResult Then Exit For
                        Next
                        ' write row
                        If Not dataAggResult Then

                            ' A count of zero means no row in the group had this measurement. In
                            ' that case the field is left untouched, so "not measured" stays
                            ' distinct from a measured total of 0.0. This block must be kept
                            ' identical to the one at 613, which writes the last group.
                            If Sz_1_OneHr_count > 0 Then dataSumFLRow.OneHr = Sz_1_OneHr
                            If Sz_1_TenHr_count > 0 Then dataSumFLRow.TenHr = Sz_1_TenHr
                            If Sz_1_HunHr_count > 0 Then dataSumFLRow.HunHr = Sz_1_HunHr
                            If Sz_1_FineWood_count > 0 Then dataSumFLRow.FineWood = Sz_1_FineWood
                            If Sz_1_ThSound_count > 0 Then dataSumFLRow.ThSound = Sz_1_ThSound
                            If Sz_1_ThRotten_count > 0 Then dataSumFLRow.ThRotten = Sz_1_ThRotten
                            ' Sz_m_1000_DCn is written to ThousandHourDcnSzm, so the two numbers
                            ' swap places between variable and field. For example, Sz_2_1000_DC1
                            ' goes to ThousandHourDc1Sz2.
                            If Sz_1_1000_DC1_count > 0 Then dataSumFLRow.ThousandHourDc1Sz1 = Sz_1_1000_DC1
                            If Sz_1_1000_DC2_count > 0 Then dataSumFLRow.ThousandHourDc2Sz1 = Sz_1_1000_DC2
                            If Sz_1_1000_DC3_count > 0 Then dataSumFLRow.ThousandHourDc3Sz1 = Sz_1_1000_DC3
                            If Sz_1_1000_DC4_count > 0 Then dataSumFLRow.ThousandHourDc4Sz1 = Sz_1_1000_DC4
                            If Sz_1_1000_DC5_count > 0 Then dataSumFLRow.ThousandHourDc5Sz1 = Sz_1_1000_DC5
                            If Sz_2_1000_DC1_count > 0 Then dataSumFLRow.ThousandHourDc1Sz2 = Sz_2_1000_DC1
                            If Sz_2_1000_DC2_count > 0 Then dataSumFLRow.ThousandHourDc2Sz2 = Sz_2_1000_DC2
                            If Sz_2_1000_DC3_count > 0 Then dataSumFLRow.ThousandHourDc3Sz2 = Sz_2_1000_DC3
                            If Sz_2_1000_DC4_count > 0 Then dataSumFLRow.ThousandHourDc4Sz2 = Sz_2_1000_DC4
                            If Sz_2_1000_DC5_count > 0 Then dataSumFLRow.ThousandHourDc5Sz2 = Sz_2_1000_DC5
                            If Sz_3_1000_DC1_count > 0 Then dataSumFLRow.ThousandHourDc1Sz3 = Sz_3_1000_DC1
                            If Sz_3_1000_DC2_count > 0 Then dataSumFLRow.ThousandHourDc2Sz3 = Sz_3_1000_DC2
                            If Sz_3_1000_DC3_count > 0 Then dataSumFLRow.ThousandHourDc3Sz3 = Sz_3_1000_DC3
                            If Sz_3_1000_DC4_count > 0 Then dataSumFLRow.ThousandHourDc4Sz3 = Sz_3_1000_DC4
                            If Sz_3_1000_DC5_count > 0 Then dataSumFLRow.ThousandHourDc5Sz3 = Sz_3_1000_DC5
                            If Sz_4_1000_DC1_count > 0 Then dataSumFLRow.ThousandHourDc1Sz4 = Sz_4_1000_DC1
                            If Sz_4_1000_DC2_count > 0 Then dataSumFLRow.ThousandHourDc2Sz4 = Sz_4_1000_DC2
                            If Sz_4_1000_DC3_count > 0 Then dataSumFLRow.ThousandHourDc3Sz4 = Sz_4_1000_DC3
                            If Sz_4_1000_DC4_count > 0 Then dataSumFLRow.ThousandHourDc4Sz4 = Sz_4_1000_DC4
                            If Sz_4_1000_DC5_count > 0 Then dataSumFLRow.ThousandHourDc5Sz4 = Sz_4_1000_DC5
                            If Sz_5_1000_DC1_count > 0 Then dataSumFLRow.ThousandHourDc1Sz5 = Sz_5_1000_DC1
                            If Sz_5_1000_DC2_count > 0 Then dataSumFLRow.ThousandHourDc2Sz5 = Sz_5_1000_DC2
                            If Sz_5_1000_DC3_count > 0 Then dataSumFLRow.ThousandHourDc3Sz5 = Sz_5_1000_DC3
                            If Sz_5_1000_DC4_count > 0 Then dataSumFLRow.ThousandHourDc4Sz5 = Sz_5_1000_DC4
                            If Sz_5_1000_DC5_count > 0 Then dataSumFLRow.ThousandHourDc5Sz5 = Sz_5_1000_DC5
                            If SzGT_3_6_Snd_count > 0 Then dataSumFLRow.Th_3_6_Snd = SzGT_3_6_Snd
                            If SzGT_6_12_Snd_count > 0 Then dataSumFLRow.Th_6_12_Snd = SzGT_6_12_Snd
                            If SzGT_12_20_Snd_count > 0 Then dataSumFLRow.Th_12_20_Snd = SzGT_12_20_Snd
                            If SzGT_20_35_Snd_count > 0 Then dataSumFLRow.Th_20_35_Snd = SzGT_20_35_Snd
                            If SzGT_35_50_Snd_count > 0 Then dataSumFLRow.Th_35_50_Snd = SzGT_35_50_Snd
                            If SzGT_GT_50_Snd_count > 0 Then dataSumFLRow.Th_GT_50_Snd = SzGT_GT_50_Snd
                            If SzGT_3_6_Rot_count > 0 Then dataSumFLRow.Th_3_6_Rot = SzGT_3_6_Rot
                            If SzGT_6_12_Rot_count > 0 Then dataSumFLRow.Th_6_12_Rot = SzGT_6_12_Rot
                            If SzGT_12_20_Rot_count > 0 Then dataSumFLRow.Th_12_20_Rot = SzGT_12_20_Rot
                            If SzGT_20_35_Rot_count > 0 Then dataSumFLRow.Th_20_35_Rot = SzGT_20_35_Rot
                            If SzGT_35_50_Rot_count > 0 Then dataSumFLRow.Th_35_50_Rot = SzGT_35_50_Rot
                            If SzGT_GT_50_Rot_count > 0 Then dataSumFLRow.Th_GT_50_Rot = SzGT_GT_50_Rot
                            ' TotalWood is written when at least one of OneHr, TenHr, HunHr,
                            ' ThSound or ThRotten was non-null in some row of the group. This
                            ' holds even if only one of those five fields is itself written.
                            If TotalWood_count > 0 Then dataSumFLRow.TotalWood = TotalWood
                            If Duff_count > 0 Then dataSumFLRow.Duff = Duff
                            If Litter_count > 0 Then dataSumFLRow.Litter = Litter
                            ' TotalDF lands in TotalAll. Example: a group whose only values are
                            ' Duff 4.0 and Litter 0.3 gets TotalAll 4.3, while TotalWood and the
                            ' five wood fields stay unset.
                            If TotalDF_count > 0 Then dataSumFLRow.TotalAll = TotalDF
                            If DuffDep_count > 0 Then dataSumFLRow.DuffDep = DuffDep
                            If LittDep_count > 0 Then dataSumFLRow.LittDep = LittDep
                            If TotDep_count > 0 Then dataSumFLRow.TotDep = TotDep
                            If FuelBedDep_count > 0 Then dataSumFLRow.FuelBedDep = FuelBedDep

                            ' The row is added to DataSumFL only once all its totals are set.
                            ' Group columns were already copied when it was created.
                            WorkingDataset.DataSumFL.AddDataSumFLRow(dataSumFLRow)
                        End If
                    End If

                    'new row
                    If Not dataAggResult Then

                        ' NewDataSumFLRow returns a detached row with DataSumFL's columns and
                        ' their defaults. It is not part of DataSumFL until AddDataSumFLRow runs.
                        ' The previous group's row was already added above, so replacing this
                        ' reference loses nothing.
                        dataSumFLRow = WorkingDataset.DataSumFL.NewDataSumFLRow()
                        ' Only the group columns are copied here. Measurement fields are filled
                        ' from the sums when the group closes, and any other column of DataSumFL
                        ' keeps its default.
                        For Each column As String In groupColumns
                            ' A null key value is not copied, so that column keeps the new row's
                            ' default value.
                            If Not (IsDBNull(dataRow.Item(column))) Then
                                ' Key values come from the group's first row. Every later row in
                                ' the group matched them, so the stored key stands for the whole
                                ' group.
                                dataSumFLRow.Item(column) = dataRow.Item(column)
                            End If
                        Next

                        ' The sums and counts carry over between loop passes. They must be cleared
                        ' here, before the accumulation below adds in the row that opened this
                        ' group. Otherwise totals from the previous group would leak into this
                        ' one.
                        Sz_1_OneHr = 0.0
                        ' Each sum restarts at 0.0, so the accumulation below sets it to the
                        ' opening row's own value. Example: an opening row with OneHr 0.5 leaves
                        ' Sz_1_OneHr at 0.5 after this pass.
                        Sz_1_TenHr = 0.0
                        Sz_1_HunHr = 0.0
                        Sz_1_FineWood = 0.0
                        Sz_1_ThSound = 0.0
                        Sz_1_ThRotten = 0.0
                        Sz_1_1000_DC1 = 0.0
                        Sz_1_1000_DC2 = 0.0
                        Sz_1_1000_DC3 = 0.0
                        Sz_1_1000_DC4 = 0.0
                        Sz_1_1000_DC5 = 0.0
                        Sz_2_1000_DC1 = 0.0
                        Sz_2_1000_DC2 = 0.0
                        Sz_2_1000_DC3 = 0.0
                        Sz_2_1000_DC4 = 0.0
                        Sz_2_1000_DC5 = 0.0
                        Sz_3_1000_DC1 = 0.0
                        Sz_3_1000_DC2 = 0.0
                        Sz_3_1000_DC3 = 0.0
                        Sz_3_1000_DC4 = 0.0
                        Sz_3_1000_DC5 = 0.0
                        Sz_4_1000_DC1 = 0.0
                        Sz_4_1000_DC2 = 0.0
                        Sz_4_1000_DC3 = 0.0
                        Sz_4_1000_DC4 = 0.0
                        Sz_4_1000_DC5 = 0.0
                        Sz_5_1000_DC1 = 0.0
                        Sz_5_1000_DC2 = 0.0
                        Sz_5_1000_DC3 = 0.0
                        Sz_5_1000_DC4 = 0.0
                        Sz_5_1000_DC5 = 0.0
                        SzGT_3_6_Snd = 0.0
                        SzGT_6_12_Snd = 0.0
                        SzGT_12_20_Snd = 0.0
                        SzGT_20_35_Snd = 0.0
                        SzGT_35_50_Snd = 0.0
                        SzGT_GT_50_Snd = 0.0
                        SzGT_3_6_Rot = 0.0
                        SzGT_6_12_Rot = 0.0
                        SzGT_12_20_Rot = 0.0
                        SzGT_20_35_Rot = 0.0
                        SzGT_35_50_Rot = 0.0
                        SzGT_GT_50_Rot = 0.0
                        TotalWood = 0.0
                        Duff = 0.0
                        Litter = 0.0
                        TotalDF = 0.0
                        DuffDep = 0.0
                        LittDep = 0.0
                        TotDep = 0.0
                        FuelBedDep = 0.0

                        ' Counts are cleared along with the sums. If a count kept a value from the
                        ' previous group, a field with no values in this group would pass its
                        ' count > 0 test and be written as 0.0 instead of staying unset.
                        Sz_1_OneHr_count = 0
                        Sz_1_TenHr_count = 0
                        Sz_1_HunHr_count = 0
                        Sz_1_FineWood_count = 0
                        Sz_1_ThSound_count = 0
                        Sz_1_ThRotten_count = 0
                        Sz_1_1000_DC1_count = 0
                        Sz_1_1000_DC2_count = 0
                        Sz_1_1000_DC3_count = 0
                        Sz_1_1000_DC4_count = 0
                        Sz_1_1000_DC5_count = 0
                        Sz_2_1000_DC1_count = 0
                        Sz_2_1000_DC2_count = 0
                        Sz_2_1000_DC3_count = 0
                        Sz_2_1000_DC4_count = 0
                        Sz_2_1000_DC5_count = 0
                        Sz_3_1000_DC1_count = 0
                        Sz_3_1000_DC2_count = 0
                        Sz_3_1000_DC3_count = 0
                        Sz_3_1000_DC4_count = 0
                        Sz_3_1000_DC5_count = 0
                        Sz_4_1000_DC1_count = 0
                        Sz_4_1000_DC2_count = 0
                        Sz_4_1000_DC3_count = 0
                        Sz_4_1000_DC4_count = 0
                        Sz_4_1000_DC5_count = 0
                        Sz_5_1000_DC1_count = 0
                        Sz_5_1000_DC2_count = 0
                        Sz_5_1000_DC3_count = 0
                        Sz_5_1000_DC4_count = 0
                        Sz_5_1000_DC5_count = 0
                        SzGT_3_6_Snd_count = 0
                        SzGT_6_12_Snd_count = 0
                        SzGT_12_20_Snd_count = 0
                        SzGT_20_35_Snd_count = 0
                        SzGT_35_50_Snd_count = 0
                        SzGT_GT_50_Snd_count = 0
                        SzGT_3_6_Rot_count = 0
                        SzGT_6_12_Rot_count = 0
                        SzGT_12_20_Rot_count = 0
                        SzGT_20_35_Rot_count = 0
                        SzGT_35_50_Rot_count = 0
                        SzGT_GT_50_Rot_count = 0
                        TotalWood_count = 0
                        Duff_count = 0
                        Litter_count = 0
                        TotalDF_count = 0
                        DuffDep_count = 0
                        LittDep_count = 0
                        TotDep_count = 0
                        FuelBedDep_count = 0

                    End If


                    ' OneHr, TenHr, HunHr, ThSound and ThRotten each feed three running values:
                    ' their own sum, TotalWood, and TotalDF (written as TotalAll). Example for one
                    ' row: OneHr 0.5, TenHr 1.2, HunHr 2.0, ThSound 3.0, ThRotten 1.0 gives
                    ' TotalWood 7.7. Adding Duff 4.0 and Litter 0.3 gives TotalAll 12.0.
                    If Not (dataRow.IsNull("OneHr")) Then
                        ' CType raises an exception on a non-numeric value. The Catch at 669 then
                        ' ends the whole summary, and groups already added remain in DataSumFL.
                        Sz_1_OneHr += CType(dataRow.Item("OneHr"), Double)
                        ' The same cell is converted once for each of the three running values it
                        ' feeds. All three conversions read the same item, so each addition
                        ' receives the same number.
                        TotalWood += CType(dataRow.Item("OneHr"), Double)
                        TotalDF += CType(dataRow.Item("OneHr"), Double)
                        ' TotalWood_count and TotalDF_count count contributing values, not rows.
                        ' One row with all five wood columns adds 5 to each. Only their being
                        ' above zero matters when the totals are written.
                        Sz_1_OneHr_count = Sz_1_OneHr_count + 1
                        TotalWood_count = TotalWood_count + 1
                        TotalDF_count = TotalDF_count + 1
                    End If

                    ' TenHr follows the OneHr pattern: its own sum, TotalWood and TotalDF each
                    ' gain the value, and all three counters rise by one.
                    If Not (dataRow.IsNull("TenHr")) Then
                        Sz_1_TenHr += CType(dataRow.Item("TenHr"), Double)
                        TotalWood += CType(dataRow.Item("TenHr"), Double)
                        TotalDF += CType(dataRow.Item("TenHr"), Double)
                        Sz_1_TenHr_count = Sz_1_TenHr_count + 1
                        TotalWood_count = TotalWood_count + 1
                        TotalDF_count = TotalDF_count + 1
                    End If

                    ' Example: HunHr 2.0 and 1.5 in two rows of one group give HunHr 3.5, and that
                    ' 3.5 is also added to both TotalWood and TotalAll.
                    If Not (dataRow.IsNull("HunHr")) Then
                        Sz_1_HunHr += CType(dataRow.Item("HunHr"), Double)
                        TotalWood += CType(dataRow.Item("HunHr"), Double)
                        TotalDF += CType(dataRow.Item("HunHr"), Double)
                        Sz_1_HunHr_count = Sz_1_HunHr_count + 1
                        TotalWood_count = TotalWood_count + 1
                        TotalDF_count = TotalDF_count + 1
                    End If

                    ' FineWood is summed on its own and is not part of TotalWood or TotalAll.
                    If Not (dataRow.IsNull("FineWood")) Then
                        ' Only FineWood's own counter moves. A group with FineWood values alone
                        ' writes FineWood and leaves TotalWood and TotalAll unset.
                        Sz_1_FineWood += CType(dataRow.Item("FineWood"), Double)
                        Sz_1_FineWood_count = Sz_1_FineWood_count + 1
                    End If

                    ' ThSound is added to its own sum, TotalWood and TotalDF in the same way as
                    ' OneHr.
                    If Not (dataRow.IsNull("ThSound")) Then
                        Sz_1_ThSound += CType(dataRow.Item("ThSound"), Double)
                        TotalWood += CType(dataRow.Item("ThSound"), Double)
                        TotalDF += CType(dataRow.Item("ThSound"), Double)
                        Sz_1_ThSound_count = Sz_1_ThSound_count + 1
                        TotalWood_count = TotalWood_count + 1
                        TotalDF_count = TotalDF_count + 1
                    End If

                    ' With ThRotten, TotalWood has all of its inputs. Over the group it equals the
                    ' sum of exactly these five columns: OneHr, TenHr, HunHr, ThSound and
                    ' ThRotten.
                    If Not (dataRow.IsNull("ThRotten")) Then
                        Sz_1_ThRotten += CType(dataRow.Item("ThRotten"), Double)
                        TotalWood += CType(dataRow.Item("ThRotten"), Double)
                        TotalDF += CType(dataRow.Item("ThRotten"), Double)
                        Sz_1_ThRotten_count = Sz_1_ThRotten_count + 1
                        TotalWood_count = TotalWood_count + 1
                        TotalDF_count = TotalDF_count + 1
                    End If

                    ' The ThousandHourDc{n}Sz{m} columns, five by five, are summed independently.
                    ' None of them adds to TotalWood or TotalAll.
                    If Not (dataRow.IsNull("ThousandHourDc1Sz1")) Then
                        ' Each block reads one column, adds it to one sum and raises one count. If
                        ' DataSumFL_Temp lacks the column name, the IsNull lookup throws, and the
                        ' method ends through the Catch.
                        Sz_1_1000_DC1 += CType(dataRow.Item("ThousandHourDc1Sz1"), Double)
                        Sz_1_1000_DC1_count = Sz_1_1000_DC1_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc2Sz1")) Then
                        Sz_1_1000_DC2 += CType(dataRow.Item("ThousandHourDc2Sz1"), Double)
                        Sz_1_1000_DC2_count = Sz_1_1000_DC2_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc3Sz1")) Then
                        Sz_1_1000_DC3 += CType(dataRow.Item("ThousandHourDc3Sz1"), Double)
                        Sz_1_1000_DC3_count = Sz_1_1000_DC3_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc4Sz1")) Then
                        Sz_1_1000_DC4 += CType(dataRow.Item("ThousandHourDc4Sz1"), Double)
                        Sz_1_1000_DC4_count = Sz_1_1000_DC4_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc5Sz1")) Then
                        Sz_1_1000_DC5 += CType(dataRow.Item("ThousandHourDc5Sz1"), Double)
                        Sz_1_1000_DC5_count = Sz_1_1000_DC5_count + 1
                    End If

                    ' Second set of five: Sz_2_1000_DCn sums ThousandHourDcnSz2 for n from 1 to 5,
                    ' using the same null check and count as the first set.
                    If Not (dataRow.IsNull("ThousandHourDc1Sz2")) Then
                        Sz_2_1000_DC1 += CType(dataRow.Item("ThousandHourDc1Sz2"), Double)
                        Sz_2_1000_DC1_count = Sz_2_1000_DC1_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc2Sz2")) Then
                        Sz_2_1000_DC2 += CType(dataRow.Item("ThousandHourDc2Sz2"), Double)
                        Sz_2_1000_DC2_count = Sz_2_1000_DC2_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc3Sz2")) Then
                        Sz_2_1000_DC3 += CType(dataRow.Item("ThousandHourDc3Sz2"), Double)
                        Sz_2_1000_DC3_count = Sz_2_1000_DC3_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc4Sz2")) Then
                        Sz_2_1000_DC4 += CType(dataRow.Item("ThousandHourDc4Sz2"), Double)
                        Sz_2_1000_DC4_count = Sz_2_1000_DC4_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc5Sz2")) Then
                        Sz_2_1000_DC5 += CType(dataRow.Item("ThousandHourDc5Sz2"), Double)
                        Sz_2_1000_DC5_count = Sz_2_1000_DC5_count + 1
                    End If

                    ' Third set: Sz_3_1000_DCn sums ThousandHourDcnSz3.
                    If Not (dataRow.IsNull("ThousandHourDc1Sz3")) Then
                        Sz_3_1000_DC1 += CType(dataRow.Item("ThousandHourDc1Sz3"), Double)
                        Sz_3_1000_DC1_count = Sz_3_1000_DC1_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc2Sz3")) Then
                        Sz_3_1000_DC2 += CType(dataRow.Item("ThousandHourDc2Sz3"), Double)
                        Sz_3_1000_DC2_count = Sz_3_1000_DC2_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc3Sz3")) Then
                        Sz_3_1000_DC3 += CType(dataRow.Item("ThousandHourDc3Sz3"), Double)
                        Sz_3_1000_DC3_count = Sz_3_1000_DC3_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc4Sz3")) Then
                        Sz_3_1000_DC4 += CType(dataRow.Item("ThousandHourDc4Sz3"), Double)
                        Sz_3_1000_DC4_count = Sz_3_1000_DC4_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc5Sz3")) Then
                        Sz_3_1000_DC5 += CType(dataRow.Item("ThousandHourDc5Sz3"), Double)
                        Sz_3_1000_DC5_count = Sz_3_1000_DC5_count + 1
                    End If

                    ' Fourth set: Sz_4_1000_DCn sums ThousandHourDcnSz4.
                    If Not (dataRow.IsNull("ThousandHourDc1Sz4")) Then
                        Sz_4_1000_DC1 += CType(dataRow.Item("ThousandHourDc1Sz4"), Double)
                        Sz_4_1000_DC1_count = Sz_4_1000_DC1_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc2Sz4")) Then
                        Sz_4_1000_DC2 += CType(dataRow.Item("ThousandHourDc2Sz4"), Double)
                        Sz_4_1000_DC2_count = Sz_4_1000_DC2_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc3Sz4")) Then
                        Sz_4_1000_DC3 += CType(dataRow.Item("ThousandHourDc3Sz4"), Double)
                        Sz_4_1000_DC3_count = Sz_4_1000_DC3_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc4Sz4")) Then
                        Sz_4_1000_DC4 += CType(dataRow.Item("ThousandHourDc4Sz4"), Double)
                        Sz_4_1000_DC4_count = Sz_4_1000_DC4_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc5Sz4")) Then
                        Sz_4_1000_DC5 += CType(dataRow.Item("ThousandHourDc5Sz4"), Double)
                        Sz_4_1000_DC5_count = Sz_4_1000_DC5_count + 1
                    End If

                    ' Fifth set: Sz_5_1000_DCn sums ThousandHourDcnSz5. This completes the
                    ' twenty-five thousand-hour sums.
                    If Not (dataRow.IsNull("ThousandHourDc1Sz5")) Then
                        Sz_5_1000_DC1 += CType(dataRow.Item("ThousandHourDc1Sz5"), Double)
                        Sz_5_1000_DC1_count = Sz_5_1000_DC1_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc2Sz5")) Then
                        Sz_5_1000_DC2 += CType(dataRow.Item("ThousandHourDc2Sz5"), Double)
                        Sz_5_1000_DC2_count = Sz_5_1000_DC2_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc3Sz5")) Then
                        Sz_5_1000_DC3 += CType(dataRow.Item("ThousandHourDc3Sz5"), Double)
                        Sz_5_1000_DC3_count = Sz_5_1000_DC3_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc4Sz5")) Then
                        Sz_5_1000_DC4 += CType(dataRow.Item("ThousandHourDc4Sz5"), Double)
                        Sz_5_1000_DC4_count = Sz_5_1000_DC4_count + 1
                    End If

                    If Not (dataRow.IsNull("ThousandHourDc5Sz5")) Then
                        Sz_5_1000_DC5 += CType(dataRow.Item("ThousandHourDc5Sz5"), Double)
                        Sz_5_1000_DC5_count = Sz_5_1000_DC5_count + 1
                    End If


                    ' The sound and rotten size-range columns are summed independently and do not
                    ' feed TotalWood or TotalAll. Only ThSound and ThRotten above do.
                    If Not (dataRow.IsNull("Th_3_6_Snd")) Then
                        ' Each of the six sound ranges has its own sum and count. A group with
                        ' values in only some ranges writes only those range fields.
                        SzGT_3_6_Snd += CType(dataRow.Item("Th_3_6_Snd"), Double)
                        SzGT_3_6_Snd_count = SzGT_3_6_Snd_count + 1
                    End If

                    If Not (dataRow.IsNull("Th_6_12_Snd")) Then
                        SzGT_6_12_Snd += CType(dataRow.Item("Th_6_12_Snd"), Double)
                        SzGT_6_12_Snd_count = SzGT_6_12_Snd_count + 1
                    End If

                    If Not (dataRow.IsNull("Th_12_20_Snd")) Then
                        SzGT_12_20_Snd += CType(dataRow.Item("Th_12_20_Snd"), Double)
                        SzGT_12_20_Snd_count = SzGT_12_20_Snd_count + 1
                    End If

                    If Not (dataRow.IsNull("Th_20_35_Snd")) Then
                        SzGT_20_35_Snd += CType(dataRow.Item("Th_20_35_Snd"), Double)
                        SzGT_20_35_Snd_count = SzGT_20_35_Snd_count + 1
                    End If

                    If Not (dataRow.IsNull("Th_35_50_Snd")) Then
                        SzGT_35_50_Snd += CType(dataRow.Item("Th_35_50_Snd"), Double)
                        SzGT_35_50_Snd_count = SzGT_35_50_Snd_count + 1
                    End If

                    If Not (dataRow.IsNull("Th_GT_50_Snd")) Then
                        SzGT_GT_50_Snd += CType(dataRow.Item("Th_GT_50_Snd"), Double)
                        SzGT_GT_50_Snd_count = SzGT_GT_50_Snd_count + 1
                    End If

                    ' The rotten ranges mirror the sound ranges above, with the same six bounds,
                    ' each written to its matching Th_..._Rot field.
                    If Not (dataRow.IsNull("Th_3_6_Rot")) Then
                        SzGT_3_6_Rot += CType(dataRow.Item("Th_3_6_Rot"), Double)
                        SzGT_3_6_Rot_count = SzGT_3_6_Rot_count + 1
                    End If

                    If Not (dataRow.IsNull("Th_6_12_Rot")) Then
                        SzGT_6_12_Rot += CType(dataRow.Item("Th_6_12_Rot"), Double)
                        SzGT_6_12_Rot_count = SzGT_6_12_Rot_count + 1
                    End If

                    If Not (dataRow.IsNull("Th_12_20_Rot")) Then
                        SzGT_12_20_Rot += CType(dataRow.Item("Th_12_20_Rot"), Double)
                        SzGT_12_20_Rot_count = SzGT_12_20_Rot_count + 1
                    End If

                    If Not (dataRow.IsNull("Th_20_35_Rot")) Then
                        SzGT_20_35_Rot += CType(dataRow.Item("Th_20_35_Rot"), Double)
                        SzGT_20_35_Rot_count = SzGT_20_35_Rot_count + 1
                    End If

                    If Not (dataRow.IsNull("Th_35_50_Rot")) Then
                        SzGT_35_50_Rot += CType(dataRow.Item("Th_35_50_Rot"), Double)
                        SzGT_35_50_Rot_count = SzGT_35_50_Rot_count + 1
                    End If

                    If Not (dataRow.IsNull("Th_GT_50_Rot")) Then
                        SzGT_GT_50_Rot += CType(dataRow.Item("Th_GT_50_Rot"), Double)
                        SzGT_GT_50_Rot_count = SzGT_GT_50_Rot_count + 1
                    End If

                    ' Duff and Litter add to TotalAll through TotalDF but not to TotalWood.
                    ' TotalAll can therefore be written for a group that has no wood values.
                    If Not (dataRow.IsNull("Duff")) Then
                        ' Example: Duff 4.0 in one row and null in the next gives Duff 4.0 with
                        ' Duff_count 1, and TotalAll grows by 4.0.
                        Duff += CType(dataRow.Item("Duff"), Double)
                        TotalDF += CType(dataRow.Item("Duff"), Double)
                        Duff_count = Duff_count + 1
                        TotalDF_count = TotalDF_count + 1
                    End If

                    ' Litter adds to its own sum and to TotalDF, and it leaves TotalWood
                    ' unchanged.
                    If Not (dataRow.IsNull("Litter")) Then
                        Litter += CType(dataRow.Item("Litter"), Double)
                        TotalDF += CType(dataRow.Item("Litter"), Double)
                        Litter_count = Litter_count + 1
                        TotalDF_count = TotalDF_count + 1
                    End If

                    ' The depth fields are plain sums over the group's rows and feed no other
                    ' total. TotDep is read from its own column, not computed from DuffDep plus
                    ' LittDep.
                    If Not (dataRow.IsNull("DuffDep")) Then
                        ' Example: DuffDep 1.5 and 2.5 in two rows give DuffDep 4.0, independent
                        ' of any Duff value.
                        DuffDep += CType(dataRow.Item("DuffDep"), Double)
                        DuffDep_count = DuffDep_count + 1
                    End If

                    If Not (dataRow.IsNull("LittDep")) Then
                        LittDep += CType(dataRow.Item("LittDep"), Double)
                        LittDep_count = LittDep_count + 1
                    End If

                    ' If TotDep is null in every row of a group, TotDep stays unset, even when
                    ' DuffDep and LittDep were written.
                    If Not (dataRow.IsNull("TotDep")) Then
                        TotDep += CType(dataRow.Item("TotDep"), Double)
                        TotDep_count = TotDep_count + 1
                    End If

                    ' FuelBedDep is the last column read for the row. The loop then moves to the
                    ' next source row, and that row's key check decides whether these sums keep
                    ' growing.
                    If Not (dataRow.IsNull("FuelBedDep")) Then
                        FuelBedDep += CType(dataRow.Item("FuelBedDep"), Double)
                        FuelBedDep_count = FuelBedDep_count + 1
                    End If

                Next

                'write last row to table
                If Not dataSumFLRow Is Nothing Then
                    ' After the loop the last group is still open, because a group is only written
                    ' when the next key differs. It is finalized here. If the source table was
                    ' empty, dataSumFLRow is Nothing and nothing is added.
                    If Sz_1_OneHr_count > 0 Then dataSumFLRow.OneHr = Sz_1_OneHr
                    ' These are the same write order and conditions as the block inside the loop.
                    ' A field added to one block but not the other would be filled for every group
                    ' except the last, or for the last group only.
                    If Sz_1_TenHr_count > 0 Then dataSumFLRow.TenHr = Sz_1_TenHr
                    If Sz_1_HunHr_count > 0 Then dataSumFLRow.HunHr = Sz_1_HunHr
                    If Sz_1_FineWood_count > 0 Then dataSumFLRow.FineWood = Sz_1_FineWood
                    If Sz_1_ThSound_count > 0 Then dataSumFLRow.ThSound = Sz_1_ThSound
                    If Sz_1_ThRotten_count > 0 Then dataSumFLRow.ThRotten = Sz_1_ThRotten
                    If Sz_1_1000_DC1_count > 0 Then dataSumFLRow.ThousandHourDc1Sz1 = Sz_1_1000_DC1
                    If Sz_1_1000_DC2_count > 0 Then dataSumFLRow.ThousandHourDc2Sz1 = Sz_1_1000_DC2
                    If Sz_1_1000_DC3_count > 0 Then dataSumFLRow.ThousandHourDc3Sz1 = Sz_1_1000_DC3
                    If Sz_1_1000_DC4_count > 0 Then dataSumFLRow.ThousandHourDc4Sz1 = Sz_1_1000_DC4
                    If Sz_1_1000_DC5_count > 0 Then dataSumFLRow.ThousandHourDc5Sz1 = Sz_1_1000_DC5
                    If Sz_2_1000_DC1_count > 0 Then dataSumFLRow.ThousandHourDc1Sz2 = Sz_2_1000_DC1
                    If Sz_2_1000_DC2_count > 0 Then dataSumFLRow.ThousandHourDc2Sz2 = Sz_2_1000_DC2
                    If Sz_2_1000_DC3_count > 0 Then dataSumFLRow.ThousandHourDc3Sz2 = Sz_2_1000_DC3
                    If Sz_2_1000_DC4_count > 0 Then dataSumFLRow.ThousandHourDc4Sz2 = Sz_2_1000_DC4
                    If Sz_2_1000_DC5_count > 0 Then dataSumFLRow.ThousandHourDc5Sz2 = Sz_2_1000_DC5
                    If Sz_3_1000_DC1_count > 0 Then dataSumFLRow.ThousandHourDc1Sz3 = Sz_3_1000_DC1
                    If Sz_3_1000_DC2_count > 0 Then dataSumFLRow.ThousandHourDc2Sz3 = Sz_3_1000_DC2
                    If Sz_3_1000_DC3_count > 0 Then dataSumFLRow.ThousandHourDc3Sz3 = Sz_3_1000_DC3
                    If Sz_3_1000_DC4_count > 0 Then dataSumFLRow.ThousandHourDc4Sz3 = Sz_3_1000_DC4
                    If Sz_3_1000_DC5_count > 0 Then dataSumFLRow.ThousandHourDc5Sz3 = Sz_3_1000_DC5
                    If Sz_4_1000_DC1_count > 0 Then dataSumFLRow.ThousandHourDc1Sz4 = Sz_4_1000_DC1
                    If Sz_4_1000_DC2_count > 0 Then dataSumFLRow.ThousandHourDc2Sz4 = Sz_4_1000_DC2
                    If Sz_4_1000_DC3_count > 0 Then dataSumFLRow.ThousandHourDc3Sz4 = Sz_4_1000_DC3
                    If Sz_4_1000_DC4_count > 0 Then dataSumFLRow.ThousandHourDc4Sz4 = Sz_4_1000_DC4
                    If Sz_4_1000_DC5_count > 0 Then dataSumFLRow.ThousandHourDc5Sz4 = Sz_4_1000_DC5
                    If Sz_5_1000_DC1_count > 0 Then dataSumFLRow.ThousandHourDc1Sz5 = Sz_5_1000_DC1
                    If Sz_5_1000_DC2_count > 0 Then dataSumFLRow.ThousandHourDc2Sz5 = Sz_5_1000_DC2
                    If Sz_5_1000_DC3_count > 0 Then dataSumFLRow.ThousandHourDc3Sz5 = Sz_5_1000_DC3
                    If Sz_5_1000_DC4_count > 0 Then dataSumFLRow.ThousandHourDc4Sz5 = Sz_5_1000_DC4
                    If Sz_5_1000_DC5_count > 0 Then dataSumFLRow.ThousandHourDc5Sz5 = Sz_5_1000_DC5
                    If SzGT_3_6_Snd_count > 0 Then dataSumFLRow.Th_3_6_Snd = SzGT_3_6_Snd
                    If SzGT_6_12_Snd_count > 0 Then dataSumFLRow.Th_6_12_Snd = SzGT_6_12_Snd
                    If SzGT_12_20_Snd_count > 0 Then dataSumFLRow.Th_12_20_Snd = SzGT_12_20_Snd
                    If SzGT_20_35_Snd_count > 0 Then dataSumFLRow.Th_20_35_Snd = SzGT_20_35_Snd
                    If SzGT_35_50_Snd_count > 0 Then dataSumFLRow.Th_35_50_Snd = SzGT_35_50_Snd
                    If SzGT_GT_50_Snd_count > 0 Then dataSumFLRow.Th_GT_50_Snd = SzGT_GT_50_Snd
                    If SzGT_3_6_Rot_count > 0 Then dataSumFLRow.Th_3_6_Rot = SzGT_3_6_Rot
                    If SzGT_6_12_Rot_count > 0 Then dataSumFLRow.Th_6_12_Rot = SzGT_6_12_Rot
                    If SzGT_12_20_Rot_count > 0 Then dataSumFLRow.Th_12_20_Rot = SzGT_12_20_Rot
                    If SzGT_20_35_Rot_count > 0 Then dataSumFLRow.Th_20_35_Rot = SzGT_20_35_Rot
                    If SzGT_35_50_Rot_count > 0 Then dataSumFLRow.Th_35_50_Rot = SzGT_35_50_Rot
                    If SzGT_GT_50_Rot_count > 0 Then dataSumFLRow.Th_GT_50_Rot = SzGT_GT_50_Rot
                    ' The last group gets TotalWood under the same rule: any of the five wood
                    ' columns was non-null somewhere in the group.
                    If TotalWood_count > 0 Then dataSumFLRow.TotalWood = TotalWood
                    If Duff_count > 0 Then dataSumFLRow.Duff = Duff
                    If Litter_count > 0 Then dataSumFLRow.Litter = Litter
                    ' The last group's TotalAll also comes from TotalDF, under the same count > 0
                    ' rule.
                    If TotalDF_count > 0 Then dataSumFLRow.TotalAll = TotalDF
                    If DuffDep_count > 0 Then dataSumFLRow.DuffDep = DuffDep
                    If LittDep_count > 0 Then dataSumFLRow.LittDep = LittDep
                    If TotDep_count > 0 Then dataSumFLRow.TotDep = TotDep
                    If FuelBedDep_count > 0 Then dataSumFLRow.FuelBedDep = FuelBedDep


                    ' Adds the last group. When groupColumns is empty, this is the only add that
                    ' runs, and it carries the totals over every row.
                    WorkingDataset.DataSumFL.AddDataSumFLRow(dataSumFLRow)
                End If

            Catch ex As Exception
                ' The exception is logged and not rethrown. The caller gets no signal, and
                ' DataSumFL keeps whichever groups were added before the failure.
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

    End Class

End Namespace
