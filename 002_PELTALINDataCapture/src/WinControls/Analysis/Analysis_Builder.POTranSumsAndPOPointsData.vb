' Builds the point-intercept summary tables of a PELTALINSummaryDataSet by first flattening
' captured sample data into one row per recorded attribute, then collapsing sorted rows into group
' averages. FillPOPointsSummaryData drives the points path: it assembles a list of metadata group
' columns, fills the detail table through FillPOPoints_DataTable, hands that same list to the sum
' fillers, picks the plain or strata summary, and rescales heights when the metric option is
' chosen. FillPOTran_DataSum and FillPOTran_DataSumStrata read POTran_TranSum, sort it by the
' group columns, and emit one summary row each time the group values change. Every method catches
' and logs its own exceptions, so rows added before a failure stay in the dataset.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataCapture.WinControls.Analysis.Enums
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataCapture.CStackUndoManager
Imports PELTALIN.DataCapture.WinControls.Analysis.StackUndoPELTALIN

Imports PELTALIN.StatisticalAnalysis
Imports PELTALIN.StatisticalAnalysis.Estimator
Imports PELTALIN.StatisticalAnalysis.StatisticalAnalysisDataModel



Namespace WinControls.Analysis

    Partial Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Stack Undo/Redo Functions"

#End Region

#Region "Summary Data Functions"

#Region "Function FillPOTran_DataSum"
        ''' <summary>
        ''' Collapses POTran_TranSum into DataSumPOTran with one row per distinct combination of the
        ''' remaining group columns. It works as a single pass over a sorted copy: consecutive rows
        ''' with equal group values belong to one open summary row, and that row is closed, averaged
        ''' and added when a different combination appears or the input ends. Cover is averaged over
        ''' the transect count and height over the rows that had a height.
        ''' </summary>
        Private Sub FillPOTran_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            Try
                Dim sortExpression As New System.Text.StringBuilder
                Dim WorkingPOTran_DataSumRow As PELTALINSummaryDataSet.DataSumPOTranRow = Nothing
                ' Stays False for the first row because no summary row is open yet, which forces a
                ' new summary row to be started.
                Dim mergeToPrevious As Boolean = False

                'Remove the group columns that are related to the data
                If (groupColumns.Contains(WorkingDataset.POTran_TranSum.NumTranColumn.ColumnName)) Then
                    ' groupColumns is a reference to the caller's list, so these removals also
                    ' shrink the list the caller holds. Without them each transect or transect
                    ' count would form its own group instead of being averaged away.
                    groupColumns.Remove(WorkingDataset.POTran_TranSum.NumTranColumn.ColumnName)
                End If

                If (groupColumns.Contains(WorkingDataset.POTran_TranSum.NumPtsTranColumn.ColumnName)) Then
                    groupColumns.Remove(WorkingDataset.POTran_TranSum.NumPtsTranColumn.ColumnName)
                End If
                If (groupColumns.Contains(WorkingDataset.POTran_TranSum.TransectColumn.ColumnName)) Then
                    groupColumns.Remove(WorkingDataset.POTran_TranSum.TransectColumn.ColumnName)
                End If

                'Build the sort expression for the dataview
                For Each currentColumn As String In groupColumns
                    ' Produces an expression such as "Strata ASC, Macroplot ASC". When every
                    ' column has been removed the expression is empty and the view stays unsorted.
                    If (sortExpression.Length > 0) Then
                        sortExpression.Append(", ")
                    End If
                    sortExpression.Append(currentColumn)
                    sortExpression.Append(" ASC")
                Next

                'Sort the dataview
                WorkingDataset.POTran_TranSum.DefaultView.Sort = sortExpression.ToString
                'Gets the dataview from the table
                Dim dvWorking As DataView = WorkingDataset.POTran_TranSum.DefaultView
                'From the dataview we can retrieve a sorted table
                Dim dtWorking As DataTable = dvWorking.ToTable()

                ' These accumulators hold the totals for the currently open summary row and are
                ' reset each time a new one starts.
                Dim NumTransect As Integer
                Dim CoverSum As Double
                Dim HeightSum As Double
                Dim NumHeight As Integer

                'Go through each row in the sorted table. 
                'It will add a new row as soon as there is a change in data from one row.
                For Each currentDataRow As DataRow In dtWorking.Rows
                    ' With no group columns the inner loop never runs, mergeToPrevious stays True
                    ' and every input row folds into a single summary row.
                    mergeToPrevious = False
                    If (WorkingPOTran_DataSumRow IsNot Nothing) Then
                        mergeToPrevious = True
                        ' The columns are compared in order and the loop stops at the first
                        ' mismatch; a single differing column is enough to close the current
                        ' group.
                        For Each col As String In groupColumns
                            mergeToPrevious = CompareColumnValues(currentDataRow.Item(col), CType(WorkingPOTran_DataSumRow, DataRow).Item(col))
                            If (mergeToPrevious = False) Then
                                Exit For
                            End If
                        Next

                        ' Need to add the new row
                        If (mergeToPrevious = False) Then

                            ' Need to do the averages here ?
                            If (NumTransect = 0) Then
                                ' Do nothing'
                            Else
                                ' The divisor is the NumTran of the group's first row, not the
                                ' number of rows merged. For example, covers 10, 20 and 30 with
                                ' NumTran 5 give 60 / 5 = 12. When NumTran is 0 or null, Cover is
                                ' left unset instead of dividing by zero.
                                WorkingPOTran_DataSumRow.Cover = CoverSum / NumTransect
                            End If

                            If (NumHeight = 0) Then
                                ' Do nothing'
                            Else
                                ' Height is a plain mean of the non-null heights, so heights 2,
                                ' null and 4 give 6 / 2 = 3.
                                WorkingPOTran_DataSumRow.Height = HeightSum / NumHeight
                            End If

                            ' The row is only attached to the table here, after its averages are
                            ' final. Until then it exists only as the detached row returned by
                            ' NewDataSumPOTranRow.
                            WorkingDataset.DataSumPOTran.AddDataSumPOTranRow(WorkingPOTran_DataSumRow)
                        End If
                    End If

                    If (mergeToPrevious = False) Then
                        ' Create new row events.
                        WorkingPOTran_DataSumRow = WorkingDataset.DataSumPOTran.NewDataSumPOTranRow
                        ' Group values are copied from the row that opens the group. DBNull values
                        ' are skipped, so those columns keep whatever default the new row has.
                        For Each col As String In groupColumns
                            If (Not IsDBNull(currentDataRow.Item(col))) Then
                                CType(WorkingPOTran_DataSumRow, DataRow).Item(col) = (currentDataRow.Item(col))
                            End If
                        Next
                        CoverSum = 0.0
                        HeightSum = 0.0
                        NumHeight = 0
                        ' Set the number of transects
                        If (currentDataRow.IsNull("NumTran")) Then
                            ' A null NumTran is treated as zero, which later suppresses the cover
                            ' average for this group.
                            NumTransect = 0
                        Else
                            NumTransect = CType(currentDataRow.Item("NumTran"), Global.System.Int32)
                        End If
                    End If

                    ' Every row in the group adds to the cover total, including the row that
                    ' opened it, because this runs after the new-row branch.
                    If (Not (currentDataRow.IsNull("Cover"))) Then
                        CoverSum = CoverSum + CDbl(currentDataRow.Item("Cover"))
                    End If

                    ' Check for the height
                    If (Not (currentDataRow.IsNull("Height"))) Then
                        ' NumHeight counts only rows with a height, so null heights lower neither
                        ' the sum nor the divisor.
                        HeightSum = HeightSum + CDbl(currentDataRow.Item("Height"))
                        NumHeight = NumHeight + 1
                    End If

                Next

                ' Add the last row'
                If (Not WorkingPOTran_DataSumRow Is Nothing) Then
                    ' The loop only closes a group when the next group begins, so the final group
                    ' is finished here using the same averaging rules. An empty input leaves the
                    ' row Nothing and adds nothing.
                    If (NumTransect = 0) Then
                        ' Do nothing'
                    Else
                        WorkingPOTran_DataSumRow.Cover = CoverSum / NumTransect
                    End If

                    If (NumHeight = 0) Then
                        ' Do nothing'
                    Else
                        WorkingPOTran_DataSumRow.Height = HeightSum / NumHeight
                    End If
                    ' The final group row is attached only now, after its averages are set.
                    WorkingDataset.DataSumPOTran.AddDataSumPOTranRow(WorkingPOTran_DataSumRow)
                End If

            Catch ex As Exception
                ' Errors are logged rather than rethrown, so any groups added before the failure
                ' remain in DataSumPOTran.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
#End Region

#Region "Function FillPOTran_DataSumStrata"
        ''' <summary>
        ''' Follows the same sorted single-pass grouping as FillPOTran_DataSum but writes to
        ''' DataSumPOTran_Strata. It also drops Macroplot from the grouping, so rows from different
        ''' macroplots within a group merge together, and cover is divided by the plot count as well
        ''' as the transect count.
        ''' </summary>
        Private Sub FillPOTran_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            Try
                Dim sortExpression As New System.Text.StringBuilder
                Dim WorkingPOTran_DataSumRow As PELTALINSummaryDataSet.DataSumPOTran_StrataRow = Nothing
                Dim mergeToPrevious As Boolean = False

                'Remove the group columns that are related to the data
                If (groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)) Then
                    ' Removing Macroplot is what lets one strata row combine data from several
                    ' macroplots. It mutates the caller's list in the same way as the removals
                    ' below.
                    groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
                End If
                If (groupColumns.Contains(WorkingDataset.POTran_TranSum.NumTranColumn.ColumnName)) Then
                    groupColumns.Remove(WorkingDataset.POTran_TranSum.NumTranColumn.ColumnName)
                End If
                If (groupColumns.Contains(WorkingDataset.POTran_TranSum.NumPtsTranColumn.ColumnName)) Then
                    groupColumns.Remove(WorkingDataset.POTran_TranSum.NumPtsTranColumn.ColumnName)
                End If
                If (groupColumns.Contains(WorkingDataset.POTran_TranSum.TransectColumn.ColumnName)) Then
                    groupColumns.Remove(WorkingDataset.POTran_TranSum.TransectColumn.ColumnName)
                End If

                'Build the sort expression for the dataview
                For Each currentColumn As String In groupColumns
                    If (sortExpression.Length > 0) Then
                        sortExpression.Append(", ")
                    End If
                    sortExpression.Append(currentColumn)
                    sortExpression.Append(" ASC")
                Next

                'Sort the dataview
                WorkingDataset.POTran_TranSum.DefaultView.Sort = sortExpression.ToString
                'Gets the dataview from the table
                Dim dvWorking As DataView = WorkingDataset.POTran_TranSum.DefaultView
                'From the dataview we can retrieve a sorted table
                Dim dtWorking As DataTable = dvWorking.ToTable()

                Dim NumTransect As Integer
                ' Taken from PlotCount on the group's first row and used as a second divisor for
                ' cover.
                Dim MacroCount As Integer
                Dim CoverSum As Double
                Dim HeightSum As Double
                Dim NumHeight As Integer

                'Go through each row in the sorted table. 
                'It will add a new row as soon as there is a change in data from one row.
                For Each currentDataRow As DataRow In dtWorking.Rows
                    ' The per-row merge test is identical to the non-strata version and depends on
                    ' the sort that was built above.
                    mergeToPrevious = False
                    If (WorkingPOTran_DataSumRow IsNot Nothing) Then
                        mergeToPrevious = True
                        For Each col As String In groupColumns
                            mergeToPrevious = CompareColumnValues(currentDataRow.Item(col), CType(WorkingPOTran_DataSumRow, DataRow).Item(col))
                            If (mergeToPrevious = False) Then
                                Exit For
                            End If
                        Next

                        ' Need to add the new row
                        If (mergeToPrevious = False) Then

                            ' Need to do the averages here ?
                            If (NumTransect = 0 OrElse MacroCount = 0) Then
                                ' Do nothing'
                            Else
                                ' Cover is normalised by both counts. For example, CoverSum 60
                                ' with NumTran 3 and PlotCount 4 gives 60 / 3 / 4 = 5. If either
                                ' count is zero, Cover stays unset.
                                WorkingPOTran_DataSumRow.Cover = CoverSum / NumTransect / MacroCount
                            End If

                            If (NumHeight = 0) Then
                                ' Do nothing'
                            Else
                                WorkingPOTran_DataSumRow.Height = HeightSum / NumHeight
                            End If

                            ' The strata row is attached only once its group has ended and its
                            ' averages have been written.
                            WorkingDataset.DataSumPOTran_Strata.AddDataSumPOTran_StrataRow(WorkingPOTran_DataSumRow)
                        End If
                    End If

                    If (mergeToPrevious = False) Then
                        ' Create new row events.
                        WorkingPOTran_DataSumRow = WorkingDataset.DataSumPOTran_Strata.NewDataSumPOTran_StrataRow
                        For Each col As String In groupColumns
                            If (Not IsDBNull(currentDataRow.Item(col))) Then
                                CType(WorkingPOTran_DataSumRow, DataRow).Item(col) = (currentDataRow.Item(col))
                            End If
                        Next
                        CoverSum = 0.0
                        HeightSum = 0.0
                        NumHeight = 0
                        ' Set the number of transects
                        If (currentDataRow.IsNull("NumTran")) Then
                            NumTransect = 0
                        Else
                            NumTransect = CType(currentDataRow.Item("NumTran"), Global.System.Int32)
                        End If

                        ' A null PlotCount counts as zero, which suppresses the cover average for
                        ' the whole group.
                        If (currentDataRow.IsNull("PlotCount")) Then
                            MacroCount = 0
                        Else
                            MacroCount = CType(currentDataRow.Item("PlotCount"), Global.System.Int32)
                        End If
                    End If

                    If (Not (currentDataRow.IsNull("Cover"))) Then
                        CoverSum = CoverSum + CDbl(currentDataRow.Item("Cover"))
                    End If

                    ' Check for the height
                    If (Not (currentDataRow.IsNull("Height"))) Then
                        HeightSum = HeightSum + CDbl(currentDataRow.Item("Height"))
                        NumHeight = NumHeight + 1
                    End If

                Next

                ' Add the last row'
                If (Not WorkingPOTran_DataSumRow Is Nothing) Then
                    If (NumTransect = 0 OrElse MacroCount = 0) Then
                        ' Do nothing'
                    Else
                        ' The last open group is closed here with the same two-divisor rule used
                        ' inside the loop.
                        WorkingPOTran_DataSumRow.Cover = CoverSum / NumTransect / MacroCount
                    End If

                    If (NumHeight = 0) Then
                        ' Do nothing'
                    Else
                        WorkingPOTran_DataSumRow.Height = HeightSum / NumHeight
                    End If
                    ' Nothing is added when the sorted table had no rows, because the row variable
                    ' is then still Nothing.
                    WorkingDataset.DataSumPOTran_Strata.AddDataSumPOTran_StrataRow(WorkingPOTran_DataSumRow)
                End If

            Catch ex As Exception
                ' Failures are logged and swallowed, leaving any strata rows already added in
                ' place.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
#End Region

#Region "Function FillPOPointsSummaryData"
        ''' <summary>
        ''' Runs the full point-intercept summary: the detail rows, then the per-point and
        ''' per-transect sums, then one of two summary tables. StrataReport selects both which
        ''' summary filler runs and which table receives the metric height conversion.
        ''' </summary>
        Private Sub FillPOPointsSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal StrataReport As Boolean)
            Try
                ' These columns are candidates for grouping; individual fillers may drop the ones
                ' they aggregate over.
                Dim groupColumns As New List(Of String)
                'Grab all the metadata columns that could go into the group by
                groupColumns.Add(WorkingDataset.POPoints_Data.StrataColumn.ColumnName)
                groupColumns.Add(WorkingDataset.POPoints_Data.PlotCountColumn.ColumnName)
                groupColumns.Add(WorkingDataset.POPoints_Data.RegUnitColumn.ColumnName)
                groupColumns.Add(WorkingDataset.POPoints_Data.ProjUnitColumn.ColumnName)
                groupColumns.Add(WorkingDataset.POPoints_Data.MacroplotColumn.ColumnName)
                groupColumns.Add(WorkingDataset.POPoints_Data.MonStatusOrdColumn.ColumnName)
                groupColumns.Add(WorkingDataset.POPoints_Data.MonStatusColumn.ColumnName)
                groupColumns.Add(WorkingDataset.POPoints_Data.NumTranColumn.ColumnName)
                groupColumns.Add(WorkingDataset.POPoints_Data.NumPtsTranColumn.ColumnName)
                groupColumns.Add(WorkingDataset.POPoints_Data.TransectColumn.ColumnName)
                groupColumns.Add(WorkingDataset.POPoints_Data.PointColumn.ColumnName)


                ' Must run before FillPOPoints_DataTable, which walks
                ' WorkingDataset.DataDefinition rows to decide which sample events to read.
                FillDataDefinition(WorkingDataset)
                ' Add the overall data
                FillPOPoints_DataTable(WorkingDataset)

                ' Fill the sum data.
                FillPOPointsSpecies_PointSumDataTable(WorkingDataset, groupColumns)
                ' All the sum fillers receive the same list instance. A callee that removes
                ' entries from it changes what every later call in this sequence sees.
                FillPOPointsLifeForm_PointSumDataTable(WorkingDataset, groupColumns)
                FillPOPointsBasal_PointSumDataTable(WorkingDataset, groupColumns)
                'Do the transect sum and the data sum
                FillPOPoints_TranSumDataTable(WorkingDataset, groupColumns)


                ' Only one of the two summary tables is filled in each run. The height conversion
                ' below is matched to that same table.
                If (Not StrataReport) Then
                    FillPOPoints_DataSum(WorkingDataset, groupColumns)
                Else
                    FillPOPoints_DataSumStrata(WorkingDataset, groupColumns)
                End If


                If (Not StrataReport) Then
                    ' Only the table produced in this run is converted, and only when the metric
                    ' radio button is checked.
                    If (Me.radMetric.Checked) Then
                        'Convert all the heights to meters
                        For Each CurrentRow As PELTALINSummaryDataSet.DataSumPOPointsRow In WorkingDataset.DataSumPOPoints.Rows
                            If (Not CurrentRow.IsHeightNull) Then
                                ' 0.3048 converts feet to meters, so 10 becomes 3.048. Null
                                ' heights are skipped because reading Height on a null value would
                                ' throw.
                                CurrentRow.Height = CurrentRow.Height * 0.3048
                            End If
                        Next
                    End If
                Else
                    If (Me.radMetric.Checked) Then
                        'Convert all the heights to meters
                        For Each CurrentRow As PELTALINSummaryDataSet.DataSumPOPoints_StrataRow In WorkingDataset.DataSumPOPoints_Strata.Rows
                            If (Not CurrentRow.IsHeightNull) Then
                                ' Applies the same feet-to-meters factor to the strata table.
                                CurrentRow.Height = CurrentRow.Height * 0.3048
                            End If
                        Next
                    End If

                End If
            Catch ex As Exception
                ' An exception anywhere in the sequence stops the remaining steps, but tables
                ' filled before it keep their rows.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
#End Region

#Region "Function FillPOPoints_DataTable"
        ''' <summary>
        ''' Turns the stored sample data into POPoints_Data rows, one for each attribute row under
        ''' each sample data row of each DataDefinition sample event. This is done for two protocol
        ''' methods looked up by GUID, and a method that is not found simply contributes no rows.
        ''' Each row combines metadata from the definition, transect counts from the sample data
        ''' row, and point, species, layer, status and height from the attribute row.
        ''' </summary>
        Private Sub FillPOPoints_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)
            Try
                Dim DataAdp As DataTableTableAdapter
                Dim TranVals As ProtocolManagerDataAccess.PMDataSet.MethodRow
                ' Collected once and passed to both adapter factory calls, so both adapters cover
                ' the same set of sample events.
                Dim SampleEvents As New List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow)


                Dim NewGenusRow As PELTALINSummaryDataSet.POPoints_DataRow
                Dim SpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow
                Dim LifeFormRow As PELTALINDataAccess.PELTALINDataSet.LU_LifeFormRow

                ' All the transect information
                For Each currentDataDefinition As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' FindBy returns Nothing for an unknown GUID, so the list may contain Nothing
                    ' entries that are passed on to the adapter.
                    SampleEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(currentDataDefinition.SampleEvent_GUID))
                Next

                ' If this method is absent from the protocol dataset, the whole first block is
                ' skipped.
                TranVals = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("fd8628b4-4527-43c2-9ed2-3add2e8b6e8e"))
                ' Add the transect information 
                If (Not (TranVals Is Nothing)) Then
                    ' The adapter is bound to this method and to the collected sample events. Its
                    ' two Get calls below provide the sample data rows and their attribute rows.
                    DataAdp = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, TranVals, SampleEvents, My.Application.CurrentPELTALINDataInstance)
                    For Each currentDataDefinition As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        ' Definition rows are visited in table order, so output rows are grouped
                        ' by definition, then by sample data row, then by attribute row.
                        For Each currentDataRow As DataRow In DataAdp.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(currentDataDefinition.SampleEvent_GUID))
                            ' Each attribute row becomes exactly one output row, so the detail
                            ' table holds one row per recorded point entry.
                            For Each attribute As DataRow In DataAdp.GetAttributeDataGivenSampleData(currentDataRow)

                                ' Some functions operate on the tables directly. In order to do the function quickly we do the datatables directly.

                                ' Add the new row to the working DataSet
                                NewGenusRow = WorkingDataset.POPoints_Data.NewPOPoints_DataRow
                                With NewGenusRow
                                    ' Every metadata field is copied only when it is set;
                                    ' otherwise it stays null on the new row, which the later
                                    ' grouping treats as its own value.
                                    If (Not currentDataDefinition.IsStrataNull) Then NewGenusRow.Strata = currentDataDefinition.Strata
                                    If (Not currentDataDefinition.IsPlotCountNull) Then NewGenusRow.PlotCount = currentDataDefinition.PlotCount
                                    If (Not currentDataDefinition.IsRegUnitNull) Then NewGenusRow.RegUnit = currentDataDefinition.RegUnit
                                    If (Not currentDataDefinition.IsProjUnitNull) Then NewGenusRow.ProjUnit = currentDataDefinition.ProjUnit
                                    If (Not currentDataDefinition.IsMacroplot_GUIDNull) Then NewGenusRow.Macroplot_GUID = currentDataDefinition.Macroplot_GUID
                                    If (Not currentDataDefinition.IsMacroplotNull) Then NewGenusRow.Macroplot = currentDataDefinition.Macroplot
                                    If (Not currentDataDefinition.IsMonStatusNull) Then NewGenusRow.MonStatus = currentDataDefinition.MonStatus
                                    If (Not currentDataDefinition.IsMonStatusOrdNull) Then NewGenusRow.MonStatusOrd = currentDataDefinition.MonStatusOrd
                                    ' NumTran and NumPtsTran come from the parent sample data row,
                                    ' so every point under it shares the same counts.
                                    If (Not IsDBNull(currentDataRow.Item("NumTran"))) Then NewGenusRow.NumTran = CType(currentDataRow.Item("NumTran"), Global.System.Int32)
                                    If (Not IsDBNull(currentDataRow.Item("NumPtsTran"))) Then NewGenusRow.NumPtsTran = CType(currentDataRow.Item("NumPtsTran"), Global.System.Int32)
                                    ' Transect and Point identify the position of the hit and come
                                    ' from the attribute row itself.
                                    If (Not IsDBNull(attribute.Item("Transect"))) Then NewGenusRow.Transect = CType(attribute.Item("Transect"), Global.System.Int32)
                                    If (Not IsDBNull(attribute.Item("Point"))) Then NewGenusRow.Point = CType(attribute.Item("Point"), Global.System.Int32)

                                    ' SpeciesRow is reset to Nothing in this branch and reassigned
                                    ' in the other, so a value from the previous attribute row
                                    ' never carries over into the NotBiological check.
                                    If (IsDBNull(attribute.Item("Spp_GUID"))) Then
                                        SpeciesRow = Nothing
                                        NewGenusRow.Item = "None"
                                        NewGenusRow.Lifeform = "None"
                                    Else
                                        ' A GUID that has no matching local species is treated the
                                        ' same as a missing GUID: Item and Lifeform are set to
                                        ' "None" and Spp_GUID is left null.
                                        SpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(attribute.Item("Spp_GUID"), System.Guid))
                                        ' Spp_GUID is only stored once the species is known to
                                        ' exist.
                                        If (SpeciesRow Is Nothing) Then
                                            NewGenusRow.Item = "None"
                                            NewGenusRow.Lifeform = "None"
                                        Else
                                            NewGenusRow.Spp_GUID = CType(attribute.Item("Spp_GUID"), System.Guid)
                                            NewGenusRow.Item = SpeciesRow.LocalSpecies_Symbol

                                            ' The life form comes from the species' preferred life
                                            ' form. If that lookup fails, the row is labelled
                                            ' "None" even though the species itself was found.
                                            LifeFormRow = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.FindByLU_LifeForm_GUID(SpeciesRow.LocalSpecies_PreferedLifeForm_GUID)
                                            If (LifeFormRow Is Nothing) Then
                                                NewGenusRow.Lifeform = "None"
                                            Else
                                                NewGenusRow.Lifeform = LifeFormRow.LU_LifeForm_Name
                                            End If
                                        End If
                                    End If
                                    ' NotBiological comes from the auxiliary species when one is
                                    ' linked, otherwise from the master species. When neither is
                                    ' linked, or no species was found, it stays null.
                                    If (SpeciesRow IsNot Nothing) Then
                                        If (SpeciesRow.AuxSpeciesRow Is Nothing) Then
                                            If (SpeciesRow.MasterSpeciesRow IsNot Nothing) Then
                                                NewGenusRow.NotBiological = SpeciesRow.MasterSpeciesRow.MasterSpecies_NotBiological
                                            End If
                                        Else
                                            NewGenusRow.NotBiological = SpeciesRow.AuxSpeciesRow.AuxSpecies_NotBiological
                                        End If
                                    End If

                                    ' These optional attributes are copied as they are, and DBNull
                                    ' leaves them null on the row.
                                    If (Not IsDBNull(attribute.Item("CanopyLayer"))) Then NewGenusRow.CanopyLayer = CType(attribute.Item("CanopyLayer"), String)
                                    If (Not IsDBNull(attribute.Item("Status"))) Then NewGenusRow.Status = CType(attribute.Item("Status"), String)
                                    If (Not IsDBNull(attribute.Item("Height"))) Then NewGenusRow.Height = CType(attribute.Item("Height"), Double)

                                End With

                                ' The row is attached to POPoints_Data immediately, so rows from
                                ' this first method come before those of the second.
                                WorkingDataset.POPoints_Data.AddPOPoints_DataRow(NewGenusRow)
                            Next
                        Next
                    Next
                Else
                End If

                ' Second protocol method. It is handled with the same row layout, and its rows are
                ' appended after those of the first method.
                TranVals = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("7d7a6d92-6054-46d1-a7b3-a2a88b0de762"))
                ' Add the transect information 
                If (Not (TranVals Is Nothing)) Then
                    ' A new adapter is created for this method over the same sample event list.
                    DataAdp = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, TranVals, SampleEvents, My.Application.CurrentPELTALINDataInstance)
                    For Each currentDataDefinition As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        For Each currentDataRow As DataRow In DataAdp.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(currentDataDefinition.SampleEvent_GUID))
                            For Each attribute As DataRow In DataAdp.GetAttributeDataGivenSampleData(currentDataRow)

                                ' Add the new row to the working DataSet
                                NewGenusRow = WorkingDataset.POPoints_Data.NewPOPoints_DataRow
                                With NewGenusRow
                                    If (Not currentDataDefinition.IsStrataNull) Then NewGenusRow.Strata = currentDataDefinition.Strata
                                    If (Not currentDataDefinition.IsPlotCountNull) Then NewGenusRow.PlotCount = currentDataDefinition.PlotCount
                                    If (Not currentDataDefinition.IsRegUnitNull) Then NewGenusRow.RegUnit = currentDataDefinition.RegUnit
                                    If (Not currentDataDefinition.IsProjUnitNull) Then NewGenusRow.ProjUnit = currentDataDefinition.ProjUnit
                                    If (Not currentDataDefinition.IsMacroplot_GUIDNull) Then NewGenusRow.Macroplot_GUID = currentDataDefinition.Macroplot_GUID
                                    If (Not currentDataDefinition.IsMacroplotNull) Then NewGenusRow.Macroplot = currentDataDefinition.Macroplot
                                    If (Not currentDataDefinition.IsMonStatusNull) Then NewGenusRow.MonStatus = currentDataDefinition.MonStatus
                                    If (Not currentDataDefinition.IsMonStatusOrdNull) Then NewGenusRow.MonStatusOrd = currentDataDefinition.MonStatusOrd
                                    If (Not IsDBNull(currentDataRow.Item("NumTran"))) Then NewGenusRow.NumTran = CType(currentDataRow.Item("NumTran"), Global.System.Int32)
                                    If (Not IsDBNull(currentDataRow.Item("NumPtsTran"))) Then NewGenusRow.NumPtsTran = CType(currentDataRow.Item("NumPtsTran"), Global.System.Int32)
                                    If (Not IsDBNull(attribute.Item("Transect"))) Then NewGenusRow.Transect = CType(attribute.Item("Transect"), Global.System.Int32)
                                    If (Not IsDBNull(attribute.Item("Point"))) Then NewGenusRow.Point = CType(attribute.Item("Point"), Global.System.Int32)

                                    If (IsDBNull(attribute.Item("Spp_GUID"))) Then
                                        SpeciesRow = Nothing
                                        NewGenusRow.Item = "None"
                                        NewGenusRow.Lifeform = "None"
                                    Else
                                        SpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(attribute.Item("Spp_GUID"), System.Guid))
                                        If (SpeciesRow Is Nothing) Then
                                            NewGenusRow.Item = "None"
                                            NewGenusRow.Lifeform = "None"
                                        Else
                                            NewGenusRow.Spp_GUID = CType(attribute.Item("Spp_GUID"), System.Guid)
                                            NewGenusRow.Item = SpeciesRow.LocalSpecies_Symbol

                                            LifeFormRow = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.FindByLU_LifeForm_GUID(SpeciesRow.LocalSpecies_PreferedLifeForm_GUID)
                                            If (LifeFormRow Is Nothing) Then
                                                NewGenusRow.Lifeform = "None"
                                            Else
                                                NewGenusRow.Lifeform = LifeFormRow.LU_LifeForm_Name
                                            End If
                                        End If
                                    End If

                                    If (SpeciesRow IsNot Nothing) Then
                                        If (SpeciesRow.AuxSpeciesRow Is Nothing) Then
                                            If (SpeciesRow.MasterSpeciesRow IsNot Nothing) Then
                                                NewGenusRow.NotBiological = SpeciesRow.MasterSpeciesRow.MasterSpecies_NotBiological
                                            End If
                                        Else
                                            NewGenusRow.NotBiological = SpeciesRow.AuxSpeciesRow.AuxSpecies_NotBiological
                                        End If
                                    End If

                                    If (Not IsDBNull(attribute.Item("CanopyLayer"))) Then NewGenusRow.CanopyLayer = CType(attribute.Item("CanopyLayer"), String)
                                    If (Not IsDBNull(attribute.Item("Status"))) Then NewGenusRow.Status = CType(attribute.Item("Status"), String)
                                    ' Heights from this method are multiplied by 3.2808, the
                                    ' meters-to-feet factor, so 2 becomes 6.5616. The first
                                    ' method's heights are stored exactly as they were read.
                                    If (Not IsDBNull(attribute.Item("Height"))) Then NewGenusRow.Height = CType(attribute.Item("Height"), Double) * 3.2808

                                End With

                                ' Appended to the same table as the first method's rows, so later
                                ' sums treat both sources alike.
                                WorkingDataset.POPoints_Data.AddPOPoints_DataRow(NewGenusRow)
                            Next
                        Next
                    Next
                Else
                End If
            Catch ex As Exception
                ' An exception stops the fill midway; rows already added to POPoints_Data stay,
                ' and the calling sequence continues with whatever rows exist.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
#End Region

#End Region

    End Class

End Namespace
