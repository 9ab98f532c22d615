Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Private variables "
        'use to track if uncommon fuel constants were used 
#End Region

#Region " Fill dataset for FLVeg table "

        ''' <summary>
        ''' Fill dataset for FLVeg table
        ''' </summary>
        Private Sub FillFLVeg_DataTable(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByRef FuelConstErr As Boolean)
            ' Builds one FLV_Data row per attribute row of two sampling methods, then attaches
            ' VegBD from the vegetation fuel constants. FuelConstErr and _CustomFuelConstants are
            ' only ever set to True here and nothing here clears them, so they must be reset
            ' before a fresh run.
            Try
                Dim SampleEvents As New List(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
                Dim sdt As DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
                'Put list of samp evs into list to pass in
                For Each SampEvRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' The list holds one entry per DataDefinition row, in the same order, and both
                    ' adapters below receive it; a GUID with no SampleEvent match adds Nothing.
                    SampleEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(SampEvRow.SampleEvent_GUID))
                Next
                Dim FLVRow As PELTALINDataAccess.PELTALINSummaryDataSet.FLV_DataRow
                ' The method is found by a fixed GUID. If the protocol lacks it, this whole block
                ' is skipped without setting FuelConstErr.
                Dim method As ProtocolManagerDataAccess.PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("C305E493-2F24-44E1-BF44-07E95D435CD7"))

                If Not method Is Nothing Then
                    sdt = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, method, SampleEvents, My.Application.CurrentPELTALINDataInstance)
                    ' DataDefinition is walked again here, rather than the SampleEvents list, so
                    ' each FLV row can copy its grouping fields from its own definition row. A
                    ' sample event listed twice yields its rows twice.
                    For Each row As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        For Each SamplingRow As DataRow In sdt.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                            For Each AttributeRow As DataRow In sdt.GetAttributeDataGivenSampleData(SamplingRow)
                                ' One FLV row per attribute row. NumTran comes from the parent
                                ' sampling row and is repeated on each of its attribute rows.
                                FLVRow = WorkingDataset.FLV_Data.NewFLV_DataRow()
                                With FLVRow
                                    ' Fields are set only when the source is not null, so a null
                                    ' source leaves the FLV column at its default instead of
                                    ' failing on the typed property.
                                    If Not row.IsStrataNull Then FLVRow.Strata = row.Strata
                                    If Not row.IsRegUnitNull Then FLVRow.RegUnit = row.RegUnit
                                    If Not row.IsPlotCountNull Then FLVRow.PlotCount = row.PlotCount
                                    If Not row.IsProjUnitNull Then FLVRow.ProjUnit = row.ProjUnit
                                    If Not row.IsMacroplot_GUIDNull Then FLVRow.Macroplot_GUID = row.Macroplot_GUID
                                    If Not row.IsMacroplotNull Then FLVRow.Macroplot = row.Macroplot
                                    If Not row.IsMonStatusNull Then FLVRow.MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then FLVRow.MonStatusOrd = row.MonStatusOrd
                                    If Not IsDBNull(SamplingRow.Item("NumTran")) Then FLVRow.NumTran = SamplingRow.Item("NumTran")
                                    If Not IsDBNull(AttributeRow.Item("Transect")) Then FLVRow.Transect = AttributeRow.Item("Transect")
                                    If Not IsDBNull(AttributeRow.Item("SampLoc")) Then FLVRow.SampLoc = AttributeRow.Item("SampLoc")
                                    If Not IsDBNull(AttributeRow.Item("Item")) Then FLVRow.Item = AttributeRow.Item("Item")
                                    If Not IsDBNull(AttributeRow.Item("Cover")) Then FLVRow.Cover = AttributeRow.Item("Cover")
                                    If Not IsDBNull(AttributeRow.Item("Height")) Then FLVRow.Height = AttributeRow.Item("Height")
                                    If Not IsDBNull(AttributeRow.Item("VegFuCon")) Then FLVRow.VegFuCon = AttributeRow.Item("VegFuCon")
                                End With
                                WorkingDataset.FLV_Data.AddFLV_DataRow(FLVRow)
                            Next
                        Next
                    Next
                Else
                End If
                ' Second method: the copying is the same as above except for Height. Its rows go
                ' into the same FLV_Data table with nothing marking which method they came from.
                method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2D91518F-8BF5-4959-BEC1-2AB79A770066"))
                If Not method Is Nothing Then
                    sdt = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, method, SampleEvents, My.Application.CurrentPELTALINDataInstance)
                    For Each row As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        For Each SamplingRow As DataRow In sdt.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                            For Each AttributeRow As DataRow In sdt.GetAttributeDataGivenSampleData(SamplingRow)
                                FLVRow = WorkingDataset.FLV_Data.NewFLV_DataRow()
                                With FLVRow
                                    If Not row.IsStrataNull Then FLVRow.Strata = row.Strata
                                    If Not row.IsRegUnitNull Then FLVRow.RegUnit = row.RegUnit
                                    If Not row.IsPlotCountNull Then FLVRow.PlotCount = row.PlotCount
                                    If Not row.IsProjUnitNull Then FLVRow.ProjUnit = row.ProjUnit
                                    If Not row.IsMacroplot_GUIDNull Then FLVRow.Macroplot_GUID = row.Macroplot_GUID
                                    If Not row.IsMacroplotNull Then FLVRow.Macroplot = row.Macroplot
                                    If Not row.IsMonStatusNull Then FLVRow.MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then FLVRow.MonStatusOrd = row.MonStatusOrd
                                    If Not IsDBNull(SamplingRow.Item("NumTran")) Then FLVRow.NumTran = SamplingRow.Item("NumTran")
                                    If Not IsDBNull(AttributeRow.Item("Transect")) Then FLVRow.Transect = AttributeRow.Item("Transect")
                                    If Not IsDBNull(AttributeRow.Item("SampLoc")) Then FLVRow.SampLoc = AttributeRow.Item("SampLoc")
                                    If Not IsDBNull(AttributeRow.Item("Item")) Then FLVRow.Item = AttributeRow.Item("Item")
                                    If Not IsDBNull(AttributeRow.Item("Cover")) Then FLVRow.Cover = AttributeRow.Item("Cover")
                                    ' Height here is multiplied by 3.2808, the feet-per-meter
                                    ' factor, so 2 becomes 6.5616. The first method's heights are
                                    ' copied unscaled, so any change to units must keep the two
                                    ' blocks in step.
                                    If Not IsDBNull(AttributeRow.Item("Height")) Then FLVRow.Height = CDbl(AttributeRow.Item("Height")) * 3.2808
                                    If Not IsDBNull(AttributeRow.Item("VegFuCon")) Then FLVRow.VegFuCon = AttributeRow.Item("VegFuCon")
                                End With
                                WorkingDataset.FLV_Data.AddFLV_DataRow(FLVRow)
                            Next
                        Next
                    Next
                Else
                    'Item method CanHt under 2D91518F-8BF5-4959-BEC1-2AB79A770066 not found
                End If

                'Add veg fuel constants
                Dim newRow As PELTALINDataAccess.PELTALINSummaryDataSet.VegFuelConstantsRow
                ' Constants are copied into WorkingDataset before the check below because
                ' GetVegFuelConstantsRows only finds rows already in VegFuelConstants.
                For Each row As PELTALINDataAccess.PELTALINDataSet.FuelConstants_VegRow In My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg.Rows
                    newRow = WorkingDataset.VegFuelConstants.NewVegFuelConstantsRow
                    newRow.VegFuCon = row.VegFuCon
                    newRow.VegBD = row.VegBD
                    WorkingDataset.VegFuelConstants.AddVegFuelConstantsRow(newRow)
                Next
                'Check if using uncommon fuel constant
                For Each row As PELTALINDataAccess.PELTALINSummaryDataSet.FLV_DataRow In WorkingDataset.FLV_Data.Rows
                    ' A row with a null or unmatched VegFuCon gets no VegBD. It then raises
                    ' FuelConstErr and is left out of every biomass average later.
                    If row.GetVegFuelConstantsRows.Length > 0 Then
                        ' The comparison is with the exact text "Default". Any other matched
                        ' constant marks the run as using custom constants.
                        If row.GetVegFuelConstantsRows(0).VegFuCon <> "Default" Then
                            _CustomFuelConstants = True
                        End If
                        ' Only the first related constant row is used.
                        row.VegBD = row.GetVegFuelConstantsRows(0).VegBD
                    Else
                        'Else flag row for vegfuelcon output
                        FuelConstErr = True
                    End If
                Next

            Catch ex As Exception
                ' Any exception above lands here. Rows already added to FLV_Data and
                ' VegFuelConstants stay, so a failure midway leaves them partly filled.
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

#Region " Fill dataset for FLVeg_Data Summary table "

        ''' <summary>
        ''' "WorkingDataset" is parent; "DataSumFLV" is child
        ''' </summary>
        ''' <param name="WorkingDataset"></param>
        ''' <param name="groupColumns"></param>
        ''' <remarks></remarks>
        Private Sub FillFLVeg_DataSum(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            ' Averages Cover, Height and Biomass over runs of FLV_Data rows that share every value
            ' in groupColumns, and adds one DataSumFLV row per run. groupColumns is a List passed
            ' ByVal, so the Remove calls below still change the caller's list.
            Try
                Dim sortColumns As New System.Text.StringBuilder
                Dim newChildRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumFLVRow = Nothing
                Dim SameGroup As Boolean = False
                Dim sumCover, sumHeight, sumBiomass As Double
                Dim sampCoverCount, sampHeightCount, sampBiomassCount As Integer

                'Remove NumTran, Transect and SampLoc from list
                If groupColumns.Contains(WorkingDataset.FLV_Data.NumTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLV_Data.NumTranColumn.ColumnName)
                ' NumTran, Transect and SampLoc are never grouping keys here, so the averages pool
                ' all transects and sample locations.
                If groupColumns.Contains(WorkingDataset.FLV_Data.TransectColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLV_Data.TransectColumn.ColumnName)
                If groupColumns.Contains(WorkingDataset.FLV_Data.SampLocColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLV_Data.SampLocColumn.ColumnName)

                'Constructs the sorting for the table.  If there are sorting columns then it puts a comma before the next column
                For Each col As String In groupColumns
                    ' Names are added unbracketed, so each must be usable as-is in a DataView sort
                    ' expression. Each must also exist in both FLV_Data and DataSumFLV. With an
                    ' empty list the sort is empty and the rows keep their table order.
                    If sortColumns.Length > 0 Then sortColumns.Append(", ")
                    sortColumns.Append(col)
                    sortColumns.Append(" ASC")
                Next

                'Sort the table
                WorkingDataset.FLV_Data.DefaultView.Sort = sortColumns.ToString

                'View is now sorted
                Dim view As DataView = WorkingDataset.FLV_Data.DefaultView
                'Put view into a table
                Dim table As DataTable = view.ToTable

                'Fill in summed values to child table
                ' since FLV_WorkingDataSetRow rows are sorted already, add all into proper group
                For Each viewRow As DataRow In table.Rows
                    ' Groups are found only by comparing each row with the current summary row, so
                    ' this relies on the sort placing equal keys next to each other. If a key is
                    ' not sorted, one group splits into several summary rows.
                    SameGroup = False
                    'Priming:  do we have a record to continue to populate
                    If Not newChildRow Is Nothing Then
                        ' Starts True so that with no group columns every row stays in one group
                        ' and a single summary row is produced.
                        SameGroup = True
                        'See if cell values match the group, no need to check sort order columns, but must get each sort column
                        For Each sortColumn As String In groupColumns
                            SameGroup = CompareColumnValues(viewRow(sortColumn), newChildRow(sortColumn))
                            If SameGroup = False Then
                                Exit For
                            End If
                        Next
                        'We had at least one row and met a new group, save the WIP summary row 
                        If SameGroup = False Then
                            ' just changed Fuel Group, save previous actWrkRow, getting ready to start a new group
                            'Handles dividing by 0
                            If sampCoverCount = 0 Then
                            Else
                                ' With a zero count the average is left unassigned rather than set
                                ' to zero.
                                newChildRow.Cover = sumCover / sampCoverCount
                            End If
                            If sampHeightCount = 0 Then
                            Else
                                newChildRow.Height = sumHeight / sampHeightCount
                            End If
                            If sampBiomassCount = 0 Then
                            Else
                                newChildRow.Biomass = sumBiomass / sampBiomassCount
                            End If
                            WorkingDataset.DataSumFLV.AddDataSumFLVRow(newChildRow)
                        Else
                        End If
                    End If
                    'Priming:  start new record to populate for next group
                    If SameGroup = False Then
                        newChildRow = WorkingDataset.DataSumFLV.NewDataSumFLVRow()
                        ' copy the group column values into the new summary row
                        For Each sortColumn As String In groupColumns
                            ' Null key values are not copied, so that summary column keeps its
                            ' default.
                            If Not IsDBNull(viewRow(sortColumn)) Then newChildRow(sortColumn) = viewRow(sortColumn)
                        Next
                        'clear counters
                        sumCover = 0.0
                        sumHeight = 0.0
                        sumBiomass = 0.0

                        sampCoverCount = 0
                        sampHeightCount = 0
                        sampBiomassCount = 0
                    End If
                    If Not viewRow.IsNull("Cover") Then
                        sumCover += CDbl(viewRow.Item("Cover"))
                        sampCoverCount += 1
                    End If
                    If Not viewRow.IsNull("Height") Then
                        sumHeight += CDbl(viewRow.Item("Height"))
                        sampHeightCount += 1
                    End If
                    ' Only rows with Cover, Height and VegBD all present count here. The biomass
                    ' average can therefore rest on fewer rows than the cover and height averages,
                    ' and rows that raised FuelConstErr never count.
                    If Not viewRow.IsNull("Cover") And Not viewRow.IsNull("Height") And Not viewRow.IsNull("VegBD") Then
                        ' Biomass is computed per row and then averaged, not taken from the
                        ' averaged cover and height. Example: Cover 40 and 60, Height 1 and 3,
                        ' VegBD 1 give 0.4*1*21.78 = 8.712 and 0.6*3*21.78 = 39.204, so the mean
                        ' is 23.958. The averaged values would give 0.5*2*21.78 = 21.78.
                        sumBiomass += CDbl(viewRow.Item("Cover")) / 100 * CDbl(viewRow.Item("Height")) * CDbl(viewRow.Item("VegBD")) * 21.78
                        sampBiomassCount += 1
                    End If
                Next
                ' write last actWrkRow to summary table only if we started processing actWrkRow
                ' this condition will be true whenever the table had records to process
                If Not newChildRow Is Nothing Then
                    'Handles dividing by 0
                    If sampCoverCount = 0 Then
                    Else
                        newChildRow.Cover = sumCover / sampCoverCount
                    End If
                    If sampHeightCount = 0 Then
                    Else
                        newChildRow.Height = sumHeight / sampHeightCount
                    End If
                    If sampBiomassCount = 0 Then
                    Else
                        newChildRow.Biomass = sumBiomass / sampBiomassCount
                    End If

                    ' The loop only adds a group when the next one starts, so without this the
                    ' last group would be lost. Keep this block in step with the one inside the
                    ' loop.
                    WorkingDataset.DataSumFLV.AddDataSumFLVRow(newChildRow)
                End If

            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' "WorkingDataset" is parent; "DataSumFLV_Strata" is child
        ''' </summary>
        ''' <param name="WorkingDataset"></param>
        ''' <param name="groupColumns"></param>
        ''' <remarks></remarks>
        Private Sub FillFLVeg_DataSumStrata(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            ' Same averaging as FillFLVeg_DataSum, but into DataSumFLV_Strata. Macroplot is also
            ' dropped from groupColumns, so rows from different macroplots share a group, and
            ' PlotCount is carried over. The Macroplot name is read from CF_Data's column.
            Try
                Dim sortColumns As New System.Text.StringBuilder
                Dim newChildRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumFLV_StrataRow = Nothing
                Dim SameGroup As Boolean = False
                Dim sumCover, sumHeight, sumBiomass As Double
                Dim sampPlotCount, sampCoverCount, sampHeightCount, sampBiomassCount As Integer


                'Remove Macroplot column from list
                If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
                'Remove NumTran, Transect and SampLoc columns from list
                If groupColumns.Contains(WorkingDataset.FLV_Data.NumTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLV_Data.NumTranColumn.ColumnName)
                If groupColumns.Contains(WorkingDataset.FLV_Data.TransectColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLV_Data.TransectColumn.ColumnName)
                If groupColumns.Contains(WorkingDataset.FLV_Data.SampLocColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLV_Data.SampLocColumn.ColumnName)

                'Constructs the sorting for the table.  If there are sorting columns then it puts a comma before the next column
                For Each col As String In groupColumns
                    If sortColumns.Length > 0 Then sortColumns.Append(", ")
                    sortColumns.Append(col)
                    sortColumns.Append(" ASC")
                Next

                'Sort the table
                WorkingDataset.FLV_Data.DefaultView.Sort = sortColumns.ToString

                'View is now sorted
                Dim view As DataView = WorkingDataset.FLV_Data.DefaultView
                'Put view into a table
                Dim table As DataTable = view.ToTable

                'Fill in summed values to child table
                ' since FLV_WorkingDataSetRow rows are sorted already, add all into proper group
                For Each viewRow As DataRow In table.Rows
                    SameGroup = False
                    'Priming:  do we have a record to continue to populate
                    If Not newChildRow Is Nothing Then
                        SameGroup = True
                        'See if cell values match the group, no need to check sort order columns, but must get each sort column
                        For Each sortColumn As String In groupColumns
                            SameGroup = CompareColumnValues(viewRow(sortColumn), newChildRow(sortColumn))
                            If SameGroup = False Then
                                Exit For
                            End If
                        Next
                        'We had at least one row and met a new group, save the WIP summary row 
                        If SameGroup = False Then
                            ' just changed Fuel Group, save previous actWrkRow, getting ready to start a new group
                            'Handles dividing by 0
                            If sampCoverCount = 0 Then
                            Else
                                newChildRow.Cover = sumCover / sampCoverCount
                            End If
                            If sampHeightCount = 0 Then
                            Else
                                newChildRow.Height = sumHeight / sampHeightCount
                            End If
                            If sampBiomassCount = 0 Then
                            Else
                                newChildRow.Biomass = sumBiomass / sampBiomassCount
                            End If
                            ' PlotCount is written even when it is zero.
                            newChildRow.PlotCount = sampPlotCount
                            WorkingDataset.DataSumFLV_Strata.AddDataSumFLV_StrataRow(newChildRow)
                        Else
                        End If
                    End If
                    'Priming:  start new record to populate for next group
                    If SameGroup = False Then
                        newChildRow = WorkingDataset.DataSumFLV_Strata.NewDataSumFLV_StrataRow()
                        ' copy the group column values into the new summary row
                        For Each sortColumn As String In groupColumns
                            If Not IsDBNull(viewRow(sortColumn)) Then newChildRow(sortColumn) = viewRow(sortColumn)
                        Next
                        'clear counters
                        sumCover = 0.0
                        sumHeight = 0.0
                        sumBiomass = 0.0

                        sampCoverCount = 0
                        sampHeightCount = 0
                        sampBiomassCount = 0
                        ' PlotCount is read from the first row of the group only, not summed, and
                        ' a null gives 0. The other rows in the group are not checked.
                        If viewRow.IsNull("PlotCount") Then sampPlotCount = 0 Else sampPlotCount = viewRow("PlotCount")
                    End If
                    If Not viewRow.IsNull("Cover") Then
                        sumCover += CDbl(viewRow.Item("Cover"))
                        sampCoverCount += 1
                    End If
                    If Not viewRow.IsNull("Height") Then
                        sumHeight += CDbl(viewRow.Item("Height"))
                        sampHeightCount += 1
                    End If
                    If Not viewRow.IsNull("Cover") And Not viewRow.IsNull("Height") And Not viewRow.IsNull("VegBD") Then
                        sumBiomass += CDbl(viewRow.Item("Cover")) / 100 * CDbl(viewRow.Item("Height")) * CDbl(viewRow.Item("VegBD")) * 21.78
                        sampBiomassCount += 1
                    End If
                Next
                ' write last actWrkRow to summary table only if we started processing actWrkRow
                ' this condition will be true whenever the table had records to process
                If Not newChildRow Is Nothing Then
                    'Handles dividing by 0
                    If sampCoverCount = 0 Then
                    Else
                        newChildRow.Cover = sumCover / sampCoverCount
                    End If
                    If sampHeightCount = 0 Then
                    Else
                        newChildRow.Height = sumHeight / sampHeightCount
                    End If
                    If sampBiomassCount = 0 Then
                    Else
                        newChildRow.Biomass = sumBiomass / sampBiomassCount
                    End If
                    newChildRow.PlotCount = sampPlotCount
                    WorkingDataset.DataSumFLV_Strata.AddDataSumFLV_StrataRow(newChildRow)
                End If

            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' "WorkingDataset" is parent; "DataSumFLV_Strata" is child
        ''' </summary>
        ''' <param name="WorkingDataset"></param>
        ''' <param name="groupColumns"></param>
        ''' <remarks></remarks>
        Private Sub FillFLVegForFuelCalc_DataSumStrata(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            ' The body matches FillFLVeg_DataSumStrata line for line and writes to the same
            ' DataSumFLV_Strata table. Calling both on one dataset adds two sets of rows.
            Try
                Dim sortColumns As New System.Text.StringBuilder
                Dim newChildRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumFLV_StrataRow = Nothing
                Dim SameGroup As Boolean = False
                Dim sumCover, sumHeight, sumBiomass As Double
                Dim sampPlotCount, sampCoverCount, sampHeightCount, sampBiomassCount As Integer


                'Remove Macroplot column from list
                If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
                'Remove NumTran, Transect and SampLoc columns from list
                If groupColumns.Contains(WorkingDataset.FLV_Data.NumTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLV_Data.NumTranColumn.ColumnName)
                If groupColumns.Contains(WorkingDataset.FLV_Data.TransectColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLV_Data.TransectColumn.ColumnName)
                If groupColumns.Contains(WorkingDataset.FLV_Data.SampLocColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLV_Data.SampLocColumn.ColumnName)

                'Constructs the sorting for the table.  If there are sorting columns then it puts a comma before the next column
                For Each col As String In groupColumns
                    If sortColumns.Length > 0 Then sortColumns.Append(", ")
                    sortColumns.Append(col)
                    sortColumns.Append(" ASC")
                Next

                'Sort the table
                WorkingDataset.FLV_Data.DefaultView.Sort = sortColumns.ToString

                'View is now sorted
                Dim view As DataView = WorkingDataset.FLV_Data.DefaultView
                'Put view into a table
                Dim table As DataTable = view.ToTable

                'Fill in summed values to child table
                ' since FLV_WorkingDataSetRow rows are sorted already, add all into proper group
                For Each viewRow As DataRow In table.Rows
                    SameGroup = False
                    'Priming:  do we have a record to continue to populate
                    If Not newChildRow Is Nothing Then
                        SameGroup = True
                        'See if cell values match the group, no need to check sort order columns, but must get each sort column
                        For Each sortColumn As String In groupColumns
                            SameGroup = CompareColumnValues(viewRow(sortColumn), newChildRow(sortColumn))
                            If SameGroup = False Then
                                Exit For
                            End If
                        Next
                        'We had at least one row and met a new group, save the WIP summary row 
                        If SameGroup = False Then
                            ' just changed Fuel Group, save previous actWrkRow, getting ready to start a new group
                            'Handles dividing by 0
                            If sampCoverCount = 0 Then
                            Else
                                newChildRow.Cover = sumCover / sampCoverCount
                            End If
                            If sampHeightCount = 0 Then
                            Else
                                newChildRow.Height = sumHeight / sampHeightCount
                            End If
                            If sampBiomassCount = 0 Then
                            Else
                                newChildRow.Biomass = sumBiomass / sampBiomassCount
                            End If
                            newChildRow.PlotCount = sampPlotCount
                            WorkingDataset.DataSumFLV_Strata.AddDataSumFLV_StrataRow(newChildRow)
                        Else
                        End If
                    End If
                    'Priming:  start new record to populate for next group
                    If SameGroup = False Then
                        newChildRow = WorkingDataset.DataSumFLV_Strata.NewDataSumFLV_StrataRow()
                        ' copy the group column values into the new summary row
                        For Each sortColumn As String In groupColumns
                            If Not IsDBNull(viewRow(sortColumn)) Then newChildRow(sortColumn) = viewRow(sortColumn)
                        Next
                        'clear counters
                        sumCover = 0.0
                        sumHeight = 0.0
                        sumBiomass = 0.0

                        sampCoverCount = 0
                        sampHeightCount = 0
                        sampBiomassCount = 0
                        If viewRow.IsNull("PlotCount") Then sampPlotCount = 0 Else sampPlotCount = viewRow("PlotCount")
                    End If
                    If Not viewRow.IsNull("Cover") Then
                        sumCover += CDbl(viewRow.Item("Cover"))
                        sampCoverCount += 1
                    End If
                    If Not viewRow.IsNull("Height") Then
                        sumHeight += CDbl(viewRow.Item("Height"))
                        sampHeightCount += 1
                    End If
                    If Not viewRow.IsNull("Cover") And Not viewRow.IsNull("Height") And Not viewRow.IsNull("VegBD") Then
                        sumBiomass += CDbl(viewRow.Item("Cover")) / 100 * CDbl(viewRow.Item("Height")) * CDbl(viewRow.Item("VegBD")) * 21.78
                        sampBiomassCount += 1
                    End If
                Next
                ' write last actWrkRow to summary table only if we started processing actWrkRow
                ' this condition will be true whenever the table had records to process
                If Not newChildRow Is Nothing Then
                    'Handles dividing by 0
                    If sampCoverCount = 0 Then
                    Else
                        newChildRow.Cover = sumCover / sampCoverCount
                    End If
                    If sampHeightCount = 0 Then
                    Else
                        newChildRow.Height = sumHeight / sampHeightCount
                    End If
                    If sampBiomassCount = 0 Then
                    Else
                        newChildRow.Biomass = sumBiomass / sampBiomassCount
                    End If
                    newChildRow.PlotCount = sampPlotCount
                    WorkingDataset.DataSumFLV_Strata.AddDataSumFLV_StrataRow(newChildRow)
                End If

            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

    End Class

End Namespace
