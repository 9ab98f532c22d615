' Builds per-stratum summary rows for the analysis working dataset by averaging survey measures
' over groups of rows. The PBS routine sorts the DataSumPBS table by the chosen group columns and
' reads the sorted copy once. Each time the group-column values change, it closes the current
' DataSumPBS_Strata row with the mean of each measure's non-null values and starts a new one. The
' CBI routine fixes its own list of CBI_Data group columns, then calls FillDataDefinition,
' FillCBI_DataTable and, for strata reports, FillCBI_DataSumStrata in that order. Both routines
' log any exception instead of rethrowing it, so a failure keeps whatever rows were already added.
Imports PELTALIN.DataCapture.WinControls.ConvertTransferObjects
Imports System.Text
Imports PELTALIN.DataAccessModule.DAConst
Imports PELTALIN.ErrorModule


Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region "FILL PBS_DATA COLUMN TABLE"

        '''<summary>
        ''' For Strata Reports PELTALIN Summary Data Group by the Strata Columns from the PELTALIN Summary Reports
        '''</summary>
        '''<remarks>
        '''</remarks>
        Private Sub FillPBS_DataSumStrata(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            ' Collects the sort expression in DataView format; for example, groupColumns {Strata,
            ' RegUnit} gives "Strata ASC, RegUnit ASC".
            Dim strSortOrder As New StringBuilder
            ' Holds the summary row of the group being built. It stays Nothing until the first
            ' source row is read, which is how both the loop and the final step tell that no group
            ' has been opened yet.
            Dim dtrData As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSumPBS_StrataRow = Nothing
            ' True when the current source row belongs to the same group as dtrData; it is reset
            ' for each row.
            Dim sameGroup As Boolean = False

            Try
                'Sort the data prior to grouping by the group columns
                If groupColumns.Contains(WorkingDataset.PBS_Data.MacroplotColumn.ColumnName) Then
                    ' groupColumns is a List passed ByVal, which still shares the caller's list
                    ' object, so these removals are visible to the caller afterwards. The names
                    ' come from the PBS_Data table, and removing them keeps them out of both the
                    ' sort and the grouping.
                    groupColumns.Remove(WorkingDataset.PBS_Data.MacroplotColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.PBS_Data.NumTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.PBS_Data.NumTranColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.PBS_Data.NumPtsTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.PBS_Data.NumPtsTranColumn.ColumnName)
                End If

                ' Each remaining group column becomes an ascending sort key in list order. This
                ' puts the rows of one group next to each other, which the single-pass grouping
                ' below depends on.
                For Each sCol As String In groupColumns
                    If strSortOrder.Length > 0 Then
                        strSortOrder.Append(", ")
                    End If
                    strSortOrder.Append(sCol)
                    Call strSortOrder.Append(" ASC")
                Next

                'set the sort order
                WorkingDataset.DataSumPBS.DefaultView.Sort = strSortOrder.ToString()
                Dim dvDateSort As DataView = WorkingDataset.DataSumPBS.DefaultView
                ' The sort set on DefaultView stays in place after this method returns. ToTable
                ' copies the rows, in that sorted order, into a separate table that the loop
                ' reads.
                Dim dtSorted As DataTable = dvDateSort.ToTable

                ' Each measure has a count (int) and a running sum (dbl) of its non-null values in
                ' the current group. Its average is sum divided by count, and a measure with count
                ' 0 is left unset on the summary row, so there is no division by zero.
                Dim intVegSev As Integer = 0
                Dim dblVegSev As Double = 0
                Dim intVeg1Pct As Integer = 0
                Dim dblVeg1Pct As Double = 0
                Dim intVeg2Pct As Integer = 0
                Dim dblVeg2Pct As Double = 0
                Dim intVeg3Pct As Integer = 0
                Dim dblVeg3Pct As Double = 0
                Dim intVeg4Pct As Integer = 0
                Dim dblVeg4Pct As Double = 0
                Dim intVeg5Pct As Integer = 0
                Dim dblVeg5Pct As Double = 0
                Dim intSubSev As Integer = 0
                Dim dblSubSev As Double = 0
                Dim intSub1Pct As Integer = 0
                Dim dblSub1Pct As Double = 0
                Dim intSub2Pct As Integer = 0
                Dim dblSub2Pct As Double = 0
                Dim intSub3Pct As Integer = 0
                Dim dblSub3Pct As Double = 0
                Dim intSub4Pct As Integer = 0
                Dim dblSub4Pct As Double = 0
                Dim intSub5Pct As Integer = 0
                Dim dblSub5Pct As Double = 0

                ' A group ends when a row's group-column values differ from those stored on the
                ' open summary row.
                For Each drSorted As DataRow In dtSorted.Rows
                    sameGroup = False

                    If dtrData IsNot Nothing Then
                        sameGroup = True
                        ' Compares the group columns in list order and stops at the first
                        ' mismatch; CompareColumnValues decides equality. If groupColumns is empty
                        ' this loop never runs, sameGroup stays True, and every row after the
                        ' first is merged into one summary row.
                        For Each sColumn As String In groupColumns
                            sameGroup = CompareColumnValues(drSorted(sColumn), dtrData(sColumn))
                            If sameGroup = False Then
                                Exit For
                            End If
                        Next

                        ' Closes the group by giving each measure its mean over the rows that had
                        ' a value. For example, VegSev values 2, null and 4 give sum 6 and count
                        ' 2, so VegSev becomes 3.
                        If sameGroup = False Then
                            'the next record does not match the summary record so save the summary record
                            If intVegSev > 0 Then
                                dtrData.VegSev = dblVegSev / intVegSev
                            End If
                            If intVeg1Pct > 0 Then
                                dtrData.Veg1Pct = dblVeg1Pct / intVeg1Pct
                            End If
                            If intVeg2Pct > 0 Then
                                dtrData.Veg2Pct = dblVeg2Pct / intVeg2Pct
                            End If
                            If intVeg3Pct > 0 Then
                                dtrData.Veg3Pct = dblVeg3Pct / intVeg3Pct
                            End If
                            If intVeg4Pct > 0 Then
                                dtrData.Veg4Pct = dblVeg4Pct / intVeg4Pct
                            End If
                            If intVeg5Pct > 0 Then
                                dtrData.Veg5Pct = dblVeg5Pct / intVeg5Pct
                            End If
                            If intSubSev > 0 Then
                                dtrData.SubSev = dblSubSev / intSubSev
                            End If
                            If intSub1Pct > 0 Then
                                dtrData.Sub1Pct = dblSub1Pct / intSub1Pct
                            End If
                            If intSub2Pct > 0 Then
                                dtrData.Sub2Pct = dblSub2Pct / intSub2Pct
                            End If
                            If intSub3Pct > 0 Then
                                dtrData.Sub3Pct = dblSub3Pct / intSub3Pct
                            End If
                            If intSub4Pct > 0 Then
                                dtrData.Sub4Pct = dblSub4Pct / intSub4Pct
                            End If
                            If intSub5Pct > 0 Then
                                dtrData.Sub5Pct = dblSub5Pct / intSub5Pct
                            End If
                            'add the summary record
                            WorkingDataset.DataSumPBS_Strata.AddDataSumPBS_StrataRow(dtrData)
                        End If
                    End If

                    ' Runs for the very first row, while dtrData is still Nothing, and for the
                    ' first row of each new group.
                    If sameGroup = False Then
                        'add a new summary record
                        dtrData = WorkingDataset.DataSumPBS_Strata.NewDataSumPBS_StrataRow
                        For Each sColumn As String In groupColumns
                            ' Null group values are not copied, so those columns keep the new
                            ' row's default value, and later rows of the group are compared
                            ' against that stored value.
                            If IsDBNull(drSorted(sColumn)) = False Then
                                dtrData.Item(sColumn) = drSorted(sColumn)
                            End If
                        Next

                        ' The sums and counts must be zeroed here, before the current row is added
                        ' below. Otherwise the previous group's totals would carry into this one.
                        dblVegSev = 0
                        dblVeg1Pct = 0
                        dblVeg2Pct = 0
                        dblVeg3Pct = 0
                        dblVeg4Pct = 0
                        dblVeg5Pct = 0
                        intVegSev = 0
                        intVeg1Pct = 0
                        intVeg2Pct = 0
                        intVeg3Pct = 0
                        intVeg4Pct = 0
                        intVeg5Pct = 0
                        dblSubSev = 0
                        dblSub1Pct = 0
                        dblSub2Pct = 0
                        dblSub3Pct = 0
                        dblSub4Pct = 0
                        dblSub5Pct = 0
                        intSubSev = 0
                        intSub1Pct = 0
                        intSub2Pct = 0
                        intSub3Pct = 0
                        intSub4Pct = 0
                        intSub5Pct = 0
                    End If

                    ' Every row, including the one that just opened a group, adds each of its
                    ' non-null measures to the sums. CDbl requires the stored value to convert to
                    ' Double, or an exception ends the pass.
                    If drSorted.IsNull("VegSev") = False Then
                        dblVegSev += CDbl(drSorted.Item("VegSev"))
                        intVegSev += 1
                    End If
                    If drSorted.IsNull("Veg1Pct") = False Then
                        dblVeg1Pct += CDbl(drSorted.Item("Veg1Pct"))
                        intVeg1Pct += 1
                    End If
                    If drSorted.IsNull("Veg2Pct") = False Then
                        dblVeg2Pct += CDbl(drSorted.Item("Veg2Pct"))
                        intVeg2Pct += 1
                    End If
                    If drSorted.IsNull("Veg3Pct") = False Then
                        dblVeg3Pct += CDbl(drSorted.Item("Veg3Pct"))
                        intVeg3Pct += 1
                    End If
                    If drSorted.IsNull("Veg4Pct") = False Then
                        dblVeg4Pct += CDbl(drSorted.Item("Veg4Pct"))
                        intVeg4Pct += 1
                    End If
                    If drSorted.IsNull("Veg5Pct") = False Then
                        dblVeg5Pct += CDbl(drSorted.Item("Veg5Pct"))
                        intVeg5Pct += 1
                    End If
                    If drSorted.IsNull("SubSev") = False Then
                        dblSubSev += CDbl(drSorted.Item("SubSev"))
                        intSubSev += 1
                    End If
                    If drSorted.IsNull("Sub1Pct") = False Then
                        dblSub1Pct += CDbl(drSorted.Item("Sub1Pct"))
                        intSub1Pct += 1
                    End If
                    If drSorted.IsNull("Sub2Pct") = False Then
                        dblSub2Pct += CDbl(drSorted.Item("Sub2Pct"))
                        intSub2Pct += 1
                    End If
                    If drSorted.IsNull("Sub3Pct") = False Then
                        dblSub3Pct += CDbl(drSorted.Item("Sub3Pct"))
                        intSub3Pct += 1
                    End If
                    If drSorted.IsNull("Sub4Pct") = False Then
                        dblSub4Pct += CDbl(drSorted.Item("Sub4Pct"))
                        intSub4Pct += 1
                    End If
                    If drSorted.IsNull("Sub5Pct") = False Then
                        dblSub5Pct += CDbl(drSorted.Item("Sub5Pct"))
                        intSub5Pct += 1
                    End If
                Next

                ' The last group is never closed inside the loop, because no later row differs
                ' from it, so it is averaged and added here. With an empty source table, dtrData
                ' is still Nothing and no row is added.
                If dtrData IsNot Nothing Then
                    'After table is completed save the final data row.
                    'add the last summary row
                    If intVegSev > 0 Then
                        dtrData.VegSev = dblVegSev / intVegSev
                    End If
                    If intVeg1Pct > 0 Then
                        dtrData.Veg1Pct = dblVeg1Pct / intVeg1Pct
                    End If
                    If intVeg2Pct > 0 Then
                        dtrData.Veg2Pct = dblVeg2Pct / intVeg2Pct
                    End If
                    If intVeg3Pct > 0 Then
                        dtrData.Veg3Pct = dblVeg3Pct / intVeg3Pct
                    End If
                    If intVeg4Pct > 0 Then
                        dtrData.Veg4Pct = dblVeg4Pct / intVeg4Pct
                    End If
                    If intVeg5Pct > 0 Then
                        dtrData.Veg5Pct = dblVeg5Pct / intVeg5Pct
                    End If
                    If intSubSev > 0 Then
                        dtrData.SubSev = dblSubSev / intSubSev
                    End If
                    If intSub1Pct > 0 Then
                        dtrData.Sub1Pct = dblSub1Pct / intSub1Pct
                    End If
                    If intSub2Pct > 0 Then
                        dtrData.Sub2Pct = dblSub2Pct / intSub2Pct
                    End If
                    If intSub3Pct > 0 Then
                        dtrData.Sub3Pct = dblSub3Pct / intSub3Pct
                    End If
                    If intSub4Pct > 0 Then
                        dtrData.Sub4Pct = dblSub4Pct / intSub4Pct
                    End If
                    If intSub5Pct > 0 Then
                        dtrData.Sub5Pct = dblSub5Pct / intSub5Pct
                    End If
                    WorkingDataset.DataSumPBS_Strata.AddDataSumPBS_StrataRow(dtrData)
                End If

            Catch ex As Exception
                ' The exception is logged and not rethrown, so the caller continues with any
                ' strata rows added before the failure.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

#Region " FILL CBI_DATA COLUMN TABLE "

        '''<summary>
        ''' Fills the Analysis Working Dataset with the CBI_Data information
        '''</summary>
        '''<param name="StrataReport"></param>
        '''<remarks>
        ''' This should only be called after the User has selected all of the stand Information
        '''</remarks>
        Private Sub FillCBISummaryData(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal StrataReport As Boolean)
            ' The list is created on each call, so whatever the strata summary does to it does not
            ' carry over to later calls.
            Dim groupColumns As New List(Of String)
            Try
                ' The group columns are taken from the CBI_Data table, and the order of these Add
                ' calls is the order in which the strata summary receives them.
                groupColumns.Add(WorkingDataset.CBI_Data.StrataColumn.ColumnName)
                groupColumns.Add(WorkingDataset.CBI_Data.PlotCountColumn.ColumnName)
                groupColumns.Add(WorkingDataset.CBI_Data.RegUnitColumn.ColumnName)
                groupColumns.Add(WorkingDataset.CBI_Data.ProjUnitColumn.ColumnName)
                groupColumns.Add(WorkingDataset.CBI_Data.MacroplotColumn.ColumnName)
                groupColumns.Add(WorkingDataset.CBI_Data.MonStatusOrdColumn.ColumnName)
                groupColumns.Add(WorkingDataset.CBI_Data.MonStatusColumn.ColumnName)

                ' The calls run in a fixed order: FillDataDefinition first, then
                ' FillCBI_DataTable, and the strata summary only after both have returned.
                Call FillDataDefinition(WorkingDataset)

                'fill analysis data tables from selected reports
                FillCBI_DataTable(WorkingDataset)

                ' When StrataReport is False, only the first two calls run and no strata grouping
                ' is done.
                If StrataReport Then
                    FillCBI_DataSumStrata(WorkingDataset, groupColumns)
                End If

            Catch ex As System.Exception
                ' An exception in any of the three calls skips the remaining ones and is only
                ' logged, so the caller gets no sign of the failure.
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

    End Class
End Namespace
