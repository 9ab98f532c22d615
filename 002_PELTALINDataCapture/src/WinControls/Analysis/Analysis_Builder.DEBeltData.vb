' Builds the DEBelt summary tables of the analysis builder in two stages. FillDEBelt_DataTable
' flattens the sample and attribute records of two protocol methods into DEBelt_Data, one row per
' attribute record. FillDEBelt_DataSum and FillDEBelt_DataSumStrata then sort that table by the
' caller's group columns and reduce each run of equal rows to one summary row. The summaries read
' DEBelt_Data, so they give results only after the filler has run on the same WorkingDataset. Both
' summaries total Count divided by SubFrac, weight Height by that same value, and take belt
' geometry from each group's first row. The strata summary also divides by PlotCount and drops
' Macroplot from the grouping.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataCapture.WinControls.Analysis.Utilities
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.ClassLibrary.Classes
Imports PELTALIN.DataCapture.WinControls.Analysis.AnalysisClasses
Imports PELTALIN.Utilities

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " DEBelt Original Units Filler Methods "

        ''' <summary>
        ''' Appends to WorkingDataset.DEBelt_Data without clearing it, for each of two methods
        ''' looked up by fixed GUID, so rows from both land in one table when both exist. The events
        ''' to read come from WorkingDataset.DataDefinition, which must be filled beforehand; with
        ''' no DataDefinition rows nothing is added. Each output row combines plot-level values from
        ''' a DataDefinition row, belt values from a sample record and per-item values from one of
        ''' that record's attribute records.
        ''' </summary>
        Private Sub FillDEBelt_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)

            ' An exception stops both passes where it occurs; rows already added stay in
            ' DEBelt_Data because the Catch only logs.
            Try

                'Local Variable Setup
                '-------------------------
                Dim DETableAdapter As DataTableTableAdapter
                Dim MethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow
                ' Holds the SampleEvent rows for the DataDefinition rows, in the same order; it is
                ' handed to the adapter factory for both methods so each adapter is built for
                ' exactly these events.
                Dim CoverSampleEventList As New List(Of PELTALINDataSet.SampleEventRow)
                Dim DEBeltRow As PELTALINSummaryDataSet.DEBelt_DataRow
                ' Receives the LocalSpecies lookup for each attribute record; it is Nothing when
                ' the species GUID is not found there.
                Dim DENoneItem As LocalSpeciesRow

                ' The lookup result is added as returned, so the list has one entry per
                ' DataDefinition row.
                For Each SampEventRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    CoverSampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(SampEventRow.SampleEvent_GUID))
                Next

                'Get the Species Diversity Method
                '-----------------------------------
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("1cbab7ed-cf3a-4855-93e8-5842798a335b"))

                ' When this method is absent from the protocol data the whole first pass is
                ' skipped and only the metric pass below can add rows.
                If MethodRow IsNot Nothing Then

                    'Get the DataTable Adapter
                    '-----------------------------
                    DETableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRow, CoverSampleEventList, My.Application.CurrentPELTALINDataInstance)

                    ' Walks DataDefinition again rather than the event list so each output row can
                    ' copy that definition row's plot-level fields.
                    For Each SampEventRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                        ' Each sample record of the event is expanded into its attribute records;
                        ' a sample record with no attribute records contributes no row, and its
                        ' belt values are repeated on every row built from it.
                        For Each BeltRecord As DataRow In DETableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(SampEventRow.SampleEvent_GUID))
                            For Each FolRec As DataRow In DETableAdapter.GetAttributeDataGivenSampleData(BeltRecord)
                                DEBeltRow = WorkingDataset.DEBelt_Data.NewDEBelt_DataRow
                                With DEBeltRow

                                    ' Each field is copied only when its source is not null, so a
                                    ' null source leaves the new row's column unset instead of
                                    ' reaching the typed property getter, which throws on null.
                                    If Not SampEventRow.IsStrataNull Then
                                        DEBeltRow.Strata = SampEventRow.Strata
                                    End If
                                    If Not SampEventRow.IsPlotCountNull Then
                                        DEBeltRow.PlotCount = SampEventRow.PlotCount
                                    End If
                                    If Not SampEventRow.IsRegUnitNull Then
                                        DEBeltRow.RegUnit = SampEventRow.RegUnit
                                    End If
                                    If Not SampEventRow.IsProjUnitNull Then
                                        DEBeltRow.ProjUnit = SampEventRow.ProjUnit
                                    End If
                                    If Not SampEventRow.IsMacroplot_GUIDNull Then
                                        DEBeltRow.Macroplot_GUID = SampEventRow.Macroplot_GUID
                                    End If
                                    If Not SampEventRow.IsMacroplotNull Then
                                        DEBeltRow.Macroplot = SampEventRow.Macroplot
                                    End If
                                    If Not SampEventRow.IsMonStatusNull Then
                                        DEBeltRow.MonStatus = SampEventRow.MonStatus
                                    End If
                                    If Not SampEventRow.IsMonStatusOrdNull Then
                                        DEBeltRow.MonStatusOrd = SampEventRow.MonStatusOrd
                                    End If
                                    ' NumTran, TranLen, TranWid and Area come from the sample
                                    ' record and are stored unchanged in this first pass.
                                    If Not IsDBNull(BeltRecord("NumTran")) Then
                                        DEBeltRow.NumTran = BeltRecord("NumTran")
                                    End If
                                    If Not IsDBNull(BeltRecord("TranLen")) Then
                                        DEBeltRow.TranLen = BeltRecord("TranLen")
                                    End If
                                    If Not IsDBNull(BeltRecord("TranWid")) Then
                                        DEBeltRow.TranWid = BeltRecord("TranWid")
                                    End If
                                    If Not IsDBNull(BeltRecord("Area")) Then
                                        DEBeltRow.Area = BeltRecord("Area")
                                    End If
                                    If Not IsDBNull(FolRec("SubFrac")) Then
                                        DEBeltRow.SubFrac = FolRec("SubFrac")
                                    End If
                                    If Not IsDBNull(FolRec("Transect")) Then
                                        DEBeltRow.Transect = FolRec("Transect")
                                    End If
                                    ' Item is the display label: "None" when the attribute record
                                    ' has no species, otherwise the LocalSpecies symbol.
                                    If IsDBNull(FolRec("Spp_GUID")) Then
                                        DEBeltRow.Item = "None"
                                    Else
                                        ' Spp_GUID is kept even when the lookup below fails, so
                                        ' the row still records which GUID was entered while Item
                                        ' shows "None".
                                        DEBeltRow.Spp_GUID = FolRec("Spp_GUID")
                                        DENoneItem = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(FolRec("Spp_GUID"))
                                        If DENoneItem Is Nothing Then
                                            DEBeltRow.Item = "None"
                                        Else
                                            DEBeltRow.Item = DENoneItem.LocalSpecies_Symbol
                                        End If
                                    End If
                                    If Not IsDBNull(FolRec("Status")) Then
                                        DEBeltRow.Status = FolRec("Status")
                                    End If
                                    If Not IsDBNull(FolRec("SizeCl")) Then
                                        DEBeltRow.SizeCl = FolRec("SizeCl")
                                    End If
                                    If Not IsDBNull(FolRec("AgeCl")) Then
                                        DEBeltRow.AgeCl = FolRec("AgeCl")
                                    End If
                                    If Not IsDBNull(FolRec("Count")) Then
                                        DEBeltRow.Count = FolRec("Count")
                                    End If
                                    If Not IsDBNull(FolRec("Height")) Then
                                        DEBeltRow.Height = FolRec("Height")
                                    End If
                                End With
                                ' One DEBelt_Data row per attribute record, so the table ends up
                                ' holding the total attribute count of all selected events, with
                                ' several rows per sample record.
                                WorkingDataset.DEBelt_Data.AddDEBelt_DataRow(DEBeltRow)
                            Next
                        Next


                    Next

                Else
                    'Species Diversity method does not exist in this database so there is no original data.
                    '--------------------------------------------------------------------------------------
                End If

                'Get the metric Species Diversity Method
                '-----------------------------------
                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("dc2cb04a-3e90-4bfd-bbc5-d08efd878059"))

                ' The metric method is handled by a copy of the first pass that differs only in
                ' scaling TranLen, TranWid, Area and Height by fixed factors, so its rows are
                ' stored converted and the summary methods can treat rows from both methods alike.
                If MethodRow IsNot Nothing Then

                    'Get the DataTable Adapter
                    '-----------------------------
                    DETableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, MethodRow, CoverSampleEventList, My.Application.CurrentPELTALINDataInstance)

                    For Each SampEventRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                        For Each BeltRecord As DataRow In DETableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(SampEventRow.SampleEvent_GUID))
                            ' Same expansion as the first pass: one DEBelt_Data row per attribute
                            ' record of each sample record.
                            For Each FolRec As DataRow In DETableAdapter.GetAttributeDataGivenSampleData(BeltRecord)
                                DEBeltRow = WorkingDataset.DEBelt_Data.NewDEBelt_DataRow
                                With DEBeltRow

                                    If Not SampEventRow.IsStrataNull Then
                                        DEBeltRow.Strata = SampEventRow.Strata
                                    End If
                                    If Not SampEventRow.IsPlotCountNull Then
                                        DEBeltRow.PlotCount = SampEventRow.PlotCount
                                    End If
                                    If Not SampEventRow.IsRegUnitNull Then
                                        DEBeltRow.RegUnit = SampEventRow.RegUnit
                                    End If
                                    If Not SampEventRow.IsProjUnitNull Then
                                        DEBeltRow.ProjUnit = SampEventRow.ProjUnit
                                    End If
                                    If Not SampEventRow.IsMacroplot_GUIDNull Then
                                        DEBeltRow.Macroplot_GUID = SampEventRow.Macroplot_GUID
                                    End If
                                    If Not SampEventRow.IsMacroplotNull Then
                                        DEBeltRow.Macroplot = SampEventRow.Macroplot
                                    End If
                                    If Not SampEventRow.IsMonStatusNull Then
                                        DEBeltRow.MonStatus = SampEventRow.MonStatus
                                    End If
                                    If Not SampEventRow.IsMonStatusOrdNull Then
                                        DEBeltRow.MonStatusOrd = SampEventRow.MonStatusOrd
                                    End If
                                    If Not IsDBNull(BeltRecord("NumTran")) Then
                                        DEBeltRow.NumTran = BeltRecord("NumTran")
                                    End If
                                    If Not IsDBNull(BeltRecord("TranLen")) Then
                                        ' For example a stored TranLen of 10 becomes 32.808399;
                                        ' TranWid uses the same factor, so their product scales by
                                        ' about 10.764, the same as the separate Area factor.
                                        DEBeltRow.TranLen = CDbl(BeltRecord("TranLen")) * 3.2808399
                                    End If
                                    If Not IsDBNull(BeltRecord("TranWid")) Then
                                        DEBeltRow.TranWid = CDbl(BeltRecord("TranWid")) * 3.2808399
                                    End If
                                    If Not IsDBNull(BeltRecord("Area")) Then
                                        ' Area needs its own factor because the summaries use it
                                        ' in place of TranLen times TranWid when either is zero;
                                        ' for example 2.5 becomes 26.909776.
                                        DEBeltRow.Area = CDbl(BeltRecord("Area")) * 10.7639104
                                    End If
                                    If Not IsDBNull(FolRec("SubFrac")) Then
                                        ' SubFrac, Transect, Status, SizeCl, AgeCl and Count are
                                        ' copied unscaled in both passes.
                                        DEBeltRow.SubFrac = FolRec("SubFrac")
                                    End If
                                    If Not IsDBNull(FolRec("Transect")) Then
                                        DEBeltRow.Transect = FolRec("Transect")
                                    End If
                                    If IsDBNull(FolRec("Spp_GUID")) Then
                                        DEBeltRow.Item = "None"
                                    Else
                                        DEBeltRow.Spp_GUID = FolRec("Spp_GUID")
                                        DENoneItem = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(FolRec("Spp_GUID"))
                                        If DENoneItem Is Nothing Then
                                            DEBeltRow.Item = "None"
                                        Else
                                            DEBeltRow.Item = DENoneItem.LocalSpecies_Symbol
                                        End If
                                    End If
                                    If Not IsDBNull(FolRec("Status")) Then
                                        DEBeltRow.Status = FolRec("Status")
                                    End If
                                    If Not IsDBNull(FolRec("SizeCl")) Then
                                        DEBeltRow.SizeCl = FolRec("SizeCl")
                                    End If
                                    If Not IsDBNull(FolRec("AgeCl")) Then
                                        DEBeltRow.AgeCl = FolRec("AgeCl")
                                    End If
                                    If Not IsDBNull(FolRec("Count")) Then
                                        DEBeltRow.Count = FolRec("Count")
                                    End If
                                    If Not IsDBNull(FolRec("Height")) Then
                                        ' Height is scaled by its own factor; for example 1.5
                                        ' becomes 4.9212.
                                        DEBeltRow.Height = CDbl(FolRec("Height")) * 3.2808
                                    End If
                                End With
                                ' Appends to the same table as the first pass; no column marks
                                ' which method a row came from.
                                WorkingDataset.DEBelt_Data.AddDEBelt_DataRow(DEBeltRow)
                            Next
                        Next


                    Next

                Else
                    'Species Diversity method does not exist in this database so there is no original data.
                    '--------------------------------------------------------------------------------------
                End If

            Catch ex As Exception
                ' Logged without rethrowing, so the method returns normally and the caller cannot
                ' tell from it that DEBelt_Data is only partly filled.
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Reduces DEBelt_Data to one DataSumDEBelt row per distinct combination of the group
        ''' columns, by sorting on those columns and walking the sorted copy, closing a group
        ''' whenever a row differs from the open summary row in any group column. Belt is the
        ''' Count/SubFrac total divided by NumTran. SqFtm divides that by TranLen times TranWid, or
        ''' by Area when either is zero. AcreHa multiplies SqFtm by 43560, and Height is the
        ''' Count/SubFrac-weighted mean height.
        ''' </summary>
        Private Sub FillDEBelt_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, _
                                      ByVal groupColumns As List(Of String))

            'OK, so when we arrive here we are passed the fully populated original data table
            'all that remains to do is to sort this list and produce a sumarry table based on
            'the incoming list of columns to group by.

            Dim SortBy As New System.Text.StringBuilder
            ' The open summary row; it stays Nothing until the first sorted row, which is how the
            ' loop knows no group is open yet.
            Dim CurrentDataRow As PELTALINSummaryDataSet.DataSumDEBeltRow = Nothing
            ' True when the current sorted row continues the open group; it stays False on the
            ' first row so that row opens a group.
            Dim bDoesMatch As Boolean = False
            Dim SortedView As DataView
            Dim SortedTable As DataTable
            ' NumTran, TranLen, TranWid and Area hold the values of the row that opened the group;
            ' later rows in the group do not change them.
            Dim NumTran As Integer
            ' BeltSum and DensitySum accumulate the same Count/SubFrac total, while HeightSum and
            ' HeightWeight form a weighted mean of Height; all four restart with each group.
            Dim TranLen, TranWid, Area, BeltSum, DensitySum, HeightSum, HeightWeight As Double
            Try

                'Remove NumTran and Transect from the Group By list if they appear
                'because the sorting list it will contain the comlete original
                'list (to assure element order) and, by definition, these 
                'summary values will differ within the groups
                '---------------------------------------
                If groupColumns.Contains(WorkingDataset.DEBelt_Data.NumTranColumn.ColumnName) Then
                    ' groupColumns refers to the caller's list, so removing names here also
                    ' removes them from the list the caller holds.
                    groupColumns.Remove(WorkingDataset.DEBelt_Data.NumTranColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.DEBelt_Data.TransectColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.DEBelt_Data.TransectColumn.ColumnName)
                End If

                ' Builds a DataView sort such as "Strata ASC, Item ASC". With no group columns
                ' left the string is empty, the view keeps table order, and every row falls into
                ' one group because the match loop has nothing to compare.
                For Each ColumnName As String In groupColumns
                    If SortBy.Length > 0 Then
                        SortBy.Append(", ")
                    End If
                    SortBy.Append(ColumnName)
                    SortBy.Append(" ASC")
                Next

                ' Setting DefaultView.Sort changes the shared view of DEBelt_Data; ToTable then
                ' copies the rows in sorted order so the walk reads a fixed snapshot.
                WorkingDataset.DEBelt_Data.DefaultView.Sort = SortBy.ToString
                SortedView = WorkingDataset.DEBelt_Data.DefaultView
                SortedTable = SortedView.ToTable

                ' After the sort, rows with equal group values are adjacent, so one pass with a
                ' single open group is enough.
                For Each SortedRow As DataRow In SortedTable.Rows
                    bDoesMatch = False
                    If CurrentDataRow IsNot Nothing Then
                        bDoesMatch = True
                        For Each ColumnName As String In groupColumns
                            ' CompareColumnValues decides equality per column against the value
                            ' copied into the summary row; the first mismatch ends the check.
                            bDoesMatch = CompareColumnValues(SortedRow(ColumnName), CurrentDataRow(ColumnName))
                            If Not bDoesMatch Then
                                Exit For
                            End If
                        Next
                        ' A mismatch closes the open group: its totals become summary values and
                        ' the row is added before the block below opens a new group.
                        If Not bDoesMatch Then
                            If NumTran <> 0 Then
                                CurrentDataRow.Belt = BeltSum / NumTran
                            End If
                            ' TranLen times TranWid is preferred as the belt area and Area is only
                            ' the fallback; every divisor is checked so a zero value leaves the
                            ' column unset. Example: NumTran 2, TranLen 50, TranWid 1, rows Count
                            ' 4 SubFrac 0.5 and Count 3 SubFrac 1 give DensitySum 11, Belt 5.5 and
                            ' SqFtm 11 / 2 / 50 = 0.11.
                            If NumTran <> 0 And TranLen <> 0 And TranWid <> 0 Then
                                CurrentDataRow.SqFtm = DensitySum / NumTran / (TranLen * TranWid)
                            ElseIf NumTran <> 0 And Area <> 0 Then
                                CurrentDataRow.SqFtm = DensitySum / NumTran / Area
                            End If
                            ' AcreHa is SqFtm scaled by 43560; in the example above 0.11 times
                            ' 43560 gives 4791.6.
                            If NumTran <> 0 And TranLen <> 0 And TranWid <> 0 Then
                                CurrentDataRow.AcreHa = DensitySum / NumTran / (TranLen * TranWid) * 43560
                            ElseIf NumTran <> 0 And Area <> 0 Then
                                CurrentDataRow.AcreHa = DensitySum / NumTran / Area * 43560
                            End If
                            ' Height stays unset when no row in the group had Height, Count and
                            ' SubFrac all present.
                            If HeightWeight <> 0 Then
                                CurrentDataRow.Height = HeightSum / HeightWeight
                            End If
                            WorkingDataset.DataSumDEBelt.AddDataSumDEBeltRow(CurrentDataRow)
                        End If
                    End If

                    If Not bDoesMatch Then
                        ' The new summary row is detached and joins DataSumDEBelt only when its
                        ' group closes, so an exception mid-group leaves no half-summed row in the
                        ' table.
                        CurrentDataRow = WorkingDataset.DataSumDEBelt.NewDataSumDEBeltRow
                        For Each ColumnName As String In groupColumns
                            ' Null group values are skipped, leaving that summary column at its
                            ' default.
                            If Not IsDBNull(SortedRow(ColumnName)) Then
                                CurrentDataRow(ColumnName) = SortedRow(ColumnName)
                            End If
                        Next
                        ' Sums restart here; the geometry values are read from this opening row
                        ' only.
                        BeltSum = 0
                        DensitySum = 0
                        HeightSum = 0
                        HeightWeight = 0
                        ' A null NumTran becomes 0, which later suppresses Belt, SqFtm and AcreHa
                        ' for the whole group; null TranLen, TranWid or Area likewise become 0 and
                        ' steer the choice between the two area formulas.
                        If SortedRow.IsNull("NumTran") Then
                            NumTran = 0
                        Else
                            NumTran = CInt(SortedRow("NumTran"))
                        End If
                        If SortedRow.IsNull("TranLen") Then
                            TranLen = 0
                        Else
                            TranLen = CDbl(SortedRow("TranLen"))
                        End If
                        If SortedRow.IsNull("TranWid") Then
                            TranWid = 0
                        Else
                            TranWid = CDbl(SortedRow("TranWid"))
                        End If
                        If SortedRow.IsNull("Area") Then
                            Area = 0
                        Else
                            Area = CDbl(SortedRow("Area"))
                        End If
                    End If

                    ' Runs for every row, including the one that opened the group. Each row adds
                    ' Count divided by SubFrac, so Count 4 with SubFrac 0.5 adds 8; rows missing
                    ' Count or SubFrac add nothing.
                    If Not SortedRow.IsNull("Count") And Not SortedRow.IsNull("SubFrac") Then
                        DensitySum += CDbl(SortedRow("Count")) / CDbl(SortedRow("SubFrac"))
                        BeltSum += CDbl(SortedRow("Count")) / CDbl(SortedRow("SubFrac"))
                    End If
                    ' Height is weighted by the same Count/SubFrac value. With heights 2 and 5 on
                    ' the example rows, HeightSum is 2*8 + 5*3 = 31 and HeightWeight is 11, for a
                    ' mean of about 2.82.
                    If Not SortedRow.IsNull("Height") And Not SortedRow.IsNull("SubFrac") And Not SortedRow.IsNull("Count") Then
                        HeightSum += CDbl(SortedRow("Height")) * (1 / CDbl(SortedRow("SubFrac"))) * CDbl(SortedRow("Count"))
                        HeightWeight += 1 / CDbl(SortedRow("SubFrac")) * CDbl(SortedRow("Count"))
                    End If
                Next

                ' The last group has no following row to close it, so it is finished here with the
                ' same formulas; with an empty DEBelt_Data, CurrentDataRow is still Nothing and no
                ' summary row is added.
                If CurrentDataRow IsNot Nothing Then
                    If NumTran <> 0 Then
                        CurrentDataRow.Belt = BeltSum / NumTran
                    End If
                    If NumTran <> 0 And TranLen <> 0 And TranWid <> 0 Then
                        CurrentDataRow.SqFtm = DensitySum / NumTran / (TranLen * TranWid)
                    ElseIf NumTran <> 0 And Area <> 0 Then
                        CurrentDataRow.SqFtm = DensitySum / NumTran / Area
                    End If
                    If NumTran <> 0 And TranLen <> 0 And TranWid <> 0 Then
                        CurrentDataRow.AcreHa = DensitySum / NumTran / (TranLen * TranWid) * 43560
                    ElseIf NumTran <> 0 And Area <> 0 Then
                        CurrentDataRow.AcreHa = DensitySum / NumTran / Area * 43560
                    End If
                    If HeightWeight <> 0 Then
                        CurrentDataRow.Height = HeightSum / HeightWeight
                    End If
                    WorkingDataset.DataSumDEBelt.AddDataSumDEBeltRow(CurrentDataRow)
                End If

            Catch ex As Exception
                ' Logged without rethrowing, so groups added before the failure remain in
                ' DataSumDEBelt.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same sort-and-walk grouping as FillDEBelt_DataSum but writes to
        ''' DataSumDEBelt_Strata and divides each total by the PlotCount of the group's first row.
        ''' Macroplot is removed from the grouping so the plots of a group combine into one row.
        ''' Example: DensitySum 11, NumTran 2, PlotCount 4, TranLen 50 and TranWid 1 give Belt 11 /
        ''' 2 / 4 = 1.375 and SqFtm 0.11 / 4 = 0.0275.
        ''' </summary>
        Private Sub FillDEBelt_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, _
                                      ByVal groupColumns As List(Of String))

            'OK, so when we arrive here we are passed the fully populated original data table
            'all that remains to do is to sort this list and produce a sumarry table based on
            'the incoming list of columns to group by.

            Dim SortBy As New System.Text.StringBuilder
            ' Typed row of the strata summary table; it stays Nothing until the first sorted row
            ' opens a group.
            Dim CurrentDataRow As PELTALINSummaryDataSet.DataSumDEBelt_StrataRow = Nothing
            Dim bDoesMatch As Boolean = False
            Dim SortedView As DataView
            Dim SortedTable As DataTable
            ' PlotCount, like NumTran, is read from the row that opens a group, and a zero value
            ' suppresses Belt, SqFtm and AcreHa.
            Dim PlotCount, NumTran As Integer
            Dim TranLen, TranWid, Area, BeltSum, DensitySum, HeightSum, HeightWeight As Double
            Try

                'Remove Macroplot, NumTran and Transect from the Group By list if they appear
                'because the sorting list it will contain the comlete original
                'list (to assure element order) and, by definition, these 
                'summary values will differ within the groups
                '---------------------------------------
                If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then
                    ' The Macroplot name is taken from CF_Data's column, so this removal matches
                    ' only when that name equals the entry in groupColumns; as in the other
                    ' summary, removals change the caller's list.
                    groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.DEBelt_Data.NumTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.DEBelt_Data.NumTranColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.DEBelt_Data.TransectColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.DEBelt_Data.TransectColumn.ColumnName)
                End If

                ' The sort string is built as in FillDEBelt_DataSum, so an empty list yields one
                ' group for the whole table.
                For Each ColumnName As String In groupColumns
                    If SortBy.Length > 0 Then
                        SortBy.Append(", ")
                    End If
                    SortBy.Append(ColumnName)
                    SortBy.Append(" ASC")
                Next

                ' Setting the sort on DEBelt_Data's DefaultView again replaces whatever sort an
                ' earlier summary call left on it.
                WorkingDataset.DEBelt_Data.DefaultView.Sort = SortBy.ToString
                SortedView = WorkingDataset.DEBelt_Data.DefaultView
                SortedTable = SortedView.ToTable

                For Each SortedRow As DataRow In SortedTable.Rows
                    bDoesMatch = False
                    If CurrentDataRow IsNot Nothing Then
                        bDoesMatch = True
                        For Each ColumnName As String In groupColumns
                            bDoesMatch = CompareColumnValues(SortedRow(ColumnName), CurrentDataRow(ColumnName))
                            If Not bDoesMatch Then
                                Exit For
                            End If
                        Next
                        ' When a group closes, PlotCount joins NumTran as a required non-zero
                        ' divisor, so Belt is BeltSum divided by both.
                        If Not bDoesMatch Then
                            If NumTran <> 0 And PlotCount <> 0 Then
                                CurrentDataRow.Belt = BeltSum / NumTran / PlotCount
                            End If
                            ' TranLen times TranWid is again preferred over Area, and every branch
                            ' requires PlotCount, so a group whose PlotCount is zero or null gets
                            ' no SqFtm or AcreHa.
                            If NumTran <> 0 And PlotCount <> 0 And TranLen <> 0 And TranWid <> 0 Then
                                CurrentDataRow.SqFtm = DensitySum / NumTran / (TranLen * TranWid) / PlotCount
                            ElseIf NumTran <> 0 And PlotCount <> 0 And Area <> 0 Then
                                CurrentDataRow.SqFtm = DensitySum / NumTran / Area / PlotCount
                            End If
                            ' AcreHa applies 43560 before dividing by PlotCount, which equals
                            ' SqFtm times 43560; with the example numbers 0.0275 times 43560 is
                            ' 1197.9.
                            If NumTran <> 0 And PlotCount <> 0 And TranLen <> 0 And TranWid <> 0 Then
                                CurrentDataRow.AcreHa = DensitySum / NumTran / (TranLen * TranWid) * 43560 / PlotCount
                            ElseIf NumTran <> 0 And PlotCount <> 0 And Area <> 0 Then
                                CurrentDataRow.AcreHa = DensitySum / NumTran / Area * 43560 / PlotCount
                            End If
                            ' Height is not divided by PlotCount because it is a weighted mean
                            ' rather than a total.
                            If HeightWeight <> 0 Then
                                CurrentDataRow.Height = HeightSum / HeightWeight
                            End If
                            WorkingDataset.DataSumDEBelt_Strata.AddDataSumDEBelt_StrataRow(CurrentDataRow)
                        End If
                    End If

                    If Not bDoesMatch Then
                        ' A detached row for the next group, added to DataSumDEBelt_Strata only
                        ' when that group closes.
                        CurrentDataRow = WorkingDataset.DataSumDEBelt_Strata.NewDataSumDEBelt_StrataRow
                        For Each ColumnName As String In groupColumns
                            If Not IsDBNull(SortedRow(ColumnName)) Then
                                CurrentDataRow(ColumnName) = SortedRow(ColumnName)
                            End If
                        Next
                        BeltSum = 0
                        DensitySum = 0
                        HeightSum = 0
                        HeightWeight = 0
                        If SortedRow.IsNull("NumTran") Then
                            NumTran = 0
                        Else
                            NumTran = CInt(SortedRow("NumTran"))
                        End If
                        If SortedRow.IsNull("TranLen") Then
                            TranLen = 0
                        Else
                            TranLen = CDbl(SortedRow("TranLen"))
                        End If
                        If SortedRow.IsNull("TranWid") Then
                            TranWid = 0
                        Else
                            TranWid = CDbl(SortedRow("TranWid"))
                        End If
                        If SortedRow.IsNull("Area") Then
                            Area = 0
                        Else
                            Area = CDbl(SortedRow("Area"))
                        End If
                        ' The filler copies PlotCount from the DataDefinition row, so it is the
                        ' same on every DEBelt_Data row of one sample event.
                        If SortedRow.IsNull("PlotCount") Then
                            PlotCount = 0
                        Else
                            PlotCount = CInt(SortedRow("PlotCount"))
                        End If
                    End If

                    ' Accumulation matches FillDEBelt_DataSum: Count/SubFrac goes into both totals
                    ' and also weights Height.
                    If Not SortedRow.IsNull("Count") And Not SortedRow.IsNull("SubFrac") Then
                        DensitySum += CDbl(SortedRow("Count")) / CDbl(SortedRow("SubFrac"))
                        BeltSum += CDbl(SortedRow("Count")) / CDbl(SortedRow("SubFrac"))
                    End If
                    If Not SortedRow.IsNull("Height") And Not SortedRow.IsNull("SubFrac") And Not SortedRow.IsNull("Count") Then
                        HeightSum += CDbl(SortedRow("Height")) * (1 / CDbl(SortedRow("SubFrac"))) * CDbl(SortedRow("Count"))
                        HeightWeight += 1 / CDbl(SortedRow("SubFrac")) * CDbl(SortedRow("Count"))
                    End If
                Next

                ' Closes the last group, which no later row can close; an empty source table
                ' leaves CurrentDataRow Nothing and nothing is added.
                If CurrentDataRow IsNot Nothing Then
                    If NumTran <> 0 And PlotCount <> 0 Then
                        CurrentDataRow.Belt = BeltSum / NumTran / PlotCount
                    End If
                    If NumTran <> 0 And PlotCount <> 0 And TranLen <> 0 And TranWid <> 0 Then
                        CurrentDataRow.SqFtm = DensitySum / NumTran / (TranLen * TranWid) / PlotCount
                    ElseIf NumTran <> 0 And PlotCount <> 0 And Area <> 0 Then
                        CurrentDataRow.SqFtm = DensitySum / NumTran / Area / PlotCount
                    End If
                    If NumTran <> 0 And PlotCount <> 0 And TranLen <> 0 And TranWid <> 0 Then
                        CurrentDataRow.AcreHa = DensitySum / NumTran / (TranLen * TranWid) * 43560 / PlotCount
                    ElseIf NumTran <> 0 And PlotCount <> 0 And Area <> 0 Then
                        CurrentDataRow.AcreHa = DensitySum / NumTran / Area * 43560 / PlotCount
                    End If
                    If HeightWeight <> 0 Then
                        CurrentDataRow.Height = HeightSum / HeightWeight
                    End If
                    WorkingDataset.DataSumDEBelt_Strata.AddDataSumDEBelt_StrataRow(CurrentDataRow)
                End If

            Catch ex As Exception
                ' Logged without rethrowing, so summary rows added before the failure stay in
                ' DataSumDEBelt_Strata.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

    End Class
End Namespace
