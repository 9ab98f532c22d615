' Collapses the rows of the FVS_Stand table into FVS_Stand_Strata rows, one for each distinct
' combination of ten grouping columns. The stand table is sorted on those columns and copied to a
' new table, so rows with equal keys sit next to each other. A single pass then compares each
' row's key with the pending strata row using CompareColumnValues. On a key change it writes the
' averaged values into the pending row, adds it to the table and starts a new row from the current
' stand. After the loop, the last group is flushed the same way.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule.DatabaseTables
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports Utilities
Imports System.Linq

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Fill Data Table Functions - Data Access "

#Region " FVS Strata "

    ''' <summary>
    ''' Requires WorkingDataset.FVS_Stand to be loaded and FVS_Stand_Strata to have columns with the
    ''' same names as the ten sort columns, because values are copied by column name. Strata rows
    ''' are added to the existing table, so calling this twice without clearing it adds each group
    ''' twice. The reference is never reassigned, so ByRef changes nothing for the caller. Setting
    ''' the sort on FVS_Stand.DefaultView also leaves that view sorted afterwards.
    ''' </summary>
    Private Sub FillFVSStandStrata_DataTable(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet)

        ' Every exception is logged inside this method and not rethrown. A failure part way
        ' through keeps the strata rows already added, and the caller gets no signal that the
        ' table is incomplete.
        Try

            ' If neither radio button is checked the method does nothing and FVS_Stand_Strata is
            ' left as it was.
            If radFVSStrata.Checked Or radFVSOneStand.Checked Then

                'Set sort order
                Dim MySortList As New List(Of String)

                ' This list does three jobs: it gives the sort order, it is the grouping key
                ' checked for each row, and it names the columns copied into each new strata row.
                ' Adding or removing a column here changes all three together, and any new name
                ' must also exist in FVS_Stand_Strata.
                MySortList.Add(WorkingDataset.FVS_Stand.Stand_CNColumn.ColumnName)
                MySortList.Add(WorkingDataset.FVS_Stand.Stand_IDColumn.ColumnName)
                MySortList.Add(WorkingDataset.FVS_Stand.VariantColumn.ColumnName)
                MySortList.Add(WorkingDataset.FVS_Stand.GroupsColumn.ColumnName)
                MySortList.Add(WorkingDataset.FVS_Stand.RegionColumn.ColumnName)
                MySortList.Add(WorkingDataset.FVS_Stand.ForestColumn.ColumnName)
                MySortList.Add(WorkingDataset.FVS_Stand.DistrictColumn.ColumnName)
                MySortList.Add(WorkingDataset.FVS_Stand.CompartmentColumn.ColumnName)
                MySortList.Add(WorkingDataset.FVS_Stand.PV_CodeColumn.ColumnName)
                MySortList.Add(WorkingDataset.FVS_Stand.PV_Ref_CodeColumn.ColumnName)

                Dim sortstring As New System.Text.StringBuilder

                ' Joins the names into a DataView sort expression, putting a separator only
                ' between items. For the first two columns this gives "Stand_CN ASC, Stand_ID
                ' ASC", assuming those are the column names.
                For Each item As String In MySortList
                    If sortstring.Length > 0 Then sortstring.Append(", ")
                    sortstring.Append(item)
                    sortstring.Append(" ASC")
                Next

                ' Set the sort order - sort the FVS stand table by the grouping columns
                ' so that we can add strata in the correct order
                WorkingDataset.FVS_Stand.DefaultView.Sort = sortstring.ToString()
                ' Break detection only works when equal keys are adjacent. Without the sort, a key
                ' that appears in two separate runs would produce two strata rows.
                Dim tblFVSStandView As DataView = WorkingDataset.FVS_Stand.DefaultView
                ' ToTable copies the view's rows in sorted order into a new table. The loop below
                ' reads that copy, so it sees the sorted order and never touches FVS_Stand itself.
                Dim tblFVSStand As DataTable = tblFVSStandView.ToTable

                'declare variables for statistics
                Dim Num_Plots As Integer

                'declare variables for statistics
                Dim current_FVS_Stand As PELTALINDataAccess.PELTALINSummaryDataSet.FVS_Stand_StrataRow

                'declare variable for checking row values
                Dim check As Boolean = False

                ' Despite the avg_ prefix, these variables hold running sums until a group is
                ' flushed. Each *_count variable counts only the non-null values of its own
                ' attribute. Each average is therefore taken over the rows that actually had that
                ' value, and null rows do not pull it toward zero.
                Dim avg_invoyr As Integer
                Dim invoyr_count As Integer = 0
                Dim aspect_count As Integer = 0
                Dim avg_aspect As Double
                Dim slope_count As Integer = 0
                Dim avg_slope As Double
                Dim elev_Count As Integer = 0
                Dim avg_elev As Double

                ' Running sums for the fuel columns ending in _H. Each is divided by its matching
                ' count below and rounded to two decimals.
                Dim avg_Fuel_0_25_H As Double
                Dim avg_Fuel_25_1_H As Double
                Dim avg_Fuel_1_3_H As Double
                Dim avg_Fuel_3_6_H As Double
                Dim avg_Fuel_6_12_H As Double
                Dim avg_Fuel_12_20_H As Double
                Dim avg_Fuel_20_35_H As Double
                Dim avg_Fuel_35_50_H As Double
                Dim avg_Fuel_gt_50_H As Double

                ' Running sums for the fuel columns ending in _S, handled the same way as the _H
                ' group.
                Dim avg_Fuel_3_6_S As Double
                Dim avg_Fuel_6_12_S As Double
                Dim avg_Fuel_12_20_S As Double
                Dim avg_Fuel_20_35_S As Double
                Dim avg_Fuel_35_50_S As Double
                Dim avg_Fuel_gt_50_S As Double

                Dim avg_Fuel_Litter As Double
                Dim avg_Fuel_Duff As Double

                Dim fuel_0_25_H_count As Integer = 0
                Dim fuel_25_1_H_count As Integer = 0
                Dim fuel_1_3_H_count As Integer = 0
                Dim fuel_3_6_H_count As Integer = 0
                Dim fuel_6_12_H_count As Integer = 0
                Dim fuel_12_20_H_count As Integer = 0
                Dim fuel_20_35_H_count As Integer = 0
                Dim fuel_35_50_H_count As Integer = 0
                Dim fuel_gt_50_H_count As Integer = 0

                Dim fuel_3_6_S_count As Integer = 0
                Dim fuel_6_12_S_count As Integer = 0
                Dim fuel_12_20_S_count As Integer = 0
                Dim fuel_20_35_S_count As Integer = 0
                Dim fuel_35_50_S_count As Integer = 0
                Dim fuel_gt_50_S_count As Integer = 0

                Dim fuel_Litter_count As Integer = 0
                Dim fuel_Duff_count As Integer = 0

                ' DG_Measure is summed as an Integer, so each value is converted with CInt before
                ' it is added.
                Dim DG_Measure_Sum As Integer = 0
                Dim DG_Measure_Count As Integer = 0


                ' At any time, current_FVS_Stand holds the open group, which has not yet been
                ' added to the table. It is added only when a later row has a different key, or
                ' after the loop ends.
                For Each dr As DataRow In tblFVSStand.Rows

                    'check to see if the sort columns of the current row match those of the previous row
                    'if they are equal then the stand grouping is the same for both rows so build on the current strata
                    'if False then the stand breaks are different and another stand needs to be created
                    'the first case does not have a current strata level so a check is not performed
                    check = False

                    ' On the first row no group is open, so check stays False and the branch below
                    ' starts the first strata row.
                    If Not current_FVS_Stand Is Nothing Then
                        'set default return of the compare column values function
                        check = True

                        For Each column As String In MySortList

                            ' check ends up holding the result for the last column compared.
                            ' Exiting on the first False means that value is always the one that
                            ' decides whether this is a group break.
                            check = CompareColumnValues(dr.Item(column), current_FVS_Stand(column))

                            If check = False Then  'one of the row columns did not match, exit the loop
                                Exit For
                            End If

                        Next column

                        ' A key change means the open group is complete. Its accumulated sums are
                        ' turned into averages and the row is added before a new group is started
                        ' from dr.
                        If Not check Then

                            'set the values for the previous stand
                            If invoyr_count > 0 Then
                                ' VB's / operator returns a Double even for Integer operands. For
                                ' example, years 2010 and 2011 give 4021 / 2 = 2010.5, which is
                                ' then converted to the type of the Inv_Year column. If no row had
                                ' a year, the column is left unset.
                                current_FVS_Stand.Inv_Year = avg_invoyr / invoyr_count
                            End If

                            If aspect_count > 0 Then
                                ' Aspect is a plain arithmetic mean rounded to a whole number. For
                                ' example, 10, 20 and 35 give 65 / 3 = 21.67, which rounds to 22.
                                ' Math.Round rounds midpoints to even, so 22.5 becomes 22.
                                current_FVS_Stand.Aspect = Math.Round(avg_aspect / aspect_count, 0)
                            End If

                            If slope_count > 0 Then
                                current_FVS_Stand.Slope = Math.Round(avg_slope / slope_count, 0)
                            End If

                            If elev_Count > 0 Then
                                ' Elevation keeps one decimal. For example, 1000, 1001 and 1001
                                ' give 3002 / 3 = 1000.67, which rounds to 1000.7.
                                current_FVS_Stand.ElevFt = Math.Round(avg_elev / elev_Count, 1)
                            End If

                            ' These three values are the same constants for every strata row,
                            ' whatever the source stands contain.
                            current_FVS_Stand.Basal_Area_Factor = 0
                            current_FVS_Stand.Inv_Plot_Size = 1
                            current_FVS_Stand.Brk_DBH = 999

                            ' Num_Plots is a sum over the group, not an average. It is 0 when no
                            ' stand in the group had a value.
                            current_FVS_Stand.Num_Plots = Num_Plots

                            ' Each fuel value is the mean of its non-null inputs, rounded to two
                            ' decimals. For example, 1.234 and 1.111 give 2.345 / 2 = 1.1725,
                            ' which rounds to 1.17. When the count is zero the column keeps
                            ' whatever a new row starts with.
                            If fuel_0_25_H_count > 0 Then
                                current_FVS_Stand.Fuel_0_25_H = Math.Round(avg_Fuel_0_25_H / fuel_0_25_H_count, 2)
                            End If

                            If fuel_25_1_H_count > 0 Then
                                current_FVS_Stand.Fuel_25_1_H = Math.Round(avg_Fuel_25_1_H / fuel_25_1_H_count, 2)
                            End If

                            If fuel_1_3_H_count > 0 Then
                                current_FVS_Stand.Fuel_1_3_H = Math.Round(avg_Fuel_1_3_H / fuel_1_3_H_count, 2)
                            End If

                            If fuel_3_6_H_count > 0 Then
                                current_FVS_Stand.Fuel_3_6_H = Math.Round(avg_Fuel_3_6_H / fuel_3_6_H_count, 2)
                            End If

                            If fuel_6_12_H_count > 0 Then
                                current_FVS_Stand.Fuel_6_12_H = Math.Round(avg_Fuel_6_12_H / fuel_6_12_H_count, 2)
                            End If

                            If fuel_12_20_H_count > 0 Then
                                current_FVS_Stand.Fuel_12_20_H = Math.Round(avg_Fuel_12_20_H / fuel_12_20_H_count, 2)
                            End If

                            If fuel_20_35_H_count > 0 Then
                                current_FVS_Stand.Fuel_20_35_H = Math.Round(avg_Fuel_20_35_H / fuel_20_35_H_count, 2)
                            End If

                            If fuel_35_50_H_count > 0 Then
                                current_FVS_Stand.Fuel_35_50_H = Math.Round(avg_Fuel_35_50_H / fuel_35_50_H_count, 2)
                            End If

                            If fuel_gt_50_H_count > 0 Then
                                current_FVS_Stand.Fuel_gt_50_H = Math.Round(avg_Fuel_gt_50_H / fuel_gt_50_H_count, 2)
                            End If

                            If fuel_3_6_S_count > 0 Then
                                current_FVS_Stand.Fuel_3_6_S = Math.Round(avg_Fuel_3_6_S / fuel_3_6_S_count, 2)
                            End If

                            If fuel_6_12_S_count > 0 Then
                                current_FVS_Stand.Fuel_6_12_S = Math.Round(avg_Fuel_6_12_S / fuel_6_12_S_count, 2)
                            End If

                            If fuel_12_20_S_count > 0 Then
                                current_FVS_Stand.Fuel_12_20_S = Math.Round(avg_Fuel_12_20_S / fuel_12_20_S_count, 2)
                            End If

                            If fuel_20_35_S_count > 0 Then
                                current_FVS_Stand.Fuel_20_35_S = Math.Round(avg_Fuel_20_35_S / fuel_20_35_S_count, 2)
                            End If

                            If fuel_35_50_S_count > 0 Then
                                current_FVS_Stand.Fuel_35_50_S = Math.Round(avg_Fuel_35_50_S / fuel_35_50_S_count, 2)
                            End If

                            If fuel_gt_50_S_count > 0 Then
                                current_FVS_Stand.Fuel_gt_50_S = Math.Round(avg_Fuel_gt_50_S / fuel_gt_50_S_count, 2)
                            End If

                            If fuel_Litter_count > 0 Then
                                current_FVS_Stand.Fuel_Litter = Math.Round(avg_Fuel_Litter / fuel_Litter_count, 2)
                            End If

                            If fuel_Duff_count > 0 Then
                                current_FVS_Stand.Fuel_Duff = Math.Round(avg_Fuel_Duff / fuel_Duff_count, 2)
                            End If

                            ' Integer sum divided by Integer count gives a Double. For example, 3
                            ' and 4 give 3.5 before it is assigned to DG_Measure.
                            If DG_Measure_Count > 0 Then
                                current_FVS_Stand.DG_Measure = DG_Measure_Sum / DG_Measure_Count
                            End If

                            'add the stand to the table
                            WorkingDataset.FVS_Stand_Strata.AddFVS_Stand_StrataRow(current_FVS_Stand)

                        End If

                    End If

                    'add new row to table if the check variable is false
                    If check = False Then  'we dont have a match, start a new stand record

                        ' NewFVS_Stand_StrataRow gives a detached row with the table's schema. It
                        ' joins FVS_Stand_Strata only when the flush code adds it, so an open
                        ' group is never seen in the table.
                        current_FVS_Stand = WorkingDataset.FVS_Stand_Strata.NewFVS_Stand_StrataRow

                        For Each column As String In MySortList

                            ' Null key values are skipped, so those columns keep the new row's
                            ' starting value instead of receiving DBNull explicitly.
                            If Not IsDBNull(dr.Item(column)) Then
                                current_FVS_Stand(column) = dr.Item(column)
                            End If

                        Next

                        ' Resetting every sum and count here keeps totals from one group from
                        ' leaking into the next. Any new accumulator must be reset here too.
                        invoyr_count = 0
                        aspect_count = 0
                        slope_count = 0
                        elev_Count = 0

                        avg_invoyr = 0
                        avg_aspect = 0
                        avg_slope = 0
                        avg_elev = 0

                        Num_Plots = 0

                        avg_Fuel_0_25_H = 0
                        avg_Fuel_25_1_H = 0
                        avg_Fuel_1_3_H = 0
                        avg_Fuel_3_6_H = 0
                        avg_Fuel_6_12_H = 0
                        avg_Fuel_12_20_H = 0
                        avg_Fuel_20_35_H = 0
                        avg_Fuel_35_50_H = 0
                        avg_Fuel_gt_50_H = 0

                        avg_Fuel_3_6_S = 0
                        avg_Fuel_6_12_S = 0
                        avg_Fuel_12_20_S = 0
                        avg_Fuel_20_35_S = 0
                        avg_Fuel_35_50_S = 0
                        avg_Fuel_gt_50_S = 0

                        avg_Fuel_Litter = 0
                        avg_Fuel_Duff = 0

                        fuel_0_25_H_count = 0
                        fuel_25_1_H_count = 0
                        fuel_1_3_H_count = 0
                        fuel_3_6_H_count = 0
                        fuel_6_12_H_count = 0
                        fuel_12_20_H_count = 0
                        fuel_20_35_H_count = 0
                        fuel_35_50_H_count = 0
                        fuel_gt_50_H_count = 0

                        fuel_3_6_S_count = 0
                        fuel_6_12_S_count = 0
                        fuel_12_20_S_count = 0
                        fuel_20_35_S_count = 0
                        fuel_35_50_S_count = 0
                        fuel_gt_50_S_count = 0

                        fuel_Litter_count = 0
                        fuel_Duff_count = 0

                        DG_Measure_Sum = 0
                        DG_Measure_Count = 0

                    End If

                    ' Accumulation runs after any group switch. The row that caused a break is
                    ' therefore counted in the new group, not the one just flushed.
                    If Not dr.IsNull("Num_Plots") Then
                        Num_Plots += CInt(dr("Num_Plots"))
                    End If

                    ' Values are read by literal column name, not through the typed column objects
                    ' used for the sort list. If a column is renamed, both these strings and the
                    ' flush assignments must change.
                    If Not dr.IsNull("Inv_Year") Then
                        avg_invoyr += CInt(dr("Inv_Year"))
                        invoyr_count += 1
                    End If

                    ' CDbl makes the sum fractional, so the mean is only rounded when the group is
                    ' flushed.
                    If Not dr.IsNull("Aspect") Then
                        avg_aspect += CDbl(dr("Aspect"))
                        aspect_count += 1
                    End If

                    If Not dr.IsNull("Slope") Then
                        avg_slope += CDbl(dr("Slope"))
                        slope_count += 1
                    End If

                    ' The name "Elevft" differs only in case from the ElevFt property. DataRow
                    ' name lookup ignores case when just one column matches.
                    If Not dr.IsNull("Elevft") Then
                        avg_elev += CDbl(dr("Elevft"))
                        elev_Count += 1
                    End If

                    ' Each fuel column follows the same pattern: add the value when it is present
                    ' and count it, so the later division uses only stands that reported that fuel
                    ' class.
                    If Not dr.IsNull("Fuel_0_25_H") Then
                        avg_Fuel_0_25_H += CDbl(dr("Fuel_0_25_H"))
                        fuel_0_25_H_count += 1
                    End If

                    If Not dr.IsNull("Fuel_25_1_H") Then
                        avg_Fuel_25_1_H += CDbl(dr("Fuel_25_1_H"))
                        fuel_25_1_H_count += 1
                    End If

                    If Not dr.IsNull("Fuel_1_3_H") Then
                        avg_Fuel_1_3_H += CDbl(dr("Fuel_1_3_H"))
                        fuel_1_3_H_count += 1
                    End If

                    If Not dr.IsNull("Fuel_3_6_H") Then
                        avg_Fuel_3_6_H += CDbl(dr("Fuel_3_6_H"))
                        fuel_3_6_H_count += 1
                    End If

                    If Not dr.IsNull("Fuel_6_12_H") Then
                        avg_Fuel_6_12_H += CDbl(dr("Fuel_6_12_H"))
                        fuel_6_12_H_count += 1
                    End If

                    If Not dr.IsNull("Fuel_12_20_H") Then
                        avg_Fuel_12_20_H += CDbl(dr("Fuel_12_20_H"))
                        fuel_12_20_H_count += 1
                    End If

                    If Not dr.IsNull("Fuel_20_35_H") Then
                        avg_Fuel_20_35_H += CDbl(dr("Fuel_20_35_H"))
                        fuel_20_35_H_count += 1
                    End If

                    If Not dr.IsNull("Fuel_35_50_H") Then
                        avg_Fuel_35_50_H += CDbl(dr("Fuel_35_50_H"))
                        fuel_35_50_H_count += 1
                    End If

                    If Not dr.IsNull("Fuel_gt_50_H") Then
                        avg_Fuel_gt_50_H += CDbl(dr("Fuel_gt_50_H"))
                        fuel_gt_50_H_count += 1
                    End If

                    If Not dr.IsNull("Fuel_3_6_S") Then
                        avg_Fuel_3_6_S += CDbl(dr("Fuel_3_6_S"))
                        fuel_3_6_S_count += 1
                    End If

                    If Not dr.IsNull("Fuel_6_12_S") Then
                        avg_Fuel_6_12_S += CDbl(dr("Fuel_6_12_S"))
                        fuel_6_12_S_count += 1
                    End If

                    If Not dr.IsNull("Fuel_12_20_S") Then
                        avg_Fuel_12_20_S += CDbl(dr("Fuel_12_20_S"))
                        fuel_12_20_S_count += 1
                    End If

                    If Not dr.IsNull("Fuel_20_35_S") Then
                        avg_Fuel_20_35_S += CDbl(dr("Fuel_20_35_S"))
                        fuel_20_35_S_count += 1
                    End If

                    If Not dr.IsNull("Fuel_35_50_S") Then
                        avg_Fuel_35_50_S += CDbl(dr("Fuel_35_50_S"))
                        fuel_35_50_S_count += 1
                    End If

                    If Not dr.IsNull("Fuel_gt_50_S") Then
                        avg_Fuel_gt_50_S += CDbl(dr("Fuel_gt_50_S"))
                        fuel_gt_50_S_count += 1
                    End If

                    If Not dr.IsNull("Fuel_Litter") Then
                        avg_Fuel_Litter += CDbl(dr("Fuel_Litter"))
                        fuel_Litter_count += 1
                    End If

                    If Not dr.IsNull("Fuel_Duff") Then
                        avg_Fuel_Duff += CDbl(dr("Fuel_Duff"))
                        fuel_Duff_count += 1
                    End If

                    ' CInt rounds any fractional DG_Measure to the nearest integer, with midpoints
                    ' going to even, before it is summed.
                    If Not dr.IsNull("DG_Measure") Then
                        DG_Measure_Sum += CInt(dr("DG_Measure"))
                        DG_Measure_Count += 1
                    End If

                Next

                ' The last group is never followed by a differing row, so it must be flushed here.
                ' If FVS_Stand is empty, current_FVS_Stand is still Nothing and no row is added.
                ' This block repeats the flush inside the loop, so a change to one must be made to
                ' the other.
                If Not current_FVS_Stand Is Nothing Then

                    'set the values for the previous stand
                    If invoyr_count > 0 Then
                        current_FVS_Stand.Inv_Year = avg_invoyr / invoyr_count
                    End If

                    If aspect_count > 0 Then
                        current_FVS_Stand.Aspect = Math.Round(avg_aspect / aspect_count, 0)
                    End If

                    If slope_count > 0 Then
                        current_FVS_Stand.Slope = Math.Round(avg_slope / slope_count, 0)
                    End If

                    If elev_Count > 0 Then
                        current_FVS_Stand.ElevFt = Math.Round(avg_elev / elev_Count, 1)
                    End If

                    ' These constants match the in-loop flush so that the final group looks like
                    ' every other strata row.
                    current_FVS_Stand.Basal_Area_Factor = 0
                    current_FVS_Stand.Inv_Plot_Size = 1
                    current_FVS_Stand.Brk_DBH = 999

                    current_FVS_Stand.Num_Plots = Num_Plots

                    If fuel_0_25_H_count > 0 Then
                        current_FVS_Stand.Fuel_0_25_H = Math.Round(avg_Fuel_0_25_H / fuel_0_25_H_count, 2)
                    End If

                    If fuel_25_1_H_count > 0 Then
                        current_FVS_Stand.Fuel_25_1_H = Math.Round(avg_Fuel_25_1_H / fuel_25_1_H_count, 2)
                    End If

                    If fuel_1_3_H_count > 0 Then
                        current_FVS_Stand.Fuel_1_3_H = Math.Round(avg_Fuel_1_3_H / fuel_1_3_H_count, 2)
                    End If

                    If fuel_3_6_H_count > 0 Then
                        current_FVS_Stand.Fuel_3_6_H = Math.Round(avg_Fuel_3_6_H / fuel_3_6_H_count, 2)
                    End If

                    If fuel_6_12_H_count > 0 Then
                        current_FVS_Stand.Fuel_6_12_H = Math.Round(avg_Fuel_6_12_H / fuel_6_12_H_count, 2)
                    End If

                    If fuel_12_20_H_count > 0 Then
                        current_FVS_Stand.Fuel_12_20_H = Math.Round(avg_Fuel_12_20_H / fuel_12_20_H_count, 2)
                    End If

                    If fuel_20_35_H_count > 0 Then
                        current_FVS_Stand.Fuel_20_35_H = Math.Round(avg_Fuel_20_35_H / fuel_20_35_H_count, 2)
                    End If

                    If fuel_35_50_H_count > 0 Then
                        current_FVS_Stand.Fuel_35_50_H = Math.Round(avg_Fuel_35_50_H / fuel_35_50_H_count, 2)
                    End If

                    If fuel_gt_50_H_count > 0 Then
                        current_FVS_Stand.Fuel_gt_50_H = Math.Round(avg_Fuel_gt_50_H / fuel_gt_50_H_count, 2)
                    End If

                    If fuel_3_6_S_count > 0 Then
                        current_FVS_Stand.Fuel_3_6_S = Math.Round(avg_Fuel_3_6_S / fuel_3_6_S_count, 2)
                    End If

                    If fuel_6_12_S_count > 0 Then
                        current_FVS_Stand.Fuel_6_12_S = Math.Round(avg_Fuel_6_12_S / fuel_6_12_S_count, 2)
                    End If

                    If fuel_12_20_S_count > 0 Then
                        current_FVS_Stand.Fuel_12_20_S = Math.Round(avg_Fuel_12_20_S / fuel_12_20_S_count, 2)
                    End If

                    If fuel_20_35_S_count > 0 Then
                        current_FVS_Stand.Fuel_20_35_S = Math.Round(avg_Fuel_20_35_S / fuel_20_35_S_count, 2)
                    End If

                    If fuel_35_50_S_count > 0 Then
                        current_FVS_Stand.Fuel_35_50_S = Math.Round(avg_Fuel_35_50_S / fuel_35_50_S_count, 2)
                    End If

                    If fuel_gt_50_S_count > 0 Then
                        current_FVS_Stand.Fuel_gt_50_S = Math.Round(avg_Fuel_gt_50_S / fuel_gt_50_S_count, 2)
                    End If

                    If fuel_Litter_count > 0 Then
                        current_FVS_Stand.Fuel_Litter = Math.Round(avg_Fuel_Litter / fuel_Litter_count, 2)
                    End If

                    If fuel_Duff_count > 0 Then
                        current_FVS_Stand.Fuel_Duff = Math.Round(avg_Fuel_Duff / fuel_Duff_count, 2)
                    End If

                    ' As in the loop, the Integer division here gives a Double. For example, a sum
                    ' of 7 over 2 stands gives 3.5.
                    If DG_Measure_Count > 0 Then
                        current_FVS_Stand.DG_Measure = DG_Measure_Sum / DG_Measure_Count
                    End If

                    'add the stand to the table
                    WorkingDataset.FVS_Stand_Strata.AddFVS_Stand_StrataRow(current_FVS_Stand)

                End If

            End If

        Catch ex As Exception
            ' The exception is logged here and not passed on, so the caller carries on with
            ' whatever strata rows were already added.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
#End Region

#End Region

End Class

End Namespace
