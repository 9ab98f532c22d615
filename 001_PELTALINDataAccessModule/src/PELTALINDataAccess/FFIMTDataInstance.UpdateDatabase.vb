Imports System.Data.SqlClient
Imports System.Security.Principal
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSetTableAdapters
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Namespace PELTALINDataAccess
    Partial Public Class FFIMTDataInstance
        Implements IDataInstance

        ''' <summary>
        ''' Updates the database based on the current state of the DataSet
        ''' </summary>
        ''' <returns>True if successful, False if errors encountered.</returns>
        ''' <param name="import">True if called from an import, False if from application.</param>
        ''' <param name="auditingEnabled">If the audit functionality is turned on.</param>
        ''' <param name="auditDate">The datetime to log for this transaction, if not set the current UTC date and time will be used.</param>
        ''' <remarks></remarks>
        Public Function UpdateDatabase(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Date? = Nothing) As Boolean Implements IDataInstance.UpdateDatabase
            ' When the data set has no changes, nothing is written and the function returns True.
            Dim result As Boolean = True

            ' Check for any changes to update.
            If _dataset.HasChanges() Then
                ' Try to store away any new characters before updating (to prevent new characters from being deleted).
                UpdateLocalSpecies()

                ' This outer catch handles failures outside the transaction block, such as opening
                ' the connection or starting the transaction. UpdateLocalSpecies runs before this
                ' Try, so an exception it raises is not caught here.
                Try
                    ' Setup variables for logging.
                    Dim sqlAuditLogInstance As SqlAuditLog = Nothing
                    Dim txn As IDbTransaction = Nothing
                    Dim committed As Boolean = False
                    ' One timestamp serves every stamp and audit entry in this call, including the
                    ' method-data save below. If auditDate is Nothing, the current UTC time is
                    ' taken once here, so all rows saved in the same call carry an identical date.
                    Dim logDate As Date = If(auditDate, DateTime.UtcNow)

                    ' Create the audit log, if required.
                    If auditingEnabled Then
                        ' The audit log is built only when auditing is on. Every later call on it
                        ' is guarded by the same flag.
                        sqlAuditLogInstance = New SqlAuditLog(Me)
                    End If

                    ' The name has the form DOMAIN\name. It comes from the Windows session running
                    ' the process and is written into the CreatedBy and ModifiedBy columns.
                    Dim userName As String = System.Environment.UserDomainName & "\" & System.Environment.UserName
                    ' The stamp columns are the ones this method writes itself. Skipping them
                    ' keeps each audit entry limited to data columns, for deletions, additions and
                    ' edits alike.
                    Dim projectUnitAuditIgnoreColumns = New HashSet(Of String)(New String() {
                            "ProjectUnit_CreatedBy",
                            "ProjectUnit_CreatedDate",
                            "ProjectUnit_ModifiedBy",
                            "ProjectUnit_ModifiedDate"})
                    Dim macroplotAuditIgnoreColumns = New HashSet(Of String)(New String() {
                            "MacroPlot_CreatedBy",
                            "MacroPlot_CreatedDate",
                            "MacroPlot_ModifiedBy",
                            "MacroPlot_ModifiedDate"})
                    Dim sampleEventAuditIgnoreColumns = New HashSet(Of String)(New String() {
                            "SampleEvent_CreatedBy",
                            "SampleEvent_CreatedDate",
                            "SampleEvent_ModifiedBy",
                            "SampleEvent_ModifiedDate"})

                    ' Instantiate all table adapters.
                    Dim dataGridViewSettings As New DataGridViewSettingsTableAdapter
                    Dim fuelConstantsCWD As New FuelConstants_CWDTableAdapter
                    Dim fuelConstantsDL As New FuelConstants_DLTableAdapter
                    Dim fuelConstantsExpDL As New FuelConstants_ExpDLTableAdapter
                    Dim fuelConstantsFWD As New FuelConstants_FWDTableAdapter
                    Dim fuelConstantsVeg As New FuelConstants_VegTableAdapter
                    ' The variable names differ from the tables they write: LUPrecipLevel writes
                    ' LU_LifeCycle, and LUTableLandUse writes LU_LifeForm.
                    Dim LUPrecipLevel As New LU_LifeCycleTableAdapter
                    Dim LUTableLandUse As New LU_LifeFormTableAdapter
                    Dim LUMacroPlot_Type As New LU_MacroPlot_TypeTableAdapter
                    Dim regUnit As New RegistrationUnitTableAdapter
                    Dim projectUnit As New ProjectUnitTableAdapter
                    Dim metadata As New MetaDataTableAdapter
                    Dim monitoringStatus As New MonitoringStatusTableAdapter
                    Dim candidatePlot As New CandidatePlotTableAdapter
                    Dim macroPlot As New MacroPlotTableAdapter
                    Dim mmMonitoringStatusSampleEvent As New MM_MonitoringStatus_SampleEventTableAdapter
                    Dim mmProjectUnitMacroPlot As New MM_ProjectUnit_MacroPlotTableAdapter
                    Dim sampleEvent As New SampleEventTableAdapter
                    Dim mmSampleEventProtocol As New MM_SampleEvent_ProtocolTableAdapter

                    ' Create a new connection.
                    Using conn = New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
                        ' Set all table adapter connections.
                        dataGridViewSettings.Connection = conn
                        ' All adapters share one connection so that every write below can join the
                        ' single transaction started on it.
                        fuelConstantsCWD.Connection = conn
                        fuelConstantsDL.Connection = conn
                        fuelConstantsExpDL.Connection = conn
                        fuelConstantsFWD.Connection = conn
                        fuelConstantsVeg.Connection = conn
                        LUPrecipLevel.Connection = conn
                        LUTableLandUse.Connection = conn
                        LUMacroPlot_Type.Connection = conn
                        regUnit.Connection = conn
                        projectUnit.Connection = conn
                        metadata.Connection = conn
                        monitoringStatus.Connection = conn
                        candidatePlot.Connection = conn
                        macroPlot.Connection = conn
                        mmMonitoringStatusSampleEvent.Connection = conn
                        mmProjectUnitMacroPlot.Connection = conn
                        sampleEvent.Connection = conn
                        mmSampleEventProtocol.Connection = conn

                        ' Open up a database connection.
                        conn.Open()

                        ' Start a transaction.
                        Using trans As SqlClient.SqlTransaction = conn.BeginTransaction("UpdateDatabase")
                            ' Add the transaction to all the table adapters.
                            dataGridViewSettings.SetTransaction(trans)
                            ' Every adapter must receive the transaction. On a connection with a
                            ' pending local transaction, SqlClient rejects any command whose
                            ' Transaction property is not set. A new adapter added to this method
                            ' needs a line here as well as a Connection assignment above.
                            fuelConstantsCWD.SetTransaction(trans)
                            fuelConstantsDL.SetTransaction(trans)
                            fuelConstantsExpDL.SetTransaction(trans)
                            fuelConstantsFWD.SetTransaction(trans)
                            fuelConstantsVeg.SetTransaction(trans)
                            LUPrecipLevel.SetTransaction(trans)
                            LUTableLandUse.SetTransaction(trans)
                            LUMacroPlot_Type.SetTransaction(trans)
                            regUnit.SetTransaction(trans)
                            projectUnit.SetTransaction(trans)
                            metadata.SetTransaction(trans)
                            monitoringStatus.SetTransaction(trans)
                            candidatePlot.SetTransaction(trans)
                            macroPlot.SetTransaction(trans)
                            mmMonitoringStatusSampleEvent.SetTransaction(trans)
                            mmProjectUnitMacroPlot.SetTransaction(trans)
                            sampleEvent.SetTransaction(trans)
                            mmSampleEventProtocol.SetTransaction(trans)

                            ' Set transaction variable for sql audit log, if required.
                            If auditingEnabled Then
                                ' txn stays Nothing when auditing is off. Every audit call sits
                                ' inside an auditingEnabled check, so none of them ever receives
                                ' Nothing.
                                txn = trans
                            End If

                            ' Any failure in the write passes or in the method-data save lands in
                            ' this catch, which rolls back any uncommitted writes and returns False.
                            Try
                                ' -- DELETE ITEMS --
                                ' Check to see if there are any deletes that need to be performed, and do them first.
                                If _dataset.HasChanges(DataRowState.Deleted) Then
                                    ' Delete the rows of the tables that are not audited.
                                    dataGridViewSettings.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    ' Lookup and fuel-constant deletes have no audit and run ahead
                                    ' of the audited tables.
                                    fuelConstantsCWD.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    fuelConstantsDL.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    fuelConstantsExpDL.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    fuelConstantsFWD.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    fuelConstantsVeg.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    LUPrecipLevel.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    LUTableLandUse.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    LUMacroPlot_Type.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    ' Deletes run child before parent, the reverse of the insert
                                    ' order further down. The link rows go first, then sample
                                    ' events, then the rows they hang from, then macro plots, and
                                    ' finally project units.
                                    mmSampleEventProtocol.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    mmMonitoringStatusSampleEvent.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted))

                                    ' Cache the to-be-deleted sample event rows, as we need them in the audit log below if auditing enabled.
                                    Dim sampleEventRowsToBeDeleted = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)

                                    ' Log all deleted sample event items to the audit log.
                                    If auditingEnabled Then
                                        ' Deleted rows are audited here, before their Update,
                                        ' because a deleted row exposes only its Original version.
                                        ' With the data adapter's default behaviour, a successful
                                        ' Update accepts each deleted row and removes it from the
                                        ' table, so a later Select would no longer find these
                                        ' rows. That is why the array is cached before logging and
                                        ' the same array is passed to Update.
                                        For Each sampleEventRow As SampleEventRow In sampleEventRowsToBeDeleted
                                            For Each column As DataColumn In _dataset.SampleEvent.Columns
                                                ' Retrieve the column name.
                                                Dim columnName As String = column.ColumnName
                                                If sampleEventAuditIgnoreColumns.Contains(columnName) Then
                                                    Continue For
                                                End If

                                                ' Retrieve the source (original) value.
                                                Dim sourceValue As Object = sampleEventRow(column, DataRowVersion.Original)

                                                ' A target of Nothing marks the entry as a deletion.
                                                sqlAuditLogInstance.LogSampleEvent(txn, sampleEventRow, columnName, logDate, sourceValue, Nothing)
                                            Next
                                        Next
                                    End If

                                    ' Delete the sample event rows.
                                    sampleEvent.Update(sampleEventRowsToBeDeleted)

                                    ' Monitoring statuses, candidate plots, metadata and
                                    ' project-unit links are removed only after the sample events
                                    ' and their link rows are gone.
                                    monitoringStatus.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    candidatePlot.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    metadata.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    mmProjectUnitMacroPlot.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted))

                                    ' Cache the to-be-deleted macro plot rows, as we need them in the audit log below if auditing enabled.
                                    Dim macroplotsRowsToBeDeleted = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted)

                                    ' Log all deleted macro plot items to the audit log.
                                    If auditingEnabled Then
                                        For Each macroplotRow As MacroPlotRow In macroplotsRowsToBeDeleted
                                            For Each column As DataColumn In _dataset.MacroPlot.Columns
                                                ' Retrieve the column name.
                                                Dim columnName As String = column.ColumnName
                                                If macroplotAuditIgnoreColumns.Contains(columnName) Then
                                                    Continue For
                                                End If

                                                ' Retrieve the source (original) value.
                                                Dim sourceValue As Object = macroplotRow(column, DataRowVersion.Original)

                                                sqlAuditLogInstance.LogMacroPlot(txn, macroplotRow, columnName, logDate, sourceValue, Nothing)
                                            Next
                                        Next
                                    End If

                                    ' Delete the macro plot rows.
                                    macroPlot.Update(macroplotsRowsToBeDeleted)

                                    ' Cache the to-be-deleted project unit rows, as we need them in the audit log below if auditing enabled.
                                    Dim projectUnitRowsToBeDeleted = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Deleted)

                                    ' Log all deleted project units to the audit log.
                                    If auditingEnabled Then
                                        For Each projectUnitRow As ProjectUnitRow In projectUnitRowsToBeDeleted
                                            For Each column As DataColumn In _dataset.ProjectUnit.Columns
                                                ' Retrieve the column name.
                                                Dim columnName As String = column.ColumnName
                                                If projectUnitAuditIgnoreColumns.Contains(columnName) Then
                                                    Continue For
                                                End If

                                                ' Retrieve the source (original) value.
                                                Dim sourceValue As Object = projectUnitRow(column, DataRowVersion.Original)

                                                sqlAuditLogInstance.LogProjectUnit(txn, projectUnitRow, columnName, logDate, sourceValue, Nothing)
                                            Next
                                        Next
                                    End If

                                    ' Delete the project unit rows.
                                    projectUnit.Update(projectUnitRowsToBeDeleted)

                                    ' Note: the Registration Unit table isn't registered in the audit log.
                                    regUnit.Update(_dataset.RegistrationUnit.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                End If

                                ' -- INSERT ITEMS --
                                ' Adds are the next category of things to do.
                                If _dataset.HasChanges(DataRowState.Added) Then
                                    ' Update the tables with level-0 adds
                                    dataGridViewSettings.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Added))
                                    fuelConstantsCWD.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Added))
                                    fuelConstantsDL.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Added))
                                    fuelConstantsExpDL.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Added))
                                    fuelConstantsFWD.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Added))
                                    fuelConstantsVeg.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Added))
                                    LUPrecipLevel.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Added))
                                    LUTableLandUse.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Added))
                                    LUMacroPlot_Type.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Added))
                                    ' Registration units are inserted before project units, and
                                    ' the lookup and constant tables go in this first level as
                                    ' well.
                                    regUnit.Update(_dataset.RegistrationUnit.Select(Nothing, Nothing, DataViewRowState.Added))

                                    ' Cache the to-be-added project unit rows, as we need them in the audit log below if auditing enabled.
                                    Dim projectUnitRowsToBeAdded = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Added)

                                    ' If it is not an Import, then set the "Created By", "Modified By", "Created Date" and
                                    ' "Modified Date" fields for any added/modifed records.
                                    If Not import Then
                                        ' The stamps are set before the insert so that they are
                                        ' written in the same INSERT. On an import the stamp
                                        ' values already in the rows are sent unchanged.
                                        For Each projectUnitAddRow As ProjectUnitRow In projectUnitRowsToBeAdded
                                            projectUnitAddRow.ProjectUnit_CreatedBy = userName
                                            projectUnitAddRow.ProjectUnit_CreatedDate = logDate
                                            projectUnitAddRow.ProjectUnit_ModifiedBy = userName
                                            projectUnitAddRow.ProjectUnit_ModifiedDate = logDate
                                        Next
                                    End If

                                    ' Insert the project unit rows.
                                    projectUnit.Update(projectUnitRowsToBeAdded)

                                    ' Log all project unit rows to the audit log.
                                    If auditingEnabled Then
                                        ' Added rows are audited after the insert and read only
                                        ' their current values. The source is passed as Nothing to
                                        ' mark a creation.
                                        For Each projectUnitRow As ProjectUnitRow In projectUnitRowsToBeAdded
                                            For Each column As DataColumn In _dataset.ProjectUnit.Columns
                                                ' Retrieve the column name.
                                                Dim columnName As String = column.ColumnName
                                                If projectUnitAuditIgnoreColumns.Contains(columnName) Then
                                                    Continue For
                                                End If

                                                ' Retrieve the target value.
                                                Dim targetValue As Object = projectUnitRow(column)

                                                sqlAuditLogInstance.LogProjectUnit(txn, projectUnitRow, columnName, logDate, Nothing, targetValue)
                                            Next
                                        Next
                                    End If

                                    ' Cache the to-be-added macro plot rows, as we need them in the audit log below if auditing enabled.
                                    Dim macroplotRowsToBeAdded = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added)

                                    ' If it is not an Import, then set the "Created By", "Modified By", "Created Date" and
                                    ' "Modified Date" fields for any added/modifed records.
                                    If Not import Then
                                        For Each macroplotAddRow As MacroPlotRow In macroplotRowsToBeAdded
                                            macroplotAddRow.MacroPlot_CreatedBy = userName
                                            macroplotAddRow.MacroPlot_CreatedDate = logDate
                                            macroplotAddRow.MacroPlot_ModifiedBy = userName
                                            macroplotAddRow.MacroPlot_ModifiedDate = logDate
                                        Next
                                    End If

                                    ' Insert the macro plot rows.
                                    macroPlot.Update(macroplotRowsToBeAdded)

                                    ' Log all macro plot rows to the audit log.
                                    If auditingEnabled Then
                                        For Each macroplotRow As MacroPlotRow In macroplotRowsToBeAdded
                                            For Each column As DataColumn In _dataset.MacroPlot.Columns
                                                ' Retrieve the column name.
                                                Dim columnName As String = column.ColumnName
                                                If macroplotAuditIgnoreColumns.Contains(columnName) Then
                                                    Continue For
                                                End If

                                                ' Retrieve the target value.
                                                Dim targetValue As Object = macroplotRow(column)

                                                sqlAuditLogInstance.LogMacroPlot(txn, macroplotRow, columnName, logDate, Nothing, targetValue)
                                            Next
                                        Next
                                    End If

                                    ' Update the tables with level-2 adds
                                    mmProjectUnitMacroPlot.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added))
                                    ' These level-2 rows are inserted after the project units and
                                    ' macro plots they reference.
                                    metadata.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Added))
                                    candidatePlot.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Added))
                                    monitoringStatus.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Added))

                                    ' Cache the to-be-added sample event rows, as we need them in the audit log below if auditing enabled.
                                    Dim sampleEventRowsToBeAdded = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)

                                    ' If it is not an Import, then set the "Created By", "Modified By", "Created Date" and
                                    ' "Modified Date" fields for any added/modifed records.
                                    If Not import Then
                                        For Each sampleEventRow As SampleEventRow In sampleEventRowsToBeAdded
                                            sampleEventRow.SampleEvent_CreatedBy = userName
                                            sampleEventRow.SampleEvent_CreatedDate = logDate
                                            sampleEventRow.SampleEvent_ModifiedBy = userName
                                            sampleEventRow.SampleEvent_ModifiedDate = logDate
                                        Next
                                    End If

                                    ' Insert the sample event rows.
                                    sampleEvent.Update(sampleEventRowsToBeAdded)

                                    ' Log all sample event rows to the audit log.
                                    If auditingEnabled Then
                                        For Each sampleEventRow As SampleEventRow In sampleEventRowsToBeAdded
                                            For Each column As DataColumn In _dataset.SampleEvent.Columns
                                                ' Retrieve the column name.
                                                Dim columnName As String = column.ColumnName
                                                If sampleEventAuditIgnoreColumns.Contains(columnName) Then
                                                    Continue For
                                                End If

                                                ' Retrieve the target value.
                                                Dim targetValue As Object = sampleEventRow(column)
                                                sqlAuditLogInstance.LogSampleEvent(txn, sampleEventRow, columnName, logDate, Nothing, targetValue)
                                            Next
                                        Next
                                    End If

                                    ' Update the tables with level-3 adds
                                    mmMonitoringStatusSampleEvent.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added))
                                    ' The level-3 link rows go last because they reference the
                                    ' sample events inserted just above.
                                    mmSampleEventProtocol.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                                End If

                                ' -- UPDATE ITEMS --
                                ' Now do updates.
                                If _dataset.HasChanges(DataRowState.Modified) Then
                                    'Handle updates.
                                    dataGridViewSettings.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    fuelConstantsCWD.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    fuelConstantsDL.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    fuelConstantsExpDL.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    fuelConstantsFWD.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    fuelConstantsVeg.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    LUPrecipLevel.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    LUTableLandUse.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    LUMacroPlot_Type.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    regUnit.Update(_dataset.RegistrationUnit.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                                    ' Cache the to-be-updated project units, as we need them in the audit log below if auditing enabled.
                                    Dim projectUnitRowsToBeUpdated = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

                                    ' Log any modified project units to the audit log.
                                    If auditingEnabled Then
                                        ' Modified rows are audited before their Update, not
                                        ' after. With the data adapter's default behaviour, a
                                        ' successful Update accepts each row and replaces its
                                        ' Original version with the current one. After that, every
                                        ' source and target pair would compare equal and nothing
                                        ' would be logged.
                                        For Each projectUnitRow As ProjectUnitRow In projectUnitRowsToBeUpdated
                                            For Each column As DataColumn In _dataset.ProjectUnit.Columns
                                                ' Retrieve the column name.
                                                Dim columnName As String = column.ColumnName
                                                If projectUnitAuditIgnoreColumns.Contains(columnName) Then
                                                    Continue For
                                                End If

                                                ' Retrieve the source (original) and target value.
                                                Dim sourceValue As Object = projectUnitRow(column, DataRowVersion.Original)
                                                Dim targetValue As Object = projectUnitRow(column)

                                                ' Check for changes.
                                                If sqlAuditLogInstance.ValueChanged(sourceValue, targetValue) Then
                                                    ' Only the columns that ValueChanged reports as
                                                    ' different are logged, so an unchanged column
                                                    ' produces no entry.
                                                    sqlAuditLogInstance.LogProjectUnit(txn, projectUnitRow, columnName, logDate, sourceValue, targetValue)
                                                End If
                                            Next
                                        Next
                                    End If

                                    ' If it is not an Import, then set the "Modified By" and "Modified Date" fields for any 
                                    ' added/modifed records.
                                    If Not import Then
                                        ' The modified stamps are set after the audit pass and
                                        ' before the Update, so they are saved with the edit but
                                        ' never compared. Assigning them keeps each row in the
                                        ' Modified state.
                                        For Each projectUnitUpdateRow As ProjectUnitRow In projectUnitRowsToBeUpdated
                                            projectUnitUpdateRow.ProjectUnit_ModifiedBy = userName
                                            projectUnitUpdateRow.ProjectUnit_ModifiedDate = logDate
                                        Next
                                    End If

                                    ' Perform the project unit updates.
                                    projectUnit.Update(projectUnitRowsToBeUpdated)

                                    ' Cache the to-be-updated macro plots, as we need them in the audit log below if auditing enabled.
                                    Dim macroplotRowsToBeUpdated = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

                                    ' Log any modified macro plots to the audit log.
                                    If auditingEnabled Then
                                        For Each macroplotRow As MacroPlotRow In macroplotRowsToBeUpdated
                                            For Each column As DataColumn In _dataset.MacroPlot.Columns
                                                ' Retrieve the column name.
                                                Dim columnName As String = column.ColumnName
                                                If macroplotAuditIgnoreColumns.Contains(columnName) Then
                                                    Continue For
                                                End If

                                                ' Retrieve the source (original) and target value.
                                                Dim sourceValue As Object = macroplotRow(column, DataRowVersion.Original)
                                                Dim targetValue As Object = macroplotRow(column)

                                                ' Check for changes.
                                                If sqlAuditLogInstance.ValueChanged(sourceValue, targetValue) Then
                                                    sqlAuditLogInstance.LogMacroPlot(txn, macroplotRow, columnName, logDate, sourceValue, targetValue)
                                                End If
                                            Next
                                        Next
                                    End If

                                    ' If it is not an Import, then set the "Modified By" and "Modified Date" fields for any 
                                    ' added/modifed records.
                                    If Not import Then
                                        For Each macroplotUpdateRow As MacroPlotRow In macroplotRowsToBeUpdated
                                            macroplotUpdateRow.MacroPlot_ModifiedBy = userName
                                            macroplotUpdateRow.MacroPlot_ModifiedDate = logDate
                                        Next
                                    End If

                                    ' Perform the macro plot updates.
                                    macroPlot.Update(macroplotRowsToBeUpdated)

                                    ' The link rows and other level-2 tables are updated after
                                    ' their parent rows, following the insert order.
                                    mmProjectUnitMacroPlot.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    metadata.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    candidatePlot.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    monitoringStatus.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                                    ' Cache the to-be-updated sample events, as we need them in the audit log below if auditing enabled.
                                    Dim sampleEventRowsToBeUpdated = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

                                    ' Log any modified sample events to the audit log.
                                    If auditingEnabled Then
                                        For Each sampleEventRow As SampleEventRow In sampleEventRowsToBeUpdated
                                            For Each column As DataColumn In _dataset.SampleEvent.Columns
                                                ' Retrieve the column name.
                                                Dim columnName As String = column.ColumnName

                                                ' Retrieve the source (original) and target value.
                                                Dim sourceValue As Object = sampleEventRow(column, DataRowVersion.Original)
                                                ' For sample events the Original value is read
                                                ' before the ignore check. Stamp columns are still
                                                ' skipped, so the order does not change what is
                                                ' logged.
                                                If sampleEventAuditIgnoreColumns.Contains(columnName) Then
                                                    Continue For
                                                End If

                                                Dim targetValue As Object = sampleEventRow(column)

                                                ' Check for changes.
                                                If sqlAuditLogInstance.ValueChanged(sourceValue, targetValue) Then
                                                    sqlAuditLogInstance.LogSampleEvent(txn, sampleEventRow, columnName, logDate, sourceValue, targetValue)
                                                End If
                                            Next
                                        Next
                                    End If

                                    ' If it is not an Import, then set the "Modified By" and "Modified Date" fields for any 
                                    ' added/modified records.
                                    If Not import Then
                                        For Each sampleEventUpdateRow As SampleEventRow In sampleEventRowsToBeUpdated
                                            sampleEventUpdateRow.SampleEvent_ModifiedBy = userName
                                            sampleEventUpdateRow.SampleEvent_ModifiedDate = logDate
                                        Next
                                    End If

                                    ' Perform the sample event updates.
                                    sampleEvent.Update(sampleEventRowsToBeUpdated)

                                    ' The sample-event link rows are updated last, after the
                                    ' sample events they reference.
                                    mmMonitoringStatusSampleEvent.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    mmSampleEventProtocol.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                End If

                                ' Commit the changes.
                                trans.Commit()
                                committed = True

                                ' Accept changes in the DataSet to reset row state.
                                _dataset.DataGridViewSettings.AcceptChanges()
                                ' Row states are reset only after a successful commit, so the next
                                ' call's HasChanges reports only edits made after this save.
                                _dataset.FuelConstants_CWD.AcceptChanges()
                                _dataset.FuelConstants_DL.AcceptChanges()
                                _dataset.FuelConstants_ExpDL.AcceptChanges()
                                _dataset.FuelConstants_FWD.AcceptChanges()
                                _dataset.FuelConstants_Veg.AcceptChanges()
                                _dataset.LU_LifeCycle.AcceptChanges()
                                _dataset.LU_LifeForm.AcceptChanges()
                                _dataset.LU_MacroPlot_Type.AcceptChanges()
                                _dataset.RegistrationUnit.AcceptChanges()
                                _dataset.ProjectUnit.AcceptChanges()
                                _dataset.MacroPlot.AcceptChanges()
                                _dataset.MM_ProjectUnit_MacroPlot.AcceptChanges()
                                _dataset.MetaData.AcceptChanges()
                                _dataset.CandidatePlot.AcceptChanges()
                                _dataset.MonitoringStatus.AcceptChanges()
                                _dataset.SampleEvent.AcceptChanges()
                                _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()
                                _dataset.MM_SampleEvent_Protocol.AcceptChanges()

                                PELTALIN.ErrorModule.ExceptionHandling.LogPerformanceTrace("Begin saving sample and method attribute data.")

                                ' This loop runs after the commit and AcceptChanges, so a failure
                                ' here cannot undo the rows already committed above. It walks
                                ' every sample event in the data set, not only the changed ones.
                                ' For example, 3 sample events, each linked to 2 protocols of 4
                                ' methods, make 24 updateDataTables calls.
                                For Each sampleEventRow In _dataset.SampleEvent
                                    ' If the sample-event row has MM_SampleEvent_Protocol row(s), then we want to save the method attribute data.
                                    For Each mm_sampleEvent_protocolRow In sampleEventRow.GetMM_SampleEvent_ProtocolRows
                                        ' Every protocol linked to a sample event must be present
                                        ' in the protocol data set. FindBy returns Nothing for an
                                        ' unknown key, and the next statement then throws, which
                                        ' passes to the catch below.
                                        Dim protocol = ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(mm_sampleEvent_protocolRow.MM_Protocol_GUID)

                                        ' The GUID column is converted to a string so that it can
                                        ' be compared with a string literal in the filter
                                        ' expression. Both sides use the same hyphenated
                                        ' 36-character form that Guid.ToString produces, so the
                                        ' match is exact. The result is cast to the typed row
                                        ' array so that MM_Method_GUID can be read below.
                                        For Each mm_protocol_methodRow In CType(ProtocolDataInstance _
                                            .DataSet.MM_Protocol_Method.Select("CONVERT(MM_Protocol_GUID, 'System.String') = '" & protocol.Protocol_GUID.ToString & "'"), PMDataSet.MM_Protocol_MethodRow())

                                            ' Each method linked to the protocol must likewise
                                            ' exist in the protocol data set for the adapter
                                            ' factory to receive a row.
                                            Dim method = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(mm_protocol_methodRow.MM_Method_GUID)

                                            Dim dataTableTableAdapter = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, method, sampleEventRow, Me)

                                            ' The shared logDate gives the method-data audit
                                            ' entries the same timestamp as the entries written
                                            ' above.
                                            dataTableTableAdapter.updateDataTables(False, auditingEnabled, logDate)
                                        Next
                                    Next
                                Next

                                PELTALIN.ErrorModule.ExceptionHandling.LogPerformanceTrace("Finished saving sample and method attribute data.")

                                ' Returning from inside both Using blocks still disposes the
                                ' transaction and the connection.
                                result = True
                                Return result
                            Catch ex As Exception
                                ' If the transaction has not been committed yet, rollback the transaction that is open, but not saved.
                                If Not committed Then
                                    trans.Rollback()
                                End If
                                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                                result = False
                            End Try
                        End Using
                    End Using
                Catch ex As Exception
                    PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                    result = False
                End Try
            End If

            Return result
        End Function
    End Class
End Namespace
