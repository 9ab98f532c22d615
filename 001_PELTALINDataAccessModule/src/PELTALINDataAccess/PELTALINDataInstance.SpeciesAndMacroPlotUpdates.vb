' Writes the pending changes in the shared in-memory _dataset back to SQL Server, with one method
' per group of related tables. Each method opens its own connection and binds every table adapter
' it uses to one named transaction. It then sends rows in a fixed order: deletions, then
' additions, then modifications. After the commit it accepts the changes on the tables it wrote,
' so later saves do not send them again. If anything fails inside the transaction, the method
' rolls back, logs the exception and returns False, and the tables it did not accept keep their
' pending rows. Two of the methods can also write a per-column audit through SqlAuditLog in the
' same transaction, so the audit rows and the data commit or roll back together.
Imports System.Data.SqlClient
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities.GUIDTools

Namespace PELTALINDataAccess
    Partial Public Class PELTALINDataInstance
        Implements IDataInstance

        ''' <summary>
        ''' Saves pending species changes in one transaction, in three passes: deletes, then adds,
        ''' then modifications. The result is True once the save is committed. A save that the
        ''' inner catch rolled back, and failures outside the inner try, such as opening the
        ''' connection or starting the transaction, give False.
        ''' </summary>
        Public Function UpdateLocalSpecies() As Boolean Implements IDataInstance.UpdateLocalSpecies
            ' Stays False unless the whole connection block finishes. Any exception that reaches
            ' the outer catch therefore gives False.
            Dim continueQ As Boolean
            ' New adapters are created on each call and are pointed at this call's connection
            ' below, so no adapter state carries over between saves.
            Dim LocalSpeciesTA As New PELTALINDataSetTableAdapters.LocalSpeciesTableAdapter
            Dim AuxSpeciesTA As New PELTALINDataSetTableAdapters.AuxSpeciesTableAdapter
            Dim SpeciesPickList As New PELTALINDataSetTableAdapters.SpeciesPickListTableAdapter
            Dim MM_LocalSpecies_SpeciesPickListTA As New PELTALINDataSetTableAdapters.MM_LocalSpecies_SpeciesPickListTableAdapter
            Dim MasterSpeciesTA As New PELTALINDataSetTableAdapters.MasterSpeciesTableAdapter
            Try
                ' The connection belongs to this call alone. Leaving the Using block disposes it,
                ' including when the inner catch returns early.
                Using projectPulldownsConnection As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    LocalSpeciesTA.Connection = projectPulldownsConnection
                    AuxSpeciesTA.Connection = projectPulldownsConnection
                    SpeciesPickList.Connection = projectPulldownsConnection
                    MM_LocalSpecies_SpeciesPickListTA.Connection = projectPulldownsConnection
                    MasterSpeciesTA.Connection = projectPulldownsConnection
                    ' The connection must be open before BeginTransaction, which fails on a closed
                    ' connection.
                    projectPulldownsConnection.Open()
                    ' The name passed to BeginTransaction is only a label on the SQL Server
                    ' transaction; nothing here reads it back.
                    Using project_UpdTransaction As SqlClient.SqlTransaction = projectPulldownsConnection.BeginTransaction("UpdateProjectUnit")
                        ' Every adapter that issues commands on this connection must carry the
                        ' transaction. SqlClient rejects a command on a connection with a pending
                        ' local transaction unless the command has that transaction set.
                        LocalSpeciesTA.SetTransaction(project_UpdTransaction)
                        AuxSpeciesTA.SetTransaction(project_UpdTransaction)
                        SpeciesPickList.SetTransaction(project_UpdTransaction)
                        MM_LocalSpecies_SpeciesPickListTA.SetTransaction(project_UpdTransaction)
                        MasterSpeciesTA.SetTransaction(project_UpdTransaction)
                        ' Deletes run from the join table outward: first
                        ' MM_LocalSpecies_SpeciesPickList, then SpeciesPickList, then
                        ' LocalSpecies, then the master trim, and AuxSpecies last. Added rows go
                        ' the opposite way, so join rows are inserted after the rows they join.
                        ' Select with no filter or sort and a DataViewRowState returns only rows
                        ' in that state, so each Update call sends one kind of command.
                        Try
                            'remove deleted
                            MM_LocalSpecies_SpeciesPickListTA.Update(_dataset.MM_LocalSpecies_SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            SpeciesPickList.Update(_dataset.SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            LocalSpeciesTA.Update(_dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' Runs after the local species deletes and before the AuxSpecies
                            ' deletes. It receives the open transaction, so its work is part of
                            ' this save and is rolled back with it.
                            TrimInternalMasterSpeciesTable(project_UpdTransaction)
                            AuxSpeciesTA.Update(_dataset.AuxSpecies.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            ' Tracks which master GUIDs were already handled in this save. If
                            ' three added local species share one master GUID, the database count
                            ' and the master Update run once for the first of them, and the other
                            ' two are skipped.
                            Dim masterSpeciesAdded As New HashSet(Of Guid)
                            For Each rSpecies As PELTALINDataSet.LocalSpeciesRow In _dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.Added)
                                ' Added local species without a master link need no master row and
                                ' are skipped.
                                If Not rSpecies.IsLocalSpecies_MasterSpeciesGUIDNull() Then
                                    If Not masterSpeciesAdded.Contains(rSpecies.LocalSpecies_MasterSpeciesGUID) Then
                                        masterSpeciesAdded.Add(rSpecies.LocalSpecies_MasterSpeciesGUID)
                                        Dim rMasterSpecies() As DataRow
                                        ' Finds the master row in the in-memory MasterSpecies
                                        ' table by GUID. GuidToSQL_String formats the GUID for the
                                        ' DataTable filter expression.
                                        rMasterSpecies = _dataset.MasterSpecies.Select("MasterSpecies_Guid = " & GuidToSQL_String(rSpecies.LocalSpecies_MasterSpeciesGUID))
                                        ' When no local master row exists, the else branch logs a
                                        ' warning and clears the link. The added local species is
                                        ' then inserted with a null master GUID.
                                        If rMasterSpecies.Length > 0 Then
                                            For Each mRow As DataRow In rMasterSpecies
                                                ' Asks the database how many MasterSpecies rows have
                                                ' this GUID. The query goes through
                                                ' ExecuteSQLAgainstDatabaseGetDataTable with
                                                ' ConnectionString, not through this method's open
                                                ' connection.
                                                Dim dt As DataTable = ExecuteSQLAgainstDatabaseGetDataTable("SELECT COUNT(*) AS RecordCount FROM dbo.MasterSpecies WHERE MasterSpecies_Guid = '" & rSpecies.LocalSpecies_MasterSpeciesGUID.ToString & "'", ConnectionString)
                                                ' A count of 0 means the database lacks this master
                                                ' row. SetAdded then marks the local copy so the
                                                ' following Update inserts it. SetAdded requires the
                                                ' row to be Unchanged; a row in any other state
                                                ' throws, the catch runs, and the whole save rolls
                                                ' back.
                                                If CInt(dt.Rows(0)("RecordCount")) = 0 Then
                                                    mRow.SetAdded()
                                                End If
                                            Next
                                            ' Sends the matching master rows. Rows marked Added
                                            ' become inserts, and rows still Unchanged produce no
                                            ' command.
                                            MasterSpeciesTA.Update(rMasterSpecies)
                                        Else
                                            LogWarning("Master Species '" & rSpecies.LocalSpecies_MasterSpeciesGUID.ToString & "' not found!")
                                            ' The row is still Added, so clearing the link here
                                            ' only changes what is inserted in the added pass
                                            ' below.
                                            rSpecies.SetLocalSpecies_MasterSpeciesGUIDNull()
                                        End If
                                    End If
                                End If
                            Next

                            'update added
                            AuxSpeciesTA.Update(_dataset.AuxSpecies.Select(Nothing, Nothing, DataViewRowState.Added))
                            ' LocalSpecies rows are inserted after AuxSpecies and before the pick
                            ' list and join rows.
                            LocalSpeciesTA.Update(_dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.Added))
                            SpeciesPickList.Update(_dataset.SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_LocalSpecies_SpeciesPickListTA.Update(_dataset.MM_LocalSpecies_SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Added))

                            'update modified
                            AuxSpeciesTA.Update(_dataset.AuxSpecies.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ' ModifiedCurrent selects rows whose current values differ from their
                            ' original values, so this pass sends only updates.
                            LocalSpeciesTA.Update(_dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            SpeciesPickList.Update(_dataset.SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_LocalSpecies_SpeciesPickListTA.Update(_dataset.MM_LocalSpecies_SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ' The commit comes before any AcceptChanges call. Local pending state
                            ' is therefore cleared only after the database holds the changes.
                            project_UpdTransaction.Commit()
                            _dataset.MM_LocalSpecies_SpeciesPickList.AcceptChanges()
                            _dataset.SpeciesPickList.AcceptChanges()
                            _dataset.LocalSpecies.AcceptChanges()
                            _dataset.AuxSpecies.AcceptChanges()
                            ' Runs on success as well as failure. RejectChanges returns modified
                            ' master rows to their original values and drops any row still in the
                            ' Added state, so marks set by SetAdded that remain pending do not
                            ' linger in MasterSpecies.
                            _dataset.MasterSpecies.RejectChanges()
                        Catch ex As Exception
                            ' Rolls back every pass, including the master inserts and the trim.
                            ' The return below then skips setting continueQ.
                            project_UpdTransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            ' Undoes the SetAdded marks on failure too, so the next attempt checks
                            ' the database again instead of assuming an insert.
                            _dataset.MasterSpecies.RejectChanges()
                            'Error on update. 
                            Return False
                        End Try
                    End Using
                    ' An explicit Close before the Using block disposes the connection. Dispose
                    ' would close it as well.
                    projectPulldownsConnection.Close()
                End Using
                ' Reached only when the inner Try neither returned nor threw.
                continueQ = True
            Catch ex As Exception
                ' Catches failures outside the transaction's inner Try, such as opening the
                ' connection, beginning the transaction, or a Rollback that itself throws. These
                ' leave continueQ False.
                LogExceptionInFunction(ex, False)
            Finally
            End Try
            Return continueQ
        End Function

        ''' <summary>
        ''' Saves plot and project-unit link changes in one transaction and can audit each column
        ''' change. When import is True, rows keep the incoming created and modified values.
        ''' Otherwise they are stamped with the current user and entryDate. As with the species
        ''' save, the result is False when the inner catch rolled back.
        ''' </summary>
        Public Function UpdateMacroPlot(
            Optional ByVal import As Boolean = False,
            Optional ByVal auditingEnabled As Boolean = False,
            Optional ByVal auditDate As Nullable(Of Date) = Nothing
        ) As Boolean Implements IDataInstance.UpdateMacroPlot

            ' Stays False unless every step inside the connection block finishes.
            Dim wasUpdateSuccessful As Boolean
            Dim MacroPlotTA As New PELTALINDataSetTableAdapters.MacroPlotTableAdapter
            Dim MM_ProjectUnit_MacroPlotTA As New PELTALINDataSetTableAdapters.MM_ProjectUnit_MacroPlotTableAdapter
            Try

                ' The logger and the audit transaction stay Nothing when auditing is off. Every
                ' use of them below is guarded by auditingEnabled.
                Dim auditLogger As SqlAuditLog = Nothing
                Dim auditTransaction As IDbTransaction = Nothing

                ' One timestamp serves the whole call. Every stamped row and every audit entry in
                ' one save gets the same value: auditDate when it is supplied, otherwise the
                ' current UTC time.
                Dim entryDate As Date
                If auditDate.HasValue Then
                    entryDate = auditDate.Value
                Else
                    entryDate = Date.UtcNow
                End If

                If auditingEnabled Then
                    ' The logger receives this instance; each Log call below is given the save's
                    ' transaction explicitly.
                    auditLogger = New SqlAuditLog(Me)
                End If

                Dim userName As String = Environment.UserDomainName & "\" & Environment.UserName
                ' These MacroPlot columns are stamped by this method, so the MacroPlot audits skip
                ' them. Without this, every save would log its own stamp as if a user had changed
                ' a field. The project-unit link audits do not use this set.
                Dim autoFillColumns = New HashSet(Of String)(
                    {"MacroPlot_CreatedBy", "MacroPlot_CreatedDate", "MacroPlot_ModifiedBy", "MacroPlot_ModifiedDate"}
                )
                Using projectConnection As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    MacroPlotTA.Connection = projectConnection
                    MM_ProjectUnit_MacroPlotTA.Connection = projectConnection
                    projectConnection.Open()

                    ' Both adapters share this one transaction, so link changes and plot changes
                    ' commit or roll back together.
                    Using projectPackageTransaction As SqlClient.SqlTransaction = projectConnection.BeginTransaction("UpdateMacroPlot")
                        MacroPlotTA.SetTransaction(projectPackageTransaction)
                        MM_ProjectUnit_MacroPlotTA.SetTransaction(projectPackageTransaction)
                        If auditingEnabled Then
                            ' Audit writes use the same transaction as the data. A rollback
                            ' therefore also removes the audit rows for the failed save.
                            auditTransaction = projectPackageTransaction
                        End If

                        Try
                            ' Deleted rows have no Current version, so the audit reads each column
                            ' through DataRowVersion.Original. That is why the rows are gathered
                            ' before Update sends the deletes.
                            Dim deletedProjectUnit_MacroPlot_Rows() As DataRow = _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            If auditingEnabled Then
                                For Each rProjectUnit_MacroPlot As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In deletedProjectUnit_MacroPlot_Rows
                                    For Each c As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns
                                        Dim colName As String = c.ColumnName
                                        ' A deletion is logged as the original value changing to
                                        ' Nothing, once for every column of the link table.
                                        Const valueAfter As Object = Nothing
                                        Dim valueBefore As Object = rProjectUnit_MacroPlot.Item(c, DataRowVersion.Original)
                                        auditLogger.LogProjectUnitMacroPlot(auditTransaction, rProjectUnit_MacroPlot, colName, entryDate, valueBefore, valueAfter)
                                    Next
                                Next

                            End If

                            ' Link rows are deleted before the plots, and inserted after them
                            ' further down, which keeps the join-table order also used by the
                            ' species save.
                            MM_ProjectUnit_MacroPlotTA.Update(deletedProjectUnit_MacroPlot_Rows)

                            Dim removedMacroPlots() As DataRow =
                                _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            If auditingEnabled Then
                                ' Logs each non-stamp column of each removed plot with its
                                ' original value and Nothing as the new value.
                                For Each macroPlotRow As PELTALINDataSet.MacroPlotRow In removedMacroPlots
                                    For Each c As DataColumn In _dataset.MacroPlot.Columns
                                        Dim colName As String = c.ColumnName
                                        If Not autoFillColumns.Contains(colName) Then
                                            Const valueAfter As Object = Nothing
                                            Dim valueBefore As Object = macroPlotRow.Item(c, DataRowVersion.Original)
                                            auditLogger.LogMacroPlot(
                                                auditTransaction, macroPlotRow, colName, entryDate, valueBefore, valueAfter
                                            )
                                        End If
                                    Next
                                Next
                            End If
                            ' Sends the plot deletes after their link rows were deleted above.
                            MacroPlotTA.Update(removedMacroPlots)

                            ' Added rows are gathered once. The same array is stamped, inserted
                            ' and then audited, so all three steps see the same rows.
                            Dim addedMacroPlotRows() As DataRow = _dataset.MacroPlot.Select(
                                Nothing, Nothing, DataViewRowState.Added
                            )
                            ' For new rows, created and modified get the same user and the same
                            ' entryDate. When import is True, the incoming stamp values are sent
                            ' as they are.
                            If Not import Then
                                For Each macroPlotRow As PELTALINDataSet.MacroPlotRow In addedMacroPlotRows
                                    macroPlotRow.MacroPlot_CreatedBy = userName
                                    macroPlotRow.MacroPlot_CreatedDate = entryDate
                                    macroPlotRow.MacroPlot_ModifiedBy = userName
                                    macroPlotRow.MacroPlot_ModifiedDate = entryDate
                                Next
                            End If

                            ' Added rows are audited after the insert. They have no original
                            ' version, so the audit only needs the values that were sent.
                            MacroPlotTA.Update(addedMacroPlotRows)
                            If auditingEnabled Then
                                For Each macroPlotRow As PELTALINDataSet.MacroPlotRow In addedMacroPlotRows
                                    ' Every non-stamp column of a new plot is logged, going from
                                    ' Nothing to its value.
                                    For Each c As DataColumn In _dataset.MacroPlot.Columns
                                        Dim colName As String = c.ColumnName
                                        If Not autoFillColumns.Contains(colName) Then
                                            Const valueBefore As Object = Nothing
                                            Dim valueAfter As Object = macroPlotRow.Item(c)
                                            auditLogger.LogMacroPlot(
                                                auditTransaction, macroPlotRow, colName, entryDate, valueBefore, valueAfter
                                            )
                                        End If
                                    Next
                                Next
                            End If

                            ' Links are inserted after the plots they reference were inserted
                            ' above.
                            Dim addedProjectUnit_macroPlot_Rows() As DataRow =
                                _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added)
                            MM_ProjectUnit_MacroPlotTA.Update(addedProjectUnit_macroPlot_Rows)

                            If auditingEnabled Then
                                ' Each column of each new link row is logged, going from Nothing
                                ' to its value.
                                For Each rProjectUnit_macroPlot As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In addedProjectUnit_macroPlot_Rows
                                    For Each c As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns
                                        Dim colName As String = c.ColumnName
                                        Const valueBefore As Object = Nothing
                                        Dim valueAfter As Object = rProjectUnit_macroPlot.Item(c)
                                        auditLogger.LogProjectUnitMacroPlot(auditTransaction, rProjectUnit_macroPlot, colName, entryDate, valueBefore, valueAfter)
                                    Next
                                Next
                            End If

                            ' ModifiedCurrent returns the edited plots, whose original values can
                            ' still be read.
                            Dim modifiedMacroPlotRows() As DataRow =
                                _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

                            ' Auditing must run before Update. With the adapter's default
                            ' behaviour, Update accepts each row it writes, and after that
                            ' Original equals Current, so no change could be found. ValueChanged
                            ' limits the log to columns whose values differ.
                            If auditingEnabled Then
                                For Each macroPlotRow As PELTALINDataSet.MacroPlotRow In modifiedMacroPlotRows
                                    For Each c As DataColumn In _dataset.MacroPlot.Columns
                                        Dim colName As String = c.ColumnName
                                        If Not autoFillColumns.Contains(colName) Then
                                            Dim valueBefore As Object = macroPlotRow.Item(c, DataRowVersion.Original)
                                            Dim valueAfter As Object = macroPlotRow.Item(c)
                                            If auditLogger.ValueChanged(valueBefore, valueAfter) Then
                                                auditLogger.LogMacroPlot(
                                                    auditTransaction, macroPlotRow, colName, entryDate, valueBefore,
                                                    valueAfter
                                                )
                                            End If
                                        End If
                                    Next
                                Next
                            End If

                            ' Only the modified stamps are refreshed on edits; the created values
                            ' keep what was first stored. The stamps are set after the audit, and
                            ' their columns are in autoFillColumns in any case.
                            If Not import Then
                                For Each macroPlotRow As PELTALINDataSet.MacroPlotRow In modifiedMacroPlotRows
                                    macroPlotRow.MacroPlot_ModifiedBy = userName
                                    macroPlotRow.MacroPlot_ModifiedDate = entryDate
                                Next
                            End If

                            ' Sends the plot updates, including the stamps set just above.
                            MacroPlotTA.Update(modifiedMacroPlotRows)

                            Dim modifiedProjectUnit_MacroPlot_Rows() As DataRow =
                                _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

                            ' Link audits compare Original and Current for every column, with no
                            ' stamp exclusions, and log only those ValueChanged reports as
                            ' changed.
                            If auditingEnabled Then
                                For Each rProjectUnit_MacroPlot As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In _
                                        modifiedProjectUnit_MacroPlot_Rows
                                    For Each c As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns
                                        Dim colName As String = c.ColumnName
                                        Dim valueBefore As Object = _
                                            rProjectUnit_MacroPlot.Item(c, DataRowVersion.Original)
                                        Dim valueAfter As Object = rProjectUnit_MacroPlot.Item(c)
                                        If auditLogger.ValueChanged(valueBefore, valueAfter) Then
                                            auditLogger.LogProjectUnitMacroPlot(auditTransaction, rProjectUnit_MacroPlot, colName, entryDate, valueBefore, valueAfter)
                                        End If
                                    Next
                                Next
                            End If

                            ' Link updates go last, after the plots they reference were updated.
                            MM_ProjectUnit_MacroPlotTA.Update(modifiedProjectUnit_MacroPlot_Rows)

                            ' Committed before AcceptChanges, so the pending rows are cleared only
                            ' after the database holds them.
                            projectPackageTransaction.Commit()
                            _dataset.MacroPlot.AcceptChanges()
                            _dataset.MM_ProjectUnit_MacroPlot.AcceptChanges()
                        Catch ex As Exception
                            ' Rolls back the data and the audit rows together. The early return
                            ' leaves wasUpdateSuccessful False.
                            projectPackageTransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using
                ' Reached only when the inner Try neither returned nor threw.
                wasUpdateSuccessful = True
            Catch ex As Exception
                ' Catches failures outside the transaction's inner Try, such as opening the
                ' connection or beginning the transaction. These leave the result False.
                LogExceptionInFunction(ex, False)
            Finally
            End Try
            Return wasUpdateSuccessful
        End Function

        ''' <summary>
        ''' Saves monitoring-status and sample-event link changes in one transaction, with an
        ''' optional column audit. entryDate is set only when auditing is on, because only the audit
        ''' uses it. The result is False when the inner catch rolled back.
        ''' </summary>
        Public Function UpdateMM_MonitoringStatus_SampleEvent(
            Optional ByVal auditingEnabled As Boolean = False,
            Optional ByVal auditDate As Nullable(Of Date) = Nothing
        ) As Boolean Implements IDataInstance.UpdateMM_MonitoringStatus_SampleEvent

            Dim wasUpdateSuccessful As Boolean
            ' This method writes only one table, so one adapter carries all three passes.
            Dim mmTA As New PELTALINDataSetTableAdapters.MM_MonitoringStatus_SampleEventTableAdapter

            Try

                Dim auditLogger As SqlAuditLog = Nothing
                Dim auditTransaction As IDbTransaction = Nothing
                Dim entryDate As Date

                ' The logger is created only when auditing is requested. All audit calls below
                ' check the same flag.
                If auditingEnabled Then
                    If auditDate.HasValue Then
                        entryDate = auditDate.Value
                    Else
                        entryDate = Date.UtcNow
                    End If
                    auditLogger = New SqlAuditLog(Me)
                End If

                ' The connection is scoped to this call and disposed when the block is left,
                ' including on an early return.
                Using projectConnection As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    mmTA.Connection = projectConnection
                    projectConnection.Open()

                    ' The name passed to BeginTransaction is only a label on the SQL Server
                    ' transaction; nothing here reads it back.
                    Using project_UpdTransaction As SqlClient.SqlTransaction = _
                            projectConnection.BeginTransaction("UpdateProjectUnit")
                        mmTA.SetTransaction(project_UpdTransaction)
                        If auditingEnabled Then
                            ' Audit writes join the data transaction, so they are undone together
                            ' with it.
                            auditTransaction = project_UpdTransaction
                        End If
                        Try
                            ' Deleted rows are gathered before Update so the audit can read their
                            ' original values. Deleted rows have no Current version.
                            Dim rMonitoringStatusSampleEventDeleted() As DataRow = _
                                _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)

                            If auditingEnabled Then
                                For Each mmRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In _
                                        rMonitoringStatusSampleEventDeleted
                                    For Each c As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim colName As String = c.ColumnName
                                        Dim valueBefore As Object
                                        ' A deletion is logged as each column's original value
                                        ' changing to Nothing.
                                        Const valueAfter As Object = Nothing
                                        valueBefore = mmRow.Item(c, DataRowVersion.Original)
                                        auditLogger.LogMonitoringStatusSampleEvent(
                                            auditTransaction, mmRow, colName, entryDate, valueBefore, valueAfter
                                        )
                                    Next
                                Next
                            End If

                            ' Deletes are sent before adds and edits.
                            mmTA.Update(rMonitoringStatusSampleEventDeleted)

                            Dim rMonitoringStatusSampleEventAdded() As DataRow = _
                                _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)

                            ' Inserts are sent before their audit. Added rows have no original
                            ' version, so logging afterwards loses nothing.
                            mmTA.Update(rMonitoringStatusSampleEventAdded)

                            If auditingEnabled Then
                                For Each mmRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In _
                                        rMonitoringStatusSampleEventAdded
                                    For Each c As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim colName As String = c.ColumnName
                                        Const valueBefore As Object = Nothing
                                        ' mmRow(c) is the row's default indexer and reads the
                                        ' current value, the same as Item(c).
                                        Dim valueAfter As Object = mmRow(c)
                                        auditLogger.LogMonitoringStatusSampleEvent(
                                            auditTransaction, mmRow, colName, entryDate, valueBefore, valueAfter
                                        )
                                    Next
                                Next
                            End If

                            Dim rMonitoringStatusSampleEventModified() As DataRow = _
                                _dataset.MM_MonitoringStatus_SampleEvent.Select(
                                    Nothing, Nothing, DataViewRowState.ModifiedCurrent
                                )

                            ' Edits are audited before they are sent. Once a row is written and
                            ' accepted, its original and current values match and ValueChanged
                            ' would find nothing to log.
                            If auditingEnabled Then
                                For Each mmRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In rMonitoringStatusSampleEventModified
                                    For Each c As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim colName As String = c.ColumnName
                                        Dim valueBefore As Object = mmRow.Item(c, DataRowVersion.Original)
                                        Dim valueAfter As Object = mmRow.Item(c)
                                        If auditLogger.ValueChanged(valueBefore, valueAfter) Then
                                            auditLogger.LogMonitoringStatusSampleEvent(
                                                auditTransaction, mmRow, colName, entryDate, valueBefore, valueAfter
                                            )
                                        End If
                                    Next
                                Next
                            End If
                            'Try catch here because, if the values are equal but the data has been modified by another user, we don't want to overwrite with what we have here.
                            ' Each modified row is sent on its own, so a concurrency failure
                            ' skips only the conflicting row and later rows are still sent.
                            For Each mmRow As DataRow In rMonitoringStatusSampleEventModified
                                ' Update with a single DataRow sends just that row. Only
                                ' DBConcurrencyException is handled here; any other exception
                                ' reaches the outer catch and rolls back the whole save.
                                Try
                                    mmTA.Update(mmRow)
                                Catch ex As DBConcurrencyException
                                    ' DBConcurrencyException is raised when the update command
                                    ' affects no rows. It is logged silently and the loop goes on
                                    ' to the next row.
                                    LogSilentExceptionInFunction(ex, False)
                                End Try
                            Next

                            ' Committed before AcceptChanges, so pending state is cleared only
                            ' after a successful commit.
                            project_UpdTransaction.Commit()
                            ' This also clears the pending state of a conflicting row that was
                            ' not written. Its local values stay, but a later save does not resend
                            ' it.
                            _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()
                        Catch ex As Exception
                            ' Undoes the deletes, the inserts, any edits already sent and their
                            ' audit rows. The early return leaves the result False.
                            project_UpdTransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            'Error on update. 
                            Return False
                        End Try
                    End Using
                End Using
                ' Reached only when the inner Try neither returned nor threw.
                wasUpdateSuccessful = True
            Catch ex As Exception
                ' Catches failures outside the transaction's inner Try, such as opening the
                ' connection or beginning the transaction. These give False.
                LogExceptionInFunction(ex, False)
            Finally
            End Try
            ' True only for a committed save.
            Return wasUpdateSuccessful
        End Function


    End Class
End Namespace
