' Saves every pending change in the shared _dataset tables to the database inside one SQL
' transaction: project units, metadata, monitoring statuses, candidate plots, macro plots and the
' two link tables. Work runs in three passes over the same seven table adapters. Deletions go
' child tables first, additions go master tables first, and modifications follow, so each pass
' respects the ordering described in the inline comments. When auditing is on, each column value
' is handed to an SqlAuditLog together with the same transaction before or after each adapter
' call. Unless the call is an import, created and modified stamps are written before rows are
' sent. After a commit, the tables accept their changes and the method returns True; any failure
' rolls back and yields False.
Option Explicit On
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSetTableAdapters
Imports System.Data.SqlClient

Namespace PELTALINDataAccess
    Partial Public Class PELTALINDataInstance
        Implements DataAccessModule.PELTALINDataAccess.IDataInstance

        ''' <summary>
        ''' Pass import = True to keep whatever created and modified stamps the rows already carry.
        ''' auditingEnabled turns on per-column audit entries. auditDate, when given, replaces the
        ''' current UTC time as the single timestamp used for both the stamps and the audit entries
        ''' of this call.
        ''' </summary>
        Public Function UpdateProjectUnit(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Nullable(Of DateTime) = Nothing) As Boolean Implements DataAccessModule.PELTALINDataAccess.IDataInstance.UpdateProjectUnit

            ' One adapter per table touched below. Each one is pointed at the same connection and
            ' transaction before any Update runs, so all of their commands belong to one unit of
            ' work.
            Dim _ProjectUnitTA As New ProjectUnitTableAdapter
            Dim _MetaDataTA As New MetaDataTableAdapter
            Dim _MonitoringStatusTA As New MonitoringStatusTableAdapter
            Dim _CandidatePlotTA As New CandidatePlotTableAdapter
            Dim _MacroPlotTA As New MacroPlotTableAdapter
            Dim _MM_MonitoringStatus_SampleEventTA As New MM_MonitoringStatus_SampleEventTableAdapter
            Dim _MM_ProjectUnit_MacroPlot As New MM_ProjectUnit_MacroPlotTableAdapter

            Try
                ' Both audit variables stay Nothing unless auditing is enabled. Every use of them
                ' below sits behind an auditingEnabled check, so a False flag never dereferences
                ' them.
                Dim auditLog As SqlAuditLog = Nothing
                Dim auditTransaction As System.Data.IDbTransaction = Nothing

                Dim insertDate As DateTime
                ' The timestamp is fixed once for the whole call. For example, a call without
                ' auditDate at 14:05:07.123 UTC stamps every created or modified column and every
                ' audit entry with exactly that value, which lets all changes from one save be
                ' grouped.
                If (auditDate Is Nothing) Then
                    insertDate = DateTime.UtcNow
                Else
                    ' auditDate is known to hold a value in this branch, so the conversion takes
                    ' that value as is, without shifting it to UTC.
                    insertDate = CType(auditDate, DateTime)
                End If

                If (auditingEnabled) Then
                    ' The audit log is built with this instance, which presumably gives it access
                    ' to the same database information.
                    auditLog = New SqlAuditLog(Me)
                End If

                ' The user stamp joins the Windows domain and user name with a backslash. It comes
                ' from the process environment, not from a database login.
                Dim userName = System.Environment.UserDomainName & "\" & System.Environment.UserName

                ' Columns that are set only once during record creation.
                Dim projectUnitCreationColumns =
                    New HashSet(Of String)({"ProjectUnit_CreatedBy",
                                            "ProjectUnit_CreatedDate",
                                            "ProjectUnit_ModifiedBy",
                                            "ProjectUnit_ModifiedDate"})
                ' These stamp columns, like the project unit set above, are left out of every
                ' audit loop. They are written by this method itself, so logging them would only
                ' record bookkeeping.
                Dim macroPlotCreationColumns =
                    New HashSet(Of String)({"MacroPlot_CreatedBy",
                                            "MacroPlot_CreatedDate",
                                            "MacroPlot_ModifiedBy",
                                            "MacroPlot_ModifiedDate"})

                ' The Using blocks dispose the transaction and the connection on every exit path,
                ' including the early Return False branches in the catches.
                Using sqlConnection As SqlConnection = New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    _ProjectUnitTA.Connection = sqlConnection
                    _MetaDataTA.Connection = sqlConnection
                    _MonitoringStatusTA.Connection = sqlConnection
                    _CandidatePlotTA.Connection = sqlConnection
                    _MacroPlotTA.Connection = sqlConnection
                    _MM_MonitoringStatus_SampleEventTA.Connection = sqlConnection
                    _MM_ProjectUnit_MacroPlot.Connection = sqlConnection
                    ' The connection is opened only after every adapter holds a reference to it.
                    ' That way no adapter opens or closes a connection of its own during Update.
                    sqlConnection.Open()

                    ' The transaction is named, and it must be begun on this same open connection
                    ' that the adapters share.
                    Using trans As SqlTransaction = sqlConnection.BeginTransaction("UpdateProjectUnit")

                        ' The same transaction object is given to every adapter. All seven tables
                        ' therefore commit or roll back together.
                        _ProjectUnitTA.SetTransaction(trans)
                        _MetaDataTA.SetTransaction(trans)
                        _MonitoringStatusTA.SetTransaction(trans)
                        _CandidatePlotTA.SetTransaction(trans)
                        _MacroPlotTA.SetTransaction(trans)
                        _MM_MonitoringStatus_SampleEventTA.SetTransaction(trans)
                        _MM_ProjectUnit_MacroPlot.SetTransaction(trans)
                        ' Get a transaction object to provide to the audit log
                        If (auditingEnabled) Then
                            ' The audit log receives this very transaction, so its entries are
                            ' written inside the same unit of work as the data changes.
                            auditTransaction = trans
                        End If

                        Try
                            'certain updates only work if children are updated before master records-certain only work if master records are updated before child records
                            'to accomplish this master/child rows can be deleted only when child rows are deleted and added when master rows are updated prior to child rows-all must be in a transaction with rollback

                            'Delete *******************************************************************************************************************************************

                            'Monitoring status sample events
                            Dim rows As DataRow() = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            ' A deleted row exposes only its Original version, because reading the
                            ' current version of a deleted row raises an error. Auditing therefore
                            ' reads Original and passes Nothing as the new value. The logging must
                            ' come before Update, because after a successful Update the deleted
                            ' row is accepted and removed from the table, and its old values can
                            ' no longer be read.
                            If auditingEnabled Then
                                For Each mm_msse_row As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In rows
                                    For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim colName = col.ColumnName
                                        Dim oldVal = mm_msse_row.Item(col, DataRowVersion.Original)
                                        auditLog.LogMonitoringStatusSampleEvent(auditTransaction, mm_msse_row, colName, insertDate, oldVal, Nothing)
                                    Next
                                Next
                            End If
                            ' Update sends a DELETE for each row in the array. An empty array
                            ' sends nothing, so tables with no deletions cost no database calls.
                            _MM_MonitoringStatus_SampleEventTA.Update(rows)

                            'Project unit macroplot
                            rows = _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            ' Link rows between project units and macro plots are deleted before
                            ' the macro plots and project units they join, keeping to the
                            ' child-before-master rule.
                            If auditingEnabled Then
                                For Each row As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In rows
                                    For Each col As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns
                                        Dim colName = col.ColumnName
                                        Dim oldVal = row.Item(col, DataRowVersion.Original)
                                        auditLog.LogProjectUnitMacroPlot(auditTransaction, row, colName, insertDate, oldVal, Nothing)
                                    Next
                                Next
                            End If
                            _MM_ProjectUnit_MacroPlot.Update(rows)

                            'Macro plot
                            rows = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            ' For macro plots the stamp columns are skipped, so a deleted macro
                            ' plot logs every other column's last value.
                            If auditingEnabled Then
                                For Each mp_row As PELTALINDataSet.MacroPlotRow In rows
                                    For Each col As DataColumn In _dataset.MacroPlot.Columns
                                        Dim colName = col.ColumnName
                                        If Not macroPlotCreationColumns.Contains(colName) Then
                                            Dim oldVal = mp_row.Item(col, DataRowVersion.Original)
                                            auditLog.LogMacroPlot(auditTransaction, mp_row, colName, insertDate, oldVal, Nothing)
                                        End If
                                    Next
                                Next
                            End If
                            ' Macro plots are removed only after both link tables above have been
                            ' cleared of deleted rows.
                            _MacroPlotTA.Update(rows)

                            'Metadata
                            rows = _dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            ' Metadata deletions are logged column by column with no exclusions,
                            ' because this table has no stamp set here.
                            If auditingEnabled Then
                                For Each m_row As PELTALINDataSet.MetaDataRow In rows
                                    For Each col As DataColumn In _dataset.MetaData.Columns
                                        Dim colName = col.ColumnName
                                        Dim oldVal = m_row.Item(col, DataRowVersion.Original)
                                        auditLog.LogMetaData(auditTransaction, m_row, colName, insertDate, oldVal, Nothing)
                                    Next
                                Next
                            End If
                            ' Metadata, monitoring statuses and candidate plots are deleted
                            ' between the macro plots and the project units.
                            _MetaDataTA.Update(rows)

                            'Monitoring status
                            rows = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            If auditingEnabled Then
                                For Each ms_row As PELTALINDataSet.MonitoringStatusRow In rows
                                    For Each col As DataColumn In _dataset.MonitoringStatus.Columns
                                        Dim colName = col.ColumnName
                                        Dim oldVal = ms_row.Item(col, DataRowVersion.Original)
                                        auditLog.LogMonitoringStatus(auditTransaction, ms_row, colName, insertDate, oldVal, Nothing)
                                    Next
                                Next
                            End If
                            ' Monitoring status rows are removed after their sample event links,
                            ' which were deleted first in this pass.
                            _MonitoringStatusTA.Update(rows)

                            'Candidate plot
                            rows = _dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            ' Candidate plot deletions are audited in full before the DELETE is
                            ' sent.
                            If auditingEnabled Then
                                For Each cp_row As PELTALINDataSet.CandidatePlotRow In rows
                                    For Each col As DataColumn In _dataset.CandidatePlot.Columns
                                        Dim colName = col.ColumnName
                                        Dim oldVal = cp_row.Item(col, DataRowVersion.Original)
                                        auditLog.LogCandidatePlot(auditTransaction, cp_row, colName, insertDate, oldVal, Nothing)
                                    Next
                                Next
                            End If
                            _CandidatePlotTA.Update(rows)

                            'Project unit
                            rows = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Deleted)
                            ' Project units are deleted last in the delete pass and added first in
                            ' the add pass, the mirror image of the link tables.
                            If auditingEnabled Then
                                For Each pu_row As PELTALINDataSet.ProjectUnitRow In rows
                                    For Each col As DataColumn In _dataset.ProjectUnit.Columns
                                        Dim colName = col.ColumnName
                                        If Not projectUnitCreationColumns.Contains(colName) Then
                                            Dim oldVal = pu_row.Item(col, DataRowVersion.Original)
                                            auditLog.LogProjectUnit(auditTransaction, pu_row, colName, insertDate, oldVal, Nothing)
                                        End If
                                    Next
                                Next
                            End If
                            ' Once this call returns, every deleted row in the seven tables has
                            ' been handled. Rows that fail raise DBConcurrencyException or another
                            ' exception into the catches below.
                            _ProjectUnitTA.Update(rows)

                            'Additions ***********************************************************************************************************************

                            'Project unit
                            rows = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Added)
                            ' Outside an import, new project units get all four stamps set to the
                            ' current user and insertDate. For example, a new row created on a
                            ' form carries this user and the call's timestamp in both the created
                            ' and the modified columns. During an import, the values already in
                            ' the row are kept.
                            If (Equals(import, False)) Then
                                For Each row As PELTALINDataSet.ProjectUnitRow In rows
                                    row.ProjectUnit_CreatedBy = userName
                                    row.ProjectUnit_CreatedDate = insertDate
                                    row.ProjectUnit_ModifiedBy = userName
                                    row.ProjectUnit_ModifiedDate = insertDate
                                Next
                            End If
                            ' The stamps are set before Update so that they are part of the
                            ' INSERT.
                            _ProjectUnitTA.Update(rows)
                            ' Log the project unit creation (done separately from modifications)
                            If (auditingEnabled) Then
                                ' For added rows, logging runs after Update, so the values logged
                                ' are the ones the row holds once the insert has been carried out.
                                ' The old value is Nothing because the record did not exist
                                ' before.
                                For Each pu_row As PELTALINDataSet.ProjectUnitRow In rows
                                    For Each col As DataColumn In _dataset.ProjectUnit.Columns
                                        Dim colName = col.ColumnName
                                        If Not projectUnitCreationColumns.Contains(colName) Then
                                            Dim newVal = pu_row.Item(col)
                                            auditLog.LogProjectUnit(auditTransaction, pu_row, colName, insertDate, Nothing, newVal)
                                        End If
                                    Next
                                Next
                            End If

                            'Metadata
                            rows = _dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Added)
                            ' Metadata rows are inserted right after the project units, following
                            ' the master-before-child order of the add pass.
                            _MetaDataTA.Update(rows)
                            ' Every metadata column of a new row is logged with Nothing as its old
                            ' value.
                            If (auditingEnabled) Then
                                For Each m_row As PELTALINDataSet.MetaDataRow In rows
                                    For Each col As DataColumn In _dataset.MetaData.Columns
                                        Dim colName = col.ColumnName
                                        Dim newVal = m_row.Item(col)
                                        auditLog.LogMetaData(auditTransaction, m_row, colName, insertDate, Nothing, newVal)
                                    Next
                                Next
                            End If

                            'Monitoring status
                            rows = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Added)
                            ' Monitoring statuses are inserted before the sample event links that
                            ' refer to them further down.
                            _MonitoringStatusTA.Update(rows)
                            ' New monitoring status rows log every column as created values.
                            If (auditingEnabled) Then
                                For Each ms_row As PELTALINDataSet.MonitoringStatusRow In rows
                                    For Each col As DataColumn In _dataset.MonitoringStatus.Columns
                                        Dim colName = col.ColumnName
                                        Dim newVal = ms_row.Item(col)
                                        auditLog.LogMonitoringStatus(auditTransaction, ms_row, colName, insertDate, Nothing, newVal)
                                    Next
                                Next
                            End If

                            'Candidate plot
                            rows = _dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Added)
                            ' Candidate plots are inserted before macro plots in the add pass.
                            _CandidatePlotTA.Update(rows)
                            ' New candidate plot rows log every column as created values.
                            If (auditingEnabled) Then
                                For Each cp_row As PELTALINDataSet.CandidatePlotRow In rows
                                    For Each col As DataColumn In _dataset.CandidatePlot.Columns
                                        Dim colName = col.ColumnName
                                        Dim newVal = cp_row.Item(col)
                                        auditLog.LogCandidatePlot(auditTransaction, cp_row, colName, insertDate, Nothing, newVal)
                                    Next
                                Next
                            End If

                            'Macro plot
                            rows = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added)
                            ' Macro plots get the same four-column stamping as project units,
                            ' under the same import rule.
                            If (Equals(import, False)) Then
                                For Each row As PELTALINDataSet.MacroPlotRow In rows
                                    row.MacroPlot_CreatedBy = userName
                                    row.MacroPlot_CreatedDate = insertDate
                                    row.MacroPlot_ModifiedBy = userName
                                    row.MacroPlot_ModifiedDate = insertDate
                                Next
                            End If
                            ' Macro plots must exist before the project unit to macro plot links
                            ' are inserted below.
                            _MacroPlotTA.Update(rows)
                            ' Log macro plot creation (done separately from modifications)
                            If (auditingEnabled) Then
                                For Each row As PELTALINDataSet.MacroPlotRow In rows
                                    For Each col As DataColumn In _dataset.MacroPlot.Columns
                                        Dim colName = col.ColumnName
                                        If Not macroPlotCreationColumns.Contains(colName) Then
                                            Dim newVal = row.Item(col)
                                            auditLog.LogMacroPlot(auditTransaction, row, colName, insertDate, Nothing, newVal)
                                        End If
                                    Next
                                Next
                            End If

                            'Monitoring status sample events
                            rows = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)
                            ' Link rows are inserted only after every table they join has received
                            ' its own inserts.
                            _MM_MonitoringStatus_SampleEventTA.Update(rows)
                            ' New sample event link rows log every column as created values.
                            If (auditingEnabled) Then
                                For Each mm_msse_row As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In rows
                                    For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim colName = col.ColumnName
                                        Dim newVal = mm_msse_row.Item(col)
                                        auditLog.LogMonitoringStatusSampleEvent(auditTransaction, mm_msse_row, colName, insertDate, Nothing, newVal)
                                    Next
                                Next
                            End If

                            'Project unit macro plot
                            rows = _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added)
                            ' The project unit to macro plot links are the last inserts, after
                            ' both project units and macro plots exist.
                            _MM_ProjectUnit_MacroPlot.Update(rows)
                            ' New project unit to macro plot links log every column as created
                            ' values.
                            If (auditingEnabled) Then
                                For Each mm_pump_row As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In rows
                                    For Each col As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns
                                        Dim colName = col.ColumnName
                                        Dim newVal = mm_pump_row.Item(col)
                                        auditLog.LogProjectUnitMacroPlot(auditTransaction, mm_pump_row, colName, insertDate, Nothing, newVal)
                                    Next
                                Next
                            End If

                            'Updates *****************************************************************************************************************************

                            'Project unit
                            Dim selectedProjectUnitRows As DataRow() = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            ' ModifiedCurrent selects only rows still marked Modified. Rows that
                            ' were added or deleted above are not selected again here, because
                            ' each successful Update accepts the rows it sent. Old values come
                            ' from the Original version and new values from the current version.
                            ' ValueChanged drops columns that were touched but not really changed.
                            ' For example, a row where only one of ten non-stamp columns differs
                            ' yields one audit entry.
                            If (auditingEnabled) Then
                                For Each pu_row As PELTALINDataSet.ProjectUnitRow In selectedProjectUnitRows
                                    For Each col As DataColumn In _dataset.ProjectUnit.Columns
                                        Dim colName = col.ColumnName
                                        If Not projectUnitCreationColumns.Contains(colName) Then
                                            Dim oldVal = pu_row.Item(col, DataRowVersion.Original)
                                            Dim newVal = pu_row.Item(col)
                                            ' Only log real changes
                                            If auditLog.ValueChanged(oldVal, newVal) Then
                                                auditLog.LogProjectUnit(auditTransaction, pu_row, colName, insertDate, oldVal, newVal)
                                            End If
                                        End If
                                    Next
                                Next
                            End If
                            ' The modified stamps are written after the audit loop. The created
                            ' stamps are left as they are, so the record keeps its original
                            ' creator.
                            If (Equals(import, False)) Then
                                For Each row As PELTALINDataSet.ProjectUnitRow In selectedProjectUnitRows
                                    row.ProjectUnit_ModifiedBy = userName
                                    row.ProjectUnit_ModifiedDate = insertDate
                                Next
                            End If
                            ' Logging must come before this Update, because once the row is
                            ' accepted its Original version equals its current version and every
                            ' old value is lost.
                            _ProjectUnitTA.Update(selectedProjectUnitRows)

                            'Metadata
                            Dim selectedMetaDataRows As DataRow() = _dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            ' Metadata changes are compared column by column, and only columns
                            ' whose values differ are logged.
                            If (auditingEnabled) Then
                                For Each m_row As PELTALINDataSet.MetaDataRow In selectedMetaDataRows
                                    For Each col As DataColumn In _dataset.MetaData.Columns
                                        Dim colName = col.ColumnName
                                        Dim oldVal = m_row.Item(col, DataRowVersion.Original)
                                        Dim newVal = m_row.Item(col)
                                        ' Only log real changes
                                        If auditLog.ValueChanged(oldVal, newVal) Then
                                            auditLog.LogMetaData(auditTransaction, m_row, colName, insertDate, oldVal, newVal)
                                        End If
                                    Next
                                Next
                            End If
                            ' The metadata UPDATE statements run after the project units, in the
                            ' same master-first order as the add pass.
                            _MetaDataTA.Update(selectedMetaDataRows)

                            'Monitoring status
                            Dim selectedMonitoringStatusRows As DataRow() = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            ' Changed monitoring status columns are logged with both their before
                            ' and after values.
                            If (auditingEnabled) Then
                                For Each ms_row As PELTALINDataSet.MonitoringStatusRow In selectedMonitoringStatusRows
                                    For Each col As DataColumn In _dataset.MonitoringStatus.Columns
                                        Dim colName = col.ColumnName
                                        Dim oldVal = ms_row.Item(col, DataRowVersion.Original)
                                        Dim newVal = ms_row.Item(col)
                                        ' Only log real changes
                                        If auditLog.ValueChanged(oldVal, newVal) Then
                                            auditLog.LogMonitoringStatus(auditTransaction, ms_row, colName, insertDate, oldVal, newVal)
                                        End If
                                    Next
                                Next
                            End If
                            ' Monitoring statuses are updated before candidate plots and macro
                            ' plots.
                            _MonitoringStatusTA.Update(selectedMonitoringStatusRows)

                            'Candidate plot
                            Dim selectedCandidatePlotRows As DataRow() = _dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            ' Candidate plot changes are filtered through ValueChanged, so
                            ' unchanged columns produce no audit entries.
                            If (auditingEnabled) Then
                                For Each cp_row As PELTALINDataSet.CandidatePlotRow In selectedCandidatePlotRows
                                    For Each col As DataColumn In _dataset.CandidatePlot.Columns
                                        Dim colName = col.ColumnName
                                        Dim oldVal = cp_row.Item(col, DataRowVersion.Original)
                                        Dim newVal = cp_row.Item(col)
                                        ' Only log real changes
                                        If auditLog.ValueChanged(oldVal, newVal) Then
                                            auditLog.LogCandidatePlot(auditTransaction, cp_row, colName, insertDate, oldVal, newVal)
                                        End If
                                    Next
                                Next
                            End If
                            ' Candidate plots are updated before macro plots.
                            _CandidatePlotTA.Update(selectedCandidatePlotRows)

                            'Macro plot
                            Dim selectedMacroPlotRows As DataRow() = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            ' Macro plot changes are audited while leaving out the stamp columns,
                            ' which are rewritten just below.
                            If (auditingEnabled) Then
                                For Each mp_row As PELTALINDataSet.MacroPlotRow In selectedMacroPlotRows
                                    For Each col As DataColumn In _dataset.MacroPlot.Columns
                                        Dim colName = col.ColumnName
                                        If Not macroPlotCreationColumns.Contains(colName) Then
                                            Dim oldVal = mp_row.Item(col, DataRowVersion.Original)
                                            Dim newVal = mp_row.Item(col)
                                            ' Only log real changes
                                            If auditLog.ValueChanged(oldVal, newVal) Then
                                                auditLog.LogMacroPlot(auditTransaction, mp_row, colName, insertDate, oldVal, newVal)
                                            End If
                                        End If
                                    Next
                                Next
                            End If
                            ' Outside an import, only the modified pair is refreshed, leaving the
                            ' created stamps as they are.
                            If (Equals(import, False)) Then
                                For Each row As PELTALINDataSet.MacroPlotRow In selectedMacroPlotRows
                                    row.MacroPlot_ModifiedBy = userName
                                    row.MacroPlot_ModifiedDate = insertDate
                                Next
                            End If
                            ' Macro plot updates are followed by the updates to the link tables.
                            _MacroPlotTA.Update(selectedMacroPlotRows)

                            'Monitoring status sample events
                            Dim selectedMMSSERows As DataRow() = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            ' Changed sample event link columns are logged only when their value
                            ' really differs.
                            If (auditingEnabled) Then
                                For Each mm_msse_row As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In selectedMMSSERows
                                    For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim colName = col.ColumnName
                                        Dim oldVal = mm_msse_row.Item(col, DataRowVersion.Original)
                                        Dim newVal = mm_msse_row.Item(col)
                                        ' Only log real changes
                                        If auditLog.ValueChanged(oldVal, newVal) Then
                                            auditLog.LogMonitoringStatusSampleEvent(auditTransaction, mm_msse_row, colName, insertDate, oldVal, newVal)
                                        End If
                                    Next
                                Next
                            End If
                            ' The sample event link table is updated after its master tables.
                            _MM_MonitoringStatus_SampleEventTA.Update(selectedMMSSERows)

                            'Project unit macro plot
                            Dim selectedMM_MacroPlotRows As DataRow() = _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            ' Changed project unit to macro plot link columns are logged only when
                            ' their value really differs.
                            If (auditingEnabled) Then
                                For Each mm_pump_row As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In selectedMM_MacroPlotRows
                                    For Each col As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns
                                        Dim colName = col.ColumnName
                                        Dim oldVal = mm_pump_row.Item(col, DataRowVersion.Original)
                                        Dim newVal = mm_pump_row.Item(col)
                                        ' Only log real changes
                                        If auditLog.ValueChanged(oldVal, newVal) Then
                                            auditLog.LogProjectUnitMacroPlot(auditTransaction, mm_pump_row, colName, insertDate, oldVal, newVal)
                                        End If
                                    Next
                                Next
                            End If
                            ' This is the final adapter call. Nothing has been committed yet, and
                            ' any error so far still reaches a rollback.
                            _MM_ProjectUnit_MacroPlot.Update(selectedMM_MacroPlotRows)

                            ' The commit happens only after all three passes have succeeded, so
                            ' the database never holds a partial save.
                            trans.Commit()
                            ' After the commit, each table accepts its changes. This clears any
                            ' remaining change marks, so a later call does not resend rows that
                            ' are already stored.
                            _dataset.ProjectUnit.AcceptChanges()
                            _dataset.MetaData.AcceptChanges()
                            _dataset.MonitoringStatus.AcceptChanges()
                            _dataset.CandidatePlot.AcceptChanges()
                            _dataset.MacroPlot.AcceptChanges()
                            _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()
                            _dataset.MM_ProjectUnit_MacroPlot.AcceptChanges()
                        Catch ex As DBConcurrencyException
                            'not recoverable, triggered by update functions while record is being updated by another user
                            ' The adapter raises DBConcurrencyException when an UPDATE or
                            ' DELETE affects no rows, meaning the record changed or
                            ' disappeared since it was loaded. ex.Row(0) is the first column
                            ' value of the failing row, shown so the user can tell which
                            ' record it was.
                            Call trans.Rollback()
                            Call LogExceptionInFunction(ex, False)
                            Dim rowVersion = If(ex.Row.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Default)
                            ' The row's state picks the version to read: a deleted row has only
                            ' its Original version, while any other row uses Default.
                            MsgBox("Concurrency violation" + Chr(13) + Chr(10) + ex.Row(0, rowVersion).ToString)
                            ' A concurrency failure is reported to the user through a message box
                            ' as well as the log. Either way the caller sees False and the
                            ' database stays as it was before the call.
                            Return False
                        Catch ex As Exception
                            ' Any other failure inside the transaction, including errors raised by
                            ' the audit log, undoes all three passes and is logged without being
                            ' rethrown.
                            Call trans.Rollback()
                            Call LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using
                ' Reached only after the commit and the AcceptChanges calls have completed without
                ' an exception.
                Return True
            Catch ex As Exception
                ' This catches failures outside the inner Try, such as opening the connection or
                ' beginning the transaction. The function then ends without a Return, so it yields
                ' the Boolean default, False.
                Call LogExceptionInFunction(ex, False)
            End Try
        End Function

    End Class
End Namespace
