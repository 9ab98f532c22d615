' Builds the density summary tables for a tree-density report in four variants: all life stages or
' seedlings and saplings only, each either pooled or split by species. Every routine first clears
' the shared staging tables in WorkingDataset and builds a list of column names to group by. It
' then runs the fill steps in a fixed order: the data definition, the per-stage detail tables and
' their sums, and finally the plain or strata summary table. A final table is filled only when it
' is empty, and only a table filled by that call is then scaled to metric units when radMetric is
' checked. Any exception stops the sequence and is logged instead of reaching the caller.
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.StringExtensions
Imports PELTALIN.ClassLibrary.DataChecksAndConversions.StringExtensions.StringIsNumericClass
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities
Imports PELTALIN.DataAccessModule.PELTALINDataAccess


Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl


#Region "Class Variables"

#End Region

#Region "Fill Summary Data Grid Functions"


#Region "Fill All Table Types: Pub Functions"

    ''' <summary>
    ''' Fills DataSumTD, or DataSumTD_Strata when StrataReport is True, from tree, sapling and
    ''' seedling data without a species split. WorkingDataset is changed in place. Its staging
    ''' tables are wiped on entry, so anything they held from an earlier build is lost.
    ''' </summary>
    Private Sub FillTDSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal StrataReport As Boolean)

        ' All the steps below sit inside one Try. A failure in any fill step skips the remaining
        ' steps and the metric pass, and the tables are left as far as they got.
        Try
            ' Names are added in the order the fill routines receive them: first six grouping
            ' keys, then four count columns that are summed within each group.
            Dim GroupByList As List(Of String) = New List(Of String)
            ' This flag is set only when this call itself filled the final table. It gates the
            ' metric pass, so a table kept from an earlier call is not multiplied by the unit
            ' factors a second time.
            Dim SummaryFilled As Boolean = False

            ' Only the staging tables are cleared here. DataSumTD and DataSumTD_Strata keep their
            ' rows across calls, which is what the empty checks further down rely on to reuse
            ' them.
            WorkingDataset.DataDefinition.Clear()
            WorkingDataset.TDTree_Data.Clear()
            WorkingDataset.TDSapling_Data.Clear()
            WorkingDataset.TDSeedling_Data.Clear()
            WorkingDataset.DataSumTD_Temp.Clear()


            'Add all the grouping columns to TDTree_Data to the groupby list
            GroupByList.Add(WorkingDataset.TDTree_Data.StrataColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.RegUnitColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.ProjUnitColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.MacroplotColumn.ColumnName)
            ' Both the ordering column and the status text are grouping keys, so one group is
            ' formed per distinct pair of the two together with strata, units and macroplot.
            GroupByList.Add(WorkingDataset.TDTree_Data.MonStatusOrdColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.MonStatusColumn.ColumnName)

            'Add the number columns to sum to the dataset sumtd_temp in order to group, and sum them.
            GroupByList.Add(WorkingDataset.TDTree_Data.PlotCountColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.StrataCountTreesColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.StrataCountSaplingsColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.StrataCountSeedlingsColumn.ColumnName)

            ' This flag is reset before any fill step runs, so a value left by a previous summary
            ' build does not carry into this one.
            _TotalTreeAvgNotAccurate = False

            'Refill the  datatable 'LIST' (summarizes data to be used to add rows to the datasumtd_temp table.
            'This is also populates basic plot monstatus columns with column header info.
            FillDataDefinition(WorkingDataset)
            'Fill the datasumTD_temp table with rows by grouping by the datadefinition column header values.
            FillTDTree_DataTable(WorkingDataset)
            'Fill the DataSumTD_temp columns with data.
            FillTDTree_DataSum(WorkingDataset, GroupByList)

            'Then do the same for the sapling data.
            FillTDSapling_DataTable(WorkingDataset)
            ' Fill sapling summary data on trees/ac in order to do the metric conversion
            FillTDSapling_DataSum(WorkingDataset, GroupByList)

            'Then do the same for the seedling data.
            FillTDSeedling_DataTable(WorkingDataset)
            'Fill seedling summary data on trees/ac in order to do the metric conversion
            FillTDSeedling_DataSum(WorkingDataset, GroupByList)

            ' StrataReport selects the pair of final tables: DataSumTD for the plain report and
            ' DataSumTD_Strata for the strata report. Only one of the two is built or converted
            ' per call.
            If StrataReport = False Then

                ' A DataSumTD that already holds rows is kept as it is. SummaryFilled then stays
                ' False, so the metric pass below is skipped for that table as well.
                If WorkingDataset.DataSumTD.Count = 0 Then
                    'FALSE = use the regular (not macroplot alone) DataSumTD table.
                    FillTD_DataSum(WorkingDataset, GroupByList)
                    ' The metric pass below runs only after this assignment, that is, only on the
                    ' call that filled the table.
                    SummaryFilled = True

                Else
                    'table is already populated no need to refill it.


                End If

            Else  'Read in the strata level data.

                ' The same reuse rule applies to the strata table: if it is non-empty, it is
                ' neither refilled nor converted again.
                If WorkingDataset.DataSumTD_Strata.Count = 0 Then

                    'TRUE = use the Strata version (not macroplot alone) DataSumTD table.
                    FillTD_DataSumStrata(WorkingDataset, GroupByList)
                    SummaryFilled = True

                Else
                    'table is already populated no need to refill it.


                End If

            End If

            ' This is the metric pass. Each numeric column is scaled in place. Every cell is
            ' tested for null first because reading a null cell through a typed DataSet property
            ' throws, and a null cell stays null.
            If StrataReport = False Then

                ' Both conditions must hold: the metric option must be checked and the table must
                ' have been filled by this call. If the table was filled earlier, its values stay
                ' exactly as stored.
                If Me.radMetric.Checked = True AndAlso SummaryFilled Then
                    ' Each row of DataSumTD is scaled once. Nothing is marked on the row, so
                    ' repeating this loop on the same rows would apply the factors twice.
                    For Each row As PELTALINSummaryDataSet.DataSumTDRow In WorkingDataset.DataSumTD.Rows
                        If row.IsMatureNull = False Then
                            ' A per-acre density becomes a per-hectare density through the factor
                            ' 2.471. For example, 100 trees/ac becomes 247.1 trees/ha.
                            row.Mature *= 2.471
                        End If
                        If row.IsSaplingNull = False Then
                            row.Sapling *= 2.471
                        End If
                        If row.IsSeedlingNull = False Then
                            ' Seedling densities are per-acre counts like the mature ones, so they
                            ' take the same factor. For example, 40 seedlings/ac becomes 98.84/ha.
                            row.Seedling *= 2.471
                        End If
                        If row.IsLiveSeedlingNull = False Then
                            ' The live and dead seedling and sapling splits are scaled separately
                            ' from their combined columns, so each stored value is converted on
                            ' its own.
                            row.LiveSeedling *= 2.471
                        End If
                        If row.IsDeadSeedlingNull = False Then
                            row.DeadSeedling *= 2.471
                        End If
                        If row.IsLiveSaplingNull = False Then
                            row.LiveSapling *= 2.471
                        End If
                        If row.IsDeadSaplingNull = False Then
                            row.DeadSapling *= 2.471
                        End If
                        If row.IsSnagNull = False Then
                            ' Snags are counted per acre as well and use the same density factor.
                            row.Snag *= 2.471
                        End If
                        If row.IsTotalNull = False Then
                            ' Total gets the same factor as the other density columns. The scaling
                            ' is linear, so if Total equalled the sum of its parts before the
                            ' pass, it still does afterwards.
                            row.Total *= 2.471
                        End If
                        If row.IsBANull = False Then
                            ' Basal area moves from square feet per acre to square metres per
                            ' hectare. The factor 0.229568 is 0.09290304 m² per ft² times 2.471.
                            ' For example, 10 ft²/ac becomes 2.29568 m²/ha.
                            row.BA *= 0.229568
                        End If
                        If row.IsLiCrBHtNull = False Then
                            ' The height-type columns from here to Height (live crown base, crown
                            ' fuel base, scorch, char and height) go from feet to metres. For
                            ' example, 20 ft becomes 6.096 m.
                            row.LiCrBHt *= 0.3048
                        End If
                        If row.IsCrFuBHtNull = False Then
                            row.CrFuBHt *= 0.3048
                        End If
                        If row.IsScorchHtNull = False Then
                            row.ScorchHt *= 0.3048
                        End If
                        If row.IsCharHtNull = False Then
                            row.CharHt *= 0.3048
                        End If
                        If row.IsHeightNull = False Then
                            row.Height *= 0.3048
                        End If
                        If row.IsQMDNull = False Then
                            ' QMD goes from inches to centimetres. For example, 8 in becomes 20.32
                            ' cm.
                            row.QMD *= 2.54
                        End If
                        If row.IsDBH2SumNull = False Then
                            ' DBH2Sum holds squared diameters, so it takes the square of the inch
                            ' factor, 6.4516. For example, a sum of 100 in² becomes 645.16 cm².
                            row.DBH2Sum *= 2.54 * 2.54
                        End If
                        If row.IsBASaplingNull = False Then
                            ' Sapling basal area uses the same area-per-area factor as BA.
                            row.BASapling *= 0.229568
                        End If
                    Next
                End If

            Else  'Read in the strata level data.

                ' This loop mirrors the one above for DataSumTD_StrataRow with identical factors.
                ' A change to any factor has to be made in every loop in this file to keep the
                ' reports consistent.
                If Me.radMetric.Checked = True AndAlso SummaryFilled Then
                    ' The row type differs from the plain loop, so the two loops cannot share one
                    ' row variable even though they touch the same column names.
                    For Each row As PELTALINSummaryDataSet.DataSumTD_StrataRow In WorkingDataset.DataSumTD_Strata.Rows
                        If row.IsMatureNull = False Then
                            row.Mature *= 2.471
                        End If
                        If row.IsSaplingNull = False Then
                            row.Sapling *= 2.471
                        End If
                        If row.IsSeedlingNull = False Then
                            row.Seedling *= 2.471
                        End If
                        If row.IsLiveSeedlingNull = False Then
                            row.LiveSeedling *= 2.471
                        End If
                        If row.IsDeadSeedlingNull = False Then
                            row.DeadSeedling *= 2.471
                        End If
                        If row.IsLiveSaplingNull = False Then
                            row.LiveSapling *= 2.471
                        End If
                        If row.IsDeadSaplingNull = False Then
                            row.DeadSapling *= 2.471
                        End If
                        If row.IsSnagNull = False Then
                            row.Snag *= 2.471
                        End If
                        If row.IsTotalNull = False Then
                            row.Total *= 2.471
                        End If
                        If row.IsBANull = False Then
                            row.BA *= 0.229568
                        End If
                        If row.IsLiCrBHtNull = False Then
                            row.LiCrBHt *= 0.3048
                        End If
                        If row.IsCrFuBHtNull = False Then
                            row.CrFuBHt *= 0.3048
                        End If
                        If row.IsScorchHtNull = False Then
                            row.ScorchHt *= 0.3048
                        End If
                        If row.IsCharHtNull = False Then
                            row.CharHt *= 0.3048
                        End If
                        If row.IsHeightNull = False Then
                            row.Height *= 0.3048
                        End If
                        If row.IsQMDNull = False Then
                            row.QMD *= 2.54
                        End If
                        If row.IsDBH2SumNull = False Then
                            row.DBH2Sum *= 2.54 * 2.54
                        End If
                        If row.IsBASaplingNull = False Then
                            row.BASapling *= 0.229568
                        End If
                    Next
                End If
            End If

        Catch ex As Exception

            ' The exception is logged and not rethrown. The caller carries on with whatever the
            ' tables hold at that point, possibly partly filled and unconverted.
            LogExceptionInFunction(ex, False)

        End Try
    End Sub


    ''' <summary>
    ''' This is the species version of FillTDSummaryData. It runs the same steps in the same order,
    ''' but the group list also carries the species key and names, and the results go to
    ''' DataSumTDSpp or DataSumTDSpp_Strata.
    ''' </summary>
    Private Sub FillTDSppSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal StrataReport As Boolean)

        Try
            Dim GroupByList As List(Of String) = New List(Of String)
            Dim SummaryFilled As Boolean = False

            ' The shared staging tables are cleared here just as in the pooled routine. Running
            ' the pooled and species routines one after the other therefore rebuilds the staging
            ' data each time.
            WorkingDataset.DataDefinition.Clear()
            WorkingDataset.TDTree_Data.Clear()
            WorkingDataset.TDSapling_Data.Clear()
            WorkingDataset.TDSeedling_Data.Clear()
            WorkingDataset.DataSumTD_Temp.Clear()


            'Add all the grouping columns to TDTree_Data to the groupby list
            GroupByList.Add(WorkingDataset.TDTree_Data.StrataColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.RegUnitColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.ProjUnitColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.MacroplotColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.MonStatusOrdColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.MonStatusColumn.ColumnName)

            ' The species GUID and its names come after the six location and status keys and
            ' before the count columns, so each summary row stands for one species within each
            ' group.
            GroupByList.Add(WorkingDataset.TDTree_Data.Spp_GUIDColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.SpeciesColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.CommNameColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.SciNameColumn.ColumnName)

            'Add the number columns to sum to the dataset sumtd_temp in order to group, and sum them.
            GroupByList.Add(WorkingDataset.TDTree_Data.PlotCountColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.StrataCountTreesColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.StrataCountSaplingsColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.StrataCountSeedlingsColumn.ColumnName)

            ' This flag is reset for the same reason as in the pooled routine: a value left by an
            ' earlier build must not carry into this one.
            _TotalTreeAvgNotAccurate = False

            'Refill the  datatable 'LIST' (summarizes data to be used to add rows to the datasumtd_temp table.
            'This is also populates basic plot monstatus columns with column header info.
            FillDataDefinition(WorkingDataset)
            'Fill the datasumTD_temp table with rows by grouping by the datadefinition column header values.
            FillTDTree_DataTable(WorkingDataset)
            'Fill the DataSumTD_temp columns with data.
            FillTDTree_DataSum(WorkingDataset, GroupByList)

            'Then do the same for the sapling data.
            FillTDSapling_DataTable(WorkingDataset)
            ' Fill sapling summary data on trees/ac in order to do the metric conversion
            FillTDSapling_DataSum(WorkingDataset, GroupByList)

            'Then do the same for the seedling data.
            FillTDSeedling_DataTable(WorkingDataset)
            'Fill seedling summary data on trees/ac in order to do the metric conversion
            FillTDSeedling_DataSum(WorkingDataset, GroupByList)

            ' As in the pooled routine, StrataReport decides which species table is built and
            ' converted.
            If StrataReport = False Then

                ' A non-empty DataSumTDSpp is reused without refilling. Because SummaryFilled
                ' stays False, it is not converted again either.
                If WorkingDataset.DataSumTDSpp.Count = 0 Then
                    'FALSE = use the regular (not macroplot alone) DataSumTDSpp table.
                    FillTDSpp_DataSum(WorkingDataset, GroupByList)
                    SummaryFilled = True

                Else
                    'Table has already been populated.
                End If

            Else  'Read in the strata level data.

                ' The strata species table follows the same fill-once rule.
                If WorkingDataset.DataSumTDSpp_Strata.Count = 0 Then

                    FillTDSpp_DataSumStrata(WorkingDataset, GroupByList)
                    SummaryFilled = True

                Else

                    'Table has already been populated.
                End If

            End If

            If StrataReport = False Then

                If Me.radMetric.Checked = True AndAlso SummaryFilled Then
                    ' Same unit factors as in FillTDSummaryData: 2.471 for densities, 0.229568 for
                    ' basal areas, 0.3048 for heights, 2.54 for QMD and its square for DBH2Sum.
                    For Each row As PELTALINSummaryDataSet.DataSumTDSppRow In WorkingDataset.DataSumTDSpp.Rows
                        If row.IsMatureNull = False Then
                            row.Mature *= 2.471
                        End If
                        If row.IsSaplingNull = False Then
                            row.Sapling *= 2.471
                        End If
                        If row.IsSeedlingNull = False Then
                            row.Seedling *= 2.471
                        End If
                        If row.IsLiveSeedlingNull = False Then
                            row.LiveSeedling *= 2.471
                        End If
                        If row.IsDeadSeedlingNull = False Then
                            row.DeadSeedling *= 2.471
                        End If
                        If row.IsLiveSaplingNull = False Then
                            row.LiveSapling *= 2.471
                        End If
                        If row.IsDeadSaplingNull = False Then
                            row.DeadSapling *= 2.471
                        End If
                        If row.IsSnagNull = False Then
                            row.Snag *= 2.471
                        End If
                        If row.IsTotalNull = False Then
                            row.Total *= 2.471
                        End If
                        If row.IsBANull = False Then
                            ' For example, a species basal area of 5 ft²/ac becomes 1.14784 m²/ha.
                            row.BA *= 0.229568
                        End If
                        If row.IsLiCrBHtNull = False Then
                            row.LiCrBHt *= 0.3048
                        End If
                        If row.IsCrFuBHtNull = False Then
                            row.CrFuBHt *= 0.3048
                        End If
                        If row.IsScorchHtNull = False Then
                            row.ScorchHt *= 0.3048
                        End If
                        If row.IsCharHtNull = False Then
                            row.CharHt *= 0.3048
                        End If
                        If row.IsHeightNull = False Then
                            row.Height *= 0.3048
                        End If
                        If row.IsQMDNull = False Then
                            row.QMD *= 2.54
                        End If
                        If row.IsDBH2SumNull = False Then
                            ' Squared diameters take 2.54 × 2.54 = 6.4516. For example, 50 in²
                            ' becomes 322.58 cm².
                            row.DBH2Sum *= 2.54 * 2.54
                        End If
                        If row.IsBASaplingNull = False Then
                            row.BASapling *= 0.229568
                        End If
                    Next
                End If

            Else  'Read in the strata level data.

                ' The strata species rows get the same conversion, again only when this call
                ' filled the table.
                If Me.radMetric.Checked = True AndAlso SummaryFilled Then
                    ' Each DataSumTDSpp_StrataRow has the same set of convertible columns as the
                    ' other row types, and each is scaled only when it is not null.
                    For Each row As PELTALINSummaryDataSet.DataSumTDSpp_StrataRow In WorkingDataset.DataSumTDSpp_Strata.Rows
                        If row.IsMatureNull = False Then
                            row.Mature *= 2.471
                        End If
                        If row.IsSaplingNull = False Then
                            row.Sapling *= 2.471
                        End If
                        If row.IsSeedlingNull = False Then
                            row.Seedling *= 2.471
                        End If
                        If row.IsLiveSeedlingNull = False Then
                            row.LiveSeedling *= 2.471
                        End If
                        If row.IsDeadSeedlingNull = False Then
                            row.DeadSeedling *= 2.471
                        End If
                        If row.IsLiveSaplingNull = False Then
                            row.LiveSapling *= 2.471
                        End If
                        If row.IsDeadSaplingNull = False Then
                            row.DeadSapling *= 2.471
                        End If
                        If row.IsSnagNull = False Then
                            row.Snag *= 2.471
                        End If
                        If row.IsTotalNull = False Then
                            row.Total *= 2.471
                        End If
                        If row.IsBANull = False Then
                            row.BA *= 0.229568
                        End If
                        If row.IsLiCrBHtNull = False Then
                            row.LiCrBHt *= 0.3048
                        End If
                        If row.IsCrFuBHtNull = False Then
                            row.CrFuBHt *= 0.3048
                        End If
                        If row.IsScorchHtNull = False Then
                            row.ScorchHt *= 0.3048
                        End If
                        If row.IsCharHtNull = False Then
                            row.CharHt *= 0.3048
                        End If
                        If row.IsHeightNull = False Then
                            row.Height *= 0.3048
                        End If
                        If row.IsQMDNull = False Then
                            row.QMD *= 2.54
                        End If
                        If row.IsDBH2SumNull = False Then
                            row.DBH2Sum *= 2.54 * 2.54
                        End If
                        If row.IsBASaplingNull = False Then
                            row.BASapling *= 0.229568
                        End If
                    Next
                End If

            End If

        Catch ex As Exception

            ' The exception is logged and not rethrown, the same handling as in the other three
            ' routines.
            LogExceptionInFunction(ex, False)

        End Try
    End Sub


#Region "Fill All Summary tables for SeedSap Only"

    ''' <summary>
    ''' This is the seedling and sapling version. It never calls FillTDTree_DataTable or
    ''' FillTDTree_DataSum, so no tree staging rows are built, and it writes to the same final
    ''' tables as FillTDSummaryData. Because both skip filling when those tables hold rows,
    ''' whichever of the two runs first on a dataset decides their contents until the tables are
    ''' cleared elsewhere.
    ''' </summary>
    Private Sub FillSeedSapSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal StrataReport As Boolean)

        Try

            Dim GroupByList As List(Of String) = New List(Of String)
            Dim SummaryFilled As Boolean = False

            ' The tree staging table is cleared here even though this routine never refills it, so
            ' it stays empty for the rest of this build.
            WorkingDataset.DataDefinition.Clear()
            WorkingDataset.TDTree_Data.Clear()
            WorkingDataset.TDSapling_Data.Clear()
            WorkingDataset.TDSeedling_Data.Clear()
            WorkingDataset.DataSumTD_Temp.Clear()

            ' Unlike the all-stages routines, PlotCount sits second here, right after Strata, and
            ' the three StrataCount columns are not in the list.
            GroupByList.Add(WorkingDataset.TDTree_Data.StrataColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.PlotCountColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.RegUnitColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.ProjUnitColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.MacroplotColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.MonStatusOrdColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.MonStatusColumn.ColumnName)

            ' The data definition is filled before the sapling and seedling steps, in the same
            ' position as in the all-stages routines.
            FillDataDefinition(WorkingDataset)

            'Then do the same for the sapling data.
            FillTDSapling_DataTable(WorkingDataset)

            ' Fill sapling summary data on trees/ac in order to do the metric conversion
            FillTDSapling_DataSum(WorkingDataset, GroupByList)

            'Then do the same for the seedling data.
            FillTDSeedling_DataTable(WorkingDataset)

            'Fill seedling summary data on trees/ac in order to do the metric conversion
            FillTDSeedling_DataSum(WorkingDataset, GroupByList)

            ' StrataReport chooses between DataSumTD and DataSumTD_Strata, the same tables the
            ' all-stages pooled routine uses.
            If StrataReport = False Then

                ' If DataSumTD already holds rows, for instance from an earlier all-stages build,
                ' it is kept as is and left unconverted by this call.
                If WorkingDataset.DataSumTD.Count = 0 Then
                    'FALSE = use the regular (not macroplot alone) DataSumTD table.
                    FillTD_DataSum(WorkingDataset, GroupByList)
                    SummaryFilled = True

                Else
                    'Table was populated already no need to refill it.

                End If

            Else  'Read in the strata level data.

                ' The same keep-if-populated rule applies to the strata table.
                If WorkingDataset.DataSumTD_Strata.Count = 0 Then

                    'TRUE = use the Strata version (not macroplot alone) DataSumTD table.
                    FillTD_DataSumStrata(WorkingDataset, GroupByList)
                    SummaryFilled = True

                Else
                    'table is already populated no need to refill it.


                End If

            End If

            ' The metric pass uses the same columns and factors as FillTDSummaryData. Mature and
            ' the tree-based columns are scaled whenever they hold values, even though this
            ' routine filled no tree staging data.
            If StrataReport = False Then

                ' Conversion is skipped whenever the table was reused, so a reused table keeps
                ' whatever units it was stored in.
                If Me.radMetric.Checked = True AndAlso SummaryFilled Then
                    For Each row As PELTALINSummaryDataSet.DataSumTDRow In WorkingDataset.DataSumTD.Rows
                        If row.IsMatureNull = False Then
                            ' For example, 100 per acre becomes 247.1 per hectare.
                            row.Mature *= 2.471
                        End If
                        If row.IsSaplingNull = False Then
                            row.Sapling *= 2.471
                        End If
                        If row.IsSeedlingNull = False Then
                            row.Seedling *= 2.471
                        End If
                        If row.IsLiveSeedlingNull = False Then
                            row.LiveSeedling *= 2.471
                        End If
                        If row.IsDeadSeedlingNull = False Then
                            row.DeadSeedling *= 2.471
                        End If
                        If row.IsLiveSaplingNull = False Then
                            row.LiveSapling *= 2.471
                        End If
                        If row.IsDeadSaplingNull = False Then
                            row.DeadSapling *= 2.471
                        End If
                        If row.IsSnagNull = False Then
                            row.Snag *= 2.471
                        End If
                        If row.IsTotalNull = False Then
                            row.Total *= 2.471
                        End If
                        If row.IsBANull = False Then
                            ' For example, 10 ft²/ac becomes 2.29568 m²/ha.
                            row.BA *= 0.229568
                        End If
                        If row.IsLiCrBHtNull = False Then
                            row.LiCrBHt *= 0.3048
                        End If
                        If row.IsCrFuBHtNull = False Then
                            row.CrFuBHt *= 0.3048
                        End If
                        If row.IsScorchHtNull = False Then
                            row.ScorchHt *= 0.3048
                        End If
                        If row.IsCharHtNull = False Then
                            row.CharHt *= 0.3048
                        End If
                        If row.IsHeightNull = False Then
                            ' For example, 20 ft becomes 6.096 m.
                            row.Height *= 0.3048
                        End If
                        If row.IsQMDNull = False Then
                            row.QMD *= 2.54
                        End If
                        If row.IsDBH2SumNull = False Then
                            ' For example, 100 in² becomes 645.16 cm².
                            row.DBH2Sum *= 2.54 * 2.54
                        End If
                        If row.IsBASaplingNull = False Then
                            row.BASapling *= 0.229568
                        End If
                    Next
                End If

            Else  'Read in the strata level data.

                ' This is the strata counterpart of the loop above, with the same factors.
                If Me.radMetric.Checked = True AndAlso SummaryFilled Then
                    ' Each row of DataSumTD_Strata filled by this call is scaled exactly once.
                    For Each row As PELTALINSummaryDataSet.DataSumTD_StrataRow In WorkingDataset.DataSumTD_Strata.Rows
                        If row.IsMatureNull = False Then
                            row.Mature *= 2.471
                        End If
                        If row.IsSaplingNull = False Then
                            row.Sapling *= 2.471
                        End If
                        If row.IsSeedlingNull = False Then
                            row.Seedling *= 2.471
                        End If
                        If row.IsLiveSeedlingNull = False Then
                            row.LiveSeedling *= 2.471
                        End If
                        If row.IsDeadSeedlingNull = False Then
                            row.DeadSeedling *= 2.471
                        End If
                        If row.IsLiveSaplingNull = False Then
                            row.LiveSapling *= 2.471
                        End If
                        If row.IsDeadSaplingNull = False Then
                            row.DeadSapling *= 2.471
                        End If
                        If row.IsSnagNull = False Then
                            row.Snag *= 2.471
                        End If
                        If row.IsTotalNull = False Then
                            row.Total *= 2.471
                        End If
                        If row.IsBANull = False Then
                            row.BA *= 0.229568
                        End If
                        If row.IsLiCrBHtNull = False Then
                            row.LiCrBHt *= 0.3048
                        End If
                        If row.IsCrFuBHtNull = False Then
                            row.CrFuBHt *= 0.3048
                        End If
                        If row.IsScorchHtNull = False Then
                            row.ScorchHt *= 0.3048
                        End If
                        If row.IsCharHtNull = False Then
                            row.CharHt *= 0.3048
                        End If
                        If row.IsHeightNull = False Then
                            row.Height *= 0.3048
                        End If
                        If row.IsQMDNull = False Then
                            row.QMD *= 2.54
                        End If
                        If row.IsDBH2SumNull = False Then
                            row.DBH2Sum *= 2.54 * 2.54
                        End If
                        If row.IsBASaplingNull = False Then
                            row.BASapling *= 0.229568
                        End If
                    Next
                End If

            End If

        Catch ex As Exception

            ' The exception is logged and not rethrown, so a partly built summary can remain in
            ' WorkingDataset.
            LogExceptionInFunction(ex, False)

        End Try
    End Sub


    ''' <summary>
    ''' This is the species version of the seedling and sapling routine. It skips the tree steps and
    ''' fills DataSumTDSpp or DataSumTDSpp_Strata, which are also the targets of
    ''' FillTDSppSummaryData, so the same first-filler-wins rule applies between the two.
    ''' </summary>
    Private Sub FillSeedSapSppSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal StrataReport As Boolean)

        Try

            Dim GroupByList As List(Of String) = New List(Of String)
            Dim SummaryFilled As Boolean = False

            ' The same five staging tables are cleared as in every routine here, so the tree
            ' staging table ends up empty for this build.
            WorkingDataset.DataDefinition.Clear()
            WorkingDataset.TDTree_Data.Clear()
            WorkingDataset.TDSapling_Data.Clear()
            WorkingDataset.TDSeedling_Data.Clear()
            WorkingDataset.DataSumTD_Temp.Clear()

            ' PlotCount is again placed second and the StrataCount columns are omitted, matching
            ' FillSeedSapSummaryData rather than the all-stages routines.
            GroupByList.Add(WorkingDataset.TDTree_Data.StrataColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.PlotCountColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.RegUnitColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.ProjUnitColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.MacroplotColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.MonStatusOrdColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.MonStatusColumn.ColumnName)

            ' With the species key and names added, each row of the species table covers one
            ' species within each strata, unit, macroplot and status group.
            GroupByList.Add(WorkingDataset.TDTree_Data.Spp_GUIDColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.SpeciesColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.CommNameColumn.ColumnName)
            GroupByList.Add(WorkingDataset.TDTree_Data.SciNameColumn.ColumnName)

            ' The data definition is filled first, before the sapling and seedling staging steps.
            FillDataDefinition(WorkingDataset)

            'Then do the same for the sapling data.
            FillTDSapling_DataTable(WorkingDataset)

            ' Fill sapling summary data on trees/ac in order to do the metric conversion
            FillTDSapling_DataSum(WorkingDataset, GroupByList)

            'Then do the same for the seedling data.
            FillTDSeedling_DataTable(WorkingDataset)

            'Fill seedling summary data on trees/ac in order to do the metric conversion
            FillTDSeedling_DataSum(WorkingDataset, GroupByList)

            ' StrataReport selects the plain or the strata species table.
            If StrataReport = False Then

                ' A populated DataSumTDSpp is reused unchanged and is not converted by this call.
                If WorkingDataset.DataSumTDSpp.Count = 0 Then
                    'FALSE = use the regular (not macroplot alone) DataSumTDSpp table.
                    FillTDSpp_DataSum(WorkingDataset, GroupByList)
                    SummaryFilled = True

                Else
                    'Table was already filled so no need to refill it.


                End If

            Else  'Read in the strata level data.

                ' The strata species table is likewise filled only when empty.
                If WorkingDataset.DataSumTDSpp_Strata.Count = 0 Then

                    'TRUE = use the Strata version (not macroplot alone) DataSumTDSpp table.
                    FillTDSpp_DataSumStrata(WorkingDataset, GroupByList)
                    SummaryFilled = True

                Else

                    'The table was already populated no need to refill it.

                End If

            End If

            ' The metric pass applies the density, basal area, height and QMD factors to whichever
            ' species table this call filled.
            If StrataReport = False Then

                ' Both conditions are required: the metric option must be checked and the table
                ' must have been filled here.
                If Me.radMetric.Checked = True AndAlso SummaryFilled Then
                    For Each row As PELTALINSummaryDataSet.DataSumTDSppRow In WorkingDataset.DataSumTDSpp.Rows
                        If row.IsMatureNull = False Then
                            ' For example, 100 per acre becomes 247.1 per hectare.
                            row.Mature *= 2.471
                        End If
                        If row.IsSaplingNull = False Then
                            row.Sapling *= 2.471
                        End If
                        If row.IsSeedlingNull = False Then
                            row.Seedling *= 2.471
                        End If
                        If row.IsLiveSeedlingNull = False Then
                            row.LiveSeedling *= 2.471
                        End If
                        If row.IsDeadSeedlingNull = False Then
                            row.DeadSeedling *= 2.471
                        End If
                        If row.IsLiveSaplingNull = False Then
                            row.LiveSapling *= 2.471
                        End If
                        If row.IsDeadSaplingNull = False Then
                            row.DeadSapling *= 2.471
                        End If
                        If row.IsSnagNull = False Then
                            row.Snag *= 2.471
                        End If
                        If row.IsTotalNull = False Then
                            row.Total *= 2.471
                        End If
                        If row.IsBANull = False Then
                            ' For example, 10 ft²/ac becomes 2.29568 m²/ha.
                            row.BA *= 0.229568
                        End If
                        If row.IsLiCrBHtNull = False Then
                            row.LiCrBHt *= 0.3048
                        End If
                        If row.IsCrFuBHtNull = False Then
                            row.CrFuBHt *= 0.3048
                        End If
                        If row.IsScorchHtNull = False Then
                            row.ScorchHt *= 0.3048
                        End If
                        If row.IsCharHtNull = False Then
                            row.CharHt *= 0.3048
                        End If
                        If row.IsHeightNull = False Then
                            row.Height *= 0.3048
                        End If
                        If row.IsQMDNull = False Then
                            ' For example, 8 in becomes 20.32 cm.
                            row.QMD *= 2.54
                        End If
                        If row.IsBASaplingNull = False Then
                            row.BASapling *= 0.229568
                        End If
                    Next
                End If

            Else  'Read in the strata level data.

                ' The strata species rows are converted under the same two conditions.
                If Me.radMetric.Checked = True AndAlso SummaryFilled Then
                    ' Every DataSumTDSpp_Strata row filled by this call is scaled once, and null
                    ' cells are skipped.
                    For Each row As PELTALINSummaryDataSet.DataSumTDSpp_StrataRow In WorkingDataset.DataSumTDSpp_Strata.Rows
                        If row.IsMatureNull = False Then
                            row.Mature *= 2.471
                        End If
                        If row.IsSaplingNull = False Then
                            row.Sapling *= 2.471
                        End If
                        If row.IsSeedlingNull = False Then
                            row.Seedling *= 2.471
                        End If
                        If row.IsLiveSeedlingNull = False Then
                            row.LiveSeedling *= 2.471
                        End If
                        If row.IsDeadSeedlingNull = False Then
                            row.DeadSeedling *= 2.471
                        End If
                        If row.IsLiveSaplingNull = False Then
                            row.LiveSapling *= 2.471
                        End If
                        If row.IsDeadSaplingNull = False Then
                            row.DeadSapling *= 2.471
                        End If
                        If row.IsSnagNull = False Then
                            row.Snag *= 2.471
                        End If
                        If row.IsTotalNull = False Then
                            row.Total *= 2.471
                        End If
                        If row.IsBANull = False Then
                            row.BA *= 0.229568
                        End If
                        If row.IsLiCrBHtNull = False Then
                            row.LiCrBHt *= 0.3048
                        End If
                        If row.IsCrFuBHtNull = False Then
                            row.CrFuBHt *= 0.3048
                        End If
                        If row.IsScorchHtNull = False Then
                            row.ScorchHt *= 0.3048
                        End If
                        If row.IsCharHtNull = False Then
                            row.CharHt *= 0.3048
                        End If
                        If row.IsHeightNull = False Then
                            row.Height *= 0.3048
                        End If
                        If row.IsQMDNull = False Then
                            row.QMD *= 2.54
                        End If
                        If row.IsBASaplingNull = False Then
                            row.BASapling *= 0.229568
                        End If
                    Next
                End If

            End If

        Catch ex As Exception
            ' Any failure above ends here. It is logged, and the method returns normally with the
            ' tables as they stand.
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region


#End Region


#End Region


End Class
End Namespace
