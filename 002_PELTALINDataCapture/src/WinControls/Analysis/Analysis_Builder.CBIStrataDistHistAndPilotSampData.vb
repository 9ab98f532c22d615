' Builds summary tables of a PELTALINSummaryDataSet for statistical analysis: strata means of CBI
' values, one row per disturbance-history record, and pilot-sampling quadrat values both row by
' row and averaged per group. The disturbance-history and pilot-sampling fills first fill
' DataDefinition and use its SampleEvent_GUID values to pick sample events. They then look up a
' fixed protocol method by GUID and walk sample rows, then attribute rows, from the adapter the
' data-table factory returns for that method. The two grouping methods share one pattern: sort the
' source table by the group columns, walk the sorted copy, close a summary row whenever the group
' key changes, and divide summed values by a count taken from the group's first row. The
' pilot-sampling entry point must run its three steps in order, since each reads the table the
' step before it filled, and every method catches any exception and passes it to the logger, so
' tables can be left partly filled.
Imports System.Text
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

#Region "Table Fill Functions"

        ''' <summary>
        ''' Fills the CBI strata Summary table created for statistical analysis. This should
        ''' only be called if the strata variable is selected and one of the analytes is 'CBI'
        ''' </summary>
        ''' <param name="WorkingDataset">FM Summary dataset that will contain the sampling
        ''' protocol being used</param>
        ''' <param name="groupColumns">List of column headers that the dataset will be grouped
        ''' by (this should only be Strata for these particular summarized datasets)</param>
        Private Sub FillCBI_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

            ' Works as a control break over CBI_Data. Rows that share all group-column values form
            ' one group and yield one DataSumCBI_Strata row holding the group's summed means
            ' divided by the PlotCount of its first row.
            Try
                Dim sortString As New StringBuilder
                Dim TotalRecordRow As PELTALINSummaryDataSet.DataSumCBI_StrataRow = Nothing
                Dim RecordMatches As Boolean = False
                ' Macroplot is dropped so rows are grouped without it. The list is the caller's
                ' own object, so the caller also sees the shortened list after this returns.
                If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)

                ' Builds a sort expression such as "Strata ASC" or "Strata ASC, RegUnit ASC". With
                ' an empty list the string stays empty and the view is not sorted.
                For Each col In groupColumns
                    If sortString.Length > 0 Then sortString.Append(", ")
                    sortString.Append(col)
                    sortString.Append(" ASC")
                Next
                ' Sorting puts rows of the same group next to each other, which the single pass
                ' below depends on. CBI_Data's DefaultView keeps this sort after the method ends.
                WorkingDataset.CBI_Data.DefaultView.Sort = sortString.ToString
                Dim dv = WorkingDataset.CBI_Data.DefaultView
                ' ToTable takes a sorted snapshot, and that snapshot is what the loop walks.
                Dim copyTable = dv.ToTable

                ' Running totals for the current group. aggCount is not a row count; it holds the
                ' first row's PlotCount and serves as the divisor.
                Dim aggCount As Integer
                Dim aggSub_Mean As Double
                Dim aggHerb_Mean As Double
                Dim aggTallShr_Mean As Double
                Dim aggIntTr_Mean As Double
                Dim aggBigTr_Mean As Double
                Dim aggSum_US_Mean As Double
                Dim aggSum_OS_Mean As Double
                Dim aggSum_PT_Mean As Double

                For Each record As DataRow In copyTable.Rows
                    RecordMatches = False
                    ' No summary row is open for the first record, so it always starts a new
                    ' group.
                    If TotalRecordRow IsNot Nothing Then
                        RecordMatches = True
                        For Each col In groupColumns
                            ' Each comparison overwrites the flag, and the loop stops at the first
                            ' mismatch, so the flag ends True only when every group column
                            ' matches. With an empty group list the flag stays True, and every
                            ' record after the first joins one single group.
                            RecordMatches = CompareColumnValues(record(col), TotalRecordRow(col))
                            If RecordMatches = False Then Exit For
                        Next
                        If RecordMatches = False Then
                            ' Closes the previous group. Example: rows with Sub_Mean 2, 4 and 6
                            ' and a first-row PlotCount of 4 give Sub_Mean 12 / 4 = 3. The divisor
                            ' is PlotCount, not the number of rows read.
                            If aggCount <> 0 Then
                                TotalRecordRow.Sub_Mean = aggSub_Mean / aggCount
                                TotalRecordRow.Herb_Mean = aggHerb_Mean / aggCount
                                TotalRecordRow.TallShr_Mean = aggTallShr_Mean / aggCount
                                TotalRecordRow.IntTr_Mean = aggIntTr_Mean / aggCount
                                TotalRecordRow.BigTr_Mean = aggBigTr_Mean / aggCount
                                TotalRecordRow.Sum_US_Mean = aggSum_US_Mean / aggCount
                                TotalRecordRow.Sum_OS_Mean = aggSum_OS_Mean / aggCount
                                TotalRecordRow.Sum_PT_Mean = aggSum_PT_Mean / aggCount
                            End If
                            ' NewDataSumCBI_StrataRow only creates a detached row, so a group
                            ' reaches the table only here or after the loop.
                            WorkingDataset.DataSumCBI_Strata.AddDataSumCBI_StrataRow(TotalRecordRow)
                        End If
                    End If
                    If RecordMatches = False Then
                        TotalRecordRow = WorkingDataset.DataSumCBI_Strata.NewDataSumCBI_StrataRow
                        For Each col In groupColumns
                            ' Null key values are left unset on the new row instead of being
                            ' copied.
                            If IsDBNull(record(col)) = False Then
                                TotalRecordRow(col) = record(col)
                            End If
                        Next
                        aggSub_Mean = 0
                        aggHerb_Mean = 0
                        aggTallShr_Mean = 0
                        aggIntTr_Mean = 0
                        aggBigTr_Mean = 0
                        aggSum_US_Mean = 0
                        aggSum_OS_Mean = 0
                        aggSum_PT_Mean = 0
                        ' A null PlotCount makes the divisor 0, and the group's means are then
                        ' left unset.
                        If record.IsNull("PlotCount") Then
                            aggCount = 0
                        Else
                            ' The count is read once per group, from the group's first row in sort
                            ' order; PlotCount on later rows of the same group is ignored.
                            aggCount = CInt(record("PlotCount"))
                        End If

                    End If
                    ' Every record, including the one that opened the group, adds to the totals.
                    ' Null values add nothing, yet the total is still divided by the full
                    ' PlotCount.
                    If record.IsNull("Sub_Mean") = False Then aggSub_Mean += CDbl(record("Sub_Mean"))
                    If record.IsNull("Herb_Mean") = False Then aggHerb_Mean += CDbl(record("Herb_Mean"))
                    If record.IsNull("TallShr_Mean") = False Then aggTallShr_Mean += CDbl(record("TallShr_Mean"))
                    If record.IsNull("IntTr_Mean") = False Then aggIntTr_Mean += CDbl(record("IntTr_Mean"))
                    If record.IsNull("BigTr_Mean") = False Then aggBigTr_Mean += CDbl(record("BigTr_Mean"))
                    If record.IsNull("Sum_US_Mean") = False Then aggSum_US_Mean += CDbl(record("Sum_US_Mean"))
                    If record.IsNull("Sum_OS_Mean") = False Then aggSum_OS_Mean += CDbl(record("Sum_OS_Mean"))
                    If record.IsNull("Sum_PT_Mean") = False Then aggSum_PT_Mean += CDbl(record("Sum_PT_Mean"))


                Next
                ' The last group has no following record to close it, so it is finished and added
                ' here. An empty CBI_Data adds no row at all.
                If TotalRecordRow IsNot Nothing Then
                    If aggCount <> 0 Then
                        TotalRecordRow.Sub_Mean = aggSub_Mean / aggCount
                        TotalRecordRow.Herb_Mean = aggHerb_Mean / aggCount
                        TotalRecordRow.TallShr_Mean = aggTallShr_Mean / aggCount
                        TotalRecordRow.IntTr_Mean = aggIntTr_Mean / aggCount
                        TotalRecordRow.BigTr_Mean = aggBigTr_Mean / aggCount
                        TotalRecordRow.Sum_US_Mean = aggSum_US_Mean / aggCount
                        TotalRecordRow.Sum_OS_Mean = aggSum_OS_Mean / aggCount
                        TotalRecordRow.Sum_PT_Mean = aggSum_PT_Mean / aggCount
                    End If
                    WorkingDataset.DataSumCBI_Strata.AddDataSumCBI_StrataRow(TotalRecordRow)
                End If
            Catch ex As Exception
                ' Rows added before an exception stay in DataSumCBI_Strata when the exception is
                ' passed to the logger.
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Fills the Disturbance History summary table created for statistical analysis Note: DOES 
        ''' NOT require SummaryDataSet to retain information in table structure.
        ''' </summary>
        ''' <param name="WorkingDataset">FM Summary dataset that will contain the sampling
        ''' protocol being used</param>
        Private Sub FillDistHistSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet)
            ' Produces one DataSumDistHist row per attribute row, for each sample row of each
            ' DataDefinition row's sample event. Location and status fields come from the
            ' definition row; change agent, severity, dates and description come from the
            ' attribute row.
            Try
                Dim SupportDataTable As DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
                Dim MethodChkRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
                Dim selectedSamples As New List(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
                Dim DataSumRow As PELTALINSummaryDataSet.DataSumDistHistRow


                ' DataDefinition is read right after this call, both to choose the sample events
                ' for the adapter and to drive the outer loop below.
                Call FillDataDefinition(WorkingDataset)
                For Each row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    'Create a list of sample-event rows.
                    selectedSamples.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))

                Next

                ' The method is looked up by a fixed GUID. If the protocol data holds no such
                ' method, DataSumDistHist gets no rows.
                MethodChkRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("fb766386-0735-43bb-bc69-2a67c44cb14e"))

                If Not MethodChkRow Is Nothing Then

                    ' The adapter built for that method and the selected sample events supplies
                    ' both the sample rows and their attribute rows below.
                    SupportDataTable = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter _
                        (My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodChkRow, selectedSamples, _
                            My.Application.CurrentPELTALINDataInstance)

                    ' Rows are produced in DataDefinition order. A definition row whose event has
                    ' no sample rows or attribute rows adds nothing.
                    For Each Row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows


                        ' The sample event is looked up again for each definition row, so the
                        ' adapter returns only that event's sample rows.
                        For Each SampleRow As DataRow In SupportDataTable.GetSampleDataGivenSampleEvent( _
                            My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(Row.SampleEvent_GUID))


                            For Each LookUpRow As DataRow In SupportDataTable.GetAttributeDataGivenSampleData(SampleRow)

                                ' A fresh row is made for each attribute row, so one sample can
                                ' yield several disturbance records that all share the same
                                ' definition fields.
                                DataSumRow = WorkingDataset.DataSumDistHist.NewDataSumDistHistRow

                                With DataSumRow
                                    If Row.IsStrataNull = False Then DataSumRow.Strata = Row.Strata
                                    If Row.IsPlotCountNull = False Then DataSumRow.PlotCount = Row.PlotCount
                                    If Row.IsRegUnitNull = False Then _
                                        DataSumRow.RegUnit = Row.RegUnit
                                    If Row.IsProjUnitNull = False Then DataSumRow.ProjUnit = Row.ProjUnit
                                    If Row.IsMacroplotNull = False Then DataSumRow.Macroplot = Row.Macroplot
                                    If Row.IsMonStatusNull = False Then DataSumRow.MonStatus = Row.MonStatus
                                    If Row.IsMonStatusOrdNull = False Then DataSumRow.MonStatusOrd = Row.MonStatusOrd
                                    ' Each attribute field is copied only when it is not DBNull,
                                    ' so the summary column stays null otherwise. CStr, CInt and
                                    ' CDbl convert the loosely typed values to the typed columns.
                                    If IsDBNull(LookUpRow.Item("ChAgent")) = False Then DataSumRow.ChAgent = CStr(LookUpRow.Item("ChAgent"))
                                    If IsDBNull(LookUpRow.Item("SevCode")) = False Then DataSumRow.SevCode = CStr(LookUpRow.Item("SevCode"))
                                    If IsDBNull(LookUpRow.Item("StartYr")) = False Then DataSumRow.StartYr = CInt(LookUpRow.Item("StartYr"))
                                    If IsDBNull(LookUpRow.Item("StartMo")) = False Then DataSumRow.StartMo = CInt(LookUpRow.Item("StartMo"))
                                    If IsDBNull(LookUpRow.Item("StartDy")) = False Then DataSumRow.StartDy = CInt(LookUpRow.Item("StartDy"))
                                    If IsDBNull(LookUpRow.Item("EndYr")) = False Then DataSumRow.EndYr = CInt(LookUpRow.Item("EndYr"))
                                    If IsDBNull(LookUpRow.Item("EndMo")) = False Then DataSumRow.EndMo = CInt(LookUpRow.Item("EndMo"))
                                    If IsDBNull(LookUpRow.Item("EndDy")) = False Then DataSumRow.EndDy = CInt(LookUpRow.Item("EndDy"))
                                    If IsDBNull(LookUpRow.Item("DatePrec")) = False Then DataSumRow.DatePrec = CDbl(LookUpRow.Item("DatePrec"))
                                    ' The attribute column ChgDesc is stored under the summary
                                    ' column Description.
                                    If IsDBNull(LookUpRow.Item("ChgDesc")) = False Then DataSumRow.Description = CStr(LookUpRow.Item("ChgDesc"))


                                End With
                                WorkingDataset.DataSumDistHist.AddDataSumDistHistRow(DataSumRow)
                            Next
                        Next
                    Next


                Else
                    'do nothing

                End If


            Catch ex As Exception
                ' Rows already added before an exception stay in DataSumDistHist.
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Fills the PilotSamp summary table created for statistical analysis Note: DOES 
        ''' NOT require SummaryDataSet to retain information in table structure.
        ''' </summary>
        ''' <param name="WorkingDataset">FM Summary dataset that will contain the sampling
        ''' protocol being used</param>
        Private Sub FillPilotSampSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet)
            Dim groupCols As New List(Of String)
            Try
                ' The list holds the PilotSamp_Data key columns in sort priority order.
                ' FillPilotSamp_DataSum removes entries matching DEQuad_Data's NumTran,
                ' NumQuadTran, Transect and Quadrat column names from it before sorting.
                groupCols.Add(WorkingDataset.PilotSamp_Data.StrataColumn.ColumnName)
                groupCols.Add(WorkingDataset.PilotSamp_Data.RegUnitColumn.ColumnName)
                groupCols.Add(WorkingDataset.PilotSamp_Data.ProjUnitColumn.ColumnName)
                groupCols.Add(WorkingDataset.PilotSamp_Data.MacroplotColumn.ColumnName)
                groupCols.Add(WorkingDataset.PilotSamp_Data.MonStatusOrdColumn.ColumnName)
                groupCols.Add(WorkingDataset.PilotSamp_Data.MonStatusColumn.ColumnName)
                groupCols.Add(WorkingDataset.PilotSamp_Data.NumTranColumn.ColumnName)
                groupCols.Add(WorkingDataset.PilotSamp_Data.NumQuadTranColumn.ColumnName)
                groupCols.Add(WorkingDataset.PilotSamp_Data.TransectColumn.ColumnName)
                groupCols.Add(WorkingDataset.PilotSamp_Data.QuadratColumn.ColumnName)
                groupCols.Add(WorkingDataset.PilotSamp_Data.ItemColumn.ColumnName)

                ' Order matters. FillPilotSamp_DataTable reads the DataDefinition rows, and
                ' FillPilotSamp_DataSum groups the PilotSamp_Data rows that the previous call
                ' added.
                Call FillDataDefinition(WorkingDataset)
                Call FillPilotSamp_DataTable(WorkingDataset)
                Call FillPilotSamp_DataSum(WorkingDataset, groupCols)
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Fills the PilotSamp data table created for statistical analysis Note: DOES 
        ''' require summaryDataSet to be saved with table structured records.
        ''' </summary>
        ''' <param name="WorkingDataset">FM Summary dataset that will contain the sampling
        ''' protocol being used</param>
        Private Sub FillPilotSamp_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)
            ' Writes one PilotSamp_Data row per attribute row. Each row combines definition
            ' fields, the sample row's transect and quadrat counts, the attribute row's transect,
            ' quadrat and four quadrat sums, and a species symbol stored as Item.
            Try
                Dim SupportDataTable As DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
                Dim MethodChkRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
                Dim selectedSamples As New List(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
                Dim DataSumRow As PELTALINSummaryDataSet.PilotSamp_DataRow
                Dim spp As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow

                For Each row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    'Create a list of sample-event rows.
                    selectedSamples.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                Next

                ' Uses the same lookup pattern as the disturbance-history fill, with a different
                ' fixed method GUID. Without that method, no rows are written.
                MethodChkRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("cd63157a-b191-425f-82f3-ef23586e1c1f"))

                If MethodChkRow IsNot Nothing Then

                    SupportDataTable = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter _
                        (My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodChkRow, selectedSamples, _
                            My.Application.CurrentPELTALINDataInstance)

                    For Each Row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows


                        For Each SampleRow As DataRow In SupportDataTable.GetSampleDataGivenSampleEvent( _
                            My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(Row.SampleEvent_GUID))


                            For Each LookUpRow As DataRow In SupportDataTable.GetAttributeDataGivenSampleData(SampleRow)

                                DataSumRow = WorkingDataset.PilotSamp_Data.NewPilotSamp_DataRow

                                With DataSumRow
                                    If Row.IsStrataNull = False Then .Strata = Row.Strata
                                    If Row.IsRegUnitNull = False Then .RegUnit = Row.RegUnit
                                    If Row.IsProjUnitNull = False Then .ProjUnit = Row.ProjUnit
                                    If Row.IsMacroplot_GUIDNull = False Then .Macroplot_GUID = Row.Macroplot_GUID
                                    If Row.IsMacroplotNull = False Then .Macroplot = Row.Macroplot
                                    If Row.IsMonStatusNull = False Then .MonStatus = Row.MonStatus
                                    If Row.IsMonStatusOrdNull = False Then .MonStatusOrd = Row.MonStatusOrd
                                    ' NumTran and NumQuadTran come from the sample row, so every
                                    ' attribute row of one sample carries the same counts.
                                    If IsDBNull(SampleRow.Item("NumTran")) = False Then _
                                        .NumTran = CInt(SampleRow.Item("NumTran"))
                                    If IsDBNull(SampleRow.Item("NumQuadTran")) = False Then _
                                        .NumQuadTran = CInt(SampleRow.Item("NumQuadTran"))
                                    If IsDBNull(LookUpRow.Item("Transect")) = False Then _
                                        .Transect = CInt(LookUpRow.Item("Transect"))
                                    If IsDBNull(LookUpRow.Item("Quadrat")) = False Then _
                                        .Quadrat = CInt(LookUpRow.Item("Quadrat"))
                                    ' Item falls back to the text None both when no species GUID
                                    ' is recorded and when the GUID has no LocalSpecies row, so
                                    ' the two cases group together in the summary.
                                    If IsDBNull(LookUpRow.Item("Spp_GUID")) Then
                                        .Item = "None"
                                    Else
                                        ' CType needs the Spp_GUID value to already be a Guid. Any
                                        ' other type throws and ends the fill in the Catch.
                                        spp = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(LookUpRow.Item("Spp_GUID"), Guid))
                                        If spp Is Nothing Then
                                            .Item = "None"
                                        Else
                                            .Item = spp.LocalSpecies_Symbol
                                        End If
                                    End If
                                    If IsDBNull(LookUpRow.Item("Quad1Sum")) = False Then _
                                        .Quad1Sum = CDbl(LookUpRow.Item("Quad1Sum"))
                                    If IsDBNull(LookUpRow.Item("Quad2Sum")) = False Then _
                                        .Quad2Sum = CDbl(LookUpRow.Item("Quad2Sum"))
                                    If IsDBNull(LookUpRow.Item("Quad3Sum")) = False Then _
                                        .Quad3Sum = CDbl(LookUpRow.Item("Quad3Sum"))
                                    If IsDBNull(LookUpRow.Item("Quad4Sum")) = False Then _
                                        .Quad4Sum = CDbl(LookUpRow.Item("Quad4Sum"))
                                End With
                                WorkingDataset.PilotSamp_Data.AddPilotSamp_DataRow(DataSumRow)

                            Next


                        Next
                    Next

                Else
                    'do nothing
                End If

            Catch ex As Exception
                ' Rows written before an exception stay in PilotSamp_Data.
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Fills the PilotSamp summary table created for statistical analysis Note: DOES 
        ''' NOT require SummaryDataSet to retain information in table structure.
        ''' </summary>
        ''' <param name="WorkingDataset">FM Summary dataset that will contain the sampling
        ''' protocol being used</param>
        ''' <param name="groupColumns">List of column headers that the dataset will be grouped
        ''' by</param>
        Private Sub FillPilotSamp_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

            ' Groups PilotSamp_Data the same way as the CBI strata fill. Each group's summed
            ' quadrat values become a per-quadrat figure by dividing by NumTran times NumQuadTran
            ' from the group's first row.
            Dim sortString As New StringBuilder
            Dim TotalRecordRow As PELTALINSummaryDataSet.DataSum_PilotSampRow = Nothing
            Dim RecordMatches As Boolean = False
            Try

                ' Removing these entries from the caller's list keeps them out of sorting and
                ' matching. The caller still sees the shortened list after this returns.
                If groupColumns.Contains(WorkingDataset.DEQuad_Data.NumTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.DEQuad_Data.NumTranColumn.ColumnName)
                If groupColumns.Contains(WorkingDataset.DEQuad_Data.NumQuadTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.DEQuad_Data.NumQuadTranColumn.ColumnName)
                If groupColumns.Contains(WorkingDataset.DEQuad_Data.TransectColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.DEQuad_Data.TransectColumn.ColumnName)
                If groupColumns.Contains(WorkingDataset.DEQuad_Data.QuadratColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.DEQuad_Data.QuadratColumn.ColumnName)

                For Each col In groupColumns
                    If sortString.Length > 0 Then sortString.Append(", ")
                    sortString.Append(col)
                    sortString.Append(" ASC")
                Next
                ' Sorting brings equal keys together for the single pass below, and the snapshot
                ' from ToTable is what gets walked.
                WorkingDataset.PilotSamp_Data.DefaultView.Sort = sortString.ToString
                Dim dv = WorkingDataset.PilotSamp_Data.DefaultView
                Dim copyTable = dv.ToTable

                ' Totals for the current group. aggTran and aggQuadTran hold the counts from the
                ' group's first row, and their product is the divisor.
                Dim aggTran As Integer
                Dim aggQuadTran As Integer
                Dim aggQuad1Sum As Double
                Dim aggQuad2Sum As Double
                Dim aggQuad3Sum As Double
                Dim aggQuad4Sum As Double

                For Each record As DataRow In copyTable.Rows
                    RecordMatches = False
                    If TotalRecordRow IsNot Nothing Then
                        RecordMatches = True
                        For Each col In groupColumns
                            RecordMatches = CompareColumnValues(record(col), TotalRecordRow(col))
                            If RecordMatches = False Then Exit For
                        Next
                        If RecordMatches = False Then
                            ' Closes the previous group. Example: a first row with NumTran 2 and
                            ' NumQuadTran 5, and Quad1Sum values 3, 7 and 10 across the group,
                            ' gives 20 / 10 = 2. If either count is zero or null, the four Quad
                            ' columns stay unset. The product uses Integer arithmetic, so an
                            ' overflowing product raises an exception that reaches the Catch.
                            If Not (aggTran = 0 Or aggQuadTran = 0) Then TotalRecordRow.Quad1Sum = aggQuad1Sum / (aggTran * aggQuadTran)
                            If Not (aggTran = 0 Or aggQuadTran = 0) Then TotalRecordRow.Quad2Sum = aggQuad2Sum / (aggTran * aggQuadTran)
                            If Not (aggTran = 0 Or aggQuadTran = 0) Then TotalRecordRow.Quad3Sum = aggQuad3Sum / (aggTran * aggQuadTran)
                            If Not (aggTran = 0 Or aggQuadTran = 0) Then TotalRecordRow.Quad4Sum = aggQuad4Sum / (aggTran * aggQuadTran)
                            WorkingDataset.DataSum_PilotSamp.AddDataSum_PilotSampRow(TotalRecordRow)
                        End If
                    End If
                    If RecordMatches = False Then
                        ' A detached row is created for the new group and filled with its non-null
                        ' key values. It is added only when the group closes.
                        TotalRecordRow = WorkingDataset.DataSum_PilotSamp.NewDataSum_PilotSampRow
                        For Each col In groupColumns
                            If IsDBNull(record(col)) = False Then
                                TotalRecordRow(col) = record(col)
                            End If
                        Next
                        aggQuad1Sum = 0
                        aggQuad2Sum = 0
                        aggQuad3Sum = 0
                        aggQuad4Sum = 0
                        ' Only a group's first row sets the counts, so later rows with other
                        ' NumTran or NumQuadTran values do not change the divisor.
                        If record.IsNull("NumTran") Then
                            aggTran = 0
                        Else
                            aggTran = CInt(record("NumTran"))
                        End If
                        If record.IsNull("NumQuadTran") Then
                            aggQuadTran = 0
                        Else
                            aggQuadTran = CInt(record("NumQuadTran"))
                        End If
                    End If
                    ' Every row of the group, the first one included, adds its non-null quadrat
                    ' sums.
                    If record.IsNull("Quad1Sum") = False Then aggQuad1Sum += CDbl(record("Quad1Sum"))
                    If record.IsNull("Quad2Sum") = False Then aggQuad2Sum += CDbl(record("Quad2Sum"))
                    If record.IsNull("Quad3Sum") = False Then aggQuad3Sum += CDbl(record("Quad3Sum"))
                    If record.IsNull("Quad4Sum") = False Then aggQuad4Sum += CDbl(record("Quad4Sum"))
                Next
                ' Finishes the last group, which no later record closes. An empty PilotSamp_Data
                ' produces no summary row.
                If TotalRecordRow IsNot Nothing Then
                    If Not (aggTran = 0 Or aggQuadTran = 0) Then TotalRecordRow.Quad1Sum = aggQuad1Sum / (aggTran * aggQuadTran)
                    If Not (aggTran = 0 Or aggQuadTran = 0) Then TotalRecordRow.Quad2Sum = aggQuad2Sum / (aggTran * aggQuadTran)
                    If Not (aggTran = 0 Or aggQuadTran = 0) Then TotalRecordRow.Quad3Sum = aggQuad3Sum / (aggTran * aggQuadTran)
                    If Not (aggTran = 0 Or aggQuadTran = 0) Then TotalRecordRow.Quad4Sum = aggQuad4Sum / (aggTran * aggQuadTran)
                    WorkingDataset.DataSum_PilotSamp.AddDataSum_PilotSampRow(TotalRecordRow)
                End If

            Catch ex As Exception
                ' Groups already added to DataSum_PilotSamp before an exception stay there.
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

    End Class

End Namespace
