' Saves in-memory monitoring statuses and their links to sample events to the database in one
' transaction, with optional per-column audit logging. It also fills a project unit's monitoring
' statuses for a macro plot by copying them from other project units tied to that plot, then
' relinks the plot's sample events. UpdateMonitoringStatus writes deletions first (links before
' statuses), then additions (statuses before links), then modifications, and accepts the dataset
' changes only after the commit. ImportAndAssignMonitoringStatuses changes only rows of the shared
' _dataset and opens no connection, so its additions and deletions stay pending until a save such
' as UpdateMonitoringStatus writes them.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Data.SqlClient
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports System.Data.SqlTypes
Imports System.DirectoryServices.AccountManagement

Namespace PELTALINDataAccess
    Partial Public Class FFIMTDataInstance
        Implements IDataInstance

        ''' <summary>
        ''' Returns True once the transaction commits. It returns False after a rollback, and also
        ''' when the outer catch runs, because the function then ends without a Return and yields
        ''' the Boolean default. When auditingEnabled is False, auditDate is ignored.
        ''' </summary>
        Public Overridable Function UpdateMonitoringStatus(Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Nullable(Of DateTime) = Nothing) As Boolean Implements IDataInstance.UpdateMonitoringStatus

            ' Both adapters are bound to the same connection and transaction below, so every write
            ' of this call commits or rolls back together.
            Dim ta As New PELTALINDataSetTableAdapters.MonitoringStatusTableAdapter
            Dim taMM_MonitoringStatus_SampleEvent As New PELTALINDataSetTableAdapters.MM_MonitoringStatus_SampleEventTableAdapter

            Try

                Dim eventDate As DateTime
                Dim auditAdapter As SqlAuditLog = Nothing
                Dim auditingTransaction As IDbTransaction = Nothing

                ' One timestamp is used for every audit entry of the call. It is auditDate when
                ' given, otherwise the current UTC time.
                If auditingEnabled = True Then
                    If auditDate.HasValue = False Then
                        eventDate = DateTime.UtcNow
                    Else
                        eventDate = auditDate.Value
                    End If
                    auditAdapter = New SqlAuditLog(Me)
                End If


                Using sqlConn As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    ta.Connection = sqlConn
                    taMM_MonitoringStatus_SampleEvent.Connection = sqlConn

                    sqlConn.Open()
                    Using transaction As SqlTransaction = sqlConn.BeginTransaction("UpdateProjectUnit")
                        ta.SetTransaction(transaction)
                        taMM_MonitoringStatus_SampleEvent.SetTransaction(transaction)

                        If auditingEnabled = True Then
                            ' auditingTransaction stays Nothing unless auditing is on. When
                            ' auditing is on, each audit call receives the same transaction as the
                            ' data writes.
                            auditingTransaction = transaction
                        End If

                        Try
                            ' Deleted link rows are written before deleted statuses, so no link
                            ' row still points at a status when that status row is removed.
                            ' Deleted rows expose only their Original version, which is why the
                            ' audit reads DataRowVersion.Original and logs Nothing as the new
                            ' value.
                            Dim changedMM_MonitoringStatus_SampleEventRows() As DataRow = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            If auditingEnabled = True Then
                                For Each monitoringStatusSampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In changedMM_MonitoringStatus_SampleEventRows
                                    For Each dc As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim origColumnValue As Object = monitoringStatusSampleEvent(dc, DataRowVersion.Original)
                                        auditAdapter.LogMonitoringStatusSampleEvent(auditingTransaction, monitoringStatusSampleEvent, dc.ColumnName, eventDate, origColumnValue, Nothing)
                                    Next
                                Next
                            End If
                            ' Update with a row array sends only the rows in that array. Rows in
                            ' other states are left for the later steps.
                            taMM_MonitoringStatus_SampleEvent.Update(changedMM_MonitoringStatus_SampleEventRows)

                            ' Deleted statuses are audited before their update. With the adapter's
                            ' default behaviour a written row accepts its changes, and a deleted
                            ' row would then leave the table, taking its original values with it.
                            Dim changedMonitoringStatusRows() As DataRow = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            If auditingEnabled = True Then
                                For Each monitoringStatus As PELTALINDataSet.MonitoringStatusRow In changedMonitoringStatusRows
                                    For Each dc As DataColumn In _dataset.MonitoringStatus.Columns
                                        Dim origColumnValue As Object = monitoringStatus(dc, DataRowVersion.Original)
                                        auditAdapter.LogMonitoringStatus(auditingTransaction, monitoringStatus, dc.ColumnName, eventDate, origColumnValue, Nothing)
                                    Next
                                Next
                            End If
                            ta.Update(changedMonitoringStatusRows)

                            ' Added statuses are inserted before added link rows, so each new link
                            ' can refer to a status that already exists in the database.
                            Dim addedMonitoringStatusRows() As DataRow = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Added)
                            ta.Update(addedMonitoringStatusRows)
                            ' Added rows are audited after the insert. Their current values stay
                            ' readable after the update, and the old value is logged as Nothing.
                            If auditingEnabled = True Then
                                For Each monitoringStatus As PELTALINDataSet.MonitoringStatusRow In addedMonitoringStatusRows
                                    For Each dc As DataColumn In _dataset.MonitoringStatus.Columns
                                        auditAdapter.LogMonitoringStatus(auditingTransaction, monitoringStatus, dc.ColumnName, eventDate, Nothing, monitoringStatus(dc))
                                    Next
                                Next
                            End If

                            Dim addedMM_MonitoringStatus_SampleEventRows() As DataRow = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)
                            taMM_MonitoringStatus_SampleEvent.Update(addedMM_MonitoringStatus_SampleEventRows)
                            If auditingEnabled = True Then
                                For Each monitoringStatusSampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In addedMM_MonitoringStatus_SampleEventRows
                                    For Each dc As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        auditAdapter.LogMonitoringStatusSampleEvent(auditingTransaction, monitoringStatusSampleEvent, dc.ColumnName, eventDate, Nothing, monitoringStatusSampleEvent(dc))
                                    Next
                                Next
                            End If

                            ' Modified rows are audited before the update, while their Original
                            ' version still differs from the current one. ValueChanged limits the
                            ' log to the columns whose value actually changed. For example, a row
                            ' whose order went from 2 to 3 logs only the order column.
                            Dim changedMonitoringStatusRows2() As DataRow = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            If auditingEnabled = True Then
                                For Each monitoringStatus As PELTALINDataSet.MonitoringStatusRow In changedMonitoringStatusRows2
                                    For Each dc As DataColumn In _dataset.MonitoringStatus.Columns
                                        Dim origColumnValue As Object = monitoringStatus.Item(dc, DataRowVersion.Original)
                                        Dim newColumnValue As Object = monitoringStatus.Item(dc)
                                        If auditAdapter.ValueChanged(origColumnValue, newColumnValue) = True Then
                                            auditAdapter.LogMonitoringStatus(auditingTransaction, monitoringStatus, dc.ColumnName, eventDate, origColumnValue, newColumnValue)
                                        End If
                                    Next
                                Next
                            End If
                            ta.Update(changedMonitoringStatusRows2)

                            Dim changedMM_MonitoringStatus_SampleEventRows2() As DataRow = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            If auditingEnabled = True Then
                                For Each monitoringStatusSampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In changedMM_MonitoringStatus_SampleEventRows2
                                    For Each dc As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim origColumnValue As Object = monitoringStatusSampleEvent.Item(dc, DataRowVersion.Original)
                                        Dim newColumnValue As Object = monitoringStatusSampleEvent.Item(dc)
                                        If auditAdapter.ValueChanged(origColumnValue, newColumnValue) = True Then
                                            auditAdapter.LogMonitoringStatusSampleEvent(auditingTransaction, monitoringStatusSampleEvent, dc.ColumnName, eventDate, origColumnValue, newColumnValue)
                                        End If
                                    Next
                                Next
                            End If
                            taMM_MonitoringStatus_SampleEvent.Update(changedMM_MonitoringStatus_SampleEventRows2)

                            ' AcceptChanges runs only after a successful commit. It clears the
                            ' pending states of both tables so that a later save does not resend
                            ' the same rows.
                            transaction.Commit()
                            _dataset.MonitoringStatus.AcceptChanges()
                            _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()
                        Catch ex As Exception
                            ' The rollback discards the database writes of this call. The method
                            ' then returns False without accepting the dataset changes.
                            transaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using

                Return True
            Catch ex As Exception
                ' The outer catch covers failures outside the transaction block, such as opening
                ' the connection. After logging, the function falls through and returns False.
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Imports from global monitoring status, duplicates from another macro plot and adds if necessary
        ''' </summary>
        Public Sub ImportAndAssignMonitoringStatuses(ByVal iProjectUnitRow As PELTALINDataSet.ProjectUnitRow, ByVal iMacroPlotRow As PELTALINDataSet.MacroPlotRow) Implements IDataInstance.ImportAndAssignMonitoringStatuses
            ' Case sensitivity of the dataset is switched off, so the name comparisons in the
            ' Select filters below ignore case. For example, "Alive" matches "ALIVE". The previous
            ' setting is restored at the end of the method.
            Dim caseSensitive As Boolean = _dataset.CaseSensitive
            _dataset.CaseSensitive = False

            'Clean up the names of pre-existing data
            For Each macStatusRow As PELTALINDataSet.MonitoringStatusRow In _dataset.MonitoringStatus
                ' Every live status in the table gets its name rebuilt, not only those of this
                ' project unit. A null or blank name is rebuilt from the trimmed prefix, base and
                ' suffix joined with no separator. For example, prefix " A", base "Dead " and a
                ' null suffix give "ADead". If all three parts are blank, the name becomes an
                ' empty string, and the final loop turns that back into null.
                If macStatusRow.RowState <> DataRowState.Deleted AndAlso macStatusRow.RowState <> DataRowState.Detached Then
                    If macStatusRow.IsMonitoringStatus_NameNull = True OrElse macStatusRow.MonitoringStatus_Name.Trim.Length = 0 Then
                        macStatusRow.MonitoringStatus_Name = String.Empty
                        If macStatusRow.IsMonitoringStatus_PrefixNull = False AndAlso macStatusRow.MonitoringStatus_Prefix.Trim.Length > 0 Then
                            macStatusRow.MonitoringStatus_Name &= macStatusRow.MonitoringStatus_Prefix.Trim
                        End If
                        If macStatusRow.IsMonitoringStatus_BaseNull = False AndAlso macStatusRow.MonitoringStatus_Base.Trim.Length > 0 Then
                            macStatusRow.MonitoringStatus_Name &= macStatusRow.MonitoringStatus_Base.Trim
                        End If
                        If macStatusRow.IsMonitoringStatus_SuffixNull = False AndAlso macStatusRow.MonitoringStatus_Suffix.Trim.Length > 0 Then
                            macStatusRow.MonitoringStatus_Name &= macStatusRow.MonitoringStatus_Suffix.Trim
                        End If
                    End If
                End If
            Next

            'First add monitoring status from another macroplot
            Dim currentPuOrder As Integer = 0
            ' currentPuOrder ends one above the highest order among this project unit's live
            ' statuses, ignoring rows whose order is null. For example, orders 0, 3 and 1 give 4,
            ' and no ordered rows give 0. Copied statuses are numbered on from this value.
            Dim currentPuMonitoringStatusRows() As PELTALINDataSet.MonitoringStatusRow = iProjectUnitRow.GetMonitoringStatusRows
            For Each msRow As PELTALINDataSet.MonitoringStatusRow In currentPuMonitoringStatusRows
                If msRow.RowState <> DataRowState.Deleted AndAlso msRow.RowState <> DataRowState.Detached AndAlso msRow.IsMonitoringStatus_OrderNull = False AndAlso msRow.MonitoringStatus_Order >= currentPuOrder Then
                    currentPuOrder = msRow.MonitoringStatus_Order + 1
                End If
            Next

            'Find another plot that has stuff
            Dim macroPlotMMpuMacroPlot() As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow = _dataset.MM_ProjectUnit_MacroPlot.Select("CONVERT(MM_MacroPlot_GUID, 'System.String') = '" & iMacroPlotRow.MacroPlot_GUID.ToString & "'", "MM_ProjectUnit_GUID ASC")

            'Populate the current macroplot with that information
            For Each mmPuMacroPlot As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In macroPlotMMpuMacroPlot
                ' Each other live project unit linked to this macro plot, in ascending GUID order,
                ' is a source. Each of its live statuses, in order, is copied into the current
                ' project unit unless a live status with the same trimmed name already exists
                ' there. GUIDs are converted to strings because the filter compares them as string
                ' literals.
                If mmPuMacroPlot.RowState <> DataRowState.Deleted AndAlso mmPuMacroPlot.RowState <> DataRowState.Detached AndAlso mmPuMacroPlot.MM_ProjectUnit_GUID <> iProjectUnitRow.ProjectUnit_GUID Then
                    Dim puMonitoringStatusRows() As PELTALINDataSet.MonitoringStatusRow = _dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & mmPuMacroPlot.MM_ProjectUnit_GUID.ToString & "'", "MonitoringStatus_Order ASC")
                    For Each puMsRow As PELTALINDataSet.MonitoringStatusRow In puMonitoringStatusRows
                        If puMsRow.RowState <> DataRowState.Deleted AndAlso puMsRow.RowState <> DataRowState.Detached Then
                            ' Single quotes in the name are doubled so that the name stays one
                            ' string literal in the filter expression. Because rows added in
                            ' earlier passes already appear in this Select, a name found in two
                            ' source project units is copied only once.
                            Dim macroPlotMsRows() As PELTALINDataSet.MonitoringStatusRow = _dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & iProjectUnitRow.ProjectUnit_GUID.ToString & "' AND TRIM(MonitoringStatus_Name) = '" & puMsRow.MonitoringStatus_Name.Trim.Replace("'", "''") & "'")
                            Dim msCount As Integer = 0
                            For Each macroPlotMsRow As PELTALINDataSet.MonitoringStatusRow In macroPlotMsRows
                                If macroPlotMsRow.RowState <> DataRowState.Deleted AndAlso macroPlotMsRow.RowState <> DataRowState.Detached Then
                                    msCount += 1
                                End If
                            Next
                            ' A copy gets a fresh GUID, which also becomes its Original_GUID, and
                            ' the next order number. For example, with currentPuOrder at 4, the
                            ' first two copies get orders 4 and 5. Prefix, base, suffix and the UV
                            ' columns are copied through Item, so DBNull values carry over as
                            ' null.
                            If msCount = 0 Then
                                Dim newMsRow As PELTALINDataSet.MonitoringStatusRow = _dataset.MonitoringStatus.NewMonitoringStatusRow
                                newMsRow.MonitoringStatus_GUID = Guid.NewGuid
                                newMsRow.MonitoringStatus_ProjectUnit_GUID = iProjectUnitRow.ProjectUnit_GUID
                                newMsRow.Item("MonitoringStatus_Base") = puMsRow.Item("MonitoringStatus_Base")
                                ' The copied name is trimmed, so later trimmed-name lookups match
                                ' it. A blank source name becomes an empty string, which the final
                                ' loop turns into null.
                                If puMsRow.IsMonitoringStatus_NameNull = True OrElse puMsRow.MonitoringStatus_Name.Trim.Length = 0 Then
                                    newMsRow.MonitoringStatus_Name = String.Empty
                                Else
                                    newMsRow.MonitoringStatus_Name = puMsRow.MonitoringStatus_Name.Trim
                                End If
                                newMsRow.MonitoringStatus_Order = currentPuOrder
                                newMsRow.MonitoringStatus_Original_GUID = newMsRow.MonitoringStatus_GUID
                                newMsRow.Item("MonitoringStatus_Prefix") = puMsRow.Item("MonitoringStatus_Prefix")
                                newMsRow.Item("MonitoringStatus_Suffix") = puMsRow.Item("MonitoringStatus_Suffix")
                                newMsRow.Item("MonitoringStatus_UV1") = puMsRow.Item("MonitoringStatus_UV1")
                                newMsRow.Item("MonitoringStatus_UV2") = puMsRow.Item("MonitoringStatus_UV2")
                                newMsRow.Item("MonitoringStatus_UV3") = puMsRow.Item("MonitoringStatus_UV3")
                                _dataset.MonitoringStatus.AddMonitoringStatusRow(newMsRow)
                                currentPuOrder += 1
                            End If
                        End If
                    Next
                End If
            Next

            'Add rows for missing plots
            Dim macroPlotMonitoringStatusRows() As PELTALINDataSet.MonitoringStatusRow = _dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & iProjectUnitRow.ProjectUnit_GUID.ToString & "'", "MonitoringStatus_Order ASC")
            ' This Select runs after the copying, so its rows include the statuses just added. The
            ' sample-event assignment below runs only when the project unit has at least one live
            ' status.
            Dim count As Integer = 0
            For Each msRow As PELTALINDataSet.MonitoringStatusRow In macroPlotMonitoringStatusRows
                If msRow.RowState <> DataRowState.Deleted AndAlso msRow.RowState <> DataRowState.Detached Then
                    count += 1
                End If
            Next
            If count > 0 Then
                ' These are the sample events recorded for this macro plot, in ascending GUID
                ' order.
                Dim sampleEvents() As PELTALINDataSet.SampleEventRow = _dataset.SampleEvent.Select("CONVERT(SampleEvent_Plot_GUID, 'System.String') = '" & iMacroPlotRow.MacroPlot_GUID.ToString & "'", "SampleEvent_GUID ASC")
                Dim foundGoodData As Boolean = False
                Dim macGuid As Guid = Guid.Empty

                Dim puMmMacroPlots() As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow = _dataset.MM_ProjectUnit_MacroPlot.Select("CONVERT(MM_MacroPlot_GUID, 'System.String') = '" & iMacroPlotRow.MacroPlot_GUID.ToString & "'")
                ' This search looks for the first other project unit on the plot whose live
                ' statuses include at least one that is linked to one of the plot's live sample
                ' events. macGuid is overwritten by each candidate that has statuses, so it names
                ' the wanted project unit only when foundGoodData ends up True.
                For Each mmPuMacroPlot As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In puMmMacroPlots
                    If mmPuMacroPlot.RowState <> DataRowState.Deleted AndAlso mmPuMacroPlot.RowState <> DataRowState.Detached AndAlso mmPuMacroPlot.MM_ProjectUnit_GUID <> iProjectUnitRow.ProjectUnit_GUID Then
                        Dim puMonitoringStatusRows() As PELTALINDataSet.MonitoringStatusRow = _dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & mmPuMacroPlot.MM_ProjectUnit_GUID.ToString & "'", "MonitoringStatus_Order ASC")
                        count = 0
                        For Each msRow As PELTALINDataSet.MonitoringStatusRow In puMonitoringStatusRows
                            If msRow.RowState <> DataRowState.Deleted AndAlso msRow.RowState <> DataRowState.Detached Then
                                count += 1
                            End If
                        Next
                        If count > 0 Then
                            macGuid = mmPuMacroPlot.MM_ProjectUnit_GUID
                            For Each sampleEvent As PELTALINDataSet.SampleEventRow In sampleEvents
                                If sampleEvent.RowState <> DataRowState.Deleted AndAlso sampleEvent.RowState <> DataRowState.Detached Then
                                    For Each msRow As PELTALINDataSet.MonitoringStatusRow In puMonitoringStatusRows
                                        If msRow.RowState <> DataRowState.Deleted AndAlso msRow.RowState <> DataRowState.Detached Then
                                            Dim mmMsSeRows() As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow = _dataset.MM_MonitoringStatus_SampleEvent.Select("CONVERT(MM_MonitoringStatus_GUID, 'System.String') = '" & msRow.MonitoringStatus_GUID.ToString & "' AND CONVERT(MM_SampleEvent_GUID, 'System.String') = '" & sampleEvent.SampleEvent_GUID.ToString & "'")
                                            count = 0
                                            For Each mmMsSeRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In mmMsSeRows
                                                If mmMsSeRow.RowState <> DataRowState.Deleted AndAlso mmMsSeRow.RowState <> DataRowState.Detached Then
                                                    count += 1
                                                End If
                                            Next

                                            ' Exit For leaves only the status loop. The
                                            ' foundGoodData checks that follow leave the
                                            ' sample-event loop and then the project-unit loop.
                                            If count > 0 Then
                                                foundGoodData = True
                                                Exit For
                                            End If
                                        End If
                                    Next

                                    If foundGoodData = True Then
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    End If
                    If foundGoodData = True Then
                        Exit For
                    End If
                Next

                If foundGoodData = True Then
                    ' Despite its name, addedMsNames holds status GUIDs. It is shared across all
                    ' sample events, so each status of this project unit is linked to at most one
                    ' sample event in this call. For example, if two events both use the source
                    ' status "Alive", only the first event gets this unit's "Alive", unless a
                    ' second status with that name exists.
                    Dim addedMsNames As New List(Of Guid)
                    For Each sampleEvent As PELTALINDataSet.SampleEventRow In sampleEvents
                        If sampleEvent.RowState <> DataRowState.Deleted AndAlso sampleEvent.RowState <> DataRowState.Detached Then
                            'Remove any old data
                            For Each msRow As PELTALINDataSet.MonitoringStatusRow In macroPlotMonitoringStatusRows
                                ' For this event, the links of the current project unit's statuses
                                ' (as selected before this step) are deleted first. The Select
                                ' below excludes rows marked deleted, so these removed links are
                                ' not taken as sources.
                                Dim mmMsSeRows() As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow = _dataset.MM_MonitoringStatus_SampleEvent.Select("CONVERT(MM_MonitoringStatus_GUID, 'System.String') = '" & msRow.MonitoringStatus_GUID.ToString & "' AND CONVERT(MM_SampleEvent_GUID, 'System.String') = '" & sampleEvent.SampleEvent_GUID.ToString & "'")
                                For Each mmMsSeRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In mmMsSeRows
                                    mmMsSeRow.Delete()
                                Next
                            Next

                            'Find a good sample event
                            Dim foundGoodSe As Boolean = False
                            ' Links are sorted by status GUID, so the source link chosen for an
                            ' event is always the one with the lowest status GUID among those
                            ' belonging to the macGuid project unit.
                            Dim mmMsSeRows2() As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow = _dataset.MM_MonitoringStatus_SampleEvent.Select("CONVERT(MM_SampleEvent_GUID, 'System.String') = '" & sampleEvent.SampleEvent_GUID.ToString & "'", "MM_MonitoringStatus_GUID ASC")
                            For Each mmMsSeRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In mmMsSeRows2
                                If mmMsSeRow.RowState <> DataRowState.Deleted AndAlso mmMsSeRow.RowState <> DataRowState.Detached Then
                                    ' Filtering on the project unit as well keeps links whose
                                    ' statuses belong to other project units, including the
                                    ' current one, from acting as templates.
                                    Dim msRows() As PELTALINDataSet.MonitoringStatusRow = _dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_GUID, 'System.String') = '" & mmMsSeRow.MM_MonitoringStatus_GUID.ToString & "' AND CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & macGuid.ToString & "'", "MonitoringStatus_Order ASC")
                                    count = 0
                                    For Each msRow2 As PELTALINDataSet.MonitoringStatusRow In msRows
                                        If msRow2.RowState <> DataRowState.Deleted AndAlso msRow2.RowState <> DataRowState.Detached Then
                                            count += 1
                                        End If
                                    Next
                                    If count > 0 Then
                                        'Add missing data
                                        Dim templateRow As PELTALINDataSet.MonitoringStatusRow = Nothing
                                        ' templateRow is the first live match. Since count is
                                        ' above zero here, it is never Nothing when its name is
                                        ' read below.
                                        For Each msRow2 As PELTALINDataSet.MonitoringStatusRow In msRows
                                            If msRow2.RowState <> DataRowState.Deleted AndAlso msRow2.RowState <> DataRowState.Detached Then
                                                templateRow = msRow2
                                                Exit For
                                            End If
                                        Next
                                        ' The template is matched to this project unit's statuses
                                        ' by trimmed name, ignoring case. Ascending order makes
                                        ' the lowest-ordered unused match the one that gets
                                        ' linked.
                                        Dim puMsRows() As PELTALINDataSet.MonitoringStatusRow = _dataset.MonitoringStatus.Select("CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & iProjectUnitRow.ProjectUnit_GUID.ToString & "' AND TRIM(MonitoringStatus_Name) = '" & templateRow.MonitoringStatus_Name.Trim.Replace("'", "''") & "'", "MonitoringStatus_Order ASC")
                                        For Each puMsRow As PELTALINDataSet.MonitoringStatusRow In puMsRows
                                            If puMsRow.RowState <> DataRowState.Deleted AndAlso puMsRow.RowState <> DataRowState.Detached Then
                                                If addedMsNames.Contains(puMsRow.MonitoringStatus_GUID) = False Then
                                                    addedMsNames.Add(puMsRow.MonitoringStatus_GUID)
                                                    Dim newMmMsSeRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow = _dataset.MM_MonitoringStatus_SampleEvent.NewMM_MonitoringStatus_SampleEventRow
                                                    newMmMsSeRow.MM_MonitoringStatus_GUID = puMsRow.MonitoringStatus_GUID
                                                    newMmMsSeRow.MM_SampleEvent_GUID = sampleEvent.SampleEvent_GUID
                                                    _dataset.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(newMmMsSeRow)
                                                    ' Only one link is created per sample event.
                                                    ' foundGoodSe stops the scan of further source links
                                                    ' for this event.
                                                    foundGoodSe = True
                                                    Exit For
                                                End If
                                            End If
                                        Next
                                        If foundGoodSe = True Then
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
            End If

            ' Blank names are stored as null in every live status of the table. This covers the
            ' empty strings produced by the rebuild and by copying blank names, so no status is
            ' left with an empty name.
            For Each macStatusRow As PELTALINDataSet.MonitoringStatusRow In _dataset.MonitoringStatus
                If macStatusRow.RowState <> DataRowState.Deleted AndAlso macStatusRow.RowState <> DataRowState.Detached Then
                    If macStatusRow.IsMonitoringStatus_NameNull = False AndAlso macStatusRow.MonitoringStatus_Name.Trim.Length = 0 Then
                        macStatusRow.SetMonitoringStatus_NameNull()
                    End If
                End If
            Next
            ' The original case-sensitivity setting is restored only when the method reaches this
            ' line.
            _dataset.CaseSensitive = caseSensitive
        End Sub


    End Class
End Namespace
