' Builds grouped summary rows in a PELTALINSummaryDataSet: per-group biomass figures in
' DataSumBiomass_Strata, and per-group severity means with class percentages in DataSumPBS. The
' PBS path runs FillPBSSummaryData, then FillDataDefinition, then FillPBS_DataTable, which
' flattens the sample and attribute rows of two protocol methods into PBS_Data, then
' FillPBS_DataSum, plus FillPBS_DataSumStrata for strata reports. Both summary methods use the
' same control-break pattern: sort the source table's default view on the group columns, copy it
' with ToTable, and walk the rows in order. A summary row is closed whenever CompareColumnValues
' reports a change in any group column, and one last flush runs after the loop. The group-column
' list is a single List instance edited in place, so a removal made by one method is seen by every
' later method that gets the same list.
Imports System.Data.SQLite
Imports System.Text
Imports PELTALIN.ClassLibrary.Logic
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule
Imports PELTALIN.StatisticalAnalysis
Imports PELTALIN.Utilities
Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

        ''' <summary>
        ''' Produces one DataSumBiomass_Strata row per distinct combination of the remaining group
        ''' columns in Biomass_Data. Each row sums DryMinusTareWt over the group and scales the
        ''' total by the first row's transect layout and PlotCount. Rows with equal keys must be
        ''' adjacent for this to work, which is why the table is sorted before the scan.
        ''' </summary>
        Private Sub FillBiomass_DataSumStrata(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            Dim strSortBy As New StringBuilder
            Dim newPELTALINSummaryDataSumBiomass_StrataRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumBiomass_StrataRow = Nothing
            Dim blnGetNewPELTALINSummaryDataSumBiomass_StrataRow As Boolean = False
            Dim WorkingDataView As DataView
            Dim WorkingDataTable As DataTable
            Dim intTransectNumber As Int32
            Dim intQuadratNumber As Int32
            Dim dblQuadratLength As Double
            Dim dblQuadratWidth As Double
            Dim dblBiomass As Double
            Dim intPlotCount As Int32

            Try

                ' remove the CF_Data and Biomass_Data columns before building sort string
                If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then
                    ' Removing names edits the caller's list, because ByVal copies only the
                    ' reference. After these removals the biomass groups no longer split on
                    ' macroplot, transect or quadrat, so rows that differ only in those columns
                    ' are pooled into one group.
                    groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.Biomass_Data.NumTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.Biomass_Data.NumTranColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.Biomass_Data.NumQuadTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.Biomass_Data.NumQuadTranColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.Biomass_Data.TransectColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.Biomass_Data.TransectColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.Biomass_Data.QuadratColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.Biomass_Data.QuadratColumn.ColumnName)
                End If

                ' build the group by string using columns in groupByColumns
                For Each strColumn As String In groupColumns
                    ' Builds a DataView sort expression. For example, ["Strata", "RegUnit"]
                    ' becomes "Strata ASC, RegUnit ASC". If the list is empty, the sort string is
                    ' empty and the view keeps the table's own row order.
                    If strSortBy.Length > 0 Then
                        strSortBy.Append(", ")
                    End If
                    strSortBy.Append(strColumn)
                    strSortBy.Append(" ASC")
                Next

                ' sort the data
                WorkingDataset.Biomass_Data.DefaultView.Sort = strSortBy.ToString

                ' put the sorted rows back into the table
                WorkingDataView = WorkingDataset.Biomass_Data.DefaultView
                ' ToTable copies the rows in view order into a new table. The loop therefore sees
                ' the rows sorted, and adding rows to DataSumBiomass_Strata cannot disturb the
                ' iteration.
                WorkingDataTable = WorkingDataView.ToTable

                ' read through the sorted data to get the biomass data
                For Each aRow As DataRow In WorkingDataTable.Rows

                    ' The flag is reset on every row. It stays False for the very first row
                    ' because no summary row exists yet, and that opens the first group.
                    blnGetNewPELTALINSummaryDataSumBiomass_StrataRow = False

                    ' only start checking grouping of record once we have an object
                    If newPELTALINSummaryDataSumBiomass_StrataRow IsNot Nothing Then

                        blnGetNewPELTALINSummaryDataSumBiomass_StrataRow = True

                        ' check to see if the values for columns in our group by are equivalent
                        For Each aColName As String In groupColumns
                            ' A False result on any group column means this row starts a new
                            ' group, and the remaining columns are not checked. The flag ends True
                            ' only when every group column matches the open summary row.
                            blnGetNewPELTALINSummaryDataSumBiomass_StrataRow = CompareColumnValues(aRow(aColName), newPELTALINSummaryDataSumBiomass_StrataRow(aColName))
                            If blnGetNewPELTALINSummaryDataSumBiomass_StrataRow = False Then
                                Exit For
                            End If
                        Next

                        ' if blnGetNewPELTALINSummaryDataSumBiomass_StrataRow is false then the group is complete
                        If blnGetNewPELTALINSummaryDataSumBiomass_StrataRow = False Then
                            ' The transect count, quadrat count and quadrat size come from the
                            ' first row of the group only, so later rows in the group are summed
                            ' using the first row's layout. If any of the four or the plot count is
                            ' zero, Biomass is left unassigned but the row is still added.
                            If intTransectNumber = 0 Or intQuadratNumber = 0 Or dblQuadratLength = 0.0 Or dblQuadratWidth = 0.0 Or intPlotCount = 0 Then
                                ' either no sample events or we have zero length transects or widths meaning nothing collected
                            Else
                                ' quad_biomass (kg/ha) = (quadrat mass)/length of quadrat *width of quads 
                                ' transect biomass = total mass of all quadrats on the transect / (number of quadrats * length of quadrat)
                                newPELTALINSummaryDataSumBiomass_StrataRow.Biomass = (((dblBiomass / CType((intTransectNumber * intQuadratNumber), Double)) / (dblQuadratLength * dblQuadratWidth)) * 196.02) / intPlotCount

                            End If
                            ' A row obtained from NewDataSumBiomass_StrataRow is not part of the
                            ' table until this call, so each group is written once, only after it
                            ' is closed.
                            WorkingDataset.DataSumBiomass_Strata.AddDataSumBiomass_StrataRow(newPELTALINSummaryDataSumBiomass_StrataRow)

                        End If

                    End If

                    ' if the record is new then get the data for the start of a new entry
                    If blnGetNewPELTALINSummaryDataSumBiomass_StrataRow = False Then

                        'get a new record object
                        newPELTALINSummaryDataSumBiomass_StrataRow = WorkingDataset.DataSumBiomass_Strata.NewDataSumBiomass_StrataRow

                        ' retrieve data for each group column
                        For Each aColName As String In groupColumns
                            ' Group columns that are DBNull in the source are left unset on the
                            ' new row. They keep whatever null or default the summary table
                            ' defines.
                            If Not IsDBNull(aRow(aColName)) Then
                                newPELTALINSummaryDataSumBiomass_StrataRow(aColName) = aRow(aColName)
                            End If
                        Next

                        ' initialize accumulators
                        dblBiomass = 0.0
                        ' The layout values are read only on the first row of each group and are
                        ' looked up by column-name strings. A value that CType cannot convert
                        ' throws, and the Catch below handles it, so groups not yet added are
                        ' lost.
                        If aRow.IsNull("NumTran") Then
                            intTransectNumber = 0
                        Else
                            intTransectNumber = CType(aRow("NumTran"), Int32)
                        End If

                        If aRow.IsNull("NumQuadTran") Then
                            intQuadratNumber = 0
                        Else
                            intQuadratNumber = CType(aRow("NumQuadTran"), Int32)
                        End If

                        If aRow.IsNull("QuadLen") Then
                            dblQuadratLength = 0.0
                        Else
                            dblQuadratLength = CType(aRow("QuadLen"), Double)
                        End If

                        If aRow.IsNull("QuadWid") Then
                            dblQuadratWidth = 0.0
                        Else
                            dblQuadratWidth = CType(aRow("QuadWid"), Double)
                        End If

                        If aRow.IsNull("PlotCount") Then
                            intPlotCount = 0
                        Else
                            intPlotCount = CType(aRow("PlotCount"), Int32)
                        End If

                    End If

                    ' increment values
                    If Not aRow.IsNull("DryMinusTareWt") Then dblBiomass += CType(aRow("DryMinusTareWt"), Double)


                Next

                ' add the last summary row
                If newPELTALINSummaryDataSumBiomass_StrataRow IsNot Nothing Then
                    ' Flushes the last open group using the same rule as at a group break. For
                    ' example, a total of 10.0 with NumTran 2 and NumQuadTran 5 gives 10 / 10 =
                    ' 1.0. Dividing by a 0.5 × 0.5 quadrat gives 4.0, times 196.02 gives 784.08,
                    ' and dividing by a PlotCount of 2 gives 392.04.
                    If intTransectNumber = 0 Or intQuadratNumber = 0 Or dblQuadratLength = 0.0 Or dblQuadratWidth = 0.0 Or intPlotCount = 0 Then
                        ' either no sample events or we have zero length transects or widths meaning nothing collected
                    Else
                        ' quad_biomass (kg/ha) = (quadrat mass)/length of quadrat *width of quads 
                        ' transect biomass = total mass of all quadrats on the transect / (number of quadrats * length of quadrat)
                        newPELTALINSummaryDataSumBiomass_StrataRow.Biomass = (((dblBiomass / CType((intTransectNumber * intQuadratNumber), Double)) / (dblQuadratLength * dblQuadratWidth)) * 196.02) / intPlotCount
                    End If
                    ' When Biomass_Data has no rows, the summary row is still Nothing, so no row
                    ' is added here and the table stays empty.
                    WorkingDataset.DataSumBiomass_Strata.AddDataSumBiomass_StrataRow(newPELTALINSummaryDataSumBiomass_StrataRow)

                End If

            Catch ex As Exception
                ' Rows already added to DataSumBiomass_Strata stay in place, so an exception
                ' partway through leaves a partial summary and no error reaches the caller.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Builds PBS_Data from the collected sample data, then summarizes it into DataSumPBS. When
        ''' StrataReport is True, it also produces the strata-level summary from the same list of
        ''' group columns.
        ''' </summary>
        Private Sub FillPBSSummaryData(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal StrataReport As Boolean)

            ' constructs the DataSumPBS table from the PBS_Data table

            Dim groupColumns As New List(Of String)

            Try

                ' The order of additions sets the sort priority, so Strata sorts first. The
                ' PlotCount name comes from DataSumSC's column object but is used as a column name
                ' on PBS_Data and DataSumPBS.
                groupColumns.Add(WorkingDataset.PBS_Data.StrataColumn.ColumnName)
                groupColumns.Add(WorkingDataset.DataSumSC.PlotCountColumn.ColumnName)

                groupColumns.Add(WorkingDataset.PBS_Data.RegUnitColumn.ColumnName)
                groupColumns.Add(WorkingDataset.PBS_Data.ProjUnitColumn.ColumnName)
                groupColumns.Add(WorkingDataset.PBS_Data.MacroplotColumn.ColumnName)
                groupColumns.Add(WorkingDataset.PBS_Data.MonStatusOrdColumn.ColumnName)
                groupColumns.Add(WorkingDataset.PBS_Data.MonStatusColumn.ColumnName)

                ' These two layout columns are added here, but FillPBS_DataSum removes them from
                ' this same list before it sorts. Because of that, they never split a PBS group.
                groupColumns.Add(WorkingDataset.PBS_Data.NumTranColumn.ColumnName)
                groupColumns.Add(WorkingDataset.PBS_Data.NumPtsTranColumn.ColumnName)


                ' set up the Transect Layout
                FillDataDefinition(WorkingDataset)

                ' fill the PBS table
                FillPBS_DataTable(WorkingDataset)

                ' Both branches run FillPBS_DataSum first. The strata branch adds a second pass
                ' over the same data.
                If Not StrataReport Then

                    FillPBS_DataSum(WorkingDataset, groupColumns)

                Else ' if its a strata report then the summary is also grouped by strata
                    FillPBS_DataSum(WorkingDataset, groupColumns)

                    ' By this point FillPBS_DataSum has already removed NumTran and NumPtsTran
                    ' from groupColumns, so this call receives the shorter list.
                    FillPBS_DataSumStrata(WorkingDataset, groupColumns)

                End If

            Catch ex As Exception
                ' Errors are logged and swallowed, so a failure in any step leaves whatever tables
                ' that step had filled.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub
        ''' <summary>
        ''' Flattens the protocol data for every DataDefinition row into PBS_Data. It creates one
        ''' row per attribute row, repeating the definition's grouping values and the sample's
        ''' transect layout on each row. It reads two protocol methods in turn and appends both sets
        ''' of rows to the same table.
        ''' </summary>
        Private Sub FillPBS_DataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)

            Dim myDataTableTableAdapter As PELTALINDataAccess.DataTableTableAdapter

            Dim listOfSampleEvents As New List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
            Dim newPELTALINSummaryPBSRow As PELTALINDataAccess.PELTALINSummaryDataSet.PBS_DataRow
            Dim aMethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow
            Dim verticalRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow

            Try

                ' Collects the sample event of every definition row. The table adapter factory is
                ' given this list together with the method row.
                For Each verticalRow In WorkingDataset.DataDefinition.Rows

                    listOfSampleEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(verticalRow.SampleEvent_GUID))

                Next

                ' Looks up the method by a fixed GUID. If the protocol dataset has no such method,
                ' this whole block is skipped and no rows are added for it.
                aMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("baf187ff-fe77-41ac-b554-2f9af0ac80f4"))
                If aMethodRow IsNot Nothing Then

                    ' gets the table adapter using the method guid and the sample guid list
                    myDataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, aMethodRow, listOfSampleEvents, My.Application.CurrentPELTALINDataInstance)

                    ' loop through the transect collection
                    For Each verticalRow In WorkingDataset.DataDefinition.Rows

                        ' The sample event is looked up again for each definition row, and only
                        ' that event's sample rows are read. Definition rows that share an event
                        ' therefore each add their own copy of that event's rows.
                        For Each aSampleDataRow As DataRow In myDataTableTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(verticalRow.SampleEvent_GUID))

                            ' each method has an attributes table.  fill the method that was passed to the TableAdapter
                            ' to retrieve the data, and fill the associated attribute table on the vertical layout dataset
                            Dim AttributeDataRows As DataRow() = myDataTableTableAdapter.GetAttributeDataGivenSampleData(aSampleDataRow)
                            ' A sample row with no attribute rows adds nothing to PBS_Data.
                            For Each aAttributeDataRow As DataRow In AttributeDataRows

                                newPELTALINSummaryPBSRow = WorkingDataset.PBS_Data.NewPBS_DataRow

                                With newPELTALINSummaryPBSRow

                                    ' Each definition field is copied only when it is set, so a
                                    ' null in the definition stays DBNull in PBS_Data.
                                    If Not verticalRow.IsStrataNull Then newPELTALINSummaryPBSRow.Strata = verticalRow.Strata
                                    If Not verticalRow.IsPlotCountNull Then newPELTALINSummaryPBSRow.PlotCount = verticalRow.PlotCount
                                    If Not verticalRow.IsRegUnitNull Then newPELTALINSummaryPBSRow.RegUnit = verticalRow.RegUnit
                                    If Not verticalRow.IsProjUnitNull Then newPELTALINSummaryPBSRow.ProjUnit = verticalRow.ProjUnit
                                    If Not verticalRow.IsMacroplot_GUIDNull Then newPELTALINSummaryPBSRow.Macroplot_GUID = verticalRow.Macroplot_GUID
                                    If Not verticalRow.IsMacroplotNull Then newPELTALINSummaryPBSRow.Macroplot = verticalRow.Macroplot
                                    If Not verticalRow.IsMonStatusNull Then newPELTALINSummaryPBSRow.MonStatus = verticalRow.MonStatus
                                    If Not verticalRow.IsMonStatusOrdNull Then newPELTALINSummaryPBSRow.MonStatusOrd = verticalRow.MonStatusOrd

                                    ' Sample and attribute columns are read by name. A missing
                                    ' column or a value CType cannot convert throws, which ends
                                    ' the fill through the Catch below.
                                    If Not IsDBNull(aSampleDataRow("NumTran")) Then newPELTALINSummaryPBSRow.NumTran = CType(aSampleDataRow("NumTran"), Int32)
                                    If Not IsDBNull(aSampleDataRow("NumPtsTran")) Then newPELTALINSummaryPBSRow.NumPtsTran = CType(aSampleDataRow("NumPtsTran"), Int32)

                                    If Not IsDBNull(aAttributeDataRow("Transect")) Then newPELTALINSummaryPBSRow.Transect = CType(aAttributeDataRow("Transect"), Int32)
                                    If Not IsDBNull(aAttributeDataRow("TapeDist")) Then newPELTALINSummaryPBSRow.TapeDist = CType(aAttributeDataRow("TapeDist"), Double)

                                    ' The attribute columns Veg and Sub are stored as VegSev and
                                    ' SubSev, the names that FillPBS_DataSum reads.
                                    If Not IsDBNull(aAttributeDataRow("Veg")) Then newPELTALINSummaryPBSRow.VegSev = CType(aAttributeDataRow("Veg"), Double)
                                    If Not IsDBNull(aAttributeDataRow("Sub")) Then newPELTALINSummaryPBSRow.SubSev = CType(aAttributeDataRow("Sub"), Double)

                                End With

                                ' Rows are appended in definition-row order. The summary step
                                ' sorts them afterwards, so this order does not affect the
                                ' grouping.
                                WorkingDataset.PBS_Data.AddPBS_DataRow(newPELTALINSummaryPBSRow)

                            Next

                        Next

                    Next


                Else

                End If

                ' The second method uses the same mapping. Its rows join the first method's rows
                ' in PBS_Data, so the summary treats both as one data set.
                aMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("3d532dc4-8b4f-48b4-861c-036fa7beb327"))
                If aMethodRow IsNot Nothing Then

                    ' gets the table adapter using the method guid and the sample guid list
                    myDataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, aMethodRow, listOfSampleEvents, My.Application.CurrentPELTALINDataInstance)

                    ' loop through the transect collection
                    For Each verticalRow In WorkingDataset.DataDefinition.Rows

                        For Each aSampleDataRow As DataRow In myDataTableTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(verticalRow.SampleEvent_GUID))

                            ' each method has an attributes table.  fill the method that was passed to the TableAdapter
                            ' to retrieve the data, and fill the associated attribute table on the vertical layout dataset
                            Dim AttributeDataRows As DataRow() = myDataTableTableAdapter.GetAttributeDataGivenSampleData(aSampleDataRow)
                            For Each aAttributeDataRow As DataRow In AttributeDataRows

                                newPELTALINSummaryPBSRow = WorkingDataset.PBS_Data.NewPBS_DataRow

                                With newPELTALINSummaryPBSRow

                                    If Not verticalRow.IsStrataNull Then newPELTALINSummaryPBSRow.Strata = verticalRow.Strata
                                    If Not verticalRow.IsPlotCountNull Then newPELTALINSummaryPBSRow.PlotCount = verticalRow.PlotCount
                                    If Not verticalRow.IsRegUnitNull Then newPELTALINSummaryPBSRow.RegUnit = verticalRow.RegUnit
                                    If Not verticalRow.IsProjUnitNull Then newPELTALINSummaryPBSRow.ProjUnit = verticalRow.ProjUnit
                                    If Not verticalRow.IsMacroplot_GUIDNull Then newPELTALINSummaryPBSRow.Macroplot_GUID = verticalRow.Macroplot_GUID
                                    If Not verticalRow.IsMacroplotNull Then newPELTALINSummaryPBSRow.Macroplot = verticalRow.Macroplot
                                    If Not verticalRow.IsMonStatusNull Then newPELTALINSummaryPBSRow.MonStatus = verticalRow.MonStatus
                                    If Not verticalRow.IsMonStatusOrdNull Then newPELTALINSummaryPBSRow.MonStatusOrd = verticalRow.MonStatusOrd

                                    If Not IsDBNull(aSampleDataRow("NumTran")) Then newPELTALINSummaryPBSRow.NumTran = CType(aSampleDataRow("NumTran"), Int32)
                                    If Not IsDBNull(aSampleDataRow("NumPtsTran")) Then newPELTALINSummaryPBSRow.NumPtsTran = CType(aSampleDataRow("NumPtsTran"), Int32)

                                    If Not IsDBNull(aAttributeDataRow("Transect")) Then newPELTALINSummaryPBSRow.Transect = CType(aAttributeDataRow("Transect"), Int32)
                                    If Not IsDBNull(aAttributeDataRow("TapeDist")) Then newPELTALINSummaryPBSRow.TapeDist = CType(aAttributeDataRow("TapeDist"), Double)

                                    If Not IsDBNull(aAttributeDataRow("Veg")) Then newPELTALINSummaryPBSRow.VegSev = CType(aAttributeDataRow("Veg"), Double)
                                    If Not IsDBNull(aAttributeDataRow("Sub")) Then newPELTALINSummaryPBSRow.SubSev = CType(aAttributeDataRow("Sub"), Double)

                                End With

                                WorkingDataset.PBS_Data.AddPBS_DataRow(newPELTALINSummaryPBSRow)

                            Next

                        Next

                    Next


                Else

                End If


            Catch ex As Exception

                ' An exception here also skips the second method when it occurs during the first,
                ' while rows already added stay in PBS_Data.
                ExceptionHandling.LogExceptionInFunction(ex, False)

            End Try


        End Sub

        ''' <summary>
        ''' Produces one DataSumPBS row per group of PBS_Data. For vegetation and substrate
        ''' separately, each row holds the mean severity and the percentage of readings in each
        ''' whole class from 1 to 5. Only readings between 1 and 5 count toward either figure.
        ''' </summary>
        Private Sub FillPBS_DataSum(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            Dim strSortBy As New StringBuilder
            Dim newPELTALINSummaryDataSumPBSRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumPBSRow = Nothing
            Dim blnGetNewPELTALINSummaryDataSumPBSRow As Boolean = False
            Dim WorkingDataView As DataView
            Dim WorkingDataTable As DataTable
            Dim intVegPlotNumber As Int32
            Dim intVegSev1Number As Int32
            Dim intVegSev2Number As Int32
            Dim intVegSev3Number As Int32
            Dim intVegSev4Number As Int32
            Dim intVegSev5Number As Int32
            Dim dblVegSevValue As Double
            Dim intSubPlotNumber As Int32
            Dim intSubSev1Number As Int32
            Dim intSubSev2Number As Int32
            Dim intSubSev3Number As Int32
            Dim intSubSev4Number As Int32
            Dim intSubSev5Number As Int32
            Dim dblSubSevValue As Double

            Try

                ' remove the transect layout columns before building sort string
                If groupColumns.Contains(WorkingDataset.PBS_Data.NumTranColumn.ColumnName) Then
                    ' This edits the shared list in place, so FillPBS_DataSumStrata later receives
                    ' it without these two names.
                    groupColumns.Remove(WorkingDataset.PBS_Data.NumTranColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.PBS_Data.NumPtsTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.PBS_Data.NumPtsTranColumn.ColumnName)
                End If

                ' build the group by string using columns in groupByColumns
                For Each strColumn As String In groupColumns
                    If strSortBy.Length > 0 Then
                        strSortBy.Append(", ")
                    End If
                    strSortBy.Append(strColumn)
                    strSortBy.Append(" ASC")
                Next

                ' sort the data
                WorkingDataset.PBS_Data.DefaultView.Sort = strSortBy.ToString

                ' put the sorted rows back into the table
                WorkingDataView = WorkingDataset.PBS_Data.DefaultView
                ' The scan reads this sorted copy, so rows with equal group keys arrive one after
                ' another.
                WorkingDataTable = WorkingDataView.ToTable

                ' read through the sorted data to get the burn severity data
                For Each aRow As DataRow In WorkingDataTable.Rows

                    ' The flag is False for the first row, which opens the first group before any
                    ' comparison is made.
                    blnGetNewPELTALINSummaryDataSumPBSRow = False


                    ' only start checking grouping of record once we have an object
                    If newPELTALINSummaryDataSumPBSRow IsNot Nothing Then

                        blnGetNewPELTALINSummaryDataSumPBSRow = True

                        ' check to see if the values for columns in our group by are equivalent
                        For Each aColName As String In groupColumns

                            ' The first differing group column closes the open group, and the
                            ' remaining columns are not compared.
                            blnGetNewPELTALINSummaryDataSumPBSRow = CompareColumnValues(aRow(aColName), newPELTALINSummaryDataSumPBSRow(aColName))
                            If blnGetNewPELTALINSummaryDataSumPBSRow = False Then
                                Exit For
                            End If

                        Next

                        ' if blnGetNewPELTALINSummaryDataSumPBSRow is false then the group is complete
                        If blnGetNewPELTALINSummaryDataSumPBSRow = False Then

                            'Fill in data for grand total

                            If intVegPlotNumber = 0 Then

                                'Do nothing

                            Else

                                ' The mean uses the unrounded readings. For example, readings 2.0,
                                ' 3.0 and 4.5 give 9.5 / 3 ≈ 3.17.
                                newPELTALINSummaryDataSumPBSRow.VegSev = dblVegSevValue / intVegPlotNumber
                                ' In VB, "/" on two integers returns a Double, so the share does
                                ' not truncate. For example, 3 class-1 readings out of 4 give 0.75
                                ' × 100 = 75.
                                newPELTALINSummaryDataSumPBSRow.Veg1Pct = (intVegSev1Number / intVegPlotNumber) * 100.0
                                newPELTALINSummaryDataSumPBSRow.Veg2Pct = (intVegSev2Number / intVegPlotNumber) * 100.0
                                newPELTALINSummaryDataSumPBSRow.Veg3Pct = (intVegSev3Number / intVegPlotNumber) * 100.0
                                newPELTALINSummaryDataSumPBSRow.Veg4Pct = (intVegSev4Number / intVegPlotNumber) * 100.0
                                newPELTALINSummaryDataSumPBSRow.Veg5Pct = (intVegSev5Number / intVegPlotNumber) * 100.0

                            End If

                            ' Vegetation and substrate are handled independently. A group with
                            ' only vegetation readings gets Veg values while its Sub columns stay
                            ' unset.
                            If intSubPlotNumber = 0 Then

                                'Do nothing

                            Else

                                newPELTALINSummaryDataSumPBSRow.SubSev = dblSubSevValue / intSubPlotNumber
                                newPELTALINSummaryDataSumPBSRow.Sub1Pct = (intSubSev1Number / intSubPlotNumber) * 100.0
                                newPELTALINSummaryDataSumPBSRow.Sub2Pct = (intSubSev2Number / intSubPlotNumber) * 100.0
                                newPELTALINSummaryDataSumPBSRow.Sub3Pct = (intSubSev3Number / intSubPlotNumber) * 100.0
                                newPELTALINSummaryDataSumPBSRow.Sub4Pct = (intSubSev4Number / intSubPlotNumber) * 100.0
                                newPELTALINSummaryDataSumPBSRow.Sub5Pct = (intSubSev5Number / intSubPlotNumber) * 100.0

                            End If

                            ' The closed row is added only now, after its group has ended, so each
                            ' group appears once.
                            WorkingDataset.DataSumPBS.AddDataSumPBSRow(newPELTALINSummaryDataSumPBSRow)

                        End If

                    End If


                    ' if the record is new then get the data for the start of a new entry
                    If blnGetNewPELTALINSummaryDataSumPBSRow = False Then

                        'get a new record object
                        newPELTALINSummaryDataSumPBSRow = WorkingDataset.DataSumPBS.NewDataSumPBSRow

                        ' retrieve data for each group column
                        For Each aColName As String In groupColumns
                            ' Group values that are DBNull in the source are not copied onto the
                            ' summary row.
                            If Not IsDBNull(aRow(aColName)) Then
                                newPELTALINSummaryDataSumPBSRow(aColName) = aRow(aColName)
                            End If
                        Next

                        ' initialize accumulators
                        dblVegSevValue = 0.0
                        dblSubSevValue = 0.0
                        ' All counters restart at every group start, so no counts carry over from
                        ' the previous group.
                        intVegPlotNumber = 0
                        intVegSev1Number = 0
                        intVegSev2Number = 0
                        intVegSev3Number = 0
                        intVegSev4Number = 0
                        intVegSev5Number = 0
                        intSubPlotNumber = 0
                        intSubSev1Number = 0
                        intSubSev2Number = 0
                        intSubSev3Number = 0
                        intSubSev4Number = 0
                        intSubSev5Number = 0

                    End If

                    ' increment values

                    If Not aRow.IsNull("VegSev") Then

                        ' A reading below 1 or above 5 is ignored entirely and affects neither the
                        ' mean nor the percentage denominator. For example, 0 and 7 are both
                        ' skipped.
                        If CType(aRow("VegSev"), Double) >= 1.0 And CType(aRow("VegSev"), Double) <= 5.0 Then
                            dblVegSevValue += CType(aRow("VegSev"), Double)
                            intVegPlotNumber += 1

                            ' CType from Double to Int32 rounds to the nearest integer, with ties
                            ' going to the even number: 2.5 becomes 2 and 3.5 becomes 4. Every
                            ' reading from 1.0 to 5.0 lands in exactly one class, so the five
                            ' percentages add up to 100.
                            If CType(aRow("VegSev"), Int32) = 1 Then

                                intVegSev1Number += 1

                            ElseIf CType(aRow("VegSev"), Int32) = 2 Then

                                intVegSev2Number += 1

                            ElseIf CType(aRow("VegSev"), Int32) = 3 Then

                                intVegSev3Number += 1

                            ElseIf CType(aRow("VegSev"), Int32) = 4 Then

                                intVegSev4Number += 1

                            ElseIf CType(aRow("VegSev"), Int32) = 5 Then

                                intVegSev5Number += 1

                            End If
                        End If
                    End If

                    If Not aRow.IsNull("SubSev") Then

                        ' Substrate readings follow the same range check and rounding as the
                        ' vegetation readings above.
                        If CType(aRow("SubSev"), Double) >= 1.0 And CType(aRow("SubSev"), Double) <= 5.0 Then
                            dblSubSevValue += CType(aRow("SubSev"), Double)
                            intSubPlotNumber += 1

                            If CType(aRow("SubSev"), Int32) = 1 Then

                                intSubSev1Number += 1

                            ElseIf CType(aRow("SubSev"), Int32) = 2 Then

                                intSubSev2Number += 1

                            ElseIf CType(aRow("SubSev"), Int32) = 3 Then

                                intSubSev3Number += 1

                            ElseIf CType(aRow("SubSev"), Int32) = 4 Then

                                intSubSev4Number += 1

                            ElseIf CType(aRow("SubSev"), Int32) = 5 Then

                                intSubSev5Number += 1

                            End If
                        End If
                    End If

                Next

                ' add the last summary row
                If newPELTALINSummaryDataSumPBSRow IsNot Nothing Then

                    ' Flushes the last open group with the same calculations used at a group
                    ' break.
                    If intVegPlotNumber = 0 Then

                        'Do nothing

                    Else

                        newPELTALINSummaryDataSumPBSRow.VegSev = dblVegSevValue / intVegPlotNumber
                        newPELTALINSummaryDataSumPBSRow.Veg1Pct = (intVegSev1Number / intVegPlotNumber) * 100.0
                        newPELTALINSummaryDataSumPBSRow.Veg2Pct = (intVegSev2Number / intVegPlotNumber) * 100.0
                        newPELTALINSummaryDataSumPBSRow.Veg3Pct = (intVegSev3Number / intVegPlotNumber) * 100.0
                        newPELTALINSummaryDataSumPBSRow.Veg4Pct = (intVegSev4Number / intVegPlotNumber) * 100.0
                        newPELTALINSummaryDataSumPBSRow.Veg5Pct = (intVegSev5Number / intVegPlotNumber) * 100.0

                    End If

                    If intSubPlotNumber = 0 Then

                        'Do nothing

                    Else

                        newPELTALINSummaryDataSumPBSRow.SubSev = dblSubSevValue / intSubPlotNumber
                        newPELTALINSummaryDataSumPBSRow.Sub1Pct = (intSubSev1Number / intSubPlotNumber) * 100.0
                        newPELTALINSummaryDataSumPBSRow.Sub2Pct = (intSubSev2Number / intSubPlotNumber) * 100.0
                        newPELTALINSummaryDataSumPBSRow.Sub3Pct = (intSubSev3Number / intSubPlotNumber) * 100.0
                        newPELTALINSummaryDataSumPBSRow.Sub4Pct = (intSubSev4Number / intSubPlotNumber) * 100.0
                        newPELTALINSummaryDataSumPBSRow.Sub5Pct = (intSubSev5Number / intSubPlotNumber) * 100.0

                    End If

                    ' When PBS_Data is empty, the summary row is still Nothing and nothing is
                    ' added.
                    WorkingDataset.DataSumPBS.AddDataSumPBSRow(newPELTALINSummaryDataSumPBSRow)

                End If

            Catch ex As Exception
                ' A failure partway through leaves the groups that were already closed in
                ' DataSumPBS, and the error does not reach the caller.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try


        End Sub

    End Class
End Namespace
