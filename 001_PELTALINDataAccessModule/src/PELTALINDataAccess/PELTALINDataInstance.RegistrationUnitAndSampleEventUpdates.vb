' Writes pending changes from the in-memory PELTALINDataSet back to SQL Server, and removes
' registration units and sample-event data from the database. UpdateRegistrationUnit and
' UpdateSampleEvent send rows through typed table adapters that share one connection and one
' transaction. They commit, and only then accept the DataSet changes, when every step succeeds;
' otherwise they roll back. UpdateSampleEvent orders its steps so link rows go before their
' SampleEvent on delete and after it on insert, and it can write per-column audit entries through
' SqlAuditLog inside the same transaction. The delete methods call a stored procedure or run a
' chain of child-first SQL deletes, while the constructors set up the dataset and the protocol
' data instance these methods work on.
Imports System.Data.SqlClient
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities

Namespace PELTALINDataAccess
    Partial Public Class PELTALINDataInstance
        Implements IDataInstance

        ' PELTALINDataInstance only uses this to read from SQLServerCE
        Private masterspeciesfile As String = PELTALIN.Utilities.FileSystemTools.GetSpeciesFilePath

        ''' <summary>
        ''' Saves the added rows and then the modified rows of the given table inside one named
        ''' transaction. The connection is built from the ConnectionString argument, which shadows
        ''' the instance's ConnectionString member here. Deleted rows are not sent. Returns True
        ''' only when the whole block completes; if the outer Catch runs, the function ends without
        ''' a Return, so VB yields the Boolean default False.
        ''' </summary>
        Private Function UpdateRegistrationUnit(RegistrationUnitDataTable As PELTALINDataSet.RegistrationUnitDataTable, ConnectionString As String) As Boolean Implements IDataInstance.UpdateRegistrationUnit
            ' One adapter serves both Update calls, so both share the connection and transaction
            ' assigned below.
            Dim ada As New PELTALINDataSetTableAdapters.RegistrationUnitTableAdapter
            Try
                Using cn As New SqlClient.SqlConnection(ConnectionString)
                    ada.Connection = cn
                    cn.Open()
                    Using tn As SqlClient.SqlTransaction = cn.BeginTransaction("UpdateRegistrationUnit")
                        ' SqlClient requires every command on a connection with a pending local
                        ' transaction to carry that transaction, so the adapter must be bound
                        ' before any Update.
                        ada.SetTransaction(tn)
                        Try
                            ' Select with a row-state filter returns a snapshot array of only the
                            ' rows in that state. For example, a table with 2 new and 3 edited
                            ' rows issues 2 inserts here and 3 updates on the next line.
                            ada.Update(RegistrationUnitDataTable.Select(Nothing, Nothing, DataViewRowState.Added))
                            ada.Update(RegistrationUnitDataTable.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            tn.Commit()
                            ' Called only after Commit, so rows are marked Unchanged only once the
                            ' database holds them; after a rollback the rows keep their
                            ' Added/Modified states and can be saved again.
                            RegistrationUnitDataTable.AcceptChanges()
                        Catch ex As Exception
                            ' Undoes any rows already written by the first Update, so the table is
                            ' never left half saved in the database.
                            tn.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using
                ' Reached only when the inner block committed, since the inner Catch returns
                ' False.
                Return True
            Catch ex As Exception
                ' Errors from opening the connection, starting the transaction or rolling back
                ' land here.
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Removes a registration unit through the sp_DeleteRegistrationUnit stored procedure on
        ''' the instance's ConnectionString(). The result is True only when the procedure's first
        ''' returned value converts to the integer 1.
        ''' </summary>
        Function DeleteRegistrationUnit(RegistrationUnitGUID As System.Guid) As Boolean Implements IDataInstance.DeleteRegistrationUnit
            Dim bln As Boolean = False
            Try
                Using RegistrationUnitConnection As SqlConnection = New SqlConnection(ConnectionString())
                RegistrationUnitConnection.Open()
                Using RegistrationUnitCommand As SqlCommand = New SqlCommand("[sp_DeleteRegistrationUnit]", RegistrationUnitConnection)
                With RegistrationUnitCommand
                    .CommandType = CommandType.StoredProcedure
                    ' The timeout is in seconds, so the procedure may run up to 6000 seconds (100
                    ' minutes) before SqlClient aborts it.
                    .CommandTimeout = 6000
                    .Parameters.Clear()
                    .Parameters.Add(New SqlParameter("@RegistrationUnit_GUID", SqlDbType.UniqueIdentifier))
                    ' The GUID is the only parameter, so index 0 is the one just added.
                    .Parameters(0).Value = RegistrationUnitGUID

                End With
                ' ExecuteScalar yields the first column of the first row. A null result converts
                ' to 0 and leaves bln False, while a value that can't convert to Integer throws
                ' and is logged by the Catch, also leaving False.
                If CType(RegistrationUnitCommand.ExecuteScalar, Integer) = 1 Then bln = True
                ' Close the connection.
                RegistrationUnitConnection.Close()
                RegistrationUnitCommand.Dispose()
                End Using
                End Using
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
            ' bln starts False, so every failure path returns False.
            Return bln
        End Function

        '' NOTE ''
        '' Update Sample Event uses the SampleEventTableAdapter to update changes to the SampleEvent's and their children
        ''   It updates changed SampleEvent, MM_MonitoringProtocol_SampleEvent and MM_MonitoringStatus_SampleEvent records
        Function UpdateSampleEvent(Optional import As Boolean = False, Optional auditingEnabled As Boolean = False,
                                   Optional auditDate As Date? = Nothing) As Boolean Implements IDataInstance.UpdateSampleEvent

            ' Saves pending changes in _dataset's SampleEvent, MM_SampleEvent_Protocol and
            ' MM_MonitoringStatus_SampleEvent tables in one transaction. The order is: deletes of
            ' the two link tables, then of SampleEvent; inserts of SampleEvent, then of the link
            ' tables; then updates. That way a link row is never written before, or kept after,
            ' its SampleEvent. When import is False, new and changed SampleEvent rows are stamped
            ' with the process user and auditDateValue; when True, the stamps already on the rows
            ' are kept.
            Dim SampleEventAdapter As New PELTALINDataSetTableAdapters.SampleEventTableAdapter
            Dim ProtocolToSampleEventAdapter As New PELTALINDataSetTableAdapters.MM_SampleEvent_ProtocolTableAdapter
            Dim MonitoringStatusToSampleEventAdapter As New PELTALINDataSetTableAdapters.MM_MonitoringStatus_SampleEventTableAdapter
            ' Stays Nothing unless auditingEnabled; every use below is guarded by the same flag.
            Dim auditLog As SqlAuditLog = Nothing
            ' The audit log receives the transaction through this variable, so its entries commit
            ' or roll back together with the data changes.
            Dim trans As IDbTransaction = Nothing
            ' One timestamp covers the whole call. A null auditDate falls back to the current UTC
            ' time, and the same value goes into every audit entry and every Created/Modified
            ' stamp written here.
            Dim auditDateValue As Date = If(auditDate, Date.UtcNow)

            If auditingEnabled Then
                auditLog = New SqlAuditLog(Me)
            End If
            Dim DeletedSampleEventProtocols As DataRow()
            Dim DeletedSampleEvents As DataRow()
            Dim AddedSampleEvents As DataRow()

            ' Reused as the working row set for each insert and update step below.
            Dim dr As DataRow()


            ' set the CreatedBy (and date) and ModifiedBy (and date)
            Dim sqlUser As String = Environment.UserDomainName & "\" & Environment.UserName

            ' The SampleEvent stamp columns change on every save, so they are left out of
            ' SampleEvent audit entries; the two link tables are audited on all their columns.
            Dim ignoredAuditFields As New HashSet(Of String)(New String() {"SampleEvent_CreatedBy",
                                                                            "SampleEvent_CreatedDate",
                                                                            "SampleEvent_ModifiedBy",
                                                                            "SampleEvent_ModifiedDate"})

            ' Unlike UpdateRegistrationUnit, this method opens the connection and transaction
            ' outside any Try. Failures at this stage therefore reach the caller as exceptions
            ' rather than as a False return.
            Using cn As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
                SampleEventAdapter.Connection = cn
                ProtocolToSampleEventAdapter.Connection = cn
                MonitoringStatusToSampleEventAdapter.Connection = cn
                cn.Open()

                Using tn As SqlClient.SqlTransaction = cn.BeginTransaction("UpdateSampleEvent")
                    ' All three adapters are bound to the same transaction, so the Commit or
                    ' Rollback below covers every step.
                    SampleEventAdapter.SetTransaction(tn)
                    ProtocolToSampleEventAdapter.SetTransaction(tn)
                    MonitoringStatusToSampleEventAdapter.SetTransaction(tn)

                    If auditingEnabled Then
                        trans = tn
                    End If

                    ' Deleted and modified rows are audited before their Update, because a
                    ' successful Update may accept the rows and discard their Original values.
                    ' Added rows are audited after their Update, so the log shows the values as
                    ' inserted.
                    Try

                        '' Delete sequence
                        DeletedSampleEventProtocols = _dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted)
                        ' Log delete row
                        If auditingEnabled Then
                            ' Deleted rows expose only their Original version, so each column is
                            ' read with DataRowVersion.Original and logged as an old value with no
                            ' new value.
                            For Each deletedSampleEventProtocol As PELTALINDataSet.MM_SampleEvent_ProtocolRow In DeletedSampleEventProtocols
                                For Each col As DataColumn In _dataset.MM_SampleEvent_Protocol.Columns
                                    Dim columnName As String = col.ColumnName
                                    Dim columnValue = deletedSampleEventProtocol.Item(col, DataRowVersion.Original)
                                    auditLog.LogSampleEventProtocol(trans, deletedSampleEventProtocol, columnName, auditDateValue, columnValue, Nothing)
                                Next
                            Next
                        End If
                        ' Link rows go first, so no MM_SampleEvent_Protocol row is left pointing
                        ' at a SampleEvent deleted below.
                        ProtocolToSampleEventAdapter.Update(DeletedSampleEventProtocols)


                        ' DeletedSampleEvents first holds the deleted
                        ' MM_MonitoringStatus_SampleEvent rows and is then reused for the deleted
                        ' SampleEvent rows at the next step.
                        DeletedSampleEvents = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)
                        ' Log delete row
                        If auditingEnabled Then
                            For Each deletedMonitoringStatusSampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In DeletedSampleEvents
                                For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                    Dim columnName As String = col.ColumnName
                                    Dim columnValue = deletedMonitoringStatusSampleEvent.Item(col, DataRowVersion.Original)
                                    auditLog.LogMonitoringStatusSampleEvent(trans, deletedMonitoringStatusSampleEvent,
                                                                            columnName, auditDateValue, columnValue, Nothing)
                                Next
                            Next
                        End If
                        MonitoringStatusToSampleEventAdapter.Update(DeletedSampleEvents)

                        DeletedSampleEvents = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)
                        ' Log delete row
                        If auditingEnabled Then
                            For Each deletedSampleEvent As PELTALINDataSet.SampleEventRow In DeletedSampleEvents
                                For Each col As DataColumn In _dataset.SampleEvent.Columns
                                    Dim columnName As String = col.ColumnName
                                    If Not ignoredAuditFields.Contains(columnName) Then
                                        Dim columnValue = deletedSampleEvent.Item(col, DataRowVersion.Original)
                                        auditLog.LogSampleEvent(trans, deletedSampleEvent, columnName, auditDateValue, columnValue, Nothing)
                                    End If
                                Next
                            Next
                        End If
                        ' Parent rows are deleted only after both link tables have been cleared.
                        SampleEventAdapter.Update(DeletedSampleEvents)

                        AddedSampleEvents = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)
                        ' Stamps both the creating and the modifying user and time on new rows;
                        ' with import True, the values already on the rows are saved unchanged.
                        If Not import Then
                            For Each added As PELTALINDataSet.SampleEventRow In AddedSampleEvents
                                added.SampleEvent_CreatedBy = sqlUser
                                added.SampleEvent_CreatedDate = auditDateValue
                                added.SampleEvent_ModifiedBy = sqlUser
                                added.SampleEvent_ModifiedDate = auditDateValue
                            Next
                        End If
                        ' SampleEvent rows are inserted before the link rows that refer to them.
                        SampleEventAdapter.Update(AddedSampleEvents) ' insert the SampleEvent Rows

                        If auditingEnabled Then
                            ' Audit added sample event
                            For Each addedSampleEvent As PELTALINDataSet.SampleEventRow In AddedSampleEvents
                                ' Get inserted values for row, and log them

                                For Each col As DataColumn In _dataset.SampleEvent.Columns
                                    Dim columnName As String = col.ColumnName
                                    If Not ignoredAuditFields.Contains(columnName) Then
                                        ' Read after Update, so any values the insert wrote back
                                        ' into the row appear in the log; the old value is Nothing
                                        ' because the row is new.
                                        auditLog.LogSampleEvent(trans, addedSampleEvent, columnName, auditDateValue, Nothing, addedSampleEvent.Item(col))
                                    End If
                                Next

                            Next
                        End If


                        ' New link rows are inserted only now, after their SampleEvent rows exist.
                        dr = _dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Added)
                        ProtocolToSampleEventAdapter.Update(dr) ' The CreatedDate and CreatedBy are not updated

                        ' Audit added sample event protocol
                        If auditingEnabled Then
                            For Each addedSampleEventProtocol As PELTALINDataSet.MM_SampleEvent_ProtocolRow In dr
                                ' Get inserted values for row, and log them
                                For Each col As DataColumn In _dataset.MM_SampleEvent_Protocol.Columns
                                    Dim columnName As String = col.ColumnName
                                    auditLog.LogSampleEventProtocol(trans, addedSampleEventProtocol, columnName, auditDateValue, Nothing,
                                                                    addedSampleEventProtocol.Item(col))
                                Next
                            Next
                        End If

                        dr = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)
                        MonitoringStatusToSampleEventAdapter.Update(dr) ' insert the new MonitoringStatus Records

                        ' Audit added monitoring status sample event
                        If auditingEnabled Then
                            For Each addedMonitoringStatusSampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In dr
                                ' Get inserted values for row, and log them
                                For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                    Dim columnName As String = col.ColumnName
                                    auditLog.LogMonitoringStatusSampleEvent(trans, addedMonitoringStatusSampleEvent, columnName, auditDateValue,
                                                                            Nothing, addedMonitoringStatusSampleEvent.Item(col))
                                Next
                            Next
                        End If


                        ' Modified SampleEvent rows are audited before their
                        ' ModifiedBy/ModifiedDate stamps are set. Those stamp columns are ignored
                        ' by the audit anyway, so the entries show only the user's edits.
                        dr = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

                        If auditingEnabled Then
                            For Each modifiedSampleEvent As PELTALINDataSet.SampleEventRow In dr
                                ' Get original and current value for row, and log if any changed
                                For Each col As DataColumn In _dataset.SampleEvent.Columns
                                    Dim columnName As String = col.ColumnName

                                    ' Get original value
                                    Dim originalValue = modifiedSampleEvent.Item(col, DataRowVersion.Original)

                                    If Not ignoredAuditFields.Contains(columnName) Then
                                        ' Get current value
                                        Dim currentValue = modifiedSampleEvent.Item(col)

                                        ' Only columns that ValueChanged reports as different get
                                        ' an entry. For example, a row where one non-stamp column
                                        ' was edited produces a single entry holding the old and
                                        ' new values.
                                        If auditLog.ValueChanged(originalValue, currentValue) Then
                                            auditLog.LogSampleEvent(trans, modifiedSampleEvent, columnName, auditDateValue, originalValue, currentValue)
                                        End If
                                    End If
                                Next
                            Next
                        End If

                        ' The modifier stamp is applied after auditing and before the Update
                        ' below, so it is saved with the row.
                        If Not import Then
                            For Each modified As PELTALINDataSet.SampleEventRow In dr
                                modified.SampleEvent_ModifiedBy = sqlUser
                                modified.SampleEvent_ModifiedDate = auditDateValue
                            Next
                        End If

                        SampleEventAdapter.Update(dr) ' the modified rows

                        ' Modified link rows get no Created/Modified stamps; only the audit and
                        ' the Update apply to them.
                        dr = _dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

                        If auditingEnabled Then
                            For Each modifiedSampleEventProtocol As PELTALINDataSet.MM_SampleEvent_ProtocolRow In dr
                                ' Get original and current value for row, and log if any changed
                                For Each col As DataColumn In _dataset.MM_SampleEvent_Protocol.Columns
                                    Dim columnName As String = col.ColumnName

                                    ' Get original value
                                    Dim originalValue = modifiedSampleEventProtocol.Item(col, DataRowVersion.Original)

                                    ' Get current value
                                    Dim currentValue = modifiedSampleEventProtocol.Item(col)

                                    If auditLog.ValueChanged(originalValue, currentValue) Then
                                        auditLog.LogSampleEventProtocol(trans, modifiedSampleEventProtocol, columnName, auditDateValue, originalValue,
                                                                        currentValue)
                                    End If
                                Next
                            Next
                        End If

                        ProtocolToSampleEventAdapter.Update(dr) ' update changes to MonToSampleEvent (like if Shift changes)

                        '' protocol changes should be handled by the UpdateProtocolforSampleEvent routine


                        dr = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)

                        If auditingEnabled Then
                            For Each modifiedMonitoringStatusSampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In dr
                                ' Get original and current value for row, and log if any changed

                                For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                    Dim columnName As String = col.ColumnName

                                    ' Get original value
                                    Dim originalValue = modifiedMonitoringStatusSampleEvent.Item(col, DataRowVersion.Original)

                                    ' Get current value
                                    Dim currentValue = modifiedMonitoringStatusSampleEvent.Item(col)

                                    If auditLog.ValueChanged(originalValue, currentValue) Then ' A comparison of the values to see if they're different
                                        auditLog.LogMonitoringStatusSampleEvent(trans, modifiedMonitoringStatusSampleEvent, columnName, auditDateValue,
                                                                                originalValue, currentValue)
                                    End If
                                Next
                            Next
                        End If

                        MonitoringStatusToSampleEventAdapter.Update(dr) ' update changes to StatusToSampleEvent (like if Monitoring Status Changes)

                        ' Commit comes before AcceptChanges, so the dataset is marked clean only
                        ' once the database holds every change.
                        tn.Commit()
                        ' Only these three tables are accepted; other tables in _dataset keep
                        ' their pending changes.
                        _dataset.SampleEvent.AcceptChanges()
                        _dataset.MM_SampleEvent_Protocol.AcceptChanges()
                        _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()

                    Catch ex As Exception
                        ' After a rollback the dataset rows keep their pending states, and new or
                        ' changed SampleEvent rows also keep the stamps set above.
                        tn.Rollback()
                        LogExceptionInFunction(ex, False)
                        Return False
                    End Try
                End Using
            End Using
            ' Reached only after a commit, since the Catch returns False.
            Return True
        End Function

        ''' <summary>
        ''' Removes the AttributeData, AttributeRow, SampleData and SampleRow rows tied to the given
        ''' sample event, children first, inside one transaction. IDs are first gathered into
        ''' comma-separated lists by readers on one shared command, then inlined into IN (...)
        ''' delete statements. Returns True only after Commit; any error rolls back, is logged and
        ''' returns False.
        ''' </summary>
        Function DeleteSampleEvent(sampleEventGuid As Guid) As Boolean Implements IDataInstance.DeleteSampleEvent


            Dim bln As Boolean = False
            Dim DeletedSampleEventRowIDs As String
            Dim DeletedSampleDataRowIDs As String
            Dim DeletedAttributeDataRowIDs As String
            Dim DeletedAttributeRowIDs As String

            Try
                Using DeleteConnection As SqlConnection = New SqlConnection(ConnectionString())
                    DeleteConnection.Open()
                    Using trans As SqlClient.SqlTransaction = DeleteConnection.BeginTransaction("DeleteSampleEvent")
                        Try
                            '' First get all the SampleRowIDs for the SampleEvent being deleted:
                            '' Create a connection to query for the SampleRowIDs, AttributeDataIDs based on SampleEventGuid
                            Using SampleEventCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand
                                ' The timeout is in seconds and applies to each statement the
                                ' shared command runs.
                                SampleEventCommand.CommandTimeout = 600
                                With SampleEventCommand
                                    .Connection = DeleteConnection
                                    .Transaction = trans
                                    .Parameters.Add(New SqlClient.SqlParameter("@SampleEvent_GUID", SqlDbType.UniqueIdentifier))
                                    .Parameters(0).Value = sampleEventGuid
                                End With
                                DeletedSampleEventRowIDs = ""
                                DeletedSampleDataRowIDs = ""
                                DeletedAttributeDataRowIDs = ""
                                DeletedAttributeRowIDs = ""

                                SampleEventCommand.CommandText = "SELECT SampleData_SampleRow_ID FROM SampleData WHERE SampleData_SampleEvent_GUID = @SampleEvent_GUID"

                                ' Each SampleData row appends its SampleRow ID and a comma, so IDs
                                ' 5, 7 and 5 give "5,7,5,".
                                Dim sampleRows As SqlDataReader = SampleEventCommand.ExecuteReader()
                                While sampleRows.Read
                                    DeletedSampleEventRowIDs += sampleRows("SampleData_SampleRow_ID").ToString & ","
                                End While
                                ' The reader must be closed before the next ExecuteReader, because
                                ' a SqlConnection allows only one open reader unless multiple
                                ' active result sets are enabled.
                                sampleRows.Close()

                                ' Split and Distinct drop duplicate IDs, and the trailing comma
                                ' yields one empty entry. So "5,7,5," becomes 5, 7 and an empty
                                ' entry, and DeletedSampleDataRowIDs becomes "5,7,,". With no
                                ' SampleData rows, the list becomes just ",".
                                For Each sdri As String In DeletedSampleEventRowIDs.Split(",").Distinct
                                    DeletedSampleDataRowIDs += sdri & ","
                                    ' The empty entry from the trailing comma is skipped, so no
                                    ' lookup runs with an empty ID.
                                    If Not sdri = "" Then
                                        SampleEventCommand.CommandText = "SELECT AttributeData_DataRow_ID FROM AttributeData" &
                                                                         " WHERE AttributeData_SampleRow_ID = @SampleRow_ID"
                                        ' The command is reused on every loop pass, so the
                                        ' parameter is added on the first pass and only its value
                                        ' is replaced afterwards.
                                        If SampleEventCommand.Parameters.Contains("@SampleRow_ID") Then
                                            SampleEventCommand.Parameters("@SampleRow_ID").Value = sdri
                                        Else
                                            SampleEventCommand.Parameters.AddWithValue("@SampleRow_ID", sdri)
                                        End If
                                        Dim DeletedAttributeData As SqlDataReader = SampleEventCommand.ExecuteReader()
                                        While DeletedAttributeData.Read
                                            DeletedAttributeDataRowIDs += DeletedAttributeData("AttributeData_DataRow_ID").ToString & ","
                                        End While

                                        ' Closed on each pass for the same one-open-reader reason,
                                        ' before the next lookup runs.
                                        DeletedAttributeData.Close()
                                    End If
                                Next

                                '' Get the attributeRows for each attributeData Row
                                For Each adri As String In DeletedAttributeDataRowIDs.Split(",").Distinct
                                    ' DeletedAttributeRowIDs becomes the distinct set of the
                                    ' AttributeData_DataRow_ID values gathered above, built the
                                    ' same way with a trailing empty entry. Both the AttributeData
                                    ' delete and the AttributeRow delete use this list.
                                    DeletedAttributeRowIDs += adri & ","
                                Next


                                '' The Sample Row table should take care of deleting specimens

                                ' Run a 'tree' delete (by sequentially deleting the children and eventually the parent)
                                Try
                                    ' delete all AttributeData rows for this SampleEvent
                                    SampleEventCommand.CommandText = "DELETE FROM AttributeData WHERE AttributeData_DataRow_ID in (" &
                                                                     DeletedAttributeRowIDs.TrimEnd(",") & ")"
                                    ' TrimEnd removes every trailing comma, so "5,7,," becomes
                                    ' "5,7". The guard skips the statement when the list is empty
                                    ' or only ",", which is what an event without such rows
                                    ' produces, since IN () would be invalid SQL.
                                    If Not DeletedAttributeRowIDs = "" And Not DeletedAttributeRowIDs = "," Then _
                                        SampleEventCommand.ExecuteNonQuery()

                                    ' delete all AttributeRow rows for this SampleEvent
                                    SampleEventCommand.CommandText = "DELETE FROM AttributeRow WHERE AttributeRow_ID in (" &
                                                                     DeletedAttributeRowIDs.TrimEnd(",") & ")"
                                    If Not DeletedAttributeRowIDs = "" And Not DeletedAttributeRowIDs = "," Then _
                                        SampleEventCommand.ExecuteNonQuery()

                                    ' delete all SampleData rows for this SampleEvent
                                    SampleEventCommand.CommandText = "DELETE FROM SampleData WHERE SampleData_SampleRow_ID IN (" &
                                                                     DeletedSampleDataRowIDs.TrimEnd(",") & ")"
                                    ' The SampleData and SampleRow deletes both use the SampleRow
                                    ' ID list from the first query, after the attribute rows are
                                    ' gone.
                                    If Not DeletedSampleDataRowIDs = "" And Not DeletedSampleDataRowIDs = "," Then _
                                        SampleEventCommand.ExecuteNonQuery()

                                    ' delete all SampleRow rows for this SampleEvent (will delete Specimens through cascade deletion too)
                                    ' TreeIDs are not deleted because they are not owned by this SampleEvent
                                    SampleEventCommand.CommandText = "DELETE FROM SampleRow WHERE SampleRow_ID IN (" &
                                                                     DeletedSampleDataRowIDs.TrimEnd(",") & ")"
                                    If Not DeletedSampleDataRowIDs = "" And Not DeletedSampleDataRowIDs = "," Then _
                                        SampleEventCommand.ExecuteNonQuery()
                                Catch ex As Exception
                                    ' bln is reset and the error rethrown, so the outer Catch
                                    ' rolls back the whole transaction.
                                    bln = False
                                    Throw
                                End Try
                            End Using
                            ' Commit runs only when every delete succeeded, and bln is set True
                            ' only after it, so a failed commit still returns False.
                            trans.Commit()
                            bln = True
                        Catch ex As Exception
                            ' The rollback undoes any delete that ran before the failure.
                            trans.Rollback()
                            LogExceptionInFunction(ex, False)
                        End Try
                    End Using
                    DeleteConnection.Close()
                End Using
            Catch ex As Exception
                ' Catches errors from opening the connection or starting the transaction, and
                ' anything thrown by Rollback.
                LogExceptionInFunction(ex, False)
            End Try
            Return bln
        End Function

        ''' <summary>
        ''' Leaves _dataset, _sqlDatabaseInformation and _ProtocolDataInstance unset; only the
        ''' masterspeciesfile field initializer runs.
        ''' </summary>
        Protected Sub New()
        End Sub

        ''' <summary>
        ''' Stores the database info, creates an empty dataset and a PMDataInstance on the same
        ''' database info, and fills the dataset for the given registration unit only when loadData
        ''' is True. Errors are logged and swallowed, so a failure can leave an instance that exists
        ''' but is not fully set up.
        ''' </summary>
        Public Sub New(SqlDatabaseInformation As IDatabaseInfoObject, RegistrationUnit As PELTALINDataSet.RegistrationUnitRow, Optional loadData As Boolean = True)
            Try
                _sqlDatabaseInformation = SqlDatabaseInformation
                _dataset = New PELTALINDataSet()
                _ProtocolDataInstance = New PMDataInstance(SqlDatabaseInformation)
                If loadData Then FillDataset(RegistrationUnit)
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        Public Function GetPermissions() As UserAccessLevel Implements IDataInstance.GetPermissions
            ' Permissions come straight from the database info object supplied at construction.
            Return _sqlDatabaseInformation.GetPermissions()
        End Function

    End Class
End Namespace
