' Builds the duff and litter summary tables for the analysis builder in two stages.
' FillFLDuffLitt_DataTable walks the sample events listed in WorkingDataset.DataDefinition and
' pulls their sample and attribute rows through a data table adapter for each of two protocol
' methods. It copies those rows into FLDuffLitt_Data, copies the fuel constants, and stamps each
' row with litter and duff bulk densities. FillFLDuffLitt_DataSum sorts those rows by the chosen
' group columns and collapses each run of equal keys into one DataSumFL_Temp row of averaged
' depths and loads. The sum reads the rows, NumTran values and bulk densities that the table fill
' leaves behind, so it only gives meaningful results after that fill has run on the same
' WorkingDataset.
#Region "Imports"
Imports System.Text
Imports PELTALIN.ClassLibrary.WinControls.Controls
Imports System.ComponentModel.Design
Imports PELTALIN.Statistics.Collections
Imports PELTALIN.Settings.Settings
Imports PELTALIN.ToolStripButtonControl.WinControls.ToolStripButtonControl
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ReportViewerControl.WinControls.ReportViewerControl
Imports PELTALIN.DataCapture.PELTALIN_Data_Capture
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ExportImportDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataCaptureSupportModule.DataCaptureSupport

Imports DCSP = PELTALIN.DataCaptureSupportModule.DataCaptureSupport.DataCaptureSupportLanguageResource.DataCaptureSupportLanguage_LanguageStrings
#End Region

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

#Region "Summary Methods"
        ''' <summary>
        ''' Fills FLDuffLitt_Data and DLFuelConstants in WorkingDataset. It sets FuelConstErr to
        ''' True when a data row finds no matching fuel constant row; the flag is only ever set
        ''' here, never cleared, so the caller must pass it in as False to read it as a result of
        ''' this call. Rows come from two methods looked up by fixed GUIDs, and a method absent from
        ''' the current protocol simply adds nothing.
        ''' </summary>
        Private Sub FillFLDuffLitt_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet, ByRef FuelConstErr As Boolean)
            Try
                ' Sample event rows matching each DataDefinition row, in the same order; handed to
                ' the adapter factory so the adapter is built for just these events.
                Dim dtListSampEvent_GUID As New List(Of PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
                Dim bDuffLittMethod As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
                Dim DataTableTableAdapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
                Dim FLD_Row As PELTALINSummaryDataSet.FLDuffLitt_DataRow

                For Each x As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                    ' A GUID with no matching sample event adds Nothing to the list rather than
                    ' being skipped.
                    dtListSampEvent_GUID.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(x.SampleEvent_GUID))
                Next

                'New format data
                bDuffLittMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("d982e2ee-a4cb-4e12-8149-4cf8a643fbfb"))
                ' A method missing from the protocol skips this whole block; the second method's
                ' block below still runs.
                If IsNothing(bDuffLittMethod) Then
                    'do nothing
                Else
                    ' The adapter is built for this method and the collected sample events; its
                    ' sample rows carry NumTran and its attribute rows carry the per-point
                    ' measurements read below.
                    DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, bDuffLittMethod, dtListSampEvent_GUID, My.Application.CurrentPELTALINDataInstance)
                    Dim Ffr As PELTALINSummaryDataSet.FLDuffLitt_DataRow
                    For Each x As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                        ' Each DataDefinition row is resolved to its sample event again, and every
                        ' sample row of that event yields one or more output rows.
                        For Each dtTable As DataRow In DataTableTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(x.SampleEvent_GUID))
                            ' A sample row with no attribute rows still gets one output row
                            ' holding only the definition fields and NumTran, so that plot still
                            ' appears in the summary.
                            If DataTableTableAdapter.GetAttributeDataGivenSampleData(dtTable).Length = 0 Then
                                ' NewFLDuffLitt_DataRow only creates a detached row; it joins the
                                ' table only through AddFLDuffLitt_DataRow further down.
                                Ffr = WorkingDataset.FLDuffLitt_Data.NewFLDuffLitt_DataRow()
                                FLD_Row = Ffr
                                If Not x.IsStrataNull Then Ffr.Strata = x.Strata
                                If Not x.IsPlotCountNull Then Ffr.PlotCount = x.PlotCount
                                If Not x.IsRegUnitNull Then Ffr.RegUnit = x.RegUnit
                                If Not x.IsProjUnitNull Then Ffr.ProjUnit = x.ProjUnit
                                If Not x.IsMacroplot_GUIDNull Then Ffr.Macroplot_GUID = x.Macroplot_GUID
                                If Not x.IsMacroplotNull Then Ffr.Macroplot = x.Macroplot
                                If Not x.IsMonStatusNull Then Ffr.MonStatus = x.MonStatus
                                If Not x.IsMonStatusOrdNull Then Ffr.MonStatusOrd = x.MonStatusOrd
                                If Not IsDBNull(dtTable.Item("NumTran")) Then Ffr.NumTran = dtTable.Item("NumTran")
                                Ffr.DLFuConSt = "Default" 'Set the DLFuConst to Default to join with FuelConstants
                                FLD_Row = Nothing
                                'Only add a row if there was sample done for that NumTran.
                                If Ffr.NumTran > 0 Then
                                    ' Rows whose NumTran is 0 are built but never added, so
                                    ' omitted or skipped transects are dropped here rather than in
                                    ' the summary.
                                    WorkingDataset.FLDuffLitt_Data.AddFLDuffLitt_DataRow(Ffr)
                                End If
                            End If
                            ' One output row per attribute row; the definition fields and NumTran
                            ' are copied onto each, so rows from the same sample share their
                            ' grouping values.
                            For Each T As DataRow In DataTableTableAdapter.GetAttributeDataGivenSampleData(dtTable)
                                Ffr = WorkingDataset.FLDuffLitt_Data.NewFLDuffLitt_DataRow()

                                FLD_Row = Ffr
                                If Not x.IsStrataNull Then Ffr.Strata = x.Strata
                                If Not x.IsPlotCountNull Then Ffr.PlotCount = x.PlotCount
                                If Not x.IsRegUnitNull Then Ffr.RegUnit = x.RegUnit
                                If Not x.IsProjUnitNull Then Ffr.ProjUnit = x.ProjUnit
                                If Not x.IsMacroplot_GUIDNull Then Ffr.Macroplot_GUID = x.Macroplot_GUID
                                If Not x.IsMacroplotNull Then Ffr.Macroplot = x.Macroplot
                                If Not x.IsMonStatusNull Then Ffr.MonStatus = x.MonStatus
                                If Not x.IsMonStatusOrdNull Then Ffr.MonStatusOrd = x.MonStatusOrd
                                ' NumTran comes from the parent sample row, not from the attribute
                                ' row.
                                If Not IsDBNull(dtTable.Item("NumTran")) Then Ffr.NumTran = dtTable.Item("NumTran")
                                If Not IsDBNull(T.Item("Transect")) Then Ffr.Transect = T.Item("Transect")
                                If Not IsDBNull(T.Item("SampLoc")) Then Ffr.SampLoc = T.Item("SampLoc")
                                If Not IsDBNull(T.Item("LittDep")) Then Ffr.LittDep = T.Item("LittDep")
                                If Not IsDBNull(T.Item("DuffDep")) Then Ffr.DuffDep = T.Item("DuffDep")
                                If Not IsDBNull(T.Item("FuelBedDep")) Then Ffr.FuelBedDep = T.Item("FuelBedDep")
                                ' A null value leaves DLFuConSt unset here, unlike the
                                ' attribute-less branch, which always writes Default.
                                If Not IsDBNull(T.Item("DLFuConSt")) Then Ffr.DLFuConSt = T.Item("DLFuConSt")
                                FLD_Row = Nothing
                                'Only add a row if there was sample done for that NumTran.
                                If Ffr.NumTran > 0 Then
                                    WorkingDataset.FLDuffLitt_Data.AddFLDuffLitt_DataRow(Ffr)
                                End If
                            Next
                        Next

                    Next
                End If


                'Old format data
                bDuffLittMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("405c9c09-ee1b-442b-8879-06dfce908894"))
                ' Both blocks append to the same FLDuffLitt_Data, so a dataset holding data under
                ' both methods gets rows from each.
                If IsNothing(bDuffLittMethod) Then
                    'do nothing
                Else
                    ' The adapter variable is reused; the adapter built for the first method is
                    ' not needed once its block has finished.
                    DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, bDuffLittMethod, dtListSampEvent_GUID, My.Application.CurrentPELTALINDataInstance)
                    Dim Ffr As PELTALINSummaryDataSet.FLDuffLitt_DataRow
                    For Each x As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                        For Each dtTable As DataRow In DataTableTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(x.SampleEvent_GUID))
                            ' Same attribute-less handling as the first block: definition fields,
                            ' NumTran and the Default constant name only.
                            If DataTableTableAdapter.GetAttributeDataGivenSampleData(dtTable).Length = 0 Then
                                Ffr = WorkingDataset.FLDuffLitt_Data.NewFLDuffLitt_DataRow()
                                FLD_Row = Ffr
                                If Not x.IsStrataNull Then Ffr.Strata = x.Strata
                                If Not x.IsPlotCountNull Then Ffr.PlotCount = x.PlotCount
                                If Not x.IsRegUnitNull Then Ffr.RegUnit = x.RegUnit
                                If Not x.IsProjUnitNull Then Ffr.ProjUnit = x.ProjUnit
                                If Not x.IsMacroplot_GUIDNull Then Ffr.Macroplot_GUID = x.Macroplot_GUID
                                If Not x.IsMacroplotNull Then Ffr.Macroplot = x.Macroplot
                                If Not x.IsMonStatusNull Then Ffr.MonStatus = x.MonStatus
                                If Not x.IsMonStatusOrdNull Then Ffr.MonStatusOrd = x.MonStatusOrd
                                If Not IsDBNull(dtTable.Item("NumTran")) Then Ffr.NumTran = dtTable.Item("NumTran")
                                Ffr.DLFuConSt = "Default" 'Set the DLFuConst to Default to join with FuelConstants
                                FLD_Row = Nothing
                                'Only add a row if there was sample done for that NumTran.
                                If Ffr.NumTran > 0 Then
                                    WorkingDataset.FLDuffLitt_Data.AddFLDuffLitt_DataRow(Ffr)
                                End If
                            End If

                            For Each T As DataRow In DataTableTableAdapter.GetAttributeDataGivenSampleData(dtTable)
                                Ffr = WorkingDataset.FLDuffLitt_Data.NewFLDuffLitt_DataRow()
                                FLD_Row = Ffr
                                If Not x.IsStrataNull Then Ffr.Strata = x.Strata
                                If Not x.IsPlotCountNull Then Ffr.PlotCount = x.PlotCount
                                If Not x.IsRegUnitNull Then Ffr.RegUnit = x.RegUnit
                                If Not x.IsProjUnitNull Then Ffr.ProjUnit = x.ProjUnit
                                If Not x.IsMacroplot_GUIDNull Then Ffr.Macroplot_GUID = x.Macroplot_GUID
                                If Not x.IsMacroplotNull Then Ffr.Macroplot = x.Macroplot
                                If Not x.IsMonStatusNull Then Ffr.MonStatus = x.MonStatus
                                If Not x.IsMonStatusOrdNull Then Ffr.MonStatusOrd = x.MonStatusOrd
                                If Not IsDBNull(dtTable.Item("NumTran")) Then Ffr.NumTran = dtTable.Item("NumTran")
                                If Not IsDBNull(T.Item("Transect")) Then Ffr.Transect = T.Item("Transect")
                                If Not IsDBNull(T.Item("SampLoc")) Then Ffr.SampLoc = T.Item("SampLoc")
                                ' Depths from this method are scaled by 0.3937 before storage,
                                ' while the first block stores them as read; for example a LittDep
                                ' of 10 becomes 3.937. The summary averages only these stored
                                ' values, so any change here changes its results directly.
                                If Not IsDBNull(T.Item("LittDep")) Then Ffr.LittDep = (CDbl(T.Item("LittDep")) * 0.3937)
                                If Not IsDBNull(T.Item("DuffDep")) Then Ffr.DuffDep = CDbl(T.Item("DuffDep")) * 0.3937
                                If Not IsDBNull(T.Item("FuelBedDep")) Then Ffr.FuelBedDep = CDbl(T.Item("FuelBedDep")) * 0.3937
                                If Not IsDBNull(T.Item("DLFuConSt")) Then Ffr.DLFuConSt = T.Item("DLFuConSt")
                                FLD_Row = Nothing
                                'Only add a row if there was sample done for that NumTran.
                                If Ffr.NumTran > 0 Then
                                    WorkingDataset.FLDuffLitt_Data.AddFLDuffLitt_DataRow(Ffr)
                                End If
                            Next
                        Next

                    Next
                End If

                ' Copies every fuel constant row from the loaded data into the summary dataset so
                ' the relation lookup in the next loop can find them; this copy must come before
                ' that loop.
                Dim dtFC_dl As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.FuelConstants_DLRow
                Dim dr As PELTALINSummaryDataSet.DLFuelConstantsRow
                For Each dtFC_dl In My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL
                    dr = WorkingDataset.DLFuelConstants.NewDLFuelConstantsRow()
                    dr = WorkingDataset.DLFuelConstants.NewDLFuelConstantsRow()
                    dr.DLFuConSt = dtFC_dl.DLFuConSt
                    dr.LittBD = dtFC_dl.LittBD
                    dr.DuffBD = dtFC_dl.DuffBD
                    WorkingDataset.DLFuelConstants.AddDLFuelConstantsRow(dr)
                Next

                ' Each row takes its bulk densities from the first related DLFuelConstants row; if
                ' several match, only the first counts.
                For Each D As PELTALINSummaryDataSet.FLDuffLitt_DataRow In WorkingDataset.FLDuffLitt_Data.Rows
                    If D.GetDLFuelConstantsRows.Length > 0 Then
                        ' _CustomFuelConstants is raised once any row uses a constant set other
                        ' than Default, and this method never resets it.
                        If D.GetDLFuelConstantsRows(0).DLFuConSt <> "Default" Then
                            _CustomFuelConstants = True
                        End If
                        D.LittBD = D.GetDLFuelConstantsRows(0).LittBD
                        D.DuffBD = D.GetDLFuelConstantsRows(0).DuffBD
                    Else
                        ' A row with no matching constant keeps null LittBD and DuffBD, and the
                        ' summary then leaves its depths out of both the depth and the load
                        ' averages.
                        FuelConstErr = True
                    End If
                Next

            Catch ex As Exception
                ' Errors are logged and rethrown, so the caller does not go on with partly filled tables.
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Throw
            End Try
        End Sub
        ''' <summary>
        ''' Collapses FLDuffLitt_Data into DataSumFL_Temp rows, one per run of rows whose group
        ''' column values match after sorting. NumTran and Transect are removed from groupColumns,
        ''' and because the List object is shared with the caller, the caller's own list loses them
        ''' too.
        ''' </summary>
        Private Sub FillFLDuffLitt_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            Try
                Dim sCommand As New StringBuilder

                ' The summary row being accumulated; Nothing until the first data row is read.
                Dim newrow As PELTALINSummaryDataSet.DataSumFL_TempRow = Nothing ' New
                ' True while the current row belongs to the same group as newrow; False closes the
                ' previous group and opens a new one.
                Dim newIndex As Boolean = False
                Dim v As DataView ' New
                Dim dt As DataTable ' New
                ' PlotCount and NumTran of a group are taken from its first row only.
                Dim newPlotCount As Integer
                Dim NewNumTrans As Integer
                ' Running sums for the current group; the Integer counters below record how many
                ' rows went into each sum and serve as divisors.
                Dim SumDuffDep As Double
                Dim SumLittDep As Double
                Dim SumDuff As Double
                Dim SumLitter As Double
                Dim SumFuelBedDep As Double
                ' These hold counts, not depths: DuffDep counts rows having both DuffDep and
                ' DuffBD, LittDep those having both LittDep and LittBD, FuelBedDep those having
                ' FuelBedDep.
                Dim DuffDep As Integer
                Dim LittDep As Integer
                Dim FuelBedDep As Integer
                ' NumTran = 0 means it was omitted or skipped - ignore!
                If groupColumns.Contains(WorkingDataset.FLDuffLitt_Data.NumTranColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLDuffLitt_Data.NumTranColumn.ColumnName)
                ' Transect is dropped as well, so rows from different transects of the same key
                ' fold into one group.
                If groupColumns.Contains(WorkingDataset.FLDuffLitt_Data.TransectColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.FLDuffLitt_Data.TransectColumn.ColumnName)
                ' Builds the sort string; for example, columns Macroplot and MonStatus give
                ' "Macroplot ASC, MonStatus ASC". An empty list gives an empty sort, which keeps
                ' table order.
                For Each g As String In groupColumns
                    If sCommand.Length > 0 Then sCommand.Append(", ")
                    sCommand.Append(g)
                    sCommand.Append(" ASC")
                Next
                WorkingDataset.FLDuffLitt_Data.DefaultView.Sort = sCommand.ToString
                v = WorkingDataset.FLDuffLitt_Data.DefaultView
                ' ToTable copies the sorted view, so equal keys sit next to each other and a
                ' single pass can detect group breaks.
                dt = v.ToTable
                For Each w As DataRow In dt.Rows
                    newIndex = False
                    If Not newrow Is Nothing Then
                        newIndex = True
                        ' The group continues only if CompareColumnValues returns True for every
                        ' group column; with an empty list this loop never runs and every row
                        ' stays in one group.
                        For Each g As String In groupColumns
                            newIndex = CompareColumnValues(w(g), newrow(g))
                            If Not newIndex Then Exit For
                        Next
                        If Not newIndex Then
                            'Not same as newrow
                            'first calculate the previous newrows
                            If NewNumTrans = 0 Then
                                'do nothing
                            ElseIf DuffDep > 0 Then
                                ' Duff is the mean per-row load, each row contributing DuffDep ×
                                ' DuffBD × 1.815. For example, depths 2 and 4 with DuffBD 5, plus
                                ' a third row lacking depth, give DuffDep 3 and Duff (18.15 +
                                ' 36.3) / 2 = 27.225.
                                newrow.Duff = (SumDuff / DuffDep)
                                newrow.DuffDep = (SumDuffDep / DuffDep)
                            ElseIf DuffDep = 0 Then
                                ' A group whose first row had NumTran 0 or null skips every
                                ' average and keeps null depth and load fields; a group with
                                ' NumTran but no usable duff rows gets zeros instead.
                                newrow.Duff = 0
                                newrow.DuffDep = 0
                            End If
                            If NewNumTrans = 0 Then
                                'do nothing
                            ElseIf LittDep > 0 Then
                                newrow.Litter = SumLitter / LittDep
                                newrow.LittDep = SumLittDep / LittDep
                            ElseIf LittDep = 0 Then
                                newrow.Litter = 0
                                newrow.LittDep = 0
                            End If
                            If NewNumTrans = 0 Then
                                'do nothing
                            ElseIf LittDep <> 0 And DuffDep = 0 Then
                                ' TotDep adds whichever averaged litter and duff depths exist; in
                                ' the example above, no litter rows and DuffDep 3 give TotDep 3.
                                ' The two averages use separate row counts, so TotDep is not the
                                ' mean of per-row totals.
                                newrow.TotDep = newrow.LittDep
                            ElseIf LittDep = 0 And DuffDep <> 0 Then
                                newrow.TotDep = newrow.DuffDep
                            ElseIf LittDep <> 0 And DuffDep <> 0 Then
                                newrow.TotDep = newrow.LittDep + newrow.DuffDep
                            ElseIf LittDep = 0 And DuffDep = 0 Then
                                newrow.TotDep = 0
                            End If
                            If NewNumTrans = 0 Then
                                'do nothing
                            ElseIf FuelBedDep > 0 Then
                                ' FuelBedDep needs no bulk density, so its count can differ from
                                ' both depth counts.
                                newrow.FuelBedDep = SumFuelBedDep / FuelBedDep
                            ElseIf FuelBedDep = 0 Then
                                newrow.FuelBedDep = 0
                            End If
                            newrow.PlotCount = newPlotCount
                            ' PlotCountDuffLitt is set to 1 on every summary row, whatever the
                            ' group size.
                            newrow.PlotCountDuffLitt = 1
                            ' A group is added only when the next key differs, so the final group
                            ' is handled after the loop.
                            WorkingDataset.DataSumFL_Temp.AddDataSumFL_TempRow(newrow)
                        End If
                    End If
                    ' Opens a new group from row w: copies its non-null group values and resets
                    ' every sum and counter, so nothing carries over from the previous group.
                    If Not newIndex Then
                        newrow = WorkingDataset.DataSumFL_Temp.NewDataSumFL_TempRow

                        For Each g As String In groupColumns
                            ' A null key leaves that column null on the summary row.
                            If Not IsDBNull(w.Item(g)) Then newrow(g) = w.Item(g)
                        Next

                        SumDuffDep = 0
                        SumLittDep = 0
                        SumLitter = 0
                        SumDuff = 0
                        SumFuelBedDep = 0
                        DuffDep = 0
                        LittDep = 0
                        FuelBedDep = 0
                        If w.IsNull("PlotCount") Then
                            newPlotCount = 0
                        Else
                            newPlotCount = w.Item("PlotCount")
                        End If
                        If w.IsNull("NumTRan") Then
                            NewNumTrans = 0
                        Else
                            NewNumTrans = w.Item("NumTran")
                        End If

                    End If
                    ' Runs for every row, including the one that opened the group; a row adds to
                    ' the duff sums only when both its depth and its bulk density are present.
                    If Not w.IsNull("DuffDep") And Not w.IsNull("DuffBD") Then
                        SumDuffDep += CDbl(w.Item("DuffDep"))
                        SumDuff += CDbl(w.Item("DuffDep")) * CDbl(w.Item("DuffBD")) * 1.815
                        DuffDep += 1
                    End If
                    If Not w.IsNull("LittDep") And Not w.IsNull("LittBD") Then
                        SumLittDep += CDbl(w.Item("LittDep"))
                        ' Litter load uses the same 1.815 factor as duff, with LittBD in place of
                        ' DuffBD.
                        SumLitter += CDbl(w.Item("LittDep")) * CDbl(w.Item("LittBD")) * 1.815
                        LittDep += 1
                    End If
                    If Not w.IsNull("FuelBedDep") Then
                        SumFuelBedDep += CDbl(w.Item("FuelBedDep"))
                        FuelBedDep += 1
                    End If
                Next
                'Calculate the last newrow
                If Not newrow Is Nothing Then
                    If NewNumTrans = 0 Then
                        'do nothing
                    ElseIf DuffDep > 0 Then
                        newrow.Duff = (SumDuff / DuffDep)
                        newrow.DuffDep = (SumDuffDep / DuffDep)
                    ElseIf DuffDep = 0 Then
                        newrow.Duff = 0
                        newrow.DuffDep = 0
                    End If

                    If NewNumTrans = 0 Then
                        'do nothing
                    ElseIf LittDep > 0 Then
                        newrow.Litter = SumLitter / LittDep
                        newrow.LittDep = SumLittDep / LittDep
                    ElseIf LittDep = 0 Then
                        newrow.Litter = 0
                        newrow.LittDep = 0
                    End If

                    ' Same TotDep choice as inside the loop; any change to the averaging has to be
                    ' made in both places, or the last group will be computed differently from the
                    ' others.
                    If NewNumTrans = 0 Then
                        'do nothing
                    ElseIf LittDep <> 0 And DuffDep = 0 Then
                        newrow.TotDep = newrow.LittDep
                    ElseIf LittDep = 0 And DuffDep <> 0 Then
                        newrow.TotDep = newrow.DuffDep
                    ElseIf LittDep <> 0 And DuffDep <> 0 Then
                        newrow.TotDep = newrow.LittDep + newrow.DuffDep
                    ElseIf LittDep = 0 And DuffDep = 0 Then
                        newrow.TotDep = 0
                    End If

                    If NewNumTrans = 0 Then
                        'do nothing
                    ElseIf FuelBedDep > 0 Then
                        newrow.FuelBedDep = (SumFuelBedDep / FuelBedDep)
                    ElseIf FuelBedDep = 0 Then
                        newrow.FuelBedDep = 0
                    End If

                    newrow.PlotCount = newPlotCount
                    newrow.PlotCountDuffLitt = 1
                    WorkingDataset.DataSumFL_Temp.AddDataSumFL_TempRow(newrow)
                End If
            Catch ex As Exception
                ' Unlike FillFLDuffLitt_DataTable, this method does not rethrow, so its caller
                ' continues with whatever groups were added before the failure.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub
#End Region

    End Class

End Namespace
