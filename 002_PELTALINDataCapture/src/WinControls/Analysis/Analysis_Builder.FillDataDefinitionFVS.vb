' Rebuilds the DataDefinition table of a summary dataset for the current project unit. It draws on
' the macroplots in the stratification list view, the monitoring statuses ticked in the selector
' panel and the shared data instance in My.Application. One row is built per macroplot sample
' event that has a link to a selected status. The row is flagged when any of four protocol methods
' holds sample data for that event. The flag is then replaced by the count of flagged rows sharing
' the row's strata and monitoring status order. The work runs in fixed stages: clear, build rows,
' flag them from the method data, then group-count over a sorted copy.
Imports PELTALIN.DataCapture.WinControls.Analysis.PropertiesForm
Imports PELTALIN.DataCapture.Views.Datagrids

Imports System.XML
Imports PELTALIN.DataCapture.PropertyForms
Imports PELTALIN.Utilities
Imports PELTALIN.Utilities.DataViewTools

Imports PELTALIN.Utilities.ADOMD
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.SysClass
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Imports PELTALIN.ClassLibrary
Imports Microsoft.VisualBasic

Namespace WinControls.Analysis


Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Analysis Functions"
    ''' <summary>
    ''' Reads _ProjectUnitRow, lstStatification and pnlMonitoringStatusSelector, so those must
    ''' already be set up. It writes only into WorkingDataset. The DataSum_PD table is cleared, and
    ''' DataDefinition is cleared and refilled.
    ''' </summary>
    Private Sub FillDataDefinitionFVS(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet)
        Try
            'clear everything
            WorkingDataset.DataDefinition.ChildRelations.Clear()
            ' The child relations are removed and DataSum_PD is emptied before DataDefinition is
            ' cleared, so DataDefinition can be cleared without child rows still pointing at it.
            WorkingDataset.DataSum_PD.Clear()
            WorkingDataset.DataDefinition.Clear()

            ' These row variables are reused on every pass of the loops below, and a fresh
            ' DataDefinition row is created for each match.
            Dim rowDataDefinition As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow
            Dim rowMacroPlot As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow
            Dim rowSample As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow
            Dim rowMonStatus As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow

            ' This filter limits the link table to the current project unit. It is combined with
            ' the macroplot, sample and status filters for each sample event.
            Dim projectUnitFilter As String = DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_ProjectUnit_GUIDColumn.ColumnName, _ProjectUnitRow.ProjectUnit_GUID)

            Dim SelectedGuidList As New List(Of Guid)

            ' Each child of the panel is cast to CheckBox. Only ticked boxes whose Tag holds a
            ' Guid add a status to the selection.
            For Each ctrl As CheckBox In pnlMonitoringStatusSelector.Controls
                If ctrl.Checked AndAlso TypeOf ctrl.Tag Is Guid Then SelectedGuidList.Add(CType(ctrl.Tag, Guid))
            Next

            Dim monStatusFilter As String = DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn.ColumnName, SelectedGuidList, False)

            ' One view over the status–sample link table is reused for every sample event. Only
            ' its RowFilter changes, and the Using block disposes it at the end.
            Using viewMonStatSample As New DataView(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent)
                ' Items are visited in list view order, and that order sets the order of the
                ' DataDefinition rows. Items whose Tag is not a MacroPlotRow get no rows.
                For Each lsvItm As ListViewItem In lstStatification.Items
                    'Only fill value for macroPlot item
                    If Not lsvItm.Tag Is Nothing AndAlso TypeOf lsvItm.Tag Is PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow Then
                        rowMacroPlot = CType(lsvItm.Tag, PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow)
                        Dim MacroPlotFilter As String = DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_Macroplot_GUIDColumn.ColumnName, rowMacroPlot.MacroPlot_GUID)

                        For Each rowSample In rowMacroPlot.GetSampleEventRows
                            Dim sampleFilter As String = DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn.ColumnName, rowSample.SampleEvent_GUID)
                            ' Each clause is wrapped in parentheses, so any OR produced inside one
                            ' filter string cannot mix with the ANDs that join them. A link row
                            ' must match the project unit, macroplot, sample event and one of the
                            ' selected statuses.
                            viewMonStatSample.RowFilter = "(" & projectUnitFilter & ") AND (" & MacroPlotFilter & ") AND (" & sampleFilter & ") AND (" & monStatusFilter & ")"
                            If viewMonStatSample.Count > 0 Then
                                ' When several selected statuses link to the same sample event,
                                ' only the first row in the view supplies the status. A sample
                                ' event with no matching link produces no DataDefinition row.
                                rowMonStatus = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.FindByMonitoringStatus_GUID(CType(viewMonStatSample.Item(0)(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn.ColumnName), Guid))
                                ' A link whose status GUID is not found in MonitoringStatus is
                                ' skipped without adding a row.
                                If Not rowMonStatus Is Nothing Then
                                    rowDataDefinition = WorkingDataset.DataDefinition.NewDataDefinitionRow
                                    ' The year is stored separately from the full date. For
                                    ' example, an event dated in June 2015 gives SampleEventYear
                                    ' 2015.
                                    rowDataDefinition.SampleEventYear = rowSample.SampleEvent_Date.Year
                                    rowDataDefinition.SampleEventDate = rowSample.SampleEvent_Date
                                    If Not rowSample.IsSampleEvent_DefaultMonitoringStatusNull Then rowDataDefinition.DefaultMonStatus = rowSample.SampleEvent_DefaultMonitoringStatus
                                    If Not rowMonStatus.IsMonitoringStatus_NameNull Then rowDataDefinition.MonStatus = rowMonStatus.MonitoringStatus_Name
                                    rowDataDefinition.SampleEvent_GUID = rowSample.SampleEvent_GUID
                                    rowDataDefinition.ProjUnit = _ProjectUnitRow.ProjectUnit_Name
                                    rowDataDefinition.Macroplot_GUID = rowMacroPlot.MacroPlot_GUID
                                    rowDataDefinition.Macroplot = rowMacroPlot.MacroPlot_Name
                                    ' Optional macroplot fields are copied only when set in the
                                    ' source row. Otherwise the new row keeps them null.
                                    If Not rowMacroPlot.IsMacroPlot_ElevationNull Then rowDataDefinition.Elevation = rowMacroPlot.MacroPlot_Elevation
                                    If Not rowMacroPlot.IsMacroPlot_AspectNull Then rowDataDefinition.Aspect = rowMacroPlot.MacroPlot_Aspect
                                    If Not rowMacroPlot.IsMacroPlot_SlopeHillNull Then rowDataDefinition.SlopeHill = rowMacroPlot.MacroPlot_SlopeHill
                                    If Not rowMacroPlot.IsMacroPlot_DD_LatNull Then
                                        rowDataDefinition.Latitude = rowMacroPlot.MacroPlot_DD_Lat
                                    End If
                                    If Not rowMacroPlot.IsMacroPlot_DD_LongNull Then
                                        rowDataDefinition.Longitude = rowMacroPlot.MacroPlot_DD_Long
                                    End If
                                    If Not rowMacroPlot.IsMacroPlot_UTM_XNull Then
                                        rowDataDefinition.UTM_X = rowMacroPlot.MacroPlot_UTM_X
                                    End If
                                    If Not rowMacroPlot.IsMacroPlot_UTM_YNull Then
                                        rowDataDefinition.UTM_Y = rowMacroPlot.MacroPlot_UTM_Y
                                    End If
                                    If Not rowMacroPlot.IsMacroPlot_UTMzoneNull Then
                                        rowDataDefinition.UTM_Zone = rowMacroPlot.MacroPlot_UTMzone
                                    End If
                                    If Not rowMacroPlot.IsMacroPlot_PDOPNull Then
                                        rowDataDefinition.PDOP = rowMacroPlot.MacroPlot_PDOP
                                    End If
                                    If Not rowMacroPlot.IsMacroPlot_PrecisionNull Then
                                        rowDataDefinition.Precision = rowMacroPlot.MacroPlot_Precision
                                    End If
                                    ' The list view group name becomes the strata. An ungrouped
                                    ' item leaves Strata null, and such rows are skipped when
                                    ' counts are written back at the end.
                                    If lsvItm.Group Is Nothing Then 'no strata assigned
                                    Else
                                        rowDataDefinition.Strata = lsvItm.Group.Name
                                    End If
                                    If Not rowMonStatus.IsMonitoringStatus_NameNull Then rowDataDefinition.MonStatus = rowMonStatus.MonitoringStatus_Name
                                    ' MonStatusOrd forms the second half of the grouping key used
                                    ' in the count below.
                                    rowDataDefinition.MonStatusOrd = rowMonStatus.MonitoringStatus_Order
                                    WorkingDataset.DataDefinition.AddDataDefinitionRow(rowDataDefinition)
                                End If
                            End If
                        Next
                    End If
                Next
            End Using

            ' The list holds one sample event per DataDefinition row, in table order. It is the
            ' set of events each method adapter is built for.
            Dim sampleListForTreeReading As New List(Of PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
            For Each rowDD As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                sampleListForTreeReading.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(rowDD.SampleEvent_GUID))
            Next

            ' Two protocol methods are looked up by fixed GUID. A method missing from the protocol
            ' dataset is simply skipped.
            Dim methAllTinyTreeCount As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea"))
            Dim methAllLiveCount As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393a5918-21ab-4380-8150-3259f777409c"))

            Dim adapterSampleData As DataTableTableAdapter
            If Not methAllTinyTreeCount Is Nothing Then
                ' The adapter is built for this method over all the sample events gathered above,
                ' then queried one event at a time.
                adapterSampleData = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, methAllTinyTreeCount, sampleListForTreeReading, My.Application.CurrentPELTALINDataInstance)

                For Each rowDD As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each rowData As System.Data.DataRow In adapterSampleData.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(rowDD.SampleEvent_GUID))
                        ' Setting PlotCount to 1 inside the loop works as a flag. It becomes 1 if
                        ' the method returns at least one sample data row for the event, and stays
                        ' null otherwise.
                        rowDD.PlotCount = 1
                    Next
                Next
            End If

            If Not methAllLiveCount Is Nothing Then
                adapterSampleData = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, methAllLiveCount, sampleListForTreeReading, My.Application.CurrentPELTALINDataInstance)


                For Each rowDD As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each rowData As System.Data.DataRow In adapterSampleData.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(rowDD.SampleEvent_GUID))
                        rowDD.PlotCount = 1
                    Next
                Next
            End If

            ' A second pair of methods is checked the same way, reusing the variables. No flag is
            ' reset, so a row ends up with 1 if any of the four methods has data for its event.
            methAllTinyTreeCount = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("3875d0a0-727a-44e3-8e9c-bdf924028a05"))
            methAllLiveCount = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("ec941949-987c-4e28-bee7-33bcedb8370c"))
            If Not methAllTinyTreeCount Is Nothing Then
                adapterSampleData = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, methAllTinyTreeCount, sampleListForTreeReading, My.Application.CurrentPELTALINDataInstance)

                For Each rowDD As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each rowData As System.Data.DataRow In adapterSampleData.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(rowDD.SampleEvent_GUID))
                        rowDD.PlotCount = 1
                    Next
                Next
            End If

            If Not methAllLiveCount Is Nothing Then
                adapterSampleData = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, methAllLiveCount, sampleListForTreeReading, My.Application.CurrentPELTALINDataInstance)


                For Each rowDD As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each rowData As System.Data.DataRow In adapterSampleData.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(rowDD.SampleEvent_GUID))
                        rowDD.PlotCount = 1
                    Next
                Next
            End If
            'now calculate the criteria
            Dim dictMonStatusOnSiteCounter As New Dictionary(Of String, Integer)
            'Iterate through datatable and Add in dictionary & increment counter each time a same key is found.
            'if dbnull then do not process
            Dim Cmd As String = "Strata, MonStatusOrd"
            With WorkingDataset.DataDefinition
                ' Sorting brings every Strata|MonStatusOrd key into one run of adjacent rows. This
                ' lets the loop below add each key to the dictionary once. Without it, a repeated
                ' key would make Add throw, and the Catch would end the method. The sort also
                ' stays on DataDefinition.DefaultView after this method returns.
                .DefaultView.Sort = Cmd
            End With
            ' The counting reads a sorted copy, so the DataDefinition rows are not changed while
            ' they are being scanned.
            Dim tableToSort As DataTable = WorkingDataset.DataDefinition.DefaultView.ToTable
            Dim intCounter As Integer = 0

            ' With a single row the count is 0 or 1, depending on its flag. An empty table takes
            ' the Else branch, where the loop does not run.
            If tableToSort.Rows.Count = 1 Then
                Dim key As String = tableToSort.Rows(0)("Strata").ToString & "|" & tableToSort.Rows(0)("MonStatusOrd").ToString
                If Not IsDBNull(tableToSort.Rows(0)("PlotCount")) Then
                    intCounter += 1
                End If
                dictMonStatusOnSiteCounter.Add(key, intCounter)
            Else
                Dim nextKey As String = Nothing
                ' The count only includes rows whose PlotCount is not null. For example, sorted
                ' keys North|2, North|2, North|2, South|3 with PlotCount 1, null, 1, 1 give North|2 = 2
                ' and South|3 = 1. With no rows this loop does not run and the dictionary stays
                ' empty.
                For i As Integer = 0 To tableToSort.Rows.Count - 1
                    ' Every row except the last is compared with the row after it to find where a
                    ' run of equal keys ends.
                    If i < tableToSort.Rows.Count - 1 Then
                        Dim key As String = tableToSort.Rows(i)("Strata").ToString & "|" & tableToSort.Rows(i)("MonStatusOrd").ToString
                        nextKey = tableToSort.Rows(i + 1)("Strata").ToString & "|" & tableToSort.Rows(i + 1)("MonStatusOrd").ToString

                        If Not IsDBNull(tableToSort.Rows(i)("PlotCount")) Then
                            intCounter += 1
                        End If
                        If key = nextKey Then 'If Same key
                            'do nothing alreay incremented
                        Else
                            ' At the last row of a run, the run's count is stored and the counter
                            ' starts again at 0 for the next key.
                            dictMonStatusOnSiteCounter.Add(key, intCounter)
                            intCounter = 0
                        End If
                    Else
                        'Only Add if PlotCount is not a DBNUll
                        If Not IsDBNull(tableToSort.Rows(i)("PlotCount")) Then
                            ' On the last row, nextKey still holds that row's key from the
                            ' previous pass, so this closes the final run. If the last row starts
                            ' a new run, the counter is already 0. For example, keys A|1, B|2 with
                            ' flags 1, 1 give A|1 = 1 and B|2 = 0 + 1 = 1.
                            dictMonStatusOnSiteCounter.Add(nextKey, intCounter + 1)
                        Else
                            dictMonStatusOnSiteCounter.Add(nextKey, intCounter)
                        End If
                    End If
                Next
            End If
            For Each row As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                If Not (row.IsStrataNull Or row.IsMonStatusOrdNull) Then
                    ' Each row with a strata and an order gets its group's count in place of its
                    ' 1-or-null flag, including unflagged rows. For example, three North|2 rows
                    ' with flags 1, null, 1 all get PlotCount 2. Rows without a strata keep their
                    ' flag.
                    row.PlotCount = dictMonStatusOnSiteCounter(row.Strata & "|" & row.MonStatusOrd)
                End If
            Next
        Catch ex As Exception
            ' The exception is logged and not rethrown, so the caller goes on. Because the tables
            ' were cleared first, a failure part way through leaves DataDefinition only partly
            ' rebuilt.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try

    End Sub


#End Region


End Class
End Namespace
