' Writes pending MonitoringStatus and MM_MonitoringStatus_SampleEvent changes from the shared
' in-memory _dataset to SQL Server. It also stages, in that same dataset, imported statuses and
' sample-event links for one project unit. UpdateMonitoringStatus opens one connection and one
' transaction for both table adapters. It pushes deletions, additions and modifications in a fixed
' order, can write per-column audit entries through SqlAuditLog, and accepts dataset changes only
' after commit. ImportAndAssignMonitoringStatuses works purely on the dataset: it fills blank
' names, copies statuses missing by name from the macro plot's other project units, and re-links
' the plot's sample events to the target unit's statuses by name. The rows it adds or deletes
' carry the Added and Deleted states that UpdateMonitoringStatus selects on.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Guid
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSetTableAdapters
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataInstance
    Implements DataAccessModule.PELTALINDataAccess.IDataInstance

#Region " Monitoring Status Functions "

    ''' <summary>
    ''' Returns True only when the whole save commits; any failure is logged and yields False, with
    ''' the transaction rolled back if it had begun. When auditingEnabled is True, each column of
    ''' each deleted, added or changed row is reported to SqlAuditLog. All entries share one
    ''' timestamp: auditDate when supplied, otherwise the current UTC time.
    ''' </summary>
    Public Overridable Function UpdateMonitoringStatus(
                                   Optional ByVal auditingEnabled As Boolean = False,
                                   Optional ByVal auditDate As DateTime? = Nothing) As Boolean Implements DataAccessModule.PELTALINDataAccess.IDataInstance.UpdateMonitoringStatus

        ' Stays at its default False unless the end of the outer Try is reached, so an exception
        ' from opening the connection or starting the transaction also returns False.
        Dim rtnVal As Boolean
        Dim logDate As DateTime

        ' Both adapters are later given the same connection and transaction, so their statements
        ' commit or roll back together.
        Dim monitoringStatusTableAdapter As New MonitoringStatusTableAdapter
        Dim mmMonitoringStatusSampleEventTableAdapter As New MM_MonitoringStatus_SampleEventTableAdapter

        Try
            'define variables to hold audit log objects
            Dim oLog As SqlAuditLog = Nothing

            'initialize variables to hold audit log objects
            Dim o As System.Data.IDbTransaction = Nothing

            ' The logger and timestamp exist only when auditing, so oLog is Nothing otherwise and
            ' is used only inside auditingEnabled branches.
            If auditingEnabled Then

                'initialize dates used to track changes
                If auditDate Is Nothing Then
                    ' One timestamp is fixed before any row is processed, so every audit entry
                    ' written by this call carries the same date.
                    logDate = DateTime.UtcNow()
                Else
                    logDate = auditDate.Value()
                End If

                ' The logger receives this instance; its Log methods get the row, the column name,
                ' the timestamp and the old and new values.
                oLog = New SqlAuditLog(Me)

            End If

            'Open the connection to be used by the Table Adapters
            Using sqlConnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)

                'Assign the database connection to the table adapters
                monitoringStatusTableAdapter.Connection = sqlConnection
                mmMonitoringStatusSampleEventTableAdapter.Connection = sqlConnection

                ' The connection must be open before BeginTransaction can be called on it.
                sqlConnection.Open()

                'Use a database transaction
                'If an exception occurs, the transaction is rolled back
                Using tx As SqlTransaction = sqlConnection.BeginTransaction("UpdateMonitoringStatus")

                    'Assign the transaction to the table adapters
                    monitoringStatusTableAdapter.SetTransaction(tx)
                    mmMonitoringStatusSampleEventTableAdapter.SetTransaction(tx)

                    ' Any failure in the Update sequence rolls back every statement already sent,
                    ' so the database sees either all six batches or none of them.
                    Try

                        'get the rows which should be deleted from the database
                        'this excludes rows which have been deleted as a result of a cascading 
                        'delete from the database
                        Dim rowscol_MonitoringStatus_SampleEventDeleted_UpdateMonitoringStatus() As DataRow = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)

                        ' Deleted rows are audited before Update because the adapter accepts each
                        ' row it saves, after which a deleted row is detached and its values can
                        ' no longer be read. A deleted row has only an Original version, hence
                        ' DataRowVersion.Original below.
                        If auditingEnabled Then

                            For Each rowMM_MonitoringStatus_SampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In rowscol_MonitoringStatus_SampleEventDeleted_UpdateMonitoringStatus

                                'loop through the columns for each row
                                For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns

                                    Dim colName As String = col.ColumnName
                                    ' For a deleted row the original value is logged as the old
                                    ' value and Nothing as the new one, giving one audit entry per
                                    ' column.
                                    Dim currentValue As Object = rowMM_MonitoringStatus_SampleEvent.Item(col, DataRowVersion.Original)

                                    'process the record
                                    oLog.LogMonitoringStatusSampleEvent(o, rowMM_MonitoringStatus_SampleEvent, colName, logDate, currentValue, Nothing)

                                Next

                            Next

                        End If

                        ' Link rows are deleted before the MonitoringStatus rows they reference,
                        ' and new link rows are inserted only after their statuses exist. The full
                        ' order is link deletes, status deletes, status inserts, link inserts,
                        ' status updates, link updates.
                        mmMonitoringStatusSampleEventTableAdapter.Update(rowscol_MonitoringStatus_SampleEventDeleted_UpdateMonitoringStatus)

                        'get the rows which should be deleted from the database
                        'this excludes rows which have been deleted as a result of a cascading 
                        'delete from the database
                        Dim rowscolMonitoringStatusDeleted_UpdateMonitoringStatus() As DataRow = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Deleted)

                        If auditingEnabled Then

                            For Each rowMonitoringStatus As PELTALINDataSet.MonitoringStatusRow In rowscolMonitoringStatusDeleted_UpdateMonitoringStatus

                                'loop through the columns for each row
                                For Each col As DataColumn In _dataset.MonitoringStatus.Columns

                                    Dim colName As String = col.ColumnName
                                    Dim currentValue As Object = rowMonitoringStatus.Item(col, DataRowVersion.Original)

                                    'process the record
                                    oLog.LogMonitoringStatus(o, rowMonitoringStatus, colName, logDate, currentValue, Nothing)

                                Next

                            Next

                        End If

                        monitoringStatusTableAdapter.Update(rowscolMonitoringStatusDeleted_UpdateMonitoringStatus)

                        'get the added rows
                        Dim rowscolMonitoringStatusAdded_UpdateMonitoringStatus() As DataRow = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Added)

                        'update the database with the added rows by calling the Update method of the data adapter
                        monitoringStatusTableAdapter.Update(rowscolMonitoringStatusAdded_UpdateMonitoringStatus)

                        ' Added rows are audited after Update, so the logged values are those the
                        ' row holds once inserted; Nothing stands for the missing old value.
                        If auditingEnabled Then

                            For Each rowMonitoringStatus As PELTALINDataSet.MonitoringStatusRow In rowscolMonitoringStatusAdded_UpdateMonitoringStatus

                                'loop through the columns for each row
                                For Each col As DataColumn In _dataset.MonitoringStatus.Columns

                                    Dim colName As String = col.ColumnName
                                    ' This reads the Current version, which is still readable
                                    ' after Update.
                                    Dim newValue As Object = rowMonitoringStatus.Item(col)

                                    'process the record
                                    'since we are processing Added records, the "original" values for the date and username
                                    'shoudl remain NULL
                                    oLog.LogMonitoringStatus(o, rowMonitoringStatus, colName, logDate, Nothing, newValue)

                                Next

                            Next

                        End If

                        'get the added rows
                        Dim rowscolMonitoringStatusSampleEventAdded_UpdateMonitoringStatus() As DataRow = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)

                        'update the database with the added rows by calling the Update method of the data adapter
                        mmMonitoringStatusSampleEventTableAdapter.Update(rowscolMonitoringStatusSampleEventAdded_UpdateMonitoringStatus)

                        ' Same treatment as added statuses: link rows are audited after their
                        ' insert, with Nothing as the old value.
                        If auditingEnabled Then

                            For Each rowMM_MonitoringStatus_SampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In rowscolMonitoringStatusSampleEventAdded_UpdateMonitoringStatus

                                'loop through the columns for each row
                                For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns

                                    Dim colName As String = col.ColumnName
                                    Dim newValue As Object = rowMM_MonitoringStatus_SampleEvent.Item(col)

                                    'process the record
                                    'since we are processing Added records, the "original" values for the date and username
                                    'shoudl remain NULL
                                    oLog.LogMonitoringStatusSampleEvent(o, rowMM_MonitoringStatus_SampleEvent, colName, logDate, Nothing, newValue)

                                Next

                            Next

                        End If

                        'get the modified rows
                        Dim rowscolMonitoringStatus_UpdateMonitoringStatus() As DataRow = _dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

                        ' Modified rows are compared and audited before Update. Once the adapter
                        ' accepts a row, its Original version equals the Current one and
                        ' ValueChanged would find nothing to log.
                        If auditingEnabled Then

                            For Each rowMonitoringStatus As PELTALINDataSet.MonitoringStatusRow In rowscolMonitoringStatus_UpdateMonitoringStatus

                                'loop through the columns for each row
                                For Each col As DataColumn In _dataset.MonitoringStatus.Columns

                                    Dim colName As String = col.ColumnName
                                    Dim currentValue As Object = rowMonitoringStatus.Item(col, DataRowVersion.Original)
                                    Dim newValue As Object = rowMonitoringStatus.Item(col)

                                    ' Only columns whose value differs between the two versions
                                    ' are logged, so unchanged columns of a modified row produce
                                    ' no entry.
                                    If oLog.ValueChanged(currentValue, newValue) Then
                                        'process the record
                                        oLog.LogMonitoringStatus(o, rowMonitoringStatus, colName, logDate, currentValue, newValue)
                                    End If

                                Next

                            Next

                        End If

                        monitoringStatusTableAdapter.Update(rowscolMonitoringStatus_UpdateMonitoringStatus)

                        'get the modified rows
                        Dim rowscolMonitoringStatusSampleEvent_UpdateMonitoringStatus() As DataRow = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

                        ' Mirrors the modified-status step: Original is compared with Current
                        ' before Update, since saving accepts the row.
                        If auditingEnabled Then

                            For Each rowMM_MonitoringStatus_SampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In rowscolMonitoringStatusSampleEvent_UpdateMonitoringStatus

                                'loop through the columns for each row
                                For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns

                                    Dim colName As String = col.ColumnName
                                    Dim currentValue As Object = rowMM_MonitoringStatus_SampleEvent.Item(col, DataRowVersion.Original)
                                    Dim newValue As Object = rowMM_MonitoringStatus_SampleEvent.Item(col)

                                    If oLog.ValueChanged(currentValue, newValue) Then
                                        'process the record
                                        oLog.LogMonitoringStatusSampleEvent(o, rowMM_MonitoringStatus_SampleEvent, colName, logDate, currentValue, newValue)
                                    End If

                                Next

                            Next

                        End If

                        mmMonitoringStatusSampleEventTableAdapter.Update(rowscolMonitoringStatusSampleEvent_UpdateMonitoringStatus)

                        ' Commit is reached only after all six Update calls succeed; a throw from
                        ' any of them goes to the Catch and nothing is committed.
                        tx.Commit()

                        'accept the changes if the transaction is committed
                        _dataset.MonitoringStatus.AcceptChanges()

                        ' Runs only after a successful commit and clears any remaining change
                        ' state in both tables, so a later call does not resend these rows.
                        _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()
                    Catch ex As Exception
                        ' Rolling back undoes every statement sent on this transaction. The method
                        ' then returns False directly, skipping the outer rtnVal assignment.
                        tx.Rollback()
                        LogExceptionInFunction(ex, False)
                        Return False
                    End Try

                End Using

            End Using

            rtnVal = True
        Catch ex As Exception
            ' Reached for failures outside the inner Try, such as opening the connection or
            ' beginning the transaction; rtnVal is still False here.
            LogExceptionInFunction(ex, False)
        End Try

        Return rtnVal

    End Function

    ''' <summary>
    ''' Changes only the in-memory dataset; nothing is written to the database. iProjectUnitRow is
    ''' the unit receiving statuses and links, and iMacroPlotRow identifies the plot whose other
    ''' project units and sample events are the source.
    ''' </summary>
    Public Sub ImportAndAssignMonitoringStatuses(ByVal iProjectUnitRow As PELTALINDataSet.ProjectUnitRow, ByVal iMacroPlotRow As PELTALINDataSet.MacroPlotRow) Implements DataAccessModule.PELTALINDataAccess.IDataInstance.ImportAndAssignMonitoringStatuses

        ' The Select filters below compare names with '='. Turning CaseSensitive off makes names
        ' differing only in letter case count as the same status; the caller's setting is restored
        ' at the end.
        Dim caseSensitive As Boolean = _dataset.CaseSensitive
        _dataset.CaseSensitive = False

        Dim iCount As Integer
        Dim iOrder As Integer

        Dim rowColMonitoringStatusByProjectUnit() As PELTALINDataSet.MonitoringStatusRow

#Region "Update the default name and prefix for MonitoringStatus records with no name"

        ' Every live MonitoringStatus row in the dataset, not just those of iProjectUnitRow, gets
        ' a built name when its own is blank. For example, prefix ' A', base '12' and a Null
        ' suffix give 'A12'.
        For Each row As PELTALINDataSet.MonitoringStatusRow In _dataset.MonitoringStatus
            'Exclude deleted records
            If row.RowState <> DataRowState.Deleted AndAlso
               row.RowState <> DataRowState.Detached Then

                ' A blank name starts as String.Empty and is extended only by its non-blank parts.
                ' A row with no prefix, base or suffix therefore ends with an empty string, which
                ' the last region turns back into Null.
                If row.IsMonitoringStatus_NameNull OrElse row.MonitoringStatus_Name.Trim.Length = 0 Then
                    'Set the name as empty
                    row.MonitoringStatus_Name = String.Empty

                    'If a code exists for the status, append it to the default name value assigned to the MonitoringStatus record
                    If row.IsMonitoringStatus_PrefixNull = False AndAlso
                       row.MonitoringStatus_Prefix.Trim.Length > 0 Then

                        row.MonitoringStatus_Name = row.MonitoringStatus_Name &
                                                    row.MonitoringStatus_Prefix.Trim
                    End If

                    If row.IsMonitoringStatus_BaseNull = False AndAlso
                       row.MonitoringStatus_Base.Trim.Length > 0 Then

                        row.MonitoringStatus_Name = row.MonitoringStatus_Name &
                                                    row.MonitoringStatus_Base.Trim
                    End If

                    If row.IsMonitoringStatus_SuffixNull = False AndAlso
                       row.MonitoringStatus_Suffix.Trim.Length > 0 Then

                        row.MonitoringStatus_Name = row.MonitoringStatus_Name &
                                                    row.MonitoringStatus_Suffix.Trim
                    End If
                End If

            End If

        Next
#End Region

#Region "Determine a starting point for a new order value for the new MonitoringStatus record"

        ' iOrder becomes one more than the largest non-null order among the target unit's live
        ' statuses, or 0 when it has none. For orders 0, 3, 1: 0>=0 gives 1, 3>=1 gives 4, and 1<4
        ' leaves 4, so imports start at 4.
        iOrder = 0

        rowColMonitoringStatusByProjectUnit = iProjectUnitRow.GetMonitoringStatusRows

        For Each row In rowColMonitoringStatusByProjectUnit
            'Exclude deleted records
            If row.RowState <> DataRowState.Deleted AndAlso
               row.RowState <> DataRowState.Detached Then

                If row.IsMonitoringStatus_OrderNull = False AndAlso
                   row.MonitoringStatus_Order >= iOrder Then

                    ' Taking max plus one rather than the row count keeps gaps in existing orders
                    ' from producing a duplicate value.
                    iOrder = row.MonitoringStatus_Order + 1

                End If
            End If

        Next
#End Region

#Region "For every other Project Unit in the Macro Plot, import the status values of the first Project Unit import if they are not found"

        ' Collects every project unit's link to this macro plot, sorted by project unit GUID so
        ' units are visited in a fixed order. The GUID column is converted to a string so it can
        ' be compared with the Guid.ToString text.
        Dim rowColMM_ProjectUnit_MacroPlotByMacroPlot = _
            DirectCast(_dataset.MM_ProjectUnit_MacroPlot.Select( _
            "CONVERT(MM_MacroPlot_GUID, 'System.String') = '" & iMacroPlotRow.MacroPlot_GUID.ToString & "'", _
            "MM_ProjectUnit_GUID ASC"), PELTALINDataSet.MM_ProjectUnit_MacroPlotRow())


        Dim rowColMonitoringStatusByMacroPlot() As PELTALINDataSet.MonitoringStatusRow
        Dim rowColMonitoringStatusUsingNameByMacroPlot() As PELTALINDataSet.MonitoringStatusRow
        Dim rowColMonitoringStatusSampleEventBySampleEvent() As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow

        For Each rowMM_ProjectUnit_MacroPlot In rowColMM_ProjectUnit_MacroPlotByMacroPlot
            'Exclude deleted records
            If rowMM_ProjectUnit_MacroPlot.RowState <> DataRowState.Deleted AndAlso
               rowMM_ProjectUnit_MacroPlot.RowState <> DataRowState.Detached Then

                'Skip the Project Unit being imported
                If rowMM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUID <> iProjectUnitRow.ProjectUnit_GUID Then

                    ' Reads the other unit's statuses in MonitoringStatus_Order order, so imported
                    ' copies receive increasing orders in the same sequence.
                    rowColMonitoringStatusByMacroPlot = _
                    DirectCast(_dataset.MonitoringStatus.Select( _
                    "CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & rowMM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUID.ToString & "'", _
                    "MonitoringStatus_Order ASC"), PELTALINDataSet.MonitoringStatusRow())

                    For Each rowMonitoringStatusByMacroPlot In rowColMonitoringStatusByMacroPlot
                        'Exclude deleted records
                        If rowMonitoringStatusByMacroPlot.RowState <> DataRowState.Deleted AndAlso
                           rowMonitoringStatusByMacroPlot.RowState <> DataRowState.Detached Then

                            'Determine if a record exists that uses the name of the MonitoringStatus being processed
                            rowColMonitoringStatusUsingNameByMacroPlot = DirectCast(_dataset.MonitoringStatus.Select(
                                "CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" &
                                iProjectUnitRow.ProjectUnit_GUID.ToString & "' " &
                                "AND TRIM(MonitoringStatus_Name) = '" & rowMonitoringStatusByMacroPlot.MonitoringStatus_Name.Trim.Replace("'", "''") & "'"),
                                PELTALINDataSet.MonitoringStatusRow())

                            'Determine if a matching MonitoringStatus record exists to use the existing MonitoringStatus record
                            iCount = 0
                            ' The name lookup runs on the target unit, trimmed and
                            ' case-insensitive, with single quotes doubled so a name containing an
                            ' apostrophe still forms a valid filter literal. Copies added earlier
                            ' in this loop are already in the table, so a name shared by several
                            ' source units, or repeated within one, is imported once.
                            For Each row In rowColMonitoringStatusUsingNameByMacroPlot
                                'Exclude deleted records
                                If row.RowState <> DataRowState.Deleted AndAlso
                                   row.RowState <> DataRowState.Detached Then
                                    iCount += 1
                                End If
                            Next

                            'Import any MonitoringStatus records not found
                            If iCount = 0 Then
                                ' The copy gets a fresh GUID, the target unit and the source's
                                ' prefix, base, suffix and UV1 to UV3. These are copied through
                                ' Item, so Null values carry across without going through the
                                ' typed property getters. The source's GUID and order are not
                                ' carried over.
                                Dim rowMonitoringStatus As PELTALINDataSet.MonitoringStatusRow = _dataset.MonitoringStatus.NewMonitoringStatusRow()

                                rowMonitoringStatus.MonitoringStatus_GUID = NewGuid()
                                rowMonitoringStatus.MonitoringStatus_ProjectUnit_GUID = iProjectUnitRow.ProjectUnit_GUID
                                rowMonitoringStatus.Item("MonitoringStatus_Base") = rowMonitoringStatusByMacroPlot.Item("MonitoringStatus_Base")
                                ' A blank source name is copied as an empty string, otherwise
                                ' trimmed, matching the trimmed comparison used to detect
                                ' duplicates.
                                If rowMonitoringStatusByMacroPlot.IsMonitoringStatus_NameNull OrElse rowMonitoringStatusByMacroPlot.MonitoringStatus_Name.Trim.Length = 0 Then
                                    rowMonitoringStatus.MonitoringStatus_Name = String.Empty
                                Else
                                    rowMonitoringStatus.MonitoringStatus_Name = rowMonitoringStatusByMacroPlot.MonitoringStatus_Name.Trim
                                End If
                                rowMonitoringStatus.MonitoringStatus_Order = iOrder
                                ' The copy points to itself as its own original, not to the source
                                ' status it was cloned from.
                                rowMonitoringStatus.MonitoringStatus_Original_GUID = rowMonitoringStatus.MonitoringStatus_GUID
                                rowMonitoringStatus.Item("MonitoringStatus_Prefix") = rowMonitoringStatusByMacroPlot.Item("MonitoringStatus_Prefix")
                                rowMonitoringStatus.Item("MonitoringStatus_Suffix") = rowMonitoringStatusByMacroPlot.Item("MonitoringStatus_Suffix")
                                rowMonitoringStatus.Item("MonitoringStatus_UV1") = rowMonitoringStatusByMacroPlot.Item("MonitoringStatus_UV1")
                                rowMonitoringStatus.Item("MonitoringStatus_UV2") = rowMonitoringStatusByMacroPlot.Item("MonitoringStatus_UV2")
                                rowMonitoringStatus.Item("MonitoringStatus_UV3") = rowMonitoringStatusByMacroPlot.Item("MonitoringStatus_UV3")
                                ' Adding puts the row in the Added state, which
                                ' UpdateMonitoringStatus later inserts.
                                _dataset.MonitoringStatus.AddMonitoringStatusRow(rowMonitoringStatus)

                                ' The order advances only when a row is actually imported, so new
                                ' rows get consecutive values from the starting point.
                                iOrder += 1
                            End If

                        End If
                    Next
                End If
            End If
        Next
#End Region

        'Verify existence of Monitoring Status due to changes in data relations
        rowColMonitoringStatusByProjectUnit = DirectCast(_dataset.MonitoringStatus.Select(
                                         "CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" &
                                          iProjectUnitRow.ProjectUnit_GUID.ToString & "'",
                                          "MonitoringStatus_Order ASC"),
                                         PELTALINDataSet.MonitoringStatusRow())

        ' Re-reads the target unit's statuses after the imports; this sorted array also drives the
        ' link deletions further down. Mapping is attempted only if the unit now has at least one
        ' live status.
        iCount = 0
        For Each row In rowColMonitoringStatusByProjectUnit
            'Exclude deleted records
            If row.RowState <> DataRowState.Deleted AndAlso
               row.RowState <> DataRowState.Detached Then
                iCount += 1
            End If
        Next

#Region "For every other Plot associated to the ProjectUnit, automatically map any Plot SampleEvent that has a MonitoringStatus that match this one."

        ' With no live status on the target unit, nothing is mapped and only the final name
        ' clean-up runs.
        If iCount > 0 Then
            Dim rowColSampleEventByMacroPlot_BuildMonitoringStatusSampleEventForPU As PELTALINDataSet.SampleEventRow()


            ' Sample events whose plot GUID equals the macro plot's GUID are the events whose
            ' links may be rebuilt.
            rowColSampleEventByMacroPlot_BuildMonitoringStatusSampleEventForPU = DirectCast(_dataset.SampleEvent.Select( _
                                "CONVERT(SampleEvent_Plot_GUID, 'System.String') = '" &
                                iMacroPlotRow.MacroPlot_GUID.ToString & "'", "SampleEvent_GUID ASC"), PELTALINDataSet.SampleEventRow())

            ' for each other plotpunit that has sample events with the same monitoringstatuses import them for this punit
            Dim foundPlotPUWithEventsAndStatuses As Boolean = False
            ' foundProjectUnitGUID is set for each candidate unit that has statuses, so when the
            ' search stops on a match it holds the donor unit. If no match is found, it is not
            ' used.
            Dim foundProjectUnitGUID As Guid = Guid.Empty
            Dim rowColMM_ProjectUnit_MacroPlotForPU As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow()
            rowColMM_ProjectUnit_MacroPlotForPU = _
            DirectCast(_dataset.MM_ProjectUnit_MacroPlot.Select( _
            "CONVERT(MM_MacroPlot_GUID, 'System.String') = '" & iMacroPlotRow.MacroPlot_GUID.ToString & "'"), _
            PELTALINDataSet.MM_ProjectUnit_MacroPlotRow())

            ' Finds the first other project unit of the macro plot that has a live link between
            ' one of its live statuses and one of the plot's sample events. The nested loops all
            ' exit as soon as foundPlotPUWithEventsAndStatuses is set.
            For Each rowMM_ProjectUnit_MacroPlotForPU In rowColMM_ProjectUnit_MacroPlotForPU
                'Exclude deleted records
                If rowMM_ProjectUnit_MacroPlotForPU.RowState <> DataRowState.Deleted AndAlso
                   rowMM_ProjectUnit_MacroPlotForPU.RowState <> DataRowState.Detached AndAlso
                   rowMM_ProjectUnit_MacroPlotForPU.MM_ProjectUnit_GUID <> iProjectUnitRow.ProjectUnit_GUID Then

                    'make sure it has monitoring statuses
                    rowColMonitoringStatusByMacroPlot = _
                    DirectCast(_dataset.MonitoringStatus.Select( _
                    "CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & rowMM_ProjectUnit_MacroPlotForPU.MM_ProjectUnit_GUID.ToString & "'", _
                    "MonitoringStatus_Order ASC"), PELTALINDataSet.MonitoringStatusRow())

                    ' iCount is reused here; the check on the target unit's count has already been
                    ' made.
                    iCount = 0
                    For Each row In rowColMonitoringStatusByMacroPlot
                        'Exclude deleted records
                        If row.RowState <> DataRowState.Deleted AndAlso
                           row.RowState <> DataRowState.Detached Then
                            iCount += 1
                        End If
                    Next

                    ' A unit without live statuses cannot be a donor and is passed over.
                    If iCount > 0 Then
                        'got some statuses check for matching events
                        foundProjectUnitGUID = rowMM_ProjectUnit_MacroPlotForPU.MM_ProjectUnit_GUID
                        ' For each live sample event of the plot, each live status of the
                        ' candidate unit is checked for a link to it.
                        For Each rowSampleEvent As PELTALINDataSet.SampleEventRow In rowColSampleEventByMacroPlot_BuildMonitoringStatusSampleEventForPU
                            'Exclude deleted records
                            If rowSampleEvent.RowState <> DataRowState.Deleted AndAlso
                               rowSampleEvent.RowState <> DataRowState.Detached Then

                                For Each rowMonitoringStatus As PELTALINDataSet.MonitoringStatusRow In rowColMonitoringStatusByMacroPlot
                                    'Exclude deleted records
                                    If rowMonitoringStatus.RowState <> DataRowState.Deleted AndAlso
                                       rowMonitoringStatus.RowState <> DataRowState.Detached Then

                                        'Find PU Matching Event and Status
                                        rowColMonitoringStatusSampleEventBySampleEvent = DirectCast(_dataset.MM_MonitoringStatus_SampleEvent.Select(
                                        "CONVERT(MM_MonitoringStatus_GUID, 'System.String') = '" & rowMonitoringStatus.MonitoringStatus_GUID.ToString & "' AND " _
                                        & "CONVERT(MM_SampleEvent_GUID, 'System.String') = '" & rowSampleEvent.SampleEvent_GUID.ToString & "'"),
                                        PELTALINDataSet.MM_MonitoringStatus_SampleEventRow())

                                        iCount = 0
                                        For Each row In rowColMonitoringStatusSampleEventBySampleEvent
                                            'Exclude deleted records
                                            If row.RowState <> DataRowState.Deleted AndAlso
                                               row.RowState <> DataRowState.Detached Then
                                                iCount += 1
                                            End If
                                        Next

                                        ' One live link is enough to choose this unit as the
                                        ' donor.
                                        If iCount > 0 Then
                                            foundPlotPUWithEventsAndStatuses = True
                                            Exit For
                                        End If

                                    End If
                                Next

                                If foundPlotPUWithEventsAndStatuses Then Exit For

                            End If
                        Next

                        If foundPlotPUWithEventsAndStatuses Then Exit For

                    End If

                End If

            Next

            ' Runs only when a donor unit was found; otherwise the target unit's existing links
            ' are left untouched.
            If foundPlotPUWithEventsAndStatuses Then
                'we have a PU that has sub unit plot events and monitoring statuses lets map the ones we need here for the PU being edited
                Dim foundNewMonitoringStatusGUIDs As New List(Of Guid)

                'delete any matching Sample Event - Monitoring Statuses for current ProjectUnit before importing the ones for imported ProjectUnit
                For Each rowSampleEvent As PELTALINDataSet.SampleEventRow In rowColSampleEventByMacroPlot_BuildMonitoringStatusSampleEventForPU
                    'Exclude deleted records
                    If rowSampleEvent.RowState <> DataRowState.Deleted AndAlso
                       rowSampleEvent.RowState <> DataRowState.Detached Then

                        ' All links between this sample event and any of the target unit's
                        ' statuses are removed first, so the donor's mapping replaces whatever the
                        ' target unit had for this event.
                        For Each rowMonitoringStatus As PELTALINDataSet.MonitoringStatusRow In rowColMonitoringStatusByProjectUnit
                            rowColMonitoringStatusSampleEventBySampleEvent = DirectCast(_dataset.MM_MonitoringStatus_SampleEvent.Select(
                                "CONVERT(MM_MonitoringStatus_GUID, 'System.String') = '" & rowMonitoringStatus.MonitoringStatus_GUID.ToString & "' AND " _
                                & "CONVERT(MM_SampleEvent_GUID, 'System.String') = '" & rowSampleEvent.SampleEvent_GUID.ToString & "'"),
                                PELTALINDataSet.MM_MonitoringStatus_SampleEventRow())

                            ' Delete marks a saved link row as Deleted, which
                            ' UpdateMonitoringStatus sends as a delete; a row that was only Added
                            ' is removed from the table outright.
                            For Each rowMM_MonitoringStatus_SampleEvent In rowColMonitoringStatusSampleEventBySampleEvent
                                rowMM_MonitoringStatus_SampleEvent.Delete()
                            Next rowMM_MonitoringStatus_SampleEvent

                        Next rowMonitoringStatus

                        ' bFound limits each sample event to at most one new link and is reset for
                        ' every event.
                        Dim bFound As Boolean = False

                        ' Scans this event's remaining links, in status GUID order, for one whose
                        ' status belongs to the donor unit.
                        rowColMonitoringStatusSampleEventBySampleEvent =
                            DirectCast(_dataset.MM_MonitoringStatus_SampleEvent.Select(
                            "CONVERT(MM_SampleEvent_GUID, 'System.String') = '" & rowSampleEvent.SampleEvent_GUID.ToString & "'",
                            "MM_MonitoringStatus_GUID ASC"), PELTALINDataSet.MM_MonitoringStatus_SampleEventRow())

                        For Each rowMM_MonitoringStatus_SampleEvent In rowColMonitoringStatusSampleEventBySampleEvent
                            'Exclude deleted records
                            If rowMM_MonitoringStatus_SampleEvent.RowState <> DataRowState.Deleted AndAlso
                               rowMM_MonitoringStatus_SampleEvent.RowState <> DataRowState.Detached Then

                                ' Looks the link's status up restricted to the donor unit; links
                                ' to statuses of other units give no rows and are skipped.
                                rowColMonitoringStatusByMacroPlot = _
                                    DirectCast(_dataset.MonitoringStatus.Select( _
                                    "CONVERT(MonitoringStatus_GUID, 'System.String') = '" & _
                                    rowMM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUID.ToString & "' AND " &
                                    "CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & foundProjectUnitGUID.ToString & "'",
                                    "MonitoringStatus_Order ASC"), PELTALINDataSet.MonitoringStatusRow())


                                iCount = 0
                                For Each row In rowColMonitoringStatusByMacroPlot
                                    'Exclude deleted records
                                    If row.RowState <> DataRowState.Deleted AndAlso
                                       row.RowState <> DataRowState.Detached Then
                                        iCount += 1
                                    End If
                                Next

                                If iCount > 0 Then
                                    ' The first live donor status is the one whose name is looked
                                    ' for on the target unit.
                                    Dim monitoringStatusOther As PELTALINDataSet.MonitoringStatusRow = Nothing
                                    For Each row In rowColMonitoringStatusByMacroPlot
                                        'Exclude deleted records
                                        If row.RowState <> DataRowState.Deleted AndAlso
                                           row.RowState <> DataRowState.Detached Then
                                            monitoringStatusOther = row
                                            Exit For
                                        End If
                                    Next

                                    'Using this row find matching from the opposite PU 
                                    Dim rowColMonitoringStatusSkipped As PELTALINDataSet.MonitoringStatusRow()
                                    ' Collects the target statuses with the same trimmed,
                                    ' case-insensitive name as the donor status, in order; quotes
                                    ' are doubled as in the import step.
                                    rowColMonitoringStatusSkipped = _
                                        DirectCast(_dataset.MonitoringStatus.Select(
                                        "CONVERT(MonitoringStatus_ProjectUnit_GUID, 'System.String') = '" & iProjectUnitRow.ProjectUnit_GUID.ToString & "' AND " &
                                        "TRIM(MonitoringStatus_Name) = '" & monitoringStatusOther.MonitoringStatus_Name.Trim().Replace("'", "''") & "'",
                                        "MonitoringStatus_Order ASC"), PELTALINDataSet.MonitoringStatusRow())

                                    For Each row In rowColMonitoringStatusSkipped
                                        'Exclude deleted records
                                        If row.RowState <> DataRowState.Deleted AndAlso
                                           row.RowState <> DataRowState.Detached Then

                                            ' foundNewMonitoringStatusGUIDs is shared across all
                                            ' sample events, so each target status receives at
                                            ' most one new link per call. For example, if events
                                            ' E1 and E2 are both linked to the donor's 'Dead', E1
                                            ' gets a link to the target's 'Dead'. E2 then needs a
                                            ' different donor link or gets none.
                                            If Not foundNewMonitoringStatusGUIDs.Contains(row.MonitoringStatus_GUID) Then
                                                foundNewMonitoringStatusGUIDs.Add(row.MonitoringStatus_GUID)
                                                'add a plotevent for this row
                                                Dim rowNew As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow
                                                ' The new link row is Added in the dataset, and
                                                ' UpdateMonitoringStatus inserts it after the status
                                                ' rows.
                                                rowNew = _dataset.MM_MonitoringStatus_SampleEvent.NewMM_MonitoringStatus_SampleEventRow()
                                                rowNew.MM_MonitoringStatus_GUID = row.MonitoringStatus_GUID
                                                rowNew.MM_SampleEvent_GUID = rowSampleEvent.SampleEvent_GUID
                                                _dataset.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(rowNew)

                                                bFound = True
                                                ' Stops at the first unused match; bFound then ends
                                                ' the scan of this event's links.
                                                Exit For
                                            End If
                                        End If
                                    Next
                                    If bFound Then
                                        Exit For
                                    End If
                                End If

                            End If
                        Next
                    End If
                Next
            End If
        End If
#End Region

#Region "Update the default name and prefix for MonitoringStatus records with no name"

        ' Runs over every MonitoringStatus row. Names left empty or whitespace-only by the first
        ' region or by an import are reset to Null, so blank names end up stored as Null.
        For Each row As PELTALINDataSet.MonitoringStatusRow In _dataset.MonitoringStatus
            'Exclude deleted records
            If row.RowState <> DataRowState.Deleted AndAlso
               row.RowState <> DataRowState.Detached Then

                If row.IsMonitoringStatus_NameNull = False AndAlso
                   row.MonitoringStatus_Name.Trim.Length = 0 Then
                    'Set the name back to Null
                    row.SetMonitoringStatus_NameNull()
                End If
            End If
        Next
#End Region

        ' Restores the CaseSensitive setting captured at the start.
        _dataset.CaseSensitive = caseSensitive
    End Sub

#End Region

End Class
End Namespace
