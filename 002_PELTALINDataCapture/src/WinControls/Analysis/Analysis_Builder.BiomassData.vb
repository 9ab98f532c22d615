' Builds the biomass summary for the analysis builder. Rows from two sampling methods are gathered
' into the Biomass_Data table, then collapsed into one summary row per group.
' FillBiomassSummaryData drives the order: FillDataDefinition runs first because
' FillBiomass_DataTable reads every DataDefinition row to find its sample events. One of the two
' aggregation routines then runs, and a metric scaling is applied to the results last.
' Biomass_Data is the state shared between the steps, and the second method's lengths and weights
' are rescaled as they are read so both sources land in one table.
Imports PELTALIN
Imports System.Text
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataCapture.SharedUtilities

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Public variables"


    'Biomass method
    'data source
    '07a98a70-1388-4fc9-ba92-7cff2e73240b
    'Branch green wt and dry wt method
    'data source
    '2e15bdc3-439e-4a58-9d3e-1fc6de633434

    'Calculations:
    'Bio = sum_of_dry_minus_tare weights / (num_of_transects * quadrats_per_transect * quadrat_length * quadrat_width)
    'Combine both data sources into one result table

#End Region


#Region "Form Functions"


    ''' <summary>
    ''' StrataReport chooses the aggregation: False fills DataSumBiomass, True fills
    ''' DataSumBiomass_Strata, and the later metric pass scales the matching table. Any exception is
    ''' logged and swallowed, so callers keep whatever rows were written before the failure.
    ''' </summary>
    Private Sub FillBiomassSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal StrataReport As Boolean)
        ' Columns that define a summary group; FillBiomass_DataSum removes the transect and
        ' quadrat entries from this same list object, so after that call it no longer holds those
        ' four names.
        Dim bioColumns As New List(Of String)

        Try

            bioColumns.Add(WorkingDataset.Biomass_Data.StrataColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.PlotCountColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.RegUnitColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.ProjUnitColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.MacroplotColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.MonStatusOrdColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.MonStatusColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.NumTranColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.NumQuadTranColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.TransectColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.QuadratColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.Spp_GUIDColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.ItemColumn.ColumnName)
            bioColumns.Add(WorkingDataset.Biomass_Data.StatusColumn.ColumnName)

            ' Order matters: the detail fill iterates DataDefinition rows, so an empty definition
            ' table yields no biomass rows and empty summaries.
            FillDataDefinition(WorkingDataset)
            FillBiomass_DataTable(WorkingDataset)
            If Not (StrataReport) Then
                FillBiomass_DataSum(WorkingDataset, bioColumns)
            Else
                FillBiomass_DataSumStrata(WorkingDataset, bioColumns)
            End If


            'Convert the biomass results when metric units are selected
            If Not (StrataReport) Then
                ' Scaling runs after aggregation, so only the final Biomass values are multiplied
                ' by 0.22417; e.g. a computed 98.01 becomes about 21.97. Rows whose Biomass was
                ' left null by the zero checks in the summation are skipped.
                If radMetric.Checked Then
                    For Each row As PELTALINSummaryDataSet.DataSumBiomassRow In WorkingDataset.DataSumBiomass.Rows
                        If Not row.IsBiomassNull Then row.Biomass = row.Biomass * 0.22417
                    Next
                End If
            Else
                ' Same scaling applied to the strata summary rows, again skipping rows with a null
                ' Biomass.
                If radMetric.Checked Then
                    For Each row As PELTALINSummaryDataSet.DataSumBiomass_StrataRow In WorkingDataset.DataSumBiomass_Strata.Rows
                        If Not row.IsBiomassNull Then row.Biomass = row.Biomass * 0.22417
                    Next
                End If
            End If

        Catch ex As Exception
            ' Logged and swallowed, so a failure in any step leaves the tables partly filled
            ' rather than stopping the caller.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reads both sampling methods for the sample events named in DataDefinition and writes one
    ''' Biomass_Data row per attribute row. The definition fields and the plot's transect settings
    ''' are copied onto every row. A method not found in the protocol data is skipped without
    ''' notice, and Biomass_Data is not cleared here, so repeated calls append.
    ''' </summary>
    Private Sub FillBiomass_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)
        Dim dataAdapter As DataTableTableAdapter
        Dim protocol As PMDataSet.MethodRow
        Dim theseSampleEvents As New List(Of PELTALINDataSet.SampleEventRow)

        Try

            ' Collects the sample event rows so the adapter is built for exactly these events; a
            ' GUID with no match adds Nothing to the list.
            For Each row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                theseSampleEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
            Next

            'do the biomass
            protocol = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("07a98a70-1388-4fc9-ba92-7cff2e73240b"))
            ' When this method is absent the whole block is skipped and only the second source can
            ' contribute rows.
            If Not (protocol Is Nothing) Then

                ' The adapter is built for this method and the collected events; it supplies
                ' sample rows per event and attribute rows per sample row.
                dataAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, protocol, theseSampleEvents, My.Application.CurrentPELTALINDataInstance)

                Dim bioRow As PELTALINSummaryDataSet.Biomass_DataRow
                Dim speciesRow As PELTALINDataSet.LocalSpeciesRow

                For Each row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' Each sample data row carries the plot-level transect settings; its attribute
                    ' rows are the individual quadrat records beneath it.
                    For Each dataRow As DataRow In dataAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                        Dim attributeRows As DataRow() = dataAdapter.GetAttributeDataGivenSampleData(dataRow)
                        'there can be many summary rows for a given data row and row (many quadrats)
                        For Each attributeRow As DataRow In attributeRows


                            ' One detail row per attribute row, so the transect settings from
                            ' dataRow are repeated on every quadrat row; the summation later reads
                            ' them only from the first row of each group.
                            bioRow = WorkingDataset.Biomass_Data.NewBiomass_DataRow
                            With bioRow

                                'data definition
                                If Not (row.IsStrataNull) Then bioRow.Strata = row.Strata
                                ' Definition values are copied only when present; absent values
                                ' stay null in the detail row and are sorted and grouped as nulls
                                ' later.
                                If Not (row.IsPlotCountNull) Then bioRow.PlotCount = row.PlotCount
                                If Not (row.IsRegUnitNull) Then bioRow.RegUnit = row.RegUnit
                                If Not (row.IsProjUnitNull) Then bioRow.ProjUnit = row.ProjUnit
                                If Not (row.IsMacroplot_GUIDNull) Then bioRow.Macroplot_GUID = row.Macroplot_GUID
                                If Not (row.IsMacroplotNull) Then bioRow.Macroplot = row.Macroplot
                                If Not (row.IsMonStatusNull) Then bioRow.MonStatus = row.MonStatus
                                If Not (row.IsMonStatusOrdNull) Then bioRow.MonStatusOrd = row.MonStatusOrd

                                'transect data
                                If Not (IsDBNull(dataRow("NumTran"))) Then bioRow.NumTran = CType(dataRow("NumTran"), Int32)
                                ' Transect settings from the first source are copied without
                                ' scaling, unlike the second source below.
                                If Not (IsDBNull(dataRow("NumQuadTran"))) Then bioRow.NumQuadTran = CType(dataRow("NumQuadTran"), Int32)
                                If Not (IsDBNull(dataRow("QuadLen"))) Then bioRow.QuadLen = CType(dataRow("QuadLen"), Double)
                                If Not (IsDBNull(dataRow("QuadWid"))) Then bioRow.QuadWid = CType(dataRow("QuadWid"), Double)

                                'sample data
                                If Not (IsDBNull(attributeRow("Transect"))) Then bioRow.Transect = CType(attributeRow("Transect"), Int32)
                                If Not (IsDBNull(attributeRow("Quadrat"))) Then bioRow.Quadrat = CType(attributeRow("Quadrat"), Int32)

                                ' Item becomes "None" when no species is recorded or when the GUID
                                ' has no local species entry; in the second case Spp_GUID is still
                                ' stored, so the two cases differ in that column.
                                If IsDBNull(attributeRow("Spp_GUID")) Then
                                    bioRow.Item = "None"

                                Else

                                    bioRow.Spp_GUID = attributeRow("Spp_GUID")
                                    speciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attributeRow("Spp_GUID"))
                                    If (speciesRow Is Nothing) Then
                                        bioRow.Item = "None"
                                    Else
                                        bioRow.Item = speciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                ' Weights are copied as stored; DryMinusTareWt is the only one the
                                ' summation adds up.
                                If Not (IsDBNull(attributeRow("Status"))) Then bioRow.Status = CType(attributeRow("Status"), String)
                                If Not (IsDBNull(attributeRow("TareWt"))) Then bioRow.TareWt = CType(attributeRow("TareWt"), Double)
                                If Not (IsDBNull(attributeRow("GreenWt"))) Then bioRow.GreenWt = CType(attributeRow("GreenWt"), Double)
                                If Not (IsDBNull(attributeRow("DryWt"))) Then bioRow.DryWt = CType(attributeRow("DryWt"), Double)
                                If Not (IsDBNull(attributeRow("DryMinusTareWt"))) Then bioRow.DryMinusTareWt = CType(attributeRow("DryMinusTareWt"), Double)

                            End With
                            ' Added immediately, so rows collected before an exception remain in
                            ' the table.
                            WorkingDataset.Biomass_Data.AddBiomass_DataRow(bioRow)
                        Next
                    Next
                Next
            Else

            End If

            'Now the branch green wt and dry wt data
            protocol = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("2e15bdc3-439e-4a58-9d3e-1fc6de633434"))
            ' Second source, handled like the first except that quadrat dimensions and weights are
            ' rescaled as they are read.
            If Not (protocol Is Nothing) Then
                dataAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, protocol, theseSampleEvents, My.Application.CurrentPELTALINDataInstance)


                Dim bioRow As PELTALINSummaryDataSet.Biomass_DataRow
                Dim speciesRow As PELTALINDataSet.LocalSpeciesRow

                For Each row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each dataRow As DataRow In dataAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                        Dim attributeRows As DataRow() = dataAdapter.GetAttributeDataGivenSampleData(dataRow)
                        'there can be many summary rows for a given data row and row (many quadrats)
                        For Each attributeRow As DataRow In attributeRows


                            bioRow = WorkingDataset.Biomass_Data.NewBiomass_DataRow
                            With bioRow

                                'data definition
                                If Not (row.IsStrataNull) Then bioRow.Strata = row.Strata
                                If Not (row.IsPlotCountNull) Then bioRow.PlotCount = row.PlotCount
                                If Not (row.IsRegUnitNull) Then bioRow.RegUnit = row.RegUnit
                                If Not (row.IsProjUnitNull) Then bioRow.ProjUnit = row.ProjUnit
                                If Not (row.IsMacroplot_GUIDNull) Then bioRow.Macroplot_GUID = row.Macroplot_GUID
                                If Not (row.IsMacroplotNull) Then bioRow.Macroplot = row.Macroplot
                                If Not (row.IsMonStatusNull) Then bioRow.MonStatus = row.MonStatus
                                If Not (row.IsMonStatusOrdNull) Then bioRow.MonStatusOrd = row.MonStatusOrd

                                'transect data (cm to inches)
                                If Not (IsDBNull(dataRow("NumTran"))) Then bioRow.NumTran = CType(dataRow("NumTran"), Int32)
                                If Not (IsDBNull(dataRow("NumQuadTran"))) Then bioRow.NumQuadTran = CType(dataRow("NumQuadTran"), Int32)
                                ' A 50 cm length becomes 50 × 0.3937 = 19.685; the width is scaled
                                ' the same way.
                                If Not (IsDBNull(dataRow("QuadLen"))) Then bioRow.QuadLen = CType(dataRow("QuadLen"), Double) * 0.3937
                                If Not (IsDBNull(dataRow("QuadWid"))) Then bioRow.QuadWid = CType(dataRow("QuadWid"), Double) * 0.3937

                                'sample data
                                If Not (IsDBNull(attributeRow("Transect"))) Then bioRow.Transect = CType(attributeRow("Transect"), Int32)
                                If Not (IsDBNull(attributeRow("Quadrat"))) Then bioRow.Quadrat = CType(attributeRow("Quadrat"), Int32)

                                If IsDBNull(attributeRow("Spp_GUID")) Then
                                    bioRow.Item = "None"

                                Else

                                    bioRow.Spp_GUID = attributeRow("Spp_GUID")
                                    speciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attributeRow("Spp_GUID"))
                                    If (speciesRow Is Nothing) Then
                                        bioRow.Item = "None"
                                    Else
                                        bioRow.Item = speciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'weights (grams to ounces)
                                If Not (IsDBNull(attributeRow("Status"))) Then bioRow.Status = CType(attributeRow("Status"), String)
                                ' Each weight is multiplied by 0.0352739, so 100 g becomes
                                ' 3.52739; Status is copied unchanged.
                                If Not (IsDBNull(attributeRow("TareWt"))) Then bioRow.TareWt = CType(attributeRow("TareWt"), Double) * 0.0352739
                                If Not (IsDBNull(attributeRow("GreenWt"))) Then bioRow.GreenWt = CType(attributeRow("GreenWt"), Double) * 0.0352739
                                If Not (IsDBNull(attributeRow("DryWt"))) Then bioRow.DryWt = CType(attributeRow("DryWt"), Double) * 0.0352739
                                If Not (IsDBNull(attributeRow("DryMinusTareWt"))) Then bioRow.DryMinusTareWt = CType(attributeRow("DryMinusTareWt"), Double) * 0.0352739

                            End With
                            WorkingDataset.Biomass_Data.AddBiomass_DataRow(bioRow)
                        Next
                    Next
                Next
            Else

            End If


        Catch ex As Exception
            ' Logged and swallowed; rows from the first source stay in Biomass_Data even if the
            ' second source fails.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Walks a sorted copy of Biomass_Data once and writes one DataSumBiomass row per group. A
    ''' group is a run of rows with equal values in groupColumns. For each group the DryMinusTareWt
    ''' values are summed, then divided using the settings from the group's first row: total /
    ''' (NumTran × NumQuadTran) / (QuadLen × QuadWid) × 196.02. The caller's list is changed in
    ''' place, since the transect and quadrat columns are removed from it.
    ''' </summary>
    Private Sub FillBiomass_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        'Parameters:
        '   groupColumns: list of columns used by the CompareColumnValues function, easiest to define from outside

        Dim insertSQL As New StringBuilder

        ' Summary row of the group being read; Nothing until the first row, which is how the loop
        ' knows no group is open yet.
        Dim sumRow As PELTALINSummaryDataSet.DataSumBiomassRow = Nothing
        ' Ends True only when every group column matched the open summary row, meaning the current
        ' row continues that group.
        Dim newGroup As Boolean = False

        Dim groupColumnsView As DataView
        Dim groupColumnsTable As DataTable

        'Transect information stored as the rows of a plot are read
        'and used once we've moved on to another plot to calculate the plot biomass
        Dim prevTranCount As Int32
        ' The prev values hold the open group's transect settings and running weight total until
        ' the group closes.
        Dim prevQuadTranCount As Int32
        Dim prevQuadLen As Double
        Dim prevQuadWid As Double
        Dim prevQuadTotal As Double

        Try
            ' there are columns we want to ignore for the biomass dataset
            If groupColumns.Contains(WorkingDataset.Biomass_Data.NumTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.Biomass_Data.NumTranColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.Biomass_Data.NumQuadTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.Biomass_Data.NumQuadTranColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.Biomass_Data.TransectColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.Biomass_Data.TransectColumn.ColumnName)
            If groupColumns.Contains(WorkingDataset.Biomass_Data.QuadratColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.Biomass_Data.QuadratColumn.ColumnName)

            ' Builds a DataView sort expression such as "A ASC, B ASC" from the remaining columns;
            ' list order sets the sort precedence.
            For Each col As String In groupColumns
                If insertSQL.Length > 0 Then insertSQL.Append(", ")
                insertSQL.Append(col)
                insertSQL.Append(" ASC")
            Next

            WorkingDataset.Biomass_Data.DefaultView.Sort = insertSQL.ToString

            'Sort the table on the group columns, that way we can just move down the table one plot at a time
            groupColumnsView = WorkingDataset.Biomass_Data.DefaultView
            ' ToTable copies the rows in view order, and the single-pass grouping below depends on
            ' the rows of a group being adjacent.
            groupColumnsTable = groupColumnsView.ToTable

            For Each row As DataRow In groupColumnsTable.Rows
                newGroup = False
                If Not sumRow Is Nothing Then
                    newGroup = True
                    For Each col As String In groupColumns
                        ' CompareColumnValues receives the row value and the open summary value;
                        ' the first False stops the check.
                        newGroup = CompareColumnValues(row.Item(col), sumRow.Item(col))
                        If Not (newGroup) Then Exit For
                    Next
                    ' A mismatch closes the open group: its biomass is written from the saved
                    ' values and the row is added before a new group starts.
                    If Not (newGroup) Then

                        'write the biomass of the last plot using the saved transect values and total
                        If prevTranCount = 0 Or prevQuadTranCount = 0 Or _
                            prevQuadLen = 0 Or prevQuadWid = 0 Then
                            'Do Nothing
                        Else
                            ' Example: total 10, NumTran 2, NumQuadTran 5, QuadLen 2, QuadWid 1
                            ' gives 10 / 10 / 2 × 196.02 = 98.01. If any of the four settings is
                            ' zero or was null, Biomass stays null but the row is still added.
                            sumRow.Biomass = prevQuadTotal / (prevTranCount * prevQuadTranCount) / (prevQuadLen * prevQuadWid) * 196.02
                        End If

                        WorkingDataset.DataSumBiomass.AddDataSumBiomassRow(sumRow)
                    End If
                End If

                ' Starts a group on the first row and after each close; the group columns are
                ' copied from this row, and null values are left unset.
                If Not (newGroup) Then
                    sumRow = WorkingDataset.DataSumBiomass.NewDataSumBiomassRow

                    For Each col As String In groupColumns
                        If Not (IsDBNull(row.Item(col))) Then sumRow.Item(col) = row.Item(col)
                    Next
                    ' The total is reset here, and the current row's DryMinusTareWt is added after
                    ' this block, so the group's first row counts too; rows with a null
                    ' DryMinusTareWt add nothing.
                    prevQuadTotal = 0

                    'prevTranCount, prevQuadTranCount, QuadLen, QuadWid
                    'must be the same for each record, comes from the transect level data for this plot
                    ' *****DON'T Sum / write any values for these levels. ********

                    If row.IsNull("NumTran") Then
                        ' Null settings become 0, so the zero check skips the biomass calculation
                        ' for the whole group.
                        prevTranCount = 0
                    Else
                        ' Only the first row's settings are kept; later rows in the group are not
                        ' read for these four values.
                        prevTranCount = CType(row.Item("NumTran"), Integer)
                    End If

                    If row.IsNull("NumQuadTran") Then
                        prevQuadTranCount = 0
                    Else
                        prevQuadTranCount = CType(row.Item("NumQuadTran"), Integer)
                    End If

                    If row.IsNull("QuadLen") Then
                        prevQuadLen = 0
                    Else
                        prevQuadLen = CType(row.Item("QuadLen"), Double)
                    End If

                    If row.IsNull("QuadWid") Then
                        prevQuadWid = 0
                    Else
                        prevQuadWid = CType(row.Item("QuadWid"), Double)
                    End If


                End If

                'Biomass doesn't vary per tran/quad level so subtotals don't need to be recorded
                'But total biomass per plot (as density) does need to 
                'So just add up the wt and save till we reach a new plot and then write the value.


                If Not (row.IsNull("DryMinusTareWt")) Then prevQuadTotal += CType(row.Item("DryMinusTareWt"), Double)

            Next


            ' The last group is still open when the loop ends and is closed here with the same
            ' formula; an empty table leaves sumRow Nothing and adds no rows.
            If Not sumRow Is Nothing Then

                'write the biomass of the last plot using the saved transect values and total
                If prevTranCount = 0 Or prevQuadTranCount = 0 Or _
                    prevQuadLen = 0 Or prevQuadWid = 0 Then
                    'Do Nothing
                Else
                    sumRow.Biomass = prevQuadTotal / (prevTranCount * prevQuadTranCount) / (prevQuadLen * prevQuadWid) * 196.02
                End If

                WorkingDataset.DataSumBiomass.AddDataSumBiomassRow(sumRow)

            End If


        Catch ex As Exception
            ' Logged and swallowed; groups already added stay in DataSumBiomass.
            LogExceptionInFunction(ex, False)
        End Try

    End Sub


#End Region

End Class
End Namespace
