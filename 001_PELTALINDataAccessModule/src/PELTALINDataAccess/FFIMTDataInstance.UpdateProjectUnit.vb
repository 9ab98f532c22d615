' Writes every pending change in the dataset's project unit tables back to SQL Server in one
' transaction, and can also record an audit entry for each changed column. A single method opens
' one connection and binds seven table adapters to it and to one transaction. It then sends
' changes in three passes: deletes, then inserts, then modifications, with a fixed table order
' inside each pass. When auditing is on, each changed column is passed to an audit logger along
' with that same transaction. When the import flag is off, created and modified stamp columns are
' filled from the current Windows user and the audit timestamp. After commit the tables accept
' their changes; on failure the transaction is rolled back and the function returns False.
Imports System.Data.SqlClient
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace PELTALINDataAccess
    Partial Public Class FFIMTDataInstance
        Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance

#Region "Updates"
        ''' <summary>
        ''' Returns True only after the commit and the AcceptChanges calls finish; every failure
        ''' path returns False. import keeps the created/modified stamps already in the rows.
        ''' auditingEnabled turns on per-column logging. auditDate fixes one timestamp for both
        ''' audit entries and stamps, for example to replay a batch under a known time.
        ''' </summary>
        Public Function UpdateProjectUnit(Optional import As Boolean = False, Optional auditingEnabled As Boolean = False, Optional auditDate As Date? = Nothing) As Boolean Implements IDataInstance.UpdateProjectUnit
            ' Each adapter is created here but gets its connection and transaction only inside the
            ' Using block below. Any adapter added to this method needs both, because SqlClient
            ' rejects a command on a connection with an open transaction unless the command
            ' carries that transaction.
            Dim primaryAdapter As New PELTALINDataSetTableAdapters.ProjectUnitTableAdapter
            Dim metaDataAdapter As New PELTALINDataSetTableAdapters.MetaDataTableAdapter
            Dim monitoringStatusAdapter As New PELTALINDataSetTableAdapters.MonitoringStatusTableAdapter
            Dim candidatePlotAdapter As New PELTALINDataSetTableAdapters.CandidatePlotTableAdapter
            Dim macroPlotAdapter As New PELTALINDataSetTableAdapters.MacroPlotTableAdapter
            Dim monitoringStatusSampleEventAdapter As New PELTALINDataSetTableAdapters.MM_MonitoringStatus_SampleEventTableAdapter
            Dim projectUnitMacroPlotAdapter As New PELTALINDataSetTableAdapters.MM_ProjectUnit_MacroPlotTableAdapter

            Try
                ' Stays Nothing when auditing is off. Every use of it below sits inside an
                ' auditingEnabled check, so it is never dereferenced in that case.
                Dim auditLogger As SqlAuditLog = Nothing
                ' Assigned only when auditing is on, so that audit calls receive the same
                ' transaction as the adapters' commands.
                Dim auditTransaction As IDbTransaction = Nothing
                ' One timestamp serves the whole call: each audit entry and every created/modified
                ' date written here gets the same value. Without auditDate it is DateTime.UtcNow,
                ' so stamps are in UTC; for example, a call at 09:00 local time in UTC+2 stores
                ' 07:00.
                Dim auditTimestamp As Date = If(auditDate.HasValue, auditDate.Value, DateTime.UtcNow)

                If auditingEnabled Then
                    auditLogger = New SqlAuditLog(Me)
                End If

                ' Built as domain, backslash, user name; for example, domain LAB and user field1
                ' give LAB\field1. It is used only for stamp columns, and only when import is
                ' False.
                Dim currentUser As String = Environment.UserDomainName + "\" + Environment.UserName

                ' The four ProjectUnit stamp columns are skipped by this table's audit loops on
                ' delete, insert and modify, so the audit trail records data columns only.
                Dim createdModifiedFields = New HashSet(Of String) From _
                    {"ProjectUnit_CreatedBy",
                    "ProjectUnit_CreatedDate",
                    "ProjectUnit_ModifiedBy",
                    "ProjectUnit_ModifiedDate"}

                ' The same exclusion applies to MacroPlot. The other five tables have no such set,
                ' so every one of their columns is audited.
                Dim macroPlotCreatedModifiedFields = New HashSet(Of String) From _
                    {"MacroPlot_CreatedBy",
                    "MacroPlot_CreatedDate",
                    "MacroPlot_ModifiedBy",
                    "MacroPlot_ModifiedDate"}

                ' Using one connection for all seven adapters is what lets a single SqlTransaction
                ' cover every table. Ending the Using block closes the connection on both success
                ' and failure.
                Using sqlConnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    ' Assigning the connection after construction replaces whatever connection
                    ' each adapter would otherwise use.
                    primaryAdapter.Connection = sqlConnection
                    metaDataAdapter.Connection = sqlConnection
                    monitoringStatusAdapter.Connection = sqlConnection
                    candidatePlotAdapter.Connection = sqlConnection
                    macroPlotAdapter.Connection = sqlConnection
                    monitoringStatusSampleEventAdapter.Connection = sqlConnection
                    projectUnitMacroPlotAdapter.Connection = sqlConnection

                    ' Opened explicitly because BeginTransaction needs an open connection. Because
                    ' it is already open, each adapter Update reuses it instead of opening and
                    ' closing its own.
                    sqlConnection.Open()

                    ' The string is the name given to the SQL Server transaction. If the block is
                    ' left without Commit or Rollback, disposing the transaction rolls it back.
                    Using sqlTransaction As SqlTransaction = sqlConnection.BeginTransaction("UpdateProjectUnit")
                        'Set up the transaction for all of the objects that use them.
                        primaryAdapter.SetTransaction(sqlTransaction)
                        ' Every adapter gets the transaction, not only the primary one, because
                        ' each one issues its own commands.
                        metaDataAdapter.SetTransaction(sqlTransaction)
                        monitoringStatusAdapter.SetTransaction(sqlTransaction)
                        candidatePlotAdapter.SetTransaction(sqlTransaction)
                        macroPlotAdapter.SetTransaction(sqlTransaction)
                        monitoringStatusSampleEventAdapter.SetTransaction(sqlTransaction)
                        projectUnitMacroPlotAdapter.SetTransaction(sqlTransaction)

                        If auditingEnabled Then
                            auditTransaction = sqlTransaction
                        End If

                        ' Deletes run from the link tables up to ProjectUnit, and inserts run from
                        ' ProjectUnit down to the link tables. Deleting rows that point at others
                        ' before the rows they point at, and inserting in the reverse order, keeps
                        ' each statement valid where these tables reference each other. Keep this
                        ' ordering when adding a table.
                        Try
                            Dim deletedMM_MonitoringStatus_SampleEventCollection() As DataRow
                            ' Select with DataViewRowState.Deleted returns an array of only the
                            ' rows marked deleted. Passing that array to Update sends DELETE
                            ' statements for just those rows and leaves adds and edits for their
                            ' own passes. An empty array makes Update do nothing.
                            deletedMM_MonitoringStatus_SampleEventCollection = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            ' Deleted rows are audited before Update because, once the adapter
                            ' deletes a row and accepts it, the row leaves the table and its
                            ' values can no longer be read.
                            If auditingEnabled Then
                                ' Select on a typed table returns typed rows, so this For Each
                                ' cast from DataRow holds.
                                For Each row As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In deletedMM_MonitoringStatus_SampleEventCollection
                                    For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim name As String = col.ColumnName
                                        ' Reading a deleted row's current version throws, so the
                                        ' Original version is read instead. The new value is
                                        ' passed as Nothing to mark a removal.
                                        Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                        auditLogger.LogMonitoringStatusSampleEvent(auditTransaction, row, name, auditTimestamp, oldValue, Nothing)
                                    Next
                                Next
                            End If
                            ' The MM_MonitoringStatus_SampleEvent link rows are deleted first of
                            ' all seven tables.
                            monitoringStatusSampleEventAdapter.Update(deletedMM_MonitoringStatus_SampleEventCollection)

                            Dim deletedMM_ProjectUnit_MacroPlotCollection() As DataRow
                            deletedMM_ProjectUnit_MacroPlotCollection = _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In deletedMM_ProjectUnit_MacroPlotCollection
                                    For Each col As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns
                                        Dim name As String = col.ColumnName
                                        Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                        auditLogger.LogProjectUnitMacroPlot(auditTransaction, row, name, auditTimestamp, oldValue, Nothing)
                                    Next
                                Next
                            End If
                            projectUnitMacroPlotAdapter.Update(deletedMM_ProjectUnit_MacroPlotCollection)

                            Dim deletedMacroPlotsCollection() As DataRow
                            ' MacroPlot rows are deleted only after both link tables above have
                            ' been sent.
                            deletedMacroPlotsCollection = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MacroPlotRow In deletedMacroPlotsCollection
                                    For Each col As DataColumn In _dataset.MacroPlot.Columns
                                        Dim name As String = col.ColumnName
                                        ' With a hypothetical ten-column MacroPlot table, each
                                        ' deleted row gives six audit entries, because the four
                                        ' stamp columns are skipped.
                                        If Not macroPlotCreatedModifiedFields.Contains(name) Then
                                            Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                            auditLogger.LogMacroPlot(auditTransaction, row, name, auditTimestamp, oldValue, Nothing)
                                        End If
                                    Next
                                Next
                            End If
                            macroPlotAdapter.Update(deletedMacroPlotsCollection)

                            Dim deletedMetaDatasCollection() As DataRow
                            deletedMetaDatasCollection = _dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MetaDataRow In deletedMetaDatasCollection
                                    For Each col As DataColumn In _dataset.MetaData.Columns
                                        Dim name As String = col.ColumnName
                                        Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                        auditLogger.LogMetaData(auditTransaction, row, name, auditTimestamp, oldValue, Nothing)
                                    Next
                                Next
                            End If
                            metaDataAdapter.Update(deletedMetaDatasCollection)

                            Dim deletedMonStatusCollection() As DataRow
                            deletedMonStatusCollection = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MonitoringStatusRow In deletedMonStatusCollection
                                    For Each col As DataColumn In _dataset.MonitoringStatus.Columns
                                        Dim name As String = col.ColumnName
                                        Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                        auditLogger.LogMonitoringStatus(auditTransaction, row, name, auditTimestamp, oldValue, Nothing)
                                    Next
                                Next
                            End If
                            monitoringStatusAdapter.Update(deletedMonStatusCollection)

                            Dim deletedCandidatePlotsCollection() As DataRow
                            deletedCandidatePlotsCollection = _dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.CandidatePlotRow In deletedCandidatePlotsCollection
                                    For Each col As DataColumn In _dataset.CandidatePlot.Columns
                                        Dim name As String = col.ColumnName
                                        Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                        auditLogger.LogCandidatePlot(auditTransaction, row, name, auditTimestamp, oldValue, Nothing)
                                    Next
                                Next
                            End If
                            candidatePlotAdapter.Update(deletedCandidatePlotsCollection)

                            Dim deletedProjectUnitsCollection() As DataRow
                            ' ProjectUnit rows are deleted last in this pass, after every other
                            ' table.
                            deletedProjectUnitsCollection = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.ProjectUnitRow In deletedProjectUnitsCollection
                                    For Each col As DataColumn In _dataset.ProjectUnit.Columns
                                        Dim name As String = col.ColumnName
                                        If Not createdModifiedFields.Contains(name) Then
                                            Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                            auditLogger.LogProjectUnit(auditTransaction, row, name, auditTimestamp, oldValue, Nothing)
                                        End If
                                    Next
                                Next
                            End If
                            primaryAdapter.Update(deletedProjectUnitsCollection)

                            Dim insertedProjectUnitsCollection() As DataRow
                            ' Added rows are captured before Update. After Update they are
                            ' accepted and would no longer match DataViewRowState.Added, which is
                            ' why this same array is reused by the audit loop below.
                            insertedProjectUnitsCollection = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Added)
                            ' When import is True, the stamp columns keep whatever the row already
                            ' holds.
                            If Not import Then
                                For Each item As PELTALINDataSet.ProjectUnitRow In insertedProjectUnitsCollection
                                    'Verify that each inserted parcel is populated with the correct created/modified fields.
                                    item.ProjectUnit_CreatedBy = currentUser
                                    item.ProjectUnit_CreatedDate = auditTimestamp
                                    item.ProjectUnit_ModifiedBy = currentUser
                                    item.ProjectUnit_ModifiedDate = auditTimestamp
                                Next
                            End If
                            primaryAdapter.Update(insertedProjectUnitsCollection)
                            ' Inserts are audited after Update, unlike deletes and edits, so
                            ' row.Item reads values as they stand after the insert, including any
                            ' the adapter refreshes from the database. The old value is passed as
                            ' Nothing to mark a creation.
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.ProjectUnitRow In insertedProjectUnitsCollection
                                    For Each col As DataColumn In _dataset.ProjectUnit.Columns
                                        Dim name As String = col.ColumnName
                                        If Not createdModifiedFields.Contains(name) Then
                                            auditLogger.LogProjectUnit(auditTransaction, row, name, auditTimestamp, Nothing, row.Item(col))
                                        End If
                                    Next
                                Next
                            End If

                            'Inserts must occur after the parcels are inserted.
                            Dim insertedMetaDataCollection() As DataRow
                            insertedMetaDataCollection = _dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Added)
                            ' MetaData, MonitoringStatus and CandidatePlot inserts each follow the
                            ' pattern shown here: Update first, then audit the accepted rows.
                            metaDataAdapter.Update(insertedMetaDataCollection)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MetaDataRow In insertedMetaDataCollection
                                    For Each col As DataColumn In _dataset.MetaData.Columns
                                        Dim name As String = col.ColumnName
                                        auditLogger.LogMetaData(auditTransaction, row, name, auditTimestamp, Nothing, row.Item(col))
                                    Next
                                Next
                            End If

                            Dim insertedMonStatusCollection() As DataRow
                            insertedMonStatusCollection = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Added)
                            monitoringStatusAdapter.Update(insertedMonStatusCollection)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MonitoringStatusRow In insertedMonStatusCollection
                                    For Each col As DataColumn In _dataset.MonitoringStatus.Columns
                                        Dim name As String = col.ColumnName
                                        auditLogger.LogMonitoringStatus(auditTransaction, row, name, auditTimestamp, Nothing, row.Item(col))
                                    Next
                                Next
                            End If

                            Dim insertedCandidatePlotsCollection() As DataRow
                            insertedCandidatePlotsCollection = _dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Added)
                            candidatePlotAdapter.Update(insertedCandidatePlotsCollection)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.CandidatePlotRow In insertedCandidatePlotsCollection
                                    For Each col As DataColumn In _dataset.CandidatePlot.Columns
                                        Dim name As String = col.ColumnName
                                        auditLogger.LogCandidatePlot(auditTransaction, row, name, auditTimestamp, Nothing, row.Item(col))
                                    Next
                                Next
                            End If

                            Dim insertedMacroPlotsCollection() As DataRow
                            ' MacroPlot rows are inserted after the three tables above and before
                            ' the two link tables.
                            insertedMacroPlotsCollection = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added)
                            ' Both CreatedDate and ModifiedDate get auditTimestamp, so a newly
                            ' inserted row starts with equal created and modified values.
                            If Not import Then
                                For Each item As PELTALINDataSet.MacroPlotRow In insertedMacroPlotsCollection
                                    'Verify that each inserted parcel is populated with the correct created/modified fields.
                                    item.MacroPlot_CreatedBy = currentUser
                                    item.MacroPlot_CreatedDate = auditTimestamp
                                    item.MacroPlot_ModifiedBy = currentUser
                                    item.MacroPlot_ModifiedDate = auditTimestamp
                                Next
                            End If
                            macroPlotAdapter.Update(insertedMacroPlotsCollection)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MacroPlotRow In insertedMacroPlotsCollection
                                    For Each col As DataColumn In _dataset.MacroPlot.Columns
                                        Dim name As String = col.ColumnName
                                        If Not macroPlotCreatedModifiedFields.Contains(name) Then
                                            auditLogger.LogMacroPlot(auditTransaction, row, name, auditTimestamp, Nothing, row.Item(col))
                                        End If
                                    Next
                                Next
                            End If

                            Dim insertedMM_MonitoringStatus_SampleEventCollection() As DataRow
                            ' The link tables come last in the insert pass, after ProjectUnit,
                            ' MonitoringStatus and MacroPlot rows have all been written.
                            insertedMM_MonitoringStatus_SampleEventCollection = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)
                            monitoringStatusSampleEventAdapter.Update(insertedMM_MonitoringStatus_SampleEventCollection)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In insertedMM_MonitoringStatus_SampleEventCollection
                                    For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim name As String = col.ColumnName
                                        auditLogger.LogMonitoringStatusSampleEvent(auditTransaction, row, name, auditTimestamp, Nothing, row.Item(col))
                                    Next
                                Next
                            End If

                            Dim insertedMM_ProjectUnit_MacroPlotCollection() As DataRow
                            insertedMM_ProjectUnit_MacroPlotCollection = _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added)
                            projectUnitMacroPlotAdapter.Update(insertedMM_ProjectUnit_MacroPlotCollection)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In insertedMM_ProjectUnit_MacroPlotCollection
                                    For Each col As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns
                                        Dim name As String = col.ColumnName
                                        auditLogger.LogProjectUnitMacroPlot(auditTransaction, row, name, auditTimestamp, Nothing, row.Item(col))
                                    Next
                                Next
                            End If

                            Dim modifiedProjectUnitsCollection() As DataRow
                            ' ModifiedCurrent returns edited rows read through their current
                            ' values. Each row's Original version is still available for the
                            ' comparison below.
                            modifiedProjectUnitsCollection = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            ' Edits are audited before the stamps change and before Update. After
                            ' Update accepts a row, its Original version equals its current one
                            ' and nothing would show as changed.
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.ProjectUnitRow In modifiedProjectUnitsCollection
                                    For Each col As DataColumn In _dataset.ProjectUnit.Columns
                                        Dim name As String = col.ColumnName
                                        If Not createdModifiedFields.Contains(name) Then
                                            Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                            Dim newValue As Object = row.Item(col)
                                            ' Only columns that ValueChanged reports as different
                                            ' are logged. For example, a row with one of eight
                                            ' audited columns edited gives one entry, not eight.
                                            If auditLogger.ValueChanged(oldValue, newValue) Then
                                                auditLogger.LogProjectUnit(auditTransaction, row, name, auditTimestamp, oldValue, newValue)
                                            End If
                                        End If
                                    Next
                                Next
                            End If
                            ' Only ModifiedBy and ModifiedDate are refreshed; CreatedBy and
                            ' CreatedDate keep their stored values. This comes after the audit
                            ' loop, and the stamp columns are excluded from that loop anyway.
                            If Not import Then
                                For Each item As PELTALINDataSet.ProjectUnitRow In modifiedProjectUnitsCollection
                                    item.ProjectUnit_ModifiedBy = currentUser
                                    item.ProjectUnit_ModifiedDate = auditTimestamp
                                Next
                            End If
                            ' Each edited ProjectUnit row is sent as an UPDATE. If it affects no
                            ' rows, DBConcurrencyException is raised and handled below.
                            primaryAdapter.Update(modifiedProjectUnitsCollection)

                            Dim modifiedMetaDatasCollection() As DataRow
                            modifiedMetaDatasCollection = _dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            ' MetaData, MonitoringStatus, CandidatePlot and the two link tables
                            ' have no stamp columns, so every column is compared and nothing is
                            ' set before Update.
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MetaDataRow In modifiedMetaDatasCollection
                                    For Each col As DataColumn In _dataset.MetaData.Columns
                                        Dim name As String = col.ColumnName
                                        Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                        Dim newValue As Object = row.Item(col)
                                        If auditLogger.ValueChanged(oldValue, newValue) Then
                                            auditLogger.LogMetaData(auditTransaction, row, name, auditTimestamp, oldValue, newValue)
                                        End If
                                    Next
                                Next
                            End If
                            metaDataAdapter.Update(modifiedMetaDatasCollection)

                            Dim modifiedMonStatusCollection() As DataRow
                            modifiedMonStatusCollection = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MonitoringStatusRow In modifiedMonStatusCollection
                                    For Each col As DataColumn In _dataset.MonitoringStatus.Columns
                                        Dim name As String = col.ColumnName
                                        Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                        Dim newValue As Object = row.Item(col)
                                        If auditLogger.ValueChanged(oldValue, newValue) Then
                                            auditLogger.LogMonitoringStatus(auditTransaction, row, name, auditTimestamp, oldValue, newValue)
                                        End If
                                    Next
                                Next
                            End If
                            monitoringStatusAdapter.Update(modifiedMonStatusCollection)

                            Dim modifiedCandidatePlotsCollection() As DataRow
                            modifiedCandidatePlotsCollection = _dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.CandidatePlotRow In modifiedCandidatePlotsCollection
                                    For Each col As DataColumn In _dataset.CandidatePlot.Columns
                                        Dim name As String = col.ColumnName
                                        Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                        Dim newValue As Object = row.Item(col)
                                        If auditLogger.ValueChanged(oldValue, newValue) Then
                                            auditLogger.LogCandidatePlot(auditTransaction, row, name, auditTimestamp, oldValue, newValue)
                                        End If
                                    Next
                                Next
                            End If
                            candidatePlotAdapter.Update(modifiedCandidatePlotsCollection)

                            Dim modifiedMacroPlotsCollection() As DataRow
                            modifiedMacroPlotsCollection = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MacroPlotRow In modifiedMacroPlotsCollection
                                    For Each col As DataColumn In _dataset.MacroPlot.Columns
                                        Dim name As String = col.ColumnName
                                        If Not macroPlotCreatedModifiedFields.Contains(name) Then
                                            Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                            Dim newValue As Object = row.Item(col)
                                            If auditLogger.ValueChanged(oldValue, newValue) Then
                                                auditLogger.LogMacroPlot(auditTransaction, row, name, auditTimestamp, oldValue, newValue)
                                            End If
                                        End If
                                    Next
                                Next
                            End If
                            ' Same stamp refresh as for ProjectUnit, again after the audit loop so
                            ' the stamp changes never reach ValueChanged.
                            If Not import Then
                                For Each item As PELTALINDataSet.MacroPlotRow In modifiedMacroPlotsCollection
                                    item.MacroPlot_ModifiedBy = currentUser
                                    item.MacroPlot_ModifiedDate = auditTimestamp
                                Next
                            End If
                            macroPlotAdapter.Update(modifiedMacroPlotsCollection)

                            Dim modifiedMM_MonitoringStatus_SampleEventCollection() As DataRow
                            ' The two link tables are also updated last in the modify pass.
                            modifiedMM_MonitoringStatus_SampleEventCollection = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In modifiedMM_MonitoringStatus_SampleEventCollection
                                    For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim name As String = col.ColumnName
                                        Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                        Dim newValue As Object = row.Item(col)

                                        If auditLogger.ValueChanged(oldValue, newValue) Then
                                            auditLogger.LogMonitoringStatusSampleEvent(auditTransaction, row, name, auditTimestamp, oldValue, newValue)
                                        End If
                                    Next
                                Next
                            End If
                            monitoringStatusSampleEventAdapter.Update(modifiedMM_MonitoringStatus_SampleEventCollection)

                            Dim modifiedMM_ProjectUnit_MacroPlotCollection() As DataRow
                            modifiedMM_ProjectUnit_MacroPlotCollection = _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In modifiedMM_ProjectUnit_MacroPlotCollection
                                    For Each col As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns
                                        Dim name As String = col.ColumnName
                                        Dim oldValue As Object = row.Item(col, DataRowVersion.Original)
                                        Dim newValue As Object = row.Item(col)

                                        If auditLogger.ValueChanged(oldValue, newValue) Then
                                            auditLogger.LogProjectUnitMacroPlot(auditTransaction, row, name, auditTimestamp, oldValue, newValue)
                                        End If
                                    Next
                                Next
                            End If
                            projectUnitMacroPlotAdapter.Update(modifiedMM_ProjectUnit_MacroPlotCollection)

                            ' Commit runs only after all twenty-one Update calls succeed: seven
                            ' tables in each of the three passes. Any exception before this point
                            ' goes to a Catch that rolls back.
                            sqlTransaction.Commit()

                            ' AcceptChanges runs only after a successful commit. It clears any
                            ' pending row states left in the seven tables so that a later call
                            ' does not send the same changes again.
                            _dataset.ProjectUnit.AcceptChanges()
                            _dataset.MetaData.AcceptChanges()
                            _dataset.MonitoringStatus.AcceptChanges()
                            _dataset.CandidatePlot.AcceptChanges()
                            _dataset.MacroPlot.AcceptChanges()
                            _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()
                            _dataset.MM_ProjectUnit_MacroPlot.AcceptChanges()
                        Catch ex As DBConcurrencyException
                            sqlTransaction.Rollback()
                            LogExceptionInFunction(ex, False)

                            Dim msg As String = "Concurrency violation" & vbNewLine
                            ' The message shows the first column of the row that failed, e.g.
                            ' "Concurrency violation" followed by that row's key value on the next
                            ' line. A deleted row is read through its Original version.
                            Dim rowVersion = If(ex.Row.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Default)
                            msg += ex.Row.Item(0, rowVersion).ToString

                            ' MsgBox blocks until the user dismisses it, and only then does the
                            ' function return False.
                            MsgBox(msg)
                            Return False
                        Catch ex As Exception
                            sqlTransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using
                End Using
                ' Reached only when the inner Try committed, because both inner Catch blocks
                ' return before this point.
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
#End Region

    End Class
End Namespace
