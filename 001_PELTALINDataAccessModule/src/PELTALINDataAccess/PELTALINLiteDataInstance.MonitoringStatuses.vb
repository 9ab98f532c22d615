' Two methods save pending changes from the in-memory dataset to a SQL Server Compact database,
' and a third reshapes monitoring statuses and their sample event links inside that dataset. Each
' save method opens its own connection and runs every adapter in one transaction. It calls
' AcceptChanges on the tables only after the commit, and it returns False after a rollback. The
' import method completes status names and copies statuses that other project units on the same
' macroplot have but the given unit lacks. It then rebuilds the unit's sample event links from a
' setup that already has links, leaving the rows in pending states for UpdateMonitoringStatus to
' write out.
Imports System.Data.SqlServerCe
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.Utilities

Namespace PELTALINDataAccess

    Partial Public Class PELTALINLiteDataInstance

        Implements IDataInstance

#Region "Member Variables"

#End Region

#Region "Monitoring Status Functions"

        ''' <summary>
        ''' Updates the monitoring status information
        ''' </summary>
        ''' <param name="auditingEnabled">Flag that indicates whether or not table revision logging table should be updated</param>
        ''' <param name="auditDate">Date and time the revision was made</param>
        ''' <returns>Boolean</returns>
        Public Function UpdateMM_MonitoringStatus_SampleEvent(Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As DateTime? = Nothing) As Boolean Implements IDataInstance.UpdateMM_MonitoringStatus_SampleEvent

            ' Failures are logged rather than thrown. This outer handler catches errors from
            ' creating the connection or adapter, from Open, from BeginTransaction, and from a
            ' Rollback that itself fails.
            Try

                ' A new connection is built from the stored connection string on each call, and
                ' the Using block disposes it on every path, including the early Return False.
                Using cn As SqlCeConnection = New SqlCeConnection(_databaseInformation.ConnectionString)
                    ' The adapter is tied to cn before the connection opens, so its commands run
                    ' on the same connection that the transaction is started on.
                    Dim da_MM_MonitoringStatus_SampleEvent As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_MonitoringStatus_SampleEvent, cn)
                    ' The connection must be open before BeginTransaction can be called on it.
                    cn.Open()
                    'Create transaction

                    Using tx As SqlCeTransaction = cn.BeginTransaction()

                        ' Binds the adapter's commands to tx so every statement below commits or
                        ' rolls back together, and none accepts its rows before the commit.
                        SqlCeTools.SetAdapterTransactions(da_MM_MonitoringStatus_SampleEvent, tx)
                        da_MM_MonitoringStatus_SampleEvent.AcceptChangesDuringUpdate = False
                        Try
                            ' Deleted rows are sent first and added rows next. Select with the
                            ' Deleted state returns rows that a plain Select hides, and the
                            ' adapter issues its delete command for them using their original
                            ' values.
                            da_MM_MonitoringStatus_SampleEvent.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            da_MM_MonitoringStatus_SampleEvent.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added))
                            ' Modified rows are written one at a time so that a failure on one row
                            ' can be caught on its own without ending the loop over the others.
                            For Each modifiedRow As DataRow In _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                                Try
                                    ' Wrapping the single row in an array lets the adapter's array
                                    ' overload of Update be used for just that row.
                                    da_MM_MonitoringStatus_SampleEvent.Update(New DataRow() {modifiedRow})
                                Catch ex1 As DBConcurrencyException
                                    ' A concurrency conflict on a modified row is logged without
                                    ' raising it. The loop goes on, and the transaction can still
                                    ' commit the other rows. The skipped row keeps its Modified
                                    ' state in the dataset only until the AcceptChanges that
                                    ' follows a successful commit.
                                    LogSilentExceptionInFunction(ex1, False)
                                End Try
                            Next
                            'Save successful, accept changes
                            tx.Commit(CommitMode.Immediate)
                            ' AcceptChanges runs only after a successful commit. Deleted rows are
                            ' then removed from the table, and added or modified rows become
                            ' Unchanged. After a rollback they keep their pending states, so a
                            ' later call sends the same changes again.
                            _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()

                        Catch ex As Exception
                            ' The error is rolled back and logged here, not rethrown, and False
                            ' is returned.
                            tx.Rollback()
                            ' Any failure in the delete, add or modify passes also skips the
                            ' AcceptChanges call, so the dataset still shows everything as
                            ' pending.
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                ' True is returned only when the inner block committed. False also comes back
                ' when the outer catch runs, because the function then ends without a Return.
                Return True

            Catch ex As Exception
                ' This path falls through to End Function. The dataset's row states are untouched
                ' when the failure happened before the inner block.
                LogExceptionInFunction(ex, False)
            End Try

        End Function

        ''' <summary>
        ''' Updates the monitoring status information
        ''' </summary>
        ''' <param name="auditingEnabled">Flag that indicates whether or not table revision logging table should be updated</param>
        ''' <param name="auditDate">Date and time the revision was made</param>
        ''' <returns>Boolean</returns>
        Public Function UpdateMonitoringStatus(Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As DateTime? = Nothing) As Boolean Implements IDataInstance.UpdateMonitoringStatus

            ' Errors raised while opening the connection or starting the transaction are logged
            ' here, and the caller gets the function's default result.
            Try

                ' The statuses and their links are saved over one connection and one transaction.
                Using cn As SqlCeConnection = New SqlCeConnection(_databaseInformation.ConnectionString)
                    ' Two adapters are created on the same connection, one for each table. Both
                    ' are bound to the same transaction below.
                    Dim da_MonitoringStatus As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MonitoringStatus, cn)
                    Dim da_MM_MonitoringStatus_SampleEvent As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_MonitoringStatus_SampleEvent, cn)
                    cn.Open()
                    'Create transaction

                    Using tx As SqlCeTransaction = cn.BeginTransaction()

                        ' Both adapters share tx, so a status and its sample event links are saved
                        ' or discarded together, and neither accepts its rows before the commit.
                        SqlCeTools.SetAdapterTransactions(da_MonitoringStatus, tx)
                        da_MonitoringStatus.AcceptChangesDuringUpdate = False
                        SqlCeTools.SetAdapterTransactions(da_MM_MonitoringStatus_SampleEvent, tx)
                        da_MM_MonitoringStatus_SampleEvent.AcceptChangesDuringUpdate = False
                        Try
                            ' The order is child deletes, then parent deletes, then parent
                            ' inserts, then child inserts. Links are removed before the statuses
                            ' they point at, and a status is inserted before any new link that
                            ' names it.
                            da_MM_MonitoringStatus_SampleEvent.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' Status rows marked Deleted are sent only after their link deletions
                            ' above have gone through.
                            da_MonitoringStatus.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' New statuses, such as the ones ImportAndAssignMonitoringStatuses
                            ' adds, are inserted here, before the links that refer to them.
                            da_MonitoringStatus.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Added))
                            ' Links added by the import method for the current project unit's
                            ' statuses are written after those statuses exist.
                            da_MM_MonitoringStatus_SampleEvent.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added))
                            ' Unlike UpdateMM_MonitoringStatus_SampleEvent, modified rows go in
                            ' one batch per table. An exception from any row reaches the catch
                            ' below and rolls back the whole save.
                            da_MonitoringStatus.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            da_MM_MonitoringStatus_SampleEvent.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            'Save successful, accept changes
                            tx.Commit(CommitMode.Immediate)
                            ' AcceptChanges is called on both tables only after the single commit,
                            ' so they never disagree about which changes are saved.
                            _dataset.MonitoringStatus.AcceptChanges()
                            _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()

                        Catch ex As Exception
                            ' After a rollback, neither table has accepted its changes, so the
                            ' whole set of pending rows can be saved again on a later call.
                            tx.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                ' Reached only after the commit and both AcceptChanges calls have completed.
                Return True

            Catch ex As Exception
                ' As in the sister method, this path ends the function without an explicit Return.
                LogExceptionInFunction(ex, False)
            End Try

        End Function

        ''' <summary>
        ''' Imports and assigns the monitoring statuses
        ''' </summary>
        ''' <param name="iProjectUnitRow">ProjectUnitRow object representing the Project Unit</param>
        ''' <param name="iMacroPlotRow">MacroPlotRow object representing the macroplot</param>
        Public Sub ImportAndAssignMonitoringStatuses(ByVal iProjectUnitRow As ProjectUnitRow, ByVal iMacroPlotRow As MacroPlotRow) Implements IDataInstance.ImportAndAssignMonitoringStatuses

            ' monitoringStatusRows is reused. It holds the current unit's statuses at first, then
            ' another unit's statuses inside the import loop, and finally the current unit's
            ' statuses again, sorted by order.
            Dim monitoringStatusRows() As PELTALINDataSet.MonitoringStatusRow
            Dim otherSetupMonitoringStatusRows() As PELTALINDataSet.MonitoringStatusRow
            Dim mm_ProjectUnit_MacroPlotRows() As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow
            Dim sampleEventRows() As PELTALINDataSet.SampleEventRow
            Dim monStatusCount As Integer
            Dim highestMonStatusOrderNum As Integer
            Dim setupComplete As Boolean
            ' This holds the project unit whose statuses already have sample event links. The
            ' link-copy phase uses it to recognise which existing links to copy from.
            Dim modifiedSetupProjectUnit_GUID As Guid
            Dim setupComplete2 As Boolean
            Dim mm_MonitoringStatus_SampleEventRows() As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow
            Dim modifiedSetupMonitoringStatusRows() As PELTALINDataSet.MonitoringStatusRow
            ' These are the GUIDs of target statuses that already received a link for the sample
            ' event being processed.
            Dim monitoringStatus_GUIDs As List(Of Guid)
            Dim mm_MonitoringStatus_SampleEvent2Row As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow
            ' Every Select filter below, including the TRIM name matches, runs case-insensitively.
            ' The original setting is restored at the end of the method.
            Dim originalCaseSensitive As Boolean = Me._dataset.CaseSensitive
            Me._dataset.CaseSensitive = False

            ' This walks every status in the table, not just the given project unit's statuses, so
            ' all names are filled in before any name matching is done.
            For Each monitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In Me._dataset.MonitoringStatus

                'If not empty then continue
                If monitoringStatusRow.RowState <> DataRowState.Deleted AndAlso monitoringStatusRow.RowState <> DataRowState.Detached Then

                    'Create monitoring status name from components
                    If monitoringStatusRow.IsMonitoringStatus_NameNull OrElse monitoringStatusRow.MonitoringStatus_Name.Trim.Length = 0 Then

                        ' The name is first set to an empty string so the pieces can be appended
                        ' to it. If the prefix, base and suffix are all null or blank, it stays
                        ' empty until the final loop turns it into Null.
                        monitoringStatusRow.MonitoringStatus_Name = String.Empty

                        'If the monitoring status name prefix is not null then add it to the monitoring status name
                        If Not monitoringStatusRow.IsMonitoringStatus_PrefixNull Then
                            If monitoringStatusRow.MonitoringStatus_Prefix.Trim.Length > 0 Then
                                ' Each piece is trimmed before it is joined, and no separator is
                                ' added. For example, prefix " Dead " plus base "Tree" plus a null
                                ' suffix gives "DeadTree".
                                monitoringStatusRow.MonitoringStatus_Name = monitoringStatusRow.MonitoringStatus_Name & monitoringStatusRow.MonitoringStatus_Prefix.Trim
                            End If
                        End If

                        'If the monitoring status name base is not null then add it to the monitoring status name
                        If Not monitoringStatusRow.IsMonitoringStatus_BaseNull Then
                            If monitoringStatusRow.MonitoringStatus_Base.Trim.Length > 0 Then
                                monitoringStatusRow.MonitoringStatus_Name = monitoringStatusRow.MonitoringStatus_Name & monitoringStatusRow.MonitoringStatus_Base.Trim
                            End If
                        End If

                        'If the monitoring status name suffix is not null then add it to the monitoring status name
                        If Not monitoringStatusRow.IsMonitoringStatus_SuffixNull Then
                            If monitoringStatusRow.MonitoringStatus_Suffix.Trim.Length > 0 Then
                                monitoringStatusRow.MonitoringStatus_Name = monitoringStatusRow.MonitoringStatus_Name & monitoringStatusRow.MonitoringStatus_Suffix.Trim
                            End If
                        End If

                    End If

                End If

            Next

            'Set highest monitoring status order number to zero
            highestMonStatusOrderNum = 0

            'Get monitoring statuses associated with projectunit
            monitoringStatusRows = iProjectUnitRow.GetMonitoringStatusRows()

            'Get highest monitoring status order number
            For Each monitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In monitoringStatusRows

                'If not empty then continue
                If monitoringStatusRow.RowState <> DataRowState.Deleted AndAlso monitoringStatusRow.RowState <> DataRowState.Detached Then

                    ' This finds the next free order number, which is one more than the largest
                    ' order among the live statuses. For orders 0, 3 and 2, the value goes 0→1,
                    ' then 1→4, and 2 is less than 4, so the result is 4. With no ordered rows it
                    ' stays 0.
                    If Not monitoringStatusRow.IsMonitoringStatus_OrderNull Then
                        If monitoringStatusRow.MonitoringStatus_Order >= highestMonStatusOrderNum Then
                            highestMonStatusOrderNum = monitoringStatusRow.MonitoringStatus_Order + 1
                        End If
                    End If

                End If

            Next

            'Get projectunit / macroplot associations with macroplot
            mm_ProjectUnit_MacroPlotRows = CType(Me._dataset.MM_ProjectUnit_MacroPlot.Select("CONVERT(MM_MacroPlot_GUID, 'System.String') = " & "'" & iMacroPlotRow.MacroPlot_GUID.ToString & "'", "MM_ProjectUnit_GUID ASC"), PELTALINDataSet.MM_ProjectUnit_MacroPlotRow())

            'Look for monitoring statuses under a different setup
            For Each mm_ProjectUnit_MacroPlotRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In mm_ProjectUnit_MacroPlotRows

                'Set setup flag and macroplot_GUID
                If mm_ProjectUnit_MacroPlotRow.RowState <> DataRowState.Deleted AndAlso mm_ProjectUnit_MacroPlotRow.RowState <> DataRowState.Detached AndAlso mm_ProjectUnit_MacroPlotRow.MM_ProjectUnit_GUID <> iProjectUnitRow.ProjectUnit_GUID Then

                    'Get monitoring statuses associated with projectunit
                    monitoringStatusRows = CType(Me._dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = " & "'" & mm_ProjectUnit_MacroPlotRow.MM_ProjectUnit_GUID.ToString & "'", "MonitoringStatus_Order ASC"), PELTALINDataSet.MonitoringStatusRow())

                    'Look for monitoring statuses under a different setup
                    For Each monitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In monitoringStatusRows

                        'If not empty then continue
                        If monitoringStatusRow.RowState <> DataRowState.Deleted AndAlso monitoringStatusRow.RowState <> DataRowState.Detached Then

                            'Get modifiedsetup monitoring statuses
                            modifiedSetupMonitoringStatusRows = CType(Me._dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = " & "'" & iProjectUnitRow.ProjectUnit_GUID.ToString & "'" & " AND " & "TRIM(MonitoringStatus_Name) = " & "'" & monitoringStatusRow.MonitoringStatus_Name.Trim().Replace("'", "''") & "'"), PELTALINDataSet.MonitoringStatusRow())

                            'Set monitoringStatusCount
                            monStatusCount = 0
                            ' Select returns only current rows, and the state checks also leave
                            ' out detached rows. A count of zero means the current unit has no
                            ' live status whose trimmed name matches, ignoring case. Single quotes
                            ' in the name are doubled to keep the filter literal valid.
                            For Each modifiedSetupMonitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In modifiedSetupMonitoringStatusRows
                                If modifiedSetupMonitoringStatusRow.RowState <> DataRowState.Deleted AndAlso modifiedSetupMonitoringStatusRow.RowState <> DataRowState.Detached Then
                                    monStatusCount = monStatusCount + 1
                                End If
                            Next

                            ' Only names the current unit lacks are imported. Because the new row
                            ' is added to the table right away, a second setup with the same name
                            ' finds this copy and does not import it again.
                            If monStatusCount = 0 Then

                                'Import the monitoring statuses
                                Dim newMonitoringStatusRow As PELTALINDataSet.MonitoringStatusRow = Me._dataset.MonitoringStatus.NewMonitoringStatusRow()
                                ' The copy gets its own identity. Its Original_GUID is set to that
                                ' same new GUID below, not to the source row's GUID.
                                newMonitoringStatusRow.MonitoringStatus_GUID = Guid.NewGuid
                                newMonitoringStatusRow.MonitoringStatus_ProjectUnit_GUID = iProjectUnitRow.ProjectUnit_GUID
                                ' Copying through the untyped indexer carries DBNull values across
                                ' as they are, where the typed property getters would throw on a
                                ' null.
                                newMonitoringStatusRow("MonitoringStatus_Base") = monitoringStatusRow("MonitoringStatus_Base")
                                If monitoringStatusRow.IsMonitoringStatus_NameNull OrElse monitoringStatusRow.MonitoringStatus_Name.Trim.Length = 0 Then
                                    newMonitoringStatusRow.MonitoringStatus_Name = String.Empty
                                Else
                                    newMonitoringStatusRow.MonitoringStatus_Name = monitoringStatusRow.MonitoringStatus_Name.Trim
                                End If
                                ' Imported statuses are numbered from the next free order upward.
                                ' With a starting value of 4, two imports get orders 4 and 5.
                                newMonitoringStatusRow.MonitoringStatus_Order = highestMonStatusOrderNum
                                newMonitoringStatusRow.MonitoringStatus_Original_GUID = newMonitoringStatusRow.MonitoringStatus_GUID
                                newMonitoringStatusRow("MonitoringStatus_Prefix") = monitoringStatusRow("MonitoringStatus_Prefix")
                                newMonitoringStatusRow("MonitoringStatus_Suffix") = monitoringStatusRow("MonitoringStatus_Suffix")
                                newMonitoringStatusRow("MonitoringStatus_UV1") = monitoringStatusRow("MonitoringStatus_UV1")
                                newMonitoringStatusRow("MonitoringStatus_UV2") = monitoringStatusRow("MonitoringStatus_UV2")
                                newMonitoringStatusRow("MonitoringStatus_UV3") = monitoringStatusRow("MonitoringStatus_UV3")
                                ' Once added, the row is in the Added state, visible to later
                                ' Select calls, and inserted by UpdateMonitoringStatus.
                                Me._dataset.MonitoringStatus.AddMonitoringStatusRow(newMonitoringStatusRow)
                                highestMonStatusOrderNum = highestMonStatusOrderNum + 1

                            End If

                        End If

                    Next

                End If

            Next

            'Get modifiedsetup monitoring statuses
            monitoringStatusRows = CType(Me._dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = " & "'" & iProjectUnitRow.ProjectUnit_GUID.ToString & "'", "MonitoringStatus_Order ASC"), PELTALINDataSet.MonitoringStatusRow())

            'Set monitoringStatusCount
            monStatusCount = 0
            For Each monitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In monitoringStatusRows
                If monitoringStatusRow.RowState <> DataRowState.Deleted AndAlso monitoringStatusRow.RowState <> DataRowState.Detached Then
                    monStatusCount = monStatusCount + 1
                End If
            Next

            'Loop macroplots to find sampleevents 
            If monStatusCount > 0 Then

                ' These are the sample events recorded against this macroplot, sorted by GUID. The
                ' link search and the link rebuild below both walk them in this order.
                sampleEventRows = CType(Me._dataset.SampleEvent.Select("CONVERT(SampleEvent_Plot_GUID, 'System.String') = " & "'" & iMacroPlotRow.MacroPlot_GUID.ToString & "'", "SampleEvent_GUID ASC"), PELTALINDataSet.SampleEventRow())

                'Look for a sampleevent that has associated monitoringstatusstatus(s)
                setupComplete = False
                modifiedSetupProjectUnit_GUID = Guid.Empty
                ' A second pass over the macroplot's project units looks for another setup whose
                ' statuses are already linked to one of these sample events.
                mm_ProjectUnit_MacroPlotRows = CType(Me._dataset.MM_ProjectUnit_MacroPlot.Select("CONVERT(MM_MacroPlot_GUID, 'System.String') = " & "'" & iMacroPlotRow.MacroPlot_GUID.ToString & "'"), PELTALINDataSet.MM_ProjectUnit_MacroPlotRow())

                'Look for monitoring statuses under a different setup
                For Each mm_ProjectUnit_MacroPlotRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In mm_ProjectUnit_MacroPlotRows

                    'Set setup flag and macroplot_GUID
                    If mm_ProjectUnit_MacroPlotRow.RowState <> DataRowState.Deleted AndAlso mm_ProjectUnit_MacroPlotRow.RowState <> DataRowState.Detached AndAlso mm_ProjectUnit_MacroPlotRow.MM_ProjectUnit_GUID <> iProjectUnitRow.ProjectUnit_GUID Then

                        'Get monitoring statuses associated with projectunit
                        otherSetupMonitoringStatusRows = CType(Me._dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = " & "'" & mm_ProjectUnit_MacroPlotRow.MM_ProjectUnit_GUID.ToString & "'", "MonitoringStatus_Order ASC"), PELTALINDataSet.MonitoringStatusRow())

                        'Set monitoringStatusCount
                        monStatusCount = 0
                        ' Units with no live statuses are skipped and do not become the source
                        ' setup.
                        For Each monitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In otherSetupMonitoringStatusRows
                            If monitoringStatusRow.RowState <> DataRowState.Deleted AndAlso monitoringStatusRow.RowState <> DataRowState.Detached Then
                                monStatusCount = monStatusCount + 1
                            End If
                        Next

                        'Look for a sampleevent that has associated monitoringstatuses under a different setup
                        If monStatusCount > 0 Then

                            'Look for a sampleevent that has associated monitoringstatuses under a different setup - modified setup GUID found
                            modifiedSetupProjectUnit_GUID = mm_ProjectUnit_MacroPlotRow.MM_ProjectUnit_GUID

                            For Each sampleEvent As PELTALINDataSet.SampleEventRow In sampleEventRows

                                If sampleEvent.RowState <> DataRowState.Deleted AndAlso sampleEvent.RowState <> DataRowState.Detached Then

                                    For Each monitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In otherSetupMonitoringStatusRows
                                        If monitoringStatusRow.RowState <> DataRowState.Deleted AndAlso monitoringStatusRow.RowState <> DataRowState.Detached Then

                                            'Look for sampleevent that has monitoringstatusstatus(s)
                                            mm_MonitoringStatus_SampleEventRows = CType(Me._dataset.MM_MonitoringStatus_SampleEvent.Select("CONVERT(MM_MonitoringStatus_GUID, 'System.String') = " & "'" & monitoringStatusRow.MonitoringStatus_GUID.ToString & "'" & " AND " & "CONVERT(MM_SampleEvent_GUID, 'System.String') = " & "'" & sampleEvent.SampleEvent_GUID.ToString & "'"), PELTALINDataSet.MM_MonitoringStatus_SampleEventRow())
                                            ' monStatusCount is reused here to count live links
                                            ' between this status and this sample event.
                                            monStatusCount = 0
                                            For Each mm_MonitoringStatus_SampleEventRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In mm_MonitoringStatus_SampleEventRows
                                                If mm_MonitoringStatus_SampleEventRow.RowState <> DataRowState.Deleted AndAlso mm_MonitoringStatus_SampleEventRow.RowState <> DataRowState.Detached Then
                                                    monStatusCount = monStatusCount + 1
                                                End If
                                            Next

                                            ' One live link is enough to choose this setup as the
                                            ' source.
                                            If monStatusCount > 0 Then
                                                setupComplete = True
                                                Exit For
                                            End If

                                        End If

                                    Next

                                End If

                                ' This leaves the sample event loop once a match is found. The
                                ' check at the end of the unit loop then stops the outer search as
                                ' well.
                                If setupComplete Then Exit For

                            Next

                        End If

                    End If

                    ' Without this exit, a later unit with statuses would replace the chosen
                    ' source GUID.
                    If setupComplete Then Exit For

                Next

                'Copy monitoring status associations to the modidified setup macroplot sampleevent
                If setupComplete Then

                    ' Links are rebuilt for every live sample event on the macroplot, not only the
                    ' one where the match was found.
                    For Each SampleEvent As PELTALINDataSet.SampleEventRow In sampleEventRows

                        If SampleEvent.RowState <> DataRowState.Deleted AndAlso SampleEvent.RowState <> DataRowState.Detached Then

                            ' Created for each sample event, so each target status receives at
                            ' most one new link per sample event during this call.
                            monitoringStatus_GUIDs = New List(Of Guid)

                            'Delete associations for the modified setup monitoring statuses / modified setup macroplot sampleevent
                            For Each monitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In monitoringStatusRows
                                ' All existing links from the current unit's statuses to this
                                ' sample event are deleted before new ones are made, so running
                                ' the import again rebuilds the links rather than adding
                                ' duplicates. Deleting a link that was only Added removes it from
                                ' the table entirely, while saved links become Deleted and are
                                ' removed by the next UpdateMonitoringStatus.
                                mm_MonitoringStatus_SampleEventRows = CType(Me._dataset.MM_MonitoringStatus_SampleEvent.Select("CONVERT(MM_MonitoringStatus_GUID, 'System.String') = " & "'" & monitoringStatusRow.MonitoringStatus_GUID.ToString & "'" & " AND " & "CONVERT(MM_SampleEvent_GUID, 'System.String') = " & "'" & SampleEvent.SampleEvent_GUID.ToString & "'"), PELTALINDataSet.MM_MonitoringStatus_SampleEventRow())
                                For Each mm_MonitoringStatus_SampleEventRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In mm_MonitoringStatus_SampleEventRows
                                    mm_MonitoringStatus_SampleEventRow.Delete()
                                Next
                            Next

                            'Copy associations to the modified setup monitoring statuses / modified setup macroplot sampleevent
                            setupComplete2 = False
                            ' Because Select returns only current rows, links deleted just above
                            ' are not returned. Sorting by status GUID decides which source link
                            ' is tried first.
                            mm_MonitoringStatus_SampleEventRows = CType(Me._dataset.MM_MonitoringStatus_SampleEvent.Select("CONVERT(MM_SampleEvent_GUID, 'System.String') = " & "'" & SampleEvent.SampleEvent_GUID.ToString & "'", "MM_MonitoringStatus_GUID ASC"), PELTALINDataSet.MM_MonitoringStatus_SampleEventRow())

                            For Each mm_MonitoringStatus_SampleEventRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In mm_MonitoringStatus_SampleEventRows

                                If mm_MonitoringStatus_SampleEventRow.RowState <> DataRowState.Deleted AndAlso mm_MonitoringStatus_SampleEventRow.RowState <> DataRowState.Detached Then

                                    ' This keeps only links whose status belongs to the chosen
                                    ' source setup. Links to statuses of any other unit give no
                                    ' rows and are passed over.
                                    modifiedSetupMonitoringStatusRows = CType(Me._dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_GUID, 'System.String') = " & "'" & mm_MonitoringStatus_SampleEventRow.MM_MonitoringStatus_GUID.ToString & "'" & " AND " & "CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = " & "'" & modifiedSetupProjectUnit_GUID.ToString & "'", "MonitoringStatus_Order ASC"), PELTALINDataSet.MonitoringStatusRow())

                                    'Set monitoringStatusCount
                                    monStatusCount = 0
                                    For Each modifiedSetupMonitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In modifiedSetupMonitoringStatusRows
                                        If modifiedSetupMonitoringStatusRow.RowState <> DataRowState.Deleted AndAlso modifiedSetupMonitoringStatusRow.RowState <> DataRowState.Detached Then
                                            monStatusCount = monStatusCount + 1
                                        End If
                                    Next

                                    If monStatusCount > 0 Then

                                        'Get monitoringstatus new name
                                        Dim monitoringStatus_new As PELTALINDataSet.MonitoringStatusRow = Nothing
                                        ' The first live source status supplies the name that is
                                        ' matched against the current unit's statuses.
                                        For Each modifiedSetupMonitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In modifiedSetupMonitoringStatusRows
                                            If modifiedSetupMonitoringStatusRow.RowState <> DataRowState.Deleted AndAlso modifiedSetupMonitoringStatusRow.RowState <> DataRowState.Detached Then
                                                monitoringStatus_new = modifiedSetupMonitoringStatusRow
                                                Exit For
                                            End If
                                        Next

                                        'Get modified setup monitoringstatus 
                                        Dim modifiedSetupMonitoringStatusRows_orig() As PELTALINDataSet.MonitoringStatusRow
                                        ' The name match trims both sides and ignores case. For
                                        ' example, a source status "Dead " matches a current
                                        ' status "dead". The results are ordered so the
                                        ' lowest-ordered match is tried first.
                                        modifiedSetupMonitoringStatusRows_orig = CType(Me._dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = " & "'" & iProjectUnitRow.ProjectUnit_GUID.ToString & "'" & " AND " & "TRIM(MonitoringStatus_Name) = " & "'" & monitoringStatus_new.MonitoringStatus_Name.Trim().Replace("'", "''") & "'", "MonitoringStatus_Order ASC"), PELTALINDataSet.MonitoringStatusRow())
                                        For Each modifiedSetupMonitoringStatusRow_orig As PELTALINDataSet.MonitoringStatusRow In modifiedSetupMonitoringStatusRows_orig

                                            If modifiedSetupMonitoringStatusRow_orig.RowState <> DataRowState.Deleted AndAlso modifiedSetupMonitoringStatusRow_orig.RowState <> DataRowState.Detached Then

                                                'If monitoringStatus_GUIDs doesn't contains modified setup monitoringStatus then add association (needed for when UV name are different)
                                                If Not monitoringStatus_GUIDs.Contains(modifiedSetupMonitoringStatusRow_orig.MonitoringStatus_GUID) Then
                                                    monitoringStatus_GUIDs.Add(modifiedSetupMonitoringStatusRow_orig.MonitoringStatus_GUID)
                                                    mm_MonitoringStatus_SampleEvent2Row = Me._dataset.MM_MonitoringStatus_SampleEvent.NewMM_MonitoringStatus_SampleEventRow()
                                                    mm_MonitoringStatus_SampleEvent2Row.MM_MonitoringStatus_GUID = modifiedSetupMonitoringStatusRow_orig.MonitoringStatus_GUID
                                                    mm_MonitoringStatus_SampleEvent2Row.MM_SampleEvent_GUID = SampleEvent.SampleEvent_GUID
                                                    Me._dataset.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(mm_MonitoringStatus_SampleEvent2Row)
                                                    setupComplete2 = True
                                                    ' After one new link is added, the search through
                                                    ' matching target statuses ends.
                                                    Exit For
                                                End If

                                            End If

                                        Next

                                        'Exit macroplot loop if macroplot monitoringstatuses added for a sampleevent
                                        If setupComplete2 Then
                                            ' This leaves the loop over this sample event's links,
                                            ' so each sample event gets at most one new link in a
                                            ' call. If no name match is found for a link, the loop
                                            ' goes on to the next link.
                                            Exit For
                                        End If

                                    End If

                                End If

                            Next

                        End If

                    Next

                End If

            End If

            'Fix empty name values
            For Each monitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In Me._dataset.MonitoringStatus

                'If not empty then continue
                If monitoringStatusRow.RowState <> DataRowState.Deleted AndAlso monitoringStatusRow.RowState <> DataRowState.Detached Then

                    'Remove badly formed monitoring statuses
                    If Not monitoringStatusRow.IsMonitoringStatus_NameNull AndAlso monitoringStatusRow.MonitoringStatus_Name.Trim.Length = 0 Then
                        ' Names that are empty after trimming become Null. This also covers names
                        ' left empty by the composition step and imported copies of empty names.
                        monitoringStatusRow.SetMonitoringStatus_NameNull()
                    End If

                End If

            Next

            ' The earlier case-sensitivity setting is restored only when the method runs to this
            ' point.
            Me._dataset.CaseSensitive = originalCaseSensitive

        End Sub

#End Region

    End Class

End Namespace
