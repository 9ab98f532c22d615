' Builds the summary tables behind the line-intercept strata report and the point-intercept
' transect report inside the Analysis_Builder control. Point-intercept data moves in a fixed
' order: FillPOTranSummaryData fills the data definition, FillPOTran_DataTable flattens per-point
' attribute rows from two protocol methods into POTran_Data, FillPOTran_TranSumDataTable rolls
' those rows up per transect, and then a per-plot or per-strata sum is built, followed by an
' optional metric height conversion. FillLI_DataSumStrata and FillPOTran_TranSumDataTable follow
' the same pattern. Each sorts a source table by its grouping columns and then walks the sorted
' copy as a control break, emitting one summary row whenever any grouping value changes. Every
' method works on the same summary dataset passed by reference, and each one logs any exception
' instead of rethrowing it.
Option Explicit On
Option Strict On

Imports System.Linq
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture.DatabaseManagers.EventRecordSet
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ErrorModule
Imports System.Collections.Generic

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits AbstractBuilderControl

    ''' <summary>
    ''' Recurses through the group columns adding additional columns to split up the data.  
    ''' Then it calculates the cover and height averages at the xth level.
    ''' </summary>
    ''' <param name="WorkingDataset"></param>
    ''' <remarks></remarks>
    Private Sub FillLI_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet,
                                     ByVal groupColumns As List(Of String))

        ' Create the sort order by creating multiple ascending queries
        Dim sortOrder As New Text.StringBuilder

        ' Holds the summary row for the group being accumulated. It stays Nothing until the first
        ' source row arrives, so an empty LI_TranSum table adds no rows at all.
        Dim DataRow As PELTALINSummaryDataSet.DataSumLI_StrataRow = Nothing
        ' True when the current source row has the same value as the open summary row in every
        ' grouping column, meaning its Cover and Height are added to the running sums instead of
        ' starting a new group.
        Dim IsSameRow As Boolean = False

        Try
            ' Remove columns that we do not need in the query:
            If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then
                ' These columns vary per transect or macroplot, so keeping them would split each
                ' strata into many groups. The List is a reference type, so these removals also
                ' change the caller's list.
                groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.LI_TranSum.NumTranColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.LI_TranSum.NumTranColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.LI_TranSum.TransectLenColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.LI_TranSum.TransectLenColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.LI_TranSum.TransectColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.LI_TranSum.TransectColumn.ColumnName)
            End If

            ' Build the sort from the groups.
            For Each sortString As String In groupColumns
                ' Joins the columns into a DataView sort expression such as "Strata ASC, RegUnit
                ' ASC", in the same order as groupColumns.
                If sortOrder.Length > 0 Then
                    sortOrder.Append(", ")
                End If
                sortOrder.Append(sortString)
                sortOrder.Append(" ASC")
            Next
            Dim WorkingDataView As DataView
            Dim WorkingDataTable As DataTable
            ' The control break below depends on this sort, because rows of one group must be
            ' adjacent. If two groups were interleaved, the same group would be emitted as several
            ' partial rows.
            WorkingDataset.LI_TranSum.DefaultView.Sort = sortOrder.ToString()
            WorkingDataView = WorkingDataset.LI_TranSum.DefaultView
            ' ToTable copies the rows in view order, so the loop below reads them already sorted.
            WorkingDataTable = WorkingDataView.ToTable()

            Dim NumTran As Integer
            Dim PlotCount As Integer
            Dim Cover As Double
            Dim Height As Double
            Dim HeightCount As Integer
            ' Each row is either added to the open group or closes that group and opens a new one.
            ' The final group is closed after the loop.
            For Each row As DataRow In WorkingDataTable.Rows
                IsSameRow = False
                ' Compares only columns that were copied into the open summary row. A column that
                ' was DBNull in the first row of the group was never copied, so the comparison
                ' relies on CompareColumnValues to handle that case.
                If DataRow IsNot Nothing Then
                    IsSameRow = True
                    For Each grpstr As String In groupColumns
                        ' Stops at the first grouping column that differs, leaving IsSameRow False
                        ' so the group is closed.
                        IsSameRow = CompareColumnValues(row(grpstr), DataRow(grpstr))
                        If IsSameRow = False Then
                            Exit For
                        End If
                    Next
                    If IsSameRow = False Then
                        ' Cover is the summed transect cover divided by NumTran and then by
                        ' PlotCount. For example, cover values of 10, 20 and 30 with NumTran 3 and
                        ' PlotCount 2 give 60 / 3 / 2 = 10. If either divisor is zero, Cover is
                        ' left unassigned rather than risking a division by zero.
                        If NumTran = 0 OrElse PlotCount = 0 Then

                        Else
                            DataRow.Cover = Cover / NumTran / PlotCount
                        End If
                        ' Height is the mean over rows that actually had a height. For example,
                        ' heights of 1.2, null and 1.8 give 3.0 / 2 = 1.5. When no row had a
                        ' height, Height is left unassigned.
                        If HeightCount = 0 Then

                        Else
                            DataRow.Height = Height / HeightCount
                        End If
                        ' The row is attached to the table only when its group closes, so rows
                        ' still being built never appear in DataSumLI_Strata.
                        WorkingDataset.DataSumLI_Strata.AddDataSumLI_StrataRow(DataRow)
                    End If
                End If

                ' Reached on the first row and on every group change. The new summary row takes
                ' its grouping values from this row.
                If IsSameRow = False Then
                    DataRow = WorkingDataset.DataSumLI_Strata.NewDataSumLI_StrataRow()
                    For Each grpstr As String In groupColumns
                        If Not IsDBNull(row(grpstr)) Then
                            ' Will be trying to insert a dbnull into a long value
                            DataRow.Item(grpstr) = row(grpstr)
                        End If
                    Next

                    ' Resets the accumulators so that sums from the previous group do not leak
                    ' into this one.
                    Cover = 0.0
                    Height = 0.0
                    HeightCount = 0

                    ' NumTran and PlotCount are read only from the first row of each group and are
                    ' treated as shared by the whole group. A null value counts as 0, which later
                    ' suppresses the Cover division.
                    If row.IsNull("NumTran") Then
                        NumTran = 0
                    Else
                        NumTran = CInt(row.Item("NumTran"))
                    End If
                    If row.IsNull("PlotCount") Then
                        PlotCount = 0
                    Else
                        PlotCount = CInt(row.Item("PlotCount"))
                    End If
                End If

                ' Runs for every row, including the first row of a new group. Null values are
                ' skipped, so they add nothing to the sums or to HeightCount.
                If Not row.IsNull("Cover") Then
                    Cover += CDbl(row.Item("Cover"))
                End If
                If Not row.IsNull("Height") Then
                    Height += CDbl(row.Item("Height"))
                    HeightCount += 1
                End If
            Next

            ' Closes the last open group, which the loop never reaches because no later row
            ' changes the key. It uses the same Cover and Height rules as inside the loop.
            If DataRow IsNot Nothing Then
                If NumTran = 0 OrElse PlotCount = 0 Then
                Else
                    DataRow.Cover = Cover / NumTran / PlotCount
                End If
                If HeightCount = 0 Then
                Else
                    DataRow.Height = Height / HeightCount
                End If
                WorkingDataset.DataSumLI_Strata.AddDataSumLI_StrataRow(DataRow)
            End If
        Catch ex As Exception
            ' Rows already added before the failure stay in DataSumLI_Strata.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

#Region "Point-Of-Intercept"
    ''' <summary>
    ''' Runs the point-intercept pipeline. StrataReport selects whether the final table is
    ''' DataSumPOTran or DataSumPOTran_Strata, and only that table receives the metric conversion.
    ''' </summary>
    Private Sub FillPOTranSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, StrataReport As Boolean)
        Try
            ' The grouping key, from strata down to species item and status. It is used both to
            ' sort and to detect group changes, and it is handed unchanged to the transect sum and
            ' to the final sum.
            Dim SortOrder As New List(Of String)
            SortOrder.Add(WorkingDataset.POTran_Data.StrataColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.PlotCountColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.RegUnitColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.ProjUnitColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.MacroplotColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.MonStatusOrdColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.MonStatusColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.NumTranColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.NumPtsTranColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.TransectColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.Spp_GUIDColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.ItemColumn.ColumnName)
            SortOrder.Add(WorkingDataset.POTran_Data.StatusColumn.ColumnName)

            ' The order matters. DataDefinition supplies the sample events and plot context that
            ' FillPOTran_DataTable reads, and POTran_Data must be filled before it can be summed
            ' per transect.
            FillDataDefinition(WorkingDataset)
            FillPOTran_DataTable(WorkingDataset)
            FillPOTran_TranSumDataTable(WorkingDataset, SortOrder)
            ' Only one of the two final summaries is built per call.
            If Not StrataReport Then
                FillPOTran_DataSum(WorkingDataset, SortOrder)
            Else
                FillPOTran_DataSumStrata(WorkingDataset, SortOrder)
            End If

            ' Converts only the final summary heights, after all averaging is done. The
            ' POTran_Data and POTran_TranSum heights keep the unit they were stored in.
            If StrataReport = False Then
                If radMetric.Checked Then
                    For Each poRow As PELTALINSummaryDataSet.DataSumPOTranRow In WorkingDataset.DataSumPOTran.Rows
                        If Not poRow.IsHeightNull Then
                            ' 0.3048 is the feet-to-meters factor. For example, a height of 2.5
                            ' becomes 0.762. Null heights are left null.
                            poRow.Height = poRow.Height * 0.3048
                        End If
                    Next
                End If
            Else
                If radMetric.Checked Then
                    For Each poRow As PELTALINSummaryDataSet.DataSumPOTran_StrataRow In WorkingDataset.DataSumPOTran_Strata.Rows
                        If Not poRow.IsHeightNull Then
                            poRow.Height = poRow.Height * 0.3048
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' this sub will fill the POTran_Data table
    ''' </summary>
    ''' <param name="WorkingDataset">the final dataset that will be displayed in the report viewer</param>
    ''' <remarks></remarks>
    Private Sub FillPOTran_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)
        ' The adapter is assigned separately for each method below and is used only inside the
        ' branch where that method was found.
        Dim Adapter As PELTALINDataAccess.DataTableTableAdapter
        Dim methRow As ProtocolManagerDataAccess.PMDataSet.MethodRow
        'Need the SampleEvents for this macroplot
        Dim selectedSampleEvents As New List(Of PELTALINDataSet.SampleEventRow)
        Dim NewRow As PELTALINSummaryDataSet.POTran_DataRow
        Dim LocalSpeciesRow As PELTALINDataSet.LocalSpeciesRow
        Try
            ' Collects the sample event row for each definition row, in definition order, so that
            ' the adapter factory can be given the full set of events.
            For Each DataRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                'add the Sample events that correspond with this Plot
                selectedSampleEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DataRow.SampleEvent_GUID))
            Next

            'These are the Details
            methRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("09e8cd12-3803-4084-a75d-cab7f868d6dc"))  'Point_LineIntercept
            ' If the protocol does not contain this method, its data is skipped and the second
            ' method is still processed.
            If methRow IsNot Nothing Then
                ' The factory builds an adapter for this method and the selected sample events.
                ' Sample rows and their attribute rows are then read through this adapter.
                Adapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(
                    My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, methRow, selectedSampleEvents, My.Application.CurrentPELTALINDataInstance)

                ' Data is read once per definition row. Each attribute row under each sample row
                ' of that event becomes one POTran_Data row.
                For Each ssRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    'we have the datacapture information and we need to find the corresponding information in the datacapturedataset
                    For Each DataRow As DataRow In Adapter.GetSampleDataGivenSampleEvent(
                        My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ssRow.SampleEvent_GUID))
                        ' Attribute rows carry the per-point values read below: transect, species,
                        ' status, hits and height. The parent sample row supplies NumTran and
                        ' NumPtsTran.
                        Dim subRows() As DataRow = Adapter.GetAttributeDataGivenSampleData(DataRow)
                        For Each row As DataRow In subRows
                            ' Plot context columns are copied from the definition row only when
                            ' they are not null, so any null context stays DBNull in POTran_Data.
                            NewRow = WorkingDataset.POTran_Data.NewPOTran_DataRow()
                            With NewRow
                                If ssRow.IsStrataNull = False Then
                                    NewRow.Strata = ssRow.Strata
                                End If
                                If ssRow.IsPlotCountNull = False Then
                                    NewRow.PlotCount = ssRow.PlotCount
                                End If
                                If ssRow.IsRegUnitNull = False Then
                                    NewRow.RegUnit = ssRow.RegUnit
                                End If
                                If ssRow.IsProjUnitNull = False Then
                                    NewRow.ProjUnit = ssRow.ProjUnit
                                End If
                                If ssRow.IsMacroplot_GUIDNull = False Then
                                    NewRow.Macroplot_GUID = ssRow.Macroplot_GUID
                                End If
                                If ssRow.IsMacroplotNull = False Then
                                    NewRow.Macroplot = ssRow.Macroplot
                                End If
                                If ssRow.IsMonStatusNull = False Then
                                    NewRow.MonStatus = ssRow.MonStatus
                                End If
                                If ssRow.IsMonStatusOrdNull = False Then
                                    NewRow.MonStatusOrd = ssRow.MonStatusOrd
                                End If
                                ' NumTran and NumPtsTran come from the sample row, so every
                                ' attribute row under one sample gets the same values.
                                If IsDBNull(DataRow("NumTran")) = False Then
                                    NewRow.NumTran = CInt(DataRow("NumTran"))
                                End If
                                If IsDBNull(DataRow("NumPtsTran")) = False Then
                                    NewRow.NumPtsTran = CInt(DataRow("NumPtsTran"))
                                End If
                                If IsDBNull(row("Transect")) = False Then
                                    NewRow.Transect = CInt(row("Transect"))
                                End If
                                ' A missing species GUID and a GUID that is not in LocalSpecies
                                ' both produce the Item "None". Only the second case also stores
                                ' Spp_GUID.
                                If IsDBNull(row("Spp_GUID")) Then
                                    NewRow.Item = "None"
                                Else
                                    NewRow.Spp_GUID = CType(row("Spp_GUID"), Guid)
                                    LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(row("Spp_GUID"), Guid))
                                    ' LocalSpecies_Symbol becomes the Item text, which is part of
                                    ' the grouping key used later.
                                    If LocalSpeciesRow Is Nothing Then
                                        'we have done our best to get the species, but we do not have the species in our database
                                        NewRow.Item = "None"
                                    Else
                                        NewRow.Item = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If
                                If IsDBNull(row("Status")) = False Then
                                    NewRow.Status = CType(row("Status"), String)
                                End If
                                If IsDBNull(row("Hits")) = False Then
                                    NewRow.Hits = CDbl(row("Hits"))
                                End If
                                ' Heights from this method are stored exactly as read, unlike the
                                ' second method below.
                                If IsDBNull(row("Ht")) = False Then
                                    NewRow.Height = CDbl(row("Ht"))
                                End If

                            End With
                            ' Added immediately, so rows built before an exception stay in
                            ' POTran_Data.
                            WorkingDataset.POTran_Data.AddPOTran_DataRow(NewRow)
                        Next row
                    Next DataRow 'WorkingDataset.POTran_Data

                Next ssRow 'WorkingDataset.DataDefinition.Rows

            Else 'methRow Is nothing
                'just skip this record.  we can not populate this data if we don't have the method
            End If

            'Need the NonSpatial Methods next
            methRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("00574b64-32df-4f7f-8d4a-d7566865450e")) 'Line-Point Intercept Expanded
            ' Uses the same flattening as the first method, and its rows are appended to the same
            ' POTran_Data table. The only difference is how height is scaled.
            If methRow IsNot Nothing Then
                Adapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(
                    My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, methRow, selectedSampleEvents, My.Application.CurrentPELTALINDataInstance)

                For Each ssRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    'we have the datacapture information and we need to find the corresponding information in the datacapturedataset
                    For Each DataRow As DataRow In Adapter.GetSampleDataGivenSampleEvent(
                        My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(ssRow.SampleEvent_GUID))
                        Dim subRows() As DataRow = Adapter.GetAttributeDataGivenSampleData(DataRow)
                        For Each row As DataRow In subRows
                            NewRow = WorkingDataset.POTran_Data.NewPOTran_DataRow()
                            With NewRow
                                If ssRow.IsStrataNull = False Then
                                    NewRow.Strata = ssRow.Strata
                                End If
                                If ssRow.IsPlotCountNull = False Then
                                    NewRow.PlotCount = ssRow.PlotCount
                                End If
                                If ssRow.IsRegUnitNull = False Then
                                    NewRow.RegUnit = ssRow.RegUnit
                                End If
                                If ssRow.IsProjUnitNull = False Then
                                    NewRow.ProjUnit = ssRow.ProjUnit
                                End If
                                If ssRow.IsMacroplot_GUIDNull = False Then
                                    NewRow.Macroplot_GUID = ssRow.Macroplot_GUID
                                End If
                                If ssRow.IsMacroplotNull = False Then
                                    NewRow.Macroplot = ssRow.Macroplot
                                End If
                                If ssRow.IsMonStatusNull = False Then
                                    NewRow.MonStatus = ssRow.MonStatus
                                End If
                                If ssRow.IsMonStatusOrdNull = False Then
                                    NewRow.MonStatusOrd = ssRow.MonStatusOrd
                                End If
                                If IsDBNull(DataRow("NumTran")) = False Then
                                    NewRow.NumTran = CInt(DataRow("NumTran"))
                                End If
                                If IsDBNull(DataRow("NumPtsTran")) = False Then
                                    NewRow.NumPtsTran = CInt(DataRow("NumPtsTran"))
                                End If
                                If IsDBNull(row("Transect")) = False Then
                                    NewRow.Transect = CInt(row("Transect"))
                                End If
                                If IsDBNull(row("Spp_GUID")) Then
                                    NewRow.Item = "None"
                                Else
                                    NewRow.Spp_GUID = CType(row("Spp_GUID"), Guid)
                                    LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(row("Spp_GUID"), Guid))
                                    If LocalSpeciesRow Is Nothing Then
                                        'we have done our best to get the species, but we do not have the species in our database
                                        NewRow.Item = "None"
                                    Else
                                        NewRow.Item = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If
                                If IsDBNull(row("Status")) = False Then
                                    NewRow.Status = CType(row("Status"), String)
                                End If
                                If IsDBNull(row("Hits")) = False Then
                                    NewRow.Hits = CDbl(row("Hits"))
                                End If
                                If IsDBNull(row("Ht")) = False Then
                                    ' 3.2808 is the meters-to-feet factor, the inverse of the
                                    ' 0.3048 used in FillPOTranSummaryData. For example, 0.5 is
                                    ' stored as 1.6404. This puts these heights on the scale that
                                    ' the later metric conversion expects.
                                    NewRow.Height = CDbl(row("Ht")) * 3.2808
                                End If
                            End With
                            WorkingDataset.POTran_Data.AddPOTran_DataRow(NewRow)
                        Next row
                    Next DataRow 'WorkingDataset.POTran_Data

                Next ssRow 'WorkingDataset.DataDefinition.Rows

            Else 'methRow Is nothing
                'just skip this record.  we can not populate this data if we don't have the method
            End If

        Catch ex As Exception
            ' Rows from the first method remain even if reading the second method fails.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Recurses through the group columns adding additional columns to split up the data.  
    ''' Then it calculates the cover and height averages at the xth level.
    ''' </summary>
    ''' <param name="WorkingDataset"></param>
    ''' <remarks></remarks>
    Private Sub FillPOTran_TranSumDataTable(ByRef WorkingDataset As PELTALINSummaryDataSet,
                                     ByVal groupColumns As List(Of String))

        ' Create the sort order by creating multiple ascending queries
        Dim sortOrder As New Text.StringBuilder

        ' The open transect-level summary row. It stays Nothing for an empty POTran_Data table, in
        ' which case no rows are added.
        Dim DataRow As PELTALINSummaryDataSet.POTran_TranSumRow = Nothing
        Dim IsSameRow As Boolean = False

        Try
            ' Build the sort from the groups.
            For Each sortString As String In groupColumns
                If sortOrder.Length > 0 Then
                    sortOrder.Append(", ")
                End If
                sortOrder.Append(sortString)
                sortOrder.Append(" ASC")
            Next
            Dim WorkingDataView As DataView
            Dim WorkingDataTable As DataTable
            ' Sorts by the full key, including Transect, Spp_GUID, Item and Status. Each group is
            ' therefore one item and status on one transect, and its rows are adjacent in the
            ' copy.
            WorkingDataset.POTran_Data.DefaultView.Sort = sortOrder.ToString()
            WorkingDataView = WorkingDataset.POTran_Data.DefaultView
            WorkingDataTable = WorkingDataView.ToTable()

            ' NumPtsTran is a Double so that the cover ratio below is computed in floating point.
            Dim Hits As Double
            Dim NumPtsTran As Double
            Dim Height As Double
            Dim HeightCount As Integer
            ' Uses the same control-break walk as FillLI_DataSumStrata, but here no grouping
            ' columns are removed, and this method does not change the caller's list.
            For Each row As DataRow In WorkingDataTable.Rows
                IsSameRow = False
                If DataRow IsNot Nothing Then
                    IsSameRow = True
                    For Each grpstr As String In groupColumns
                        ' CompareColumnValues decides equality for each grouping column, and the
                        ' loop stops at the first difference.
                        IsSameRow = CompareColumnValues(row(grpstr), DataRow(grpstr))
                        If IsSameRow = False Then
                            Exit For
                        End If
                    Next
                    If IsSameRow = False Then
                        ' Unlike the line-intercept sum, a group with zero or null points per
                        ' transect gets Cover 0 instead of being left unassigned.
                        If NumPtsTran = 0.0 Then
                            DataRow.Cover = 0.0
                        Else
                            ' Percent cover is the number of hits over the points on the transect.
                            ' For example, 12 hits with NumPtsTran 50 give (12 / 50) * 100 = 24.
                            DataRow.Cover = (Hits / NumPtsTran) * 100.0
                        End If
                        If HeightCount = 0 Then

                        Else
                            DataRow.Height = Height / HeightCount
                        End If
                        WorkingDataset.POTran_TranSum.AddPOTran_TranSumRow(DataRow)
                    End If
                End If

                If IsSameRow = False Then
                    ' A new transect summary row takes its key values from the first row of the
                    ' group. DBNull values are skipped.
                    DataRow = WorkingDataset.POTran_TranSum.NewPOTran_TranSumRow()
                    For Each grpstr As String In groupColumns
                        If Not IsDBNull(row(grpstr)) Then
                            ' Will be trying to insert a dbnull into a long value
                            DataRow.Item(grpstr) = row(grpstr)
                        End If
                    Next

                    Hits = 0.0
                    Height = 0.0
                    HeightCount = 0
                    ' NumPtsTran is part of the grouping key, so every row in the group shares it.
                    ' Reading it once from the first row is enough.
                    If row.IsNull("NumPtsTran") Then
                        NumPtsTran = 0.0
                    Else
                        NumPtsTran = CDbl(row.Item("NumPtsTran"))
                    End If
                End If

                ' Hits are summed across all rows of the group. Null hits add nothing.
                If Not row.IsNull("Hits") Then
                    Hits += CDbl(row.Item("Hits"))
                End If
                ' Only non-null heights are counted, so the mean ignores points where no height
                ' was recorded.
                If Not row.IsNull("Height") Then
                    Height += CDbl(row.Item("Height"))
                    HeightCount = HeightCount + 1
                End If
            Next

            ' Flushes the final group with the same cover and height rules. Without this step, the
            ' last transect item would be missing from POTran_TranSum.
            If DataRow IsNot Nothing Then
                If NumPtsTran = 0.0 Then
                    DataRow.Cover = 0.0
                Else
                    DataRow.Cover = (Hits / NumPtsTran) * 100.0
                End If
                If HeightCount = 0 Then

                Else
                    DataRow.Height = Height / HeightCount
                End If
                WorkingDataset.POTran_TranSum.AddPOTran_TranSumRow(DataRow)
            End If
        Catch ex As Exception
            ' Summary rows already added stay in POTran_TranSum, and the caller goes on to build
            ' the final sum from whatever rows exist.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region
End Class
End Namespace
