' Builds the surface fuel summary for the analysis builder by running a fixed sequence of helper
' calls over one typed summary dataset, which every step reads and writes. The detail tables are
' cleared and refilled first. A missing-constant check can then stop the run. After that come the
' per-category sums and one combined sum, and finally the loading and depth columns are scaled
' when the metric option is checked. Apart from the dataset, the only shared state read is the
' _FuelConstantReport field and the radMetric control. The ExceptionHandling logger comes from the
' imported error module.
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ' to remove constants for Fuels Constant report
    '*****************************************************************************************
    'Procedure:     FillFLSummaryData
    '
    'Description:   Fill data sum FL
    '*****************************************************************************************
    Private Sub FillFLSummaryData(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal StrataReport As Boolean)
        ' Rebuilds the surface fuel summary inside WorkingDataset. It clears and refills the fine,
        ' coarse and duff/litter tables, then sums them. It combines those sums into DataSumFL, or
        ' into DataSumFL_Strata when StrataReport is True. If radMetric is checked, it then scales
        ' that one table to metric. Every step changes the passed dataset in place. Errors are
        ' logged and then rethrown, so the caller can tell a finished summary from a partial one.
        Try
            ' Column names that define one summary group. The same list, in this order (strata,
            ' reg unit, proj unit, macroplot, monitoring status order, monitoring status), is
            ' handed to every sum call below, so adding or reordering a name changes the grouping
            ' passed to all four summaries at once.
            Dim GroupingCols As New List(Of String)


            ' Names are read from the FLFine_Data columns only. The coarse and duff/litter sums
            ' receive these same strings, not names taken from their own tables.
            GroupingCols.Add(WorkingDataset.FLFine_Data.StrataColumn.ColumnName)
            GroupingCols.Add(WorkingDataset.FLFine_Data.RegUnitColumn.ColumnName)
            GroupingCols.Add(WorkingDataset.FLFine_Data.ProjUnitColumn.ColumnName)

            ' Appended after the three unit-level names; the sum methods receive the names in the
            ' order they are added here.
            GroupingCols.Add(WorkingDataset.FLFine_Data.MacroplotColumn.ColumnName)
            GroupingCols.Add(WorkingDataset.FLFine_Data.MonStatusOrdColumn.ColumnName)
            GroupingCols.Add(WorkingDataset.FLFine_Data.MonStatusColumn.ColumnName)

            ' Starts False and is handed to each of the three fill calls. The missing-constant
            ' check below can fire only if one of those calls sets it to True, which requires the
            ' variable to be passed by reference.
            Dim FuelConstants As Boolean = False

            ' Runs before any detail table is cleared, so it sees the dataset as it stands when
            ' this method is entered.
            FillDataDefinition(WorkingDataset)


            'Prep the datatabel by removing any rows
            WorkingDataset.FLFine_Data.Clear()

            ' Refills the fine fuel detail rows into a table that was just emptied, so rows from
            ' an earlier run are not mixed with new ones. The coarse and duff/litter fills below
            ' follow the same clear-then-fill pattern.
            FillFLFine_DataTable(WorkingDataset, FuelConstants)

            'Prep the datatabel by removing any rows
            WorkingDataset.FLCoarse_Data.Clear()

            ' Gets the same FuelConstants variable as the fine and duff/litter fills, so the
            ' single check below covers all three categories together.
            FillFLCoarse_DataTable(WorkingDataset, FuelConstants)

            'Prep the datatabel by removing any rows
            WorkingDataset.FLDuffLitt_Data.Clear()

            ' All three detail tables are filled before any summing starts. The missing-constant
            ' check sits between the fill phase and the sum phase, so no sums are built once the
            ' flag is set, unless the fuel constants report is running.
            FillFLDuffLitt_DataTable(WorkingDataset, FuelConstants)

            'Status check print message if state mos
            If FuelConstants And Not _FuelConstantReport Then
                ' Shown only when _FuelConstantReport is False. When it is True, the flag is
                ' ignored and the run goes on to the sums. Both operands of And are evaluated,
                ' which does no harm here because both are plain Boolean values.
                MsgBox("Missing fuel constants.     " & vbNewLine & _
                       "Run Report 'Fuel Constants: Surface Fuels' to View Macroplots and SampleEvents with Missing Fuel Constants.  ", MsgBoxStyle.Exclamation, "Summary Report Error")

                ' Returns normally without summing or converting. The three detail tables stay
                ' filled, this call leaves the four sum tables untouched, and no exception reaches
                ' the caller, so the return alone does not show whether the summary was built.
                Exit Sub
            End If


            'This routine sums subunits and applies the legal value constraints
            Me.FillFLFine_DataSum(WorkingDataset, GroupingCols)
            ' The three category sums share one grouping list and run only after the
            ' missing-constant check has passed.
            Me.FillFLCoarse_DataSum(WorkingDataset, GroupingCols)
            ' Last of the per-category sums. The combined sum chosen below is built only after all
            ' three have run.
            Me.FillFLDuffLitt_DataSum(WorkingDataset, GroupingCols)


            ' StrataReport picks both the combined table built here and the table the metric pass
            ' converts below. The two If blocks must stay in step, or the conversion would scale a
            ' table that this call did not rebuild.
            If StrataReport = False Then

                ' The non-strata path fills DataSumFL, which is the only table the first metric
                ' loop converts.
                Me.FillFL_DataSum(WorkingDataset, GroupingCols)
            Else
                ' The strata path fills DataSumFL_Strata, which is converted in the Else branch
                ' further down; DataSumFL is not touched on this path.
                Me.FillFL_DataSumStrata(WorkingDataset, GroupingCols)
            End If

            'Modify the fuels data if metric was selected
            If StrataReport = False Then


                ' radMetric is read at this moment, so the form's unit choice at build time
                ' decides the output units. When it is unchecked, the rows keep the units the sum
                ' methods produced.
                If radMetric.Checked Then

                    ' Typed row, so each column can be read and written through its generated
                    ' property and null-tested through its Is...Null method.
                    Dim CurrentRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSumFLRow

                    ' Each row of the combined table is scaled in place. Nothing marks a row as
                    ' converted, so running this loop a second time on the same rows would scale
                    ' them again.
                    For Each CurrentRow In WorkingDataset.DataSumFL.Rows


                        ' The null test comes first because reading a null column through a typed
                        ' DataSet property throws a StrongTypingException. Null values stay null
                        ' rather than becoming zero. Example: a OneHr of 12.0 becomes 12.0 ×
                        ' 0.22417 = 2.69004.
                        If Not CurrentRow.IsOneHrNull Then
                            CurrentRow.OneHr = CurrentRow.OneHr * 0.22417
                        End If

                        If Not CurrentRow.IsTenHrNull Then
                            CurrentRow.TenHr = CurrentRow.TenHr * 0.22417
                        End If

                        ' HunHr uses the same factor as OneHr and TenHr, so the three time-lag
                        ' columns keep their ratios to one another after conversion.
                        If Not CurrentRow.IsHunHrNull Then
                            CurrentRow.HunHr = CurrentRow.HunHr * 0.22417
                        End If

                        ' Totals are scaled by the same factor as their parts, so a total that
                        ' equalled the sum of its parts before still does. For example, parts 1.0,
                        ' 2.0 and 3.0 with total 6.0 become 0.22417, 0.44834 and 0.67251, with
                        ' total 1.34502.
                        If Not CurrentRow.IsFineWoodNull Then
                            CurrentRow.FineWood = CurrentRow.FineWood * 0.22417
                        End If

                        ' Sound and rotten totals are converted independently. If either is null,
                        ' the other is still scaled.
                        If Not CurrentRow.IsThSoundNull Then
                            CurrentRow.ThSound = CurrentRow.ThSound * 0.22417
                        End If

                        If Not CurrentRow.IsThRottenNull Then
                            CurrentRow.ThRotten = CurrentRow.ThRotten * 0.22417
                        End If

                        If Not CurrentRow.IsTotalWoodNull Then
                            CurrentRow.TotalWood = CurrentRow.TotalWood * 0.22417
                        End If

                        ' Duff and litter loading use the loading factor; their depth columns
                        ' further down use a different one.
                        If Not CurrentRow.IsDuffNull Then
                            CurrentRow.Duff = CurrentRow.Duff * 0.22417
                        End If
                        If Not CurrentRow.IsLitterNull Then
                            CurrentRow.Litter = CurrentRow.Litter * 0.22417
                        End If
                        ' TotalAll is scaled in place like every other loading column in this
                        ' loop; a null TotalAll is left null.
                        If Not CurrentRow.IsTotalAllNull Then
                            CurrentRow.TotalAll = CurrentRow.TotalAll * 0.22417
                        End If
                        ' Depth columns are multiplied by 2.54, the inch-to-centimetre factor, not
                        ' by the loading factor. For example, a DuffDep of 1.5 becomes 3.81.
                        If Not CurrentRow.IsDuffDepNull Then
                            CurrentRow.DuffDep = CurrentRow.DuffDep * 2.54
                        End If
                        If Not CurrentRow.IsLittDepNull Then
                            CurrentRow.LittDep = CurrentRow.LittDep * 2.54
                        End If
                        If Not CurrentRow.IsTotDepNull Then
                            CurrentRow.TotDep = CurrentRow.TotDep * 2.54
                        End If
                        ' FuelBedDep is the last depth column. Every column from here to the end
                        ' of the loop uses 0.22417 again.
                        If Not CurrentRow.IsFuelBedDepNull Then
                            CurrentRow.FuelBedDep = CurrentRow.FuelBedDep * 2.54
                        End If

                        'Adding diameter columns for Large WM 
                        If Not CurrentRow.IsThousandHourDc1Sz1Null Then
                            ' The 25 diameter-class columns cover Dc1 to Dc5 for each of Sz1 to
                            ' Sz5. Each one is null-checked and scaled by 0.22417 separately. A
                            ' new class column added to the table stays unconverted unless a
                            ' matching block is added here and in the strata loop.
                            CurrentRow.ThousandHourDc1Sz1 = CurrentRow.ThousandHourDc1Sz1 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc2Sz1Null Then
                            CurrentRow.ThousandHourDc2Sz1 = CurrentRow.ThousandHourDc2Sz1 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc3Sz1Null Then
                            CurrentRow.ThousandHourDc3Sz1 = CurrentRow.ThousandHourDc3Sz1 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc4Sz1Null Then
                            CurrentRow.ThousandHourDc4Sz1 = CurrentRow.ThousandHourDc4Sz1 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc5Sz1Null Then
                            CurrentRow.ThousandHourDc5Sz1 = CurrentRow.ThousandHourDc5Sz1 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc1Sz2Null Then
                            CurrentRow.ThousandHourDc1Sz2 = CurrentRow.ThousandHourDc1Sz2 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc2Sz2Null Then
                            CurrentRow.ThousandHourDc2Sz2 = CurrentRow.ThousandHourDc2Sz2 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc3Sz2Null Then
                            CurrentRow.ThousandHourDc3Sz2 = CurrentRow.ThousandHourDc3Sz2 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc4Sz2Null Then
                            CurrentRow.ThousandHourDc4Sz2 = CurrentRow.ThousandHourDc4Sz2 * 0.22417
                        End If
                        ' Closes the Sz2 set; the Sz3 to Sz5 sets below repeat the same five Dc
                        ' columns in the same order.
                        If Not CurrentRow.IsThousandHourDc5Sz2Null Then
                            CurrentRow.ThousandHourDc5Sz2 = CurrentRow.ThousandHourDc5Sz2 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc1Sz3Null Then
                            CurrentRow.ThousandHourDc1Sz3 = CurrentRow.ThousandHourDc1Sz3 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc2Sz3Null Then
                            CurrentRow.ThousandHourDc2Sz3 = CurrentRow.ThousandHourDc2Sz3 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc3Sz3Null Then
                            CurrentRow.ThousandHourDc3Sz3 = CurrentRow.ThousandHourDc3Sz3 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc4Sz3Null Then
                            CurrentRow.ThousandHourDc4Sz3 = CurrentRow.ThousandHourDc4Sz3 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc5Sz3Null Then
                            CurrentRow.ThousandHourDc5Sz3 = CurrentRow.ThousandHourDc5Sz3 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc1Sz4Null Then
                            CurrentRow.ThousandHourDc1Sz4 = CurrentRow.ThousandHourDc1Sz4 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc2Sz4Null Then
                            CurrentRow.ThousandHourDc2Sz4 = CurrentRow.ThousandHourDc2Sz4 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc3Sz4Null Then
                            CurrentRow.ThousandHourDc3Sz4 = CurrentRow.ThousandHourDc3Sz4 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc4Sz4Null Then
                            CurrentRow.ThousandHourDc4Sz4 = CurrentRow.ThousandHourDc4Sz4 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc5Sz4Null Then
                            CurrentRow.ThousandHourDc5Sz4 = CurrentRow.ThousandHourDc5Sz4 * 0.22417
                        End If
                        ' Sz5 is the last size set; after it come the rotten and sound size-range
                        ' columns.
                        If Not CurrentRow.IsThousandHourDc1Sz5Null Then
                            CurrentRow.ThousandHourDc1Sz5 = CurrentRow.ThousandHourDc1Sz5 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc2Sz5Null Then
                            CurrentRow.ThousandHourDc2Sz5 = CurrentRow.ThousandHourDc2Sz5 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc3Sz5Null Then
                            CurrentRow.ThousandHourDc3Sz5 = CurrentRow.ThousandHourDc3Sz5 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc4Sz5Null Then
                            CurrentRow.ThousandHourDc4Sz5 = CurrentRow.ThousandHourDc4Sz5 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc5Sz5Null Then
                            CurrentRow.ThousandHourDc5Sz5 = CurrentRow.ThousandHourDc5Sz5 * 0.22417
                        End If
                        ' The five rotten size-range columns, from 3_6 to 35_50, get the same
                        ' loading factor as ThRotten, so they stay in the same units as the scaled
                        ' rotten total.
                        If Not CurrentRow.IsTh_3_6_RotNull Then
                            CurrentRow.Th_3_6_Rot = CurrentRow.Th_3_6_Rot * 0.22417
                        End If
                        If Not CurrentRow.IsTh_6_12_RotNull Then
                            CurrentRow.Th_6_12_Rot = CurrentRow.Th_6_12_Rot * 0.22417
                        End If
                        If Not CurrentRow.IsTh_12_20_RotNull Then
                            CurrentRow.Th_12_20_Rot = CurrentRow.Th_12_20_Rot * 0.22417
                        End If
                        If Not CurrentRow.IsTh_20_35_RotNull Then
                            CurrentRow.Th_20_35_Rot = CurrentRow.Th_20_35_Rot * 0.22417
                        End If
                        If Not CurrentRow.IsTh_35_50_RotNull Then
                            CurrentRow.Th_35_50_Rot = CurrentRow.Th_35_50_Rot * 0.22417
                        End If

                        ' The sound size-range columns mirror the rotten ones above: five ranges,
                        ' same factor. Example: a Th_6_12_Snd of 4.0 becomes 0.89668.
                        If Not CurrentRow.IsTh_3_6_SndNull Then
                            CurrentRow.Th_3_6_Snd = CurrentRow.Th_3_6_Snd * 0.22417
                        End If
                        If Not CurrentRow.IsTh_6_12_SndNull Then
                            CurrentRow.Th_6_12_Snd = CurrentRow.Th_6_12_Snd * 0.22417
                        End If
                        If Not CurrentRow.IsTh_12_20_SndNull Then
                            CurrentRow.Th_12_20_Snd = CurrentRow.Th_12_20_Snd * 0.22417
                        End If
                        If Not CurrentRow.IsTh_20_35_SndNull Then
                            CurrentRow.Th_20_35_Snd = CurrentRow.Th_20_35_Snd * 0.22417
                        End If
                        If Not CurrentRow.IsTh_35_50_SndNull Then
                            CurrentRow.Th_35_50_Snd = CurrentRow.Th_35_50_Snd * 0.22417
                        End If


                    Next

                End If

            Else
                ' Strata branch. It applies the same conversion to DataSumFL_Strata, which
                ' FillFL_DataSumStrata rebuilt above, and leaves DataSumFL as it was.
                If radMetric.Checked Then

                    ' Typed row of the strata table. The set of columns converted for it matches
                    ' the non-strata loop column for column.
                    Dim CurrentRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSumFL_StrataRow

                    ' Each strata row is scaled in place, following the same null-skip rule as the
                    ' first loop.
                    For Each CurrentRow In WorkingDataset.DataSumFL_Strata.Rows


                        ' Null columns are skipped to avoid the typed-property exception. Example:
                        ' a TenHr of 8.0 becomes 1.79336.
                        If Not CurrentRow.IsOneHrNull Then
                            CurrentRow.OneHr = CurrentRow.OneHr * 0.22417
                        End If

                        If Not CurrentRow.IsTenHrNull Then
                            CurrentRow.TenHr = CurrentRow.TenHr * 0.22417
                        End If

                        If Not CurrentRow.IsHunHrNull Then
                            CurrentRow.HunHr = CurrentRow.HunHr * 0.22417
                        End If

                        If Not CurrentRow.IsFineWoodNull Then
                            CurrentRow.FineWood = CurrentRow.FineWood * 0.22417
                        End If

                        If Not CurrentRow.IsThSoundNull Then
                            CurrentRow.ThSound = CurrentRow.ThSound * 0.22417
                        End If

                        If Not CurrentRow.IsThRottenNull Then
                            CurrentRow.ThRotten = CurrentRow.ThRotten * 0.22417
                        End If

                        If Not CurrentRow.IsTotalWoodNull Then
                            CurrentRow.TotalWood = CurrentRow.TotalWood * 0.22417
                        End If

                        If Not CurrentRow.IsDuffNull Then
                            CurrentRow.Duff = CurrentRow.Duff * 0.22417
                        End If
                        If Not CurrentRow.IsLitterNull Then
                            CurrentRow.Litter = CurrentRow.Litter * 0.22417
                        End If
                        If Not CurrentRow.IsTotalAllNull Then
                            CurrentRow.TotalAll = CurrentRow.TotalAll * 0.22417
                        End If
                        ' Depths again use 2.54 here; a TotDep of 2.0 becomes 5.08.
                        If Not CurrentRow.IsDuffDepNull Then
                            CurrentRow.DuffDep = CurrentRow.DuffDep * 2.54
                        End If
                        If Not CurrentRow.IsLittDepNull Then
                            CurrentRow.LittDep = CurrentRow.LittDep * 2.54
                        End If
                        If Not CurrentRow.IsTotDepNull Then
                            CurrentRow.TotDep = CurrentRow.TotDep * 2.54
                        End If
                        If Not CurrentRow.IsFuelBedDepNull Then
                            CurrentRow.FuelBedDep = CurrentRow.FuelBedDep * 2.54
                        End If

                        'Adding diameter columns for Large WM 
                        If Not CurrentRow.IsThousandHourDc1Sz1Null Then
                            ' These are the same 25 Dc/Sz columns as in the first loop. A column
                            ' changed in only one loop would leave the strata and non-strata
                            ' reports in different units for that column.
                            CurrentRow.ThousandHourDc1Sz1 = CurrentRow.ThousandHourDc1Sz1 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc2Sz1Null Then
                            CurrentRow.ThousandHourDc2Sz1 = CurrentRow.ThousandHourDc2Sz1 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc3Sz1Null Then
                            CurrentRow.ThousandHourDc3Sz1 = CurrentRow.ThousandHourDc3Sz1 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc4Sz1Null Then
                            CurrentRow.ThousandHourDc4Sz1 = CurrentRow.ThousandHourDc4Sz1 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc5Sz1Null Then
                            CurrentRow.ThousandHourDc5Sz1 = CurrentRow.ThousandHourDc5Sz1 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc1Sz2Null Then
                            CurrentRow.ThousandHourDc1Sz2 = CurrentRow.ThousandHourDc1Sz2 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc2Sz2Null Then
                            CurrentRow.ThousandHourDc2Sz2 = CurrentRow.ThousandHourDc2Sz2 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc3Sz2Null Then
                            CurrentRow.ThousandHourDc3Sz2 = CurrentRow.ThousandHourDc3Sz2 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc4Sz2Null Then
                            CurrentRow.ThousandHourDc4Sz2 = CurrentRow.ThousandHourDc4Sz2 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc5Sz2Null Then
                            CurrentRow.ThousandHourDc5Sz2 = CurrentRow.ThousandHourDc5Sz2 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc1Sz3Null Then
                            CurrentRow.ThousandHourDc1Sz3 = CurrentRow.ThousandHourDc1Sz3 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc2Sz3Null Then
                            CurrentRow.ThousandHourDc2Sz3 = CurrentRow.ThousandHourDc2Sz3 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc3Sz3Null Then
                            CurrentRow.ThousandHourDc3Sz3 = CurrentRow.ThousandHourDc3Sz3 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc4Sz3Null Then
                            CurrentRow.ThousandHourDc4Sz3 = CurrentRow.ThousandHourDc4Sz3 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc5Sz3Null Then
                            CurrentRow.ThousandHourDc5Sz3 = CurrentRow.ThousandHourDc5Sz3 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc1Sz4Null Then
                            CurrentRow.ThousandHourDc1Sz4 = CurrentRow.ThousandHourDc1Sz4 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc2Sz4Null Then
                            CurrentRow.ThousandHourDc2Sz4 = CurrentRow.ThousandHourDc2Sz4 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc3Sz4Null Then
                            CurrentRow.ThousandHourDc3Sz4 = CurrentRow.ThousandHourDc3Sz4 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc4Sz4Null Then
                            CurrentRow.ThousandHourDc4Sz4 = CurrentRow.ThousandHourDc4Sz4 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc5Sz4Null Then
                            CurrentRow.ThousandHourDc5Sz4 = CurrentRow.ThousandHourDc5Sz4 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc1Sz5Null Then
                            CurrentRow.ThousandHourDc1Sz5 = CurrentRow.ThousandHourDc1Sz5 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc2Sz5Null Then
                            CurrentRow.ThousandHourDc2Sz5 = CurrentRow.ThousandHourDc2Sz5 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc3Sz5Null Then
                            CurrentRow.ThousandHourDc3Sz5 = CurrentRow.ThousandHourDc3Sz5 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc4Sz5Null Then
                            CurrentRow.ThousandHourDc4Sz5 = CurrentRow.ThousandHourDc4Sz5 * 0.22417
                        End If
                        If Not CurrentRow.IsThousandHourDc5Sz5Null Then
                            CurrentRow.ThousandHourDc5Sz5 = CurrentRow.ThousandHourDc5Sz5 * 0.22417
                        End If
                        ' The rotten and sound size-range columns below are the last ones
                        ' converted. Any strata column not listed in this loop keeps the units the
                        ' sum produced.
                        If Not CurrentRow.IsTh_3_6_RotNull Then
                            CurrentRow.Th_3_6_Rot = CurrentRow.Th_3_6_Rot * 0.22417
                        End If
                        If Not CurrentRow.IsTh_6_12_RotNull Then
                            CurrentRow.Th_6_12_Rot = CurrentRow.Th_6_12_Rot * 0.22417
                        End If
                        If Not CurrentRow.IsTh_12_20_RotNull Then
                            CurrentRow.Th_12_20_Rot = CurrentRow.Th_12_20_Rot * 0.22417
                        End If
                        If Not CurrentRow.IsTh_20_35_RotNull Then
                            CurrentRow.Th_20_35_Rot = CurrentRow.Th_20_35_Rot * 0.22417
                        End If
                        If Not CurrentRow.IsTh_35_50_RotNull Then
                            CurrentRow.Th_35_50_Rot = CurrentRow.Th_35_50_Rot * 0.22417
                        End If

                        If Not CurrentRow.IsTh_3_6_SndNull Then
                            CurrentRow.Th_3_6_Snd = CurrentRow.Th_3_6_Snd * 0.22417
                        End If
                        ' Same factor as the other sound ranges; a null range is left null while
                        ' the ranges around it are still scaled.
                        If Not CurrentRow.IsTh_6_12_SndNull Then
                            CurrentRow.Th_6_12_Snd = CurrentRow.Th_6_12_Snd * 0.22417
                        End If
                        If Not CurrentRow.IsTh_12_20_SndNull Then
                            CurrentRow.Th_12_20_Snd = CurrentRow.Th_12_20_Snd * 0.22417
                        End If
                        If Not CurrentRow.IsTh_20_35_SndNull Then
                            CurrentRow.Th_20_35_Snd = CurrentRow.Th_20_35_Snd * 0.22417
                        End If
                        If Not CurrentRow.IsTh_35_50_SndNull Then
                            CurrentRow.Th_35_50_Snd = CurrentRow.Th_35_50_Snd * 0.22417
                        End If


                    Next

                End If

            End If

        Catch ex As Exception
            ' The error is logged and then rethrown, so the caller does not go on with tables
            ' that may be cleared, partly refilled or only partly converted.
            ExceptionHandling.LogExceptionInFunction(ex, False)
            ' A bare Throw rethrows the same exception object after logging and keeps its original
            ' stack trace, so the caller sees the failure as coming from the helper that raised
            ' it.
            Throw
        End Try

    End Sub

End Class
End Namespace
