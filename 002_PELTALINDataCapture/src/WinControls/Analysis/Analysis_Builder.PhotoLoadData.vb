' Builds the photo-load analysis tables of the summary dataset in two steps.
' FillPhotoLoad_DataTable reads the sample and attribute rows of two protocol methods, each found
' by a fixed GUID, for every sample event named in DataDefinition. It writes one PhotoLoad_Data
' row per attribute row and copies the definition's grouping fields onto it. FillPhotoLoad_DataSum
' then sorts PhotoLoad_Data by the caller's group columns and turns each run of equal group values
' into one DataSumPhotoLoad row of per-field means. The summary reads only PhotoLoad_Data, so it
' has rows to work on only after the fill has run.
Imports System.Text
Imports System.Data.SqlClient
Imports System.Resources
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.BLL
Imports StatisticalAnalysis
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.Utility
Imports PELTALIN.Utilities.LookupUtilities
Imports PELTALIN.ClassLibrary
Imports PELTALIN.Utilities.IO
Imports StatisticalAnalysis.StatisticalFunctions
Imports System.Collections.Generic
Imports PELTALIN.DataAccessModule.Utility
Imports PELTALIN.ClassLibrary.Enumerations
Imports PELTALIN.Utilities.Validate
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

        ''' <summary>
        ''' Appends rows to WorkingDataset.PhotoLoad_Data and never clears it, so calling this twice
        ''' on the same dataset duplicates every row. The two method blocks below have the same
        ''' shape. The second block's rows follow the first block's rows in the table.
        ''' </summary>
        Private Sub FillPhotoLoad_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)
            Try
                'USED FOR THE FOLLOWING PARTS OF THIS FUNCTION
                Dim tblGenericTableAdapter As DataTableTableAdapter

                'GET LIST OF SAMPLE EVENTS TO USE
                Dim SampleEventList As New List(Of PELTALINDataSet.SampleEventRow)
                ' The adapter below is built from this full list of sample events. Each definition
                ' row is then queried again on its own, so the list must cover every event that is
                ' queried later.
                For Each pRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    SampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(pRow.SampleEvent_GUID))
                Next
                ' The method is looked up in the protocol's Method table by a fixed GUID. If the
                ' protocol lacks it, this whole block is skipped and no rows come from that
                ' method.
                Dim dmMethod As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("6d4aced1-422c-4e02-8c22-56b545a48046"))
                If dmMethod IsNot Nothing Then
                    ' One adapter serves all definition rows of this method. It is created once
                    ' per method because it depends on both the method row and the sample event
                    ' list.
                    tblGenericTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                            dmMethod, _
                            SampleEventList, _
                            My.Application.CurrentPELTALINDataInstance)

                    ' The outer loop runs once per definition row. A sample event that appears in
                    ' several definition rows is therefore read and copied once for each of those
                    ' rows.
                    For Each pRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        ' GetSampleDataGivenSampleEvent returns the sample-level rows of that
                        ' event. Each of them is expanded below into its attribute rows.
                        Dim tblGenericTable As List(Of DataRow) = tblGenericTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(pRow.SampleEvent_GUID))
                        For Each sampleRow As DataRow In tblGenericTable
                            ' Each attribute row becomes one output row. A sample with three
                            ' attribute rows yields three PhotoLoad_Data rows that share the same
                            ' sample and definition values.
                            Dim attributeRows() As DataRow = tblGenericTableAdapter.GetAttributeDataGivenSampleData(sampleRow)
                            For Each attributeRow As DataRow In attributeRows
                                Dim destRow As PELTALINSummaryDataSet.PhotoLoad_DataRow = WorkingDataset.PhotoLoad_Data.NewPhotoLoad_DataRow()
                                With destRow
                                    ' Definition fields are copied only when they are set, so a
                                    ' null Strata or Macroplot stays null in the output instead of
                                    ' raising a typed-row exception. The summary step later groups
                                    ' on these columns.
                                    If pRow.IsStrataNull = False Then destRow.Strata = pRow.Strata
                                    If pRow.IsPlotCountNull = False Then destRow.PlotCount = pRow.PlotCount
                                    If pRow.IsRegUnitNull = False Then destRow.RegUnit = pRow.RegUnit
                                    If pRow.IsProjUnitNull = False Then destRow.ProjUnit = pRow.ProjUnit
                                    If pRow.IsMacroplot_GUIDNull = False Then destRow.Macroplot_GUID = pRow.Macroplot_GUID
                                    If pRow.IsMacroplotNull = False Then destRow.Macroplot = pRow.Macroplot
                                    If pRow.IsMonStatusNull = False Then destRow.MonStatus = pRow.MonStatus
                                    If pRow.IsMonStatusOrdNull = False Then destRow.MonStatusOrd = pRow.MonStatusOrd
                                    ' NumQuadPerPlot comes from the sample row, not the attribute
                                    ' row, so the same value is repeated on every row built from
                                    ' that sample.
                                    If Not (IsDBNull(sampleRow.Item("NumQuadPerPlot"))) Then .NumQuadPerPlot = CType(sampleRow.Item("NumQuadPerPlot"), Integer)
                                    If Not (IsDBNull(attributeRow.Item("Quadrat"))) Then .Quadrat = CType(attributeRow.Item("Quadrat"), String)
                                    ' Each load value is taken from the attribute column with the
                                    ' matching source name, for example "1Hr" goes into OneHr.
                                    ' Null sources leave the target null, and the summary step
                                    ' then skips that value in both its sum and its count. A value
                                    ' that cannot be converted to Double throws and ends the whole
                                    ' fill.
                                    If Not (IsDBNull(attributeRow.Item("Duff"))) Then .Duff = CType(attributeRow.Item("Duff"), Double)
                                    If Not (IsDBNull(attributeRow.Item("Litter"))) Then .Litter = CType(attributeRow.Item("Litter"), Double)
                                    If Not (IsDBNull(attributeRow.Item("1Hr"))) Then .OneHr = CType(attributeRow.Item("1Hr"), Double)
                                    If Not (IsDBNull(attributeRow.Item("10Hr"))) Then .TenHr = CType(attributeRow.Item("10Hr"), Double)
                                    If Not (IsDBNull(attributeRow.Item("100Hr"))) Then .HunHr = CType(attributeRow.Item("100Hr"), Double)
                                    If Not (IsDBNull(attributeRow.Item("1000Hr"))) Then .ThHr = CType(attributeRow.Item("1000Hr"), Double)
                                    If Not (IsDBNull(attributeRow.Item("Shrub"))) Then .Shrub = CType(attributeRow.Item("Shrub"), Double)
                                    If Not (IsDBNull(attributeRow.Item("Herb"))) Then .Herb = CType(attributeRow.Item("Herb"), Double)
                                    If Not (IsDBNull(attributeRow.Item("Other"))) Then .Other = CType(attributeRow.Item("Other"), Double)

                                    ' A missing adjustment factor is stored as 1. When the summary
                                    ' later multiplies the load by the factor, the load stays as
                                    ' entered, so 2.0 stays 2.0.
                                    If Not (IsDBNull(attributeRow.Item("1HrAdjFactor"))) Then
                                        .OneHrAdjFactor = CType(attributeRow.Item("1HrAdjFactor"), Double)
                                    Else
                                        .OneHrAdjFactor = 1
                                    End If
                                    If Not (IsDBNull(attributeRow.Item("10HrAdjFactor"))) Then
                                        .TenHrAdjFactor = CType(attributeRow.Item("10HrAdjFactor"), Double)
                                    Else
                                        .TenHrAdjFactor = 1
                                    End If
                                    If Not (IsDBNull(attributeRow.Item("100HrAdjFactor"))) Then
                                        .HunHrAdjFactor = CType(attributeRow.Item("100HrAdjFactor"), Double)
                                    Else
                                        .HunHrAdjFactor = 1
                                    End If
                                    If Not (IsDBNull(attributeRow.Item("1000HrAdjFactor"))) Then
                                        .ThHrAdjFactor = CType(attributeRow.Item("1000HrAdjFactor"), Double)
                                    Else
                                        .ThHrAdjFactor = 1
                                    End If
                                    If Not (IsDBNull(attributeRow.Item("ShrubAdjFactor"))) Then
                                        .ShrubAdjFactor = CType(attributeRow.Item("ShrubAdjFactor"), Double)
                                    Else
                                        .ShrubAdjFactor = 1
                                    End If
                                    If Not (IsDBNull(attributeRow.Item("HerbAdjFactor"))) Then
                                        .HerbAdjFactor = CType(attributeRow.Item("HerbAdjFactor"), Double)
                                    Else
                                        .HerbAdjFactor = 1
                                    End If
                                End With
                                ' The row is added only after every field is set. If a cast fails,
                                ' this row is dropped, rows already added stay, and no further
                                ' rows are written.
                                WorkingDataset.PhotoLoad_Data.AddPhotoLoad_DataRow(destRow)
                            Next
                        Next
                    Next
                Else

                End If
                ' This second method is handled like the first, with the same null rules and
                ' factor defaults. The only difference is that its load values are multiplied by
                ' 4.4609 before they are stored.
                dmMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("b41c9cc5-ac52-4f3d-be2f-94027b481890"))
                If dmMethod IsNot Nothing Then
                    tblGenericTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                            dmMethod, _
                            SampleEventList, _
                            My.Application.CurrentPELTALINDataInstance)

                    ' The adapter variable is reused here, but it now refers to an adapter built
                    ' for the second method.
                    For Each pRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        Dim tblGenericTable As List(Of DataRow) = tblGenericTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(pRow.SampleEvent_GUID))
                        For Each sampleRow As DataRow In tblGenericTable
                            Dim attributeRows() As DataRow = tblGenericTableAdapter.GetAttributeDataGivenSampleData(sampleRow)
                            For Each attributeRow As DataRow In attributeRows
                                Dim destRow As PELTALINSummaryDataSet.PhotoLoad_DataRow = WorkingDataset.PhotoLoad_Data.NewPhotoLoad_DataRow()
                                With destRow
                                    If pRow.IsStrataNull = False Then destRow.Strata = pRow.Strata
                                    If pRow.IsPlotCountNull = False Then destRow.PlotCount = pRow.PlotCount
                                    If pRow.IsRegUnitNull = False Then destRow.RegUnit = pRow.RegUnit
                                    If pRow.IsProjUnitNull = False Then destRow.ProjUnit = pRow.ProjUnit
                                    If pRow.IsMacroplot_GUIDNull = False Then destRow.Macroplot_GUID = pRow.Macroplot_GUID
                                    If pRow.IsMacroplotNull = False Then destRow.Macroplot = pRow.Macroplot
                                    If pRow.IsMonStatusNull = False Then destRow.MonStatus = pRow.MonStatus
                                    If pRow.IsMonStatusOrdNull = False Then destRow.MonStatusOrd = pRow.MonStatusOrd
                                    If Not (IsDBNull(sampleRow.Item("NumQuadPerPlot"))) Then .NumQuadPerPlot = CType(sampleRow.Item("NumQuadPerPlot"), Integer)
                                    If Not (IsDBNull(attributeRow.Item("Quadrat"))) Then .Quadrat = CType(attributeRow.Item("Quadrat"), String)
                                    ' Each non-null load of this method, including Duff, Litter
                                    ' and Other, is multiplied by 4.4609. A stored 2.0 therefore
                                    ' becomes 8.9218. The adjustment factors below are copied
                                    ' without this multiplier.
                                    If Not (IsDBNull(attributeRow.Item("Duff"))) Then .Duff = CType(attributeRow.Item("Duff"), Double) * 4.4609
                                    If Not (IsDBNull(attributeRow.Item("Litter"))) Then .Litter = CType(attributeRow.Item("Litter"), Double) * 4.4609
                                    If Not (IsDBNull(attributeRow.Item("1Hr"))) Then .OneHr = CType(attributeRow.Item("1Hr"), Double) * 4.4609
                                    If Not (IsDBNull(attributeRow.Item("10Hr"))) Then .TenHr = CType(attributeRow.Item("10Hr"), Double) * 4.4609
                                    If Not (IsDBNull(attributeRow.Item("100Hr"))) Then .HunHr = CType(attributeRow.Item("100Hr"), Double) * 4.4609
                                    If Not (IsDBNull(attributeRow.Item("1000Hr"))) Then .ThHr = CType(attributeRow.Item("1000Hr"), Double) * 4.4609
                                    If Not (IsDBNull(attributeRow.Item("Shrub"))) Then .Shrub = CType(attributeRow.Item("Shrub"), Double) * 4.4609
                                    If Not (IsDBNull(attributeRow.Item("Herb"))) Then .Herb = CType(attributeRow.Item("Herb"), Double) * 4.4609
                                    If Not (IsDBNull(attributeRow.Item("Other"))) Then .Other = CType(attributeRow.Item("Other"), Double) * 4.4609

                                    ' Factors default to 1 exactly as in the first block, so later
                                    ' summing treats rows from both methods in the same way.
                                    If Not (IsDBNull(attributeRow.Item("1HrAdjFactor"))) Then
                                        .OneHrAdjFactor = CType(attributeRow.Item("1HrAdjFactor"), Double)
                                    Else
                                        .OneHrAdjFactor = 1
                                    End If
                                    If Not (IsDBNull(attributeRow.Item("10HrAdjFactor"))) Then
                                        .TenHrAdjFactor = CType(attributeRow.Item("10HrAdjFactor"), Double)
                                    Else
                                        .TenHrAdjFactor = 1
                                    End If
                                    If Not (IsDBNull(attributeRow.Item("100HrAdjFactor"))) Then
                                        .HunHrAdjFactor = CType(attributeRow.Item("100HrAdjFactor"), Double)
                                    Else
                                        .HunHrAdjFactor = 1
                                    End If
                                    If Not (IsDBNull(attributeRow.Item("1000HrAdjFactor"))) Then
                                        .ThHrAdjFactor = CType(attributeRow.Item("1000HrAdjFactor"), Double)
                                    Else
                                        .ThHrAdjFactor = 1
                                    End If
                                    If Not (IsDBNull(attributeRow.Item("ShrubAdjFactor"))) Then
                                        .ShrubAdjFactor = CType(attributeRow.Item("ShrubAdjFactor"), Double)
                                    Else
                                        .ShrubAdjFactor = 1
                                    End If
                                    If Not (IsDBNull(attributeRow.Item("HerbAdjFactor"))) Then
                                        .HerbAdjFactor = CType(attributeRow.Item("HerbAdjFactor"), Double)
                                    Else
                                        .HerbAdjFactor = 1
                                    End If
                                End With
                                ' Rows from both methods go into the same PhotoLoad_Data table
                                ' with no column that tells which method produced them.
                                WorkingDataset.PhotoLoad_Data.AddPhotoLoad_DataRow(destRow)
                            Next
                        Next
                    Next

                Else

                End If

            Catch ex As Exception
                ' Exceptions are logged and not rethrown. The caller gets a partly filled
                ' PhotoLoad_Data table with no signal that something failed.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Gets one mean per load field for each distinct combination of group column values. The
        ''' method sorts the rows so that each group forms one consecutive run, then closes a group
        ''' as soon as a row differs from the summary row under construction. Example with group
        ''' column Macroplot and rows A(Duff 2), A(Duff 4), B(Duff 5): the B row closes A with Duff
        ''' (2+4)/2 = 3, and the final block after the loop adds B with Duff 5.
        ''' </summary>
        Private Sub FillPhotoLoad_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As System.Collections.Generic.List(Of String))
            Dim strB As New StringBuilder()
            ' Holds the summary row of the current group. It stays Nothing until the first data
            ' row is read, and that is how the first row is told apart.
            Dim destRow As PELTALINSummaryDataSet.DataSumPhotoLoadRow = Nothing
            Dim rowExists As Boolean = False

            Dim dv As DataView
            Dim tbl As DataTable
            ' These counters and the running totals below belong to the current group only. They
            ' are reset whenever a new group starts, and each field keeps its own count because
            ' its nulls are skipped separately.
            Dim duffCount As Integer
            Dim litterCount As Integer
            Dim oneHrCount As Integer
            Dim tenHrCount As Integer
            Dim hunHrCount As Integer
            Dim thHrCount As Integer
            Dim shrubCount As Integer
            Dim herbCount As Integer
            Dim otherCount As Integer
            ' Despite the Avg suffix, these hold running totals. They are divided by their counts
            ' only when a group is closed.
            Dim duffAvg As Double
            Dim litterAvg As Double
            Dim oneHrAvg As Double
            Dim tenHrAvg As Double
            Dim hunHrAvg As Double
            Dim thHrAvg As Double
            Dim shrubAvg As Double
            Dim herbAvg As Double
            Dim otherAvg As Double
            Try
                ' Quadrat is removed so that quadrat rows collapse into a single summary per
                ' remaining group. The list is a reference type, so the caller's list loses
                ' Quadrat as well.
                If groupColumns.Contains(WorkingDataset.PhotoLoad_Data.QuadratColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.PhotoLoad_Data.QuadratColumn.ColumnName)
                End If
                ' Builds a sort string such as "Macroplot ASC, MonStatus ASC". The grouping below
                ' needs rows with equal keys next to each other. Without sorting, one group could
                ' give several summary rows.
                For Each name As String In groupColumns
                    If strB.Length > 0 Then
                        strB.Append(", ")
                    End If
                    strB.Append(name)
                    strB.Append(" ASC")
                Next
                ' This sets the table's shared DefaultView sort, so anything else bound to that
                ' view sees the new order.
                WorkingDataset.PhotoLoad_Data.DefaultView.Sort = strB.ToString()
                dv = WorkingDataset.PhotoLoad_Data.DefaultView
                ' ToTable copies the sorted view into a separate table, so the loop runs in sorted
                ' order and is not affected by later changes to the view.
                tbl = dv.ToTable()

                ' If groupColumns is empty, the sort string is empty and every row after the first
                ' counts as the same group, so the whole table collapses into one summary row.
                For Each row As DataRow In tbl.Rows
                    rowExists = False
                    If destRow IsNot Nothing Then
                        rowExists = True
                        For Each groupColumnName As String In groupColumns
                            ' CompareColumnValues checks each group column of the current data row
                            ' against the summary row. The first mismatch ends the check, and that
                            ' row then starts a new group.
                            rowExists = CompareColumnValues(row.Item(groupColumnName), destRow.Item(groupColumnName))
                            If rowExists = False Then
                                Exit For
                            End If
                        Next
                        ' A mismatch means the previous group is finished. Its totals are turned
                        ' into means and its row is added before new accumulators are set up.
                        If rowExists = False Then
                            ' A field with a zero count, meaning every value in the group was
                            ' null, is left unset instead of being divided by zero.
                            If duffCount > 0 Then
                                destRow.Duff = duffAvg / duffCount
                            End If
                            If litterCount > 0 Then
                                destRow.Litter = litterAvg / litterCount
                            End If
                            If oneHrCount > 0 Then
                                destRow.OneHr = oneHrAvg / oneHrCount
                            End If
                            If tenHrCount > 0 Then
                                destRow.TenHr = tenHrAvg / tenHrCount
                            End If
                            If hunHrCount > 0 Then
                                destRow.HunHr = hunHrAvg / hunHrCount
                            End If
                            If thHrCount > 0 Then
                                destRow.ThHr = thHrAvg / thHrCount
                            End If
                            If shrubCount > 0 Then
                                destRow.Shrub = shrubAvg / shrubCount
                            End If
                            If herbCount > 0 Then
                                destRow.Herb = herbAvg / herbCount
                            End If
                            If otherCount > 0 Then
                                destRow.Other = otherAvg / otherCount
                            End If
                            ' A summary row is added to the table only when its group is closed,
                            ' either here or after the loop. This keeps partial totals out of the
                            ' table.
                            WorkingDataset.DataSumPhotoLoad.AddDataSumPhotoLoadRow(destRow)
                        End If
                    End If

                    ' Runs for the very first row, where destRow is Nothing, and for each row that
                    ' starts a new group.
                    If rowExists = False Then
                        destRow = WorkingDataset.DataSumPhotoLoad.NewDataSumPhotoLoadRow()
                        ' The key values are copied from the group's first row, and null keys are
                        ' left unset. The copy uses the column name, so DataSumPhotoLoad must have
                        ' a column for every group column, or the assignment throws.
                        For Each groupColumnName As String In groupColumns
                            If Not IsDBNull(row.Item(groupColumnName)) Then
                                destRow.Item(groupColumnName) = row.Item(groupColumnName)
                            End If
                        Next
                        ' The totals and counts are reset so that values from the previous group
                        ' cannot leak into this one.
                        duffAvg = 0
                        litterAvg = 0
                        oneHrAvg = 0
                        tenHrAvg = 0
                        hunHrAvg = 0
                        thHrAvg = 0
                        shrubAvg = 0
                        herbAvg = 0
                        otherAvg = 0
                        duffCount = 0
                        litterCount = 0
                        oneHrCount = 0
                        tenHrCount = 0
                        hunHrCount = 0
                        thHrCount = 0
                        shrubCount = 0
                        herbCount = 0
                        otherCount = 0
                    End If
                    ' Duff, Litter and Other are summed as stored, with no adjustment factor
                    ' applied.
                    If row.IsNull("Duff") = False Then
                        duffAvg += CType(row.Item("Duff"), Double)
                        duffCount += 1
                    End If
                    If row.IsNull("Litter") = False Then
                        litterAvg += CType(row.Item("Litter"), Double)
                        litterCount += 1
                    End If

                    ' The other load fields are weighted by their factor and count only when both
                    ' the load and the factor are present. For example, OneHr 2.0 with factor 1.5
                    ' adds 3.0 to the total and 1 to the count.
                    If row.IsNull("OneHr") = False And row.IsNull("OneHrAdjFactor") = False Then
                        oneHrAvg += CType(row.Item("OneHr"), Double) * CType(row.Item("OneHrAdjFactor"), Double)
                        oneHrCount += 1
                    End If
                    If row.IsNull("TenHr") = False And row.IsNull("TenHrAdjFactor") = False Then
                        tenHrAvg += CType(row.Item("TenHr"), Double) * CType(row.Item("TenHrAdjFactor"), Double)
                        tenHrCount += 1
                    End If
                    If row.IsNull("HunHr") = False And row.IsNull("HunHrAdjFactor") = False Then
                        hunHrAvg += CType(row.Item("HunHr"), Double) * CType(row.Item("HunHrAdjFactor"), Double)
                        hunHrCount += 1
                    End If
                    If row.IsNull("ThHr") = False And row.IsNull("ThHrAdjFactor") = False Then
                        thHrAvg += CType(row.Item("ThHr"), Double) * CType(row.Item("ThHrAdjFactor"), Double)
                        thHrCount += 1
                    End If
                    If row.IsNull("Shrub") = False And row.IsNull("ShrubAdjFactor") = False Then
                        shrubAvg += CType(row.Item("Shrub"), Double) * CType(row.Item("ShrubAdjFactor"), Double)
                        shrubCount += 1
                    End If
                    If row.IsNull("Herb") = False And row.IsNull("HerbAdjFactor") = False Then
                        herbAvg += CType(row.Item("Herb"), Double) * CType(row.Item("HerbAdjFactor"), Double)
                        herbCount += 1
                    End If
                    ' Other is handled like Duff and Litter: its raw value is added whenever it is
                    ' non-null.
                    If row.IsNull("Other") = False Then
                        otherAvg += CType(row.Item("Other"), Double)
                        otherCount += 1
                    End If
                Next
                ' Closes the last group, which no later row can close inside the loop. If the
                ' table is empty, destRow is still Nothing and nothing is added.
                If destRow IsNot Nothing Then
                    If duffCount > 0 Then
                        destRow.Duff = duffAvg / duffCount
                    End If
                    If litterCount > 0 Then
                        destRow.Litter = litterAvg / litterCount
                    End If
                    If oneHrCount > 0 Then
                        destRow.OneHr = oneHrAvg / oneHrCount
                    End If
                    If tenHrCount > 0 Then
                        destRow.TenHr = tenHrAvg / tenHrCount
                    End If
                    If hunHrCount > 0 Then
                        destRow.HunHr = hunHrAvg / hunHrCount
                    End If
                    If thHrCount > 0 Then
                        destRow.ThHr = thHrAvg / thHrCount
                    End If
                    If shrubCount > 0 Then
                        destRow.Shrub = shrubAvg / shrubCount
                    End If
                    If herbCount > 0 Then
                        destRow.Herb = herbAvg / herbCount
                    End If
                    If otherCount > 0 Then
                        destRow.Other = otherAvg / otherCount
                    End If
                    ' This adds the final group's row. Together with the closes inside the loop,
                    ' every group gets exactly one summary row.
                    WorkingDataset.DataSumPhotoLoad.AddDataSumPhotoLoadRow(destRow)
                End If

            Catch ex As Exception
                ' As in the fill, errors are only logged. Groups added before the failure stay in
                ' DataSumPhotoLoad.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

    End Class
End Namespace
