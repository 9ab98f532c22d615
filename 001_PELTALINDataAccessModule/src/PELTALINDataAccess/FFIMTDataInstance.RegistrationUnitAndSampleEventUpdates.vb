' Saves registration unit and sample event data to SQL Server as part of the shared
' FFIMTDataInstance class. Registration unit rows arrive as a typed table, and only their added
' and modified rows are written. Deleting a registration unit runs a fixed chain of DELETE
' statements that clears dependent rows before the rows they reference. Sample event changes are
' read from the class's own _dataset across three tables. They are ordered so that link rows are
' removed before their sample events, and sample events are inserted before their link rows, with
' optional audit logging. Each method opens its own connection, works in one named transaction,
' accepts in-memory changes only after commit, logs exceptions through ExceptionHandling and
' reports success as a Boolean.
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Namespace PELTALINDataAccess
Partial Public Class FFIMTDataInstance
    Implements IDataInstance

    'This is a partial definition.  The rest of this class can be found in the other FFIMTDataInstance files.

#Region "Property Variables"

#End Region

#Region "DataSet Save/Get Methods"

    ''' <summary>
    ''' Writes pending inserts and updates of the given table through a typed table adapter, using
    ''' the connection string passed in rather than the instance's own. Rows in the Deleted state
    ''' are never selected, so they stay pending in the table. The method returns True only when
    ''' both adapter calls and the commit succeed; any failure is logged and yields False.
    ''' </summary>
    Private Function UpdateRegistrationUnit(ByVal RegistrationUnitDataTable As PELTALINDataSet.RegistrationUnitDataTable, ByVal ConnectionString As String) As Boolean Implements IDataInstance.UpdateRegistrationUnit

        Dim RegistrationUnitTableAdapt As New PELTALINDataSetTableAdapters.RegistrationUnitTableAdapter

        ' Stays False unless the flow reaches the assignment after both Using blocks close, so a
        ' failure to connect or to begin the transaction also returns False.
        Dim res As Boolean

        Try
            Using connection As New System.Data.SqlClient.SqlConnection(ConnectionString)
                ' The adapter must use this same connection so that SetTransaction can bind its
                ' commands to the transaction begun on it.
                RegistrationUnitTableAdapt.Connection = connection

                connection.Open()
                Using transaction As System.Data.SqlClient.SqlTransaction = connection.BeginTransaction("UpdateRegistrationUnit")
                    RegistrationUnitTableAdapt.SetTransaction(transaction)

                    Try

                        ' Added rows go first, then modified ones. For example, a table with two
                        ' new rows and one edited row produces two Update calls, and the second
                        ' sends just the edited row.
                        RegistrationUnitTableAdapt.Update(RegistrationUnitDataTable.Select(Nothing, Nothing, DataViewRowState.Added))
                        RegistrationUnitTableAdapt.Update(RegistrationUnitDataTable.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                        transaction.Commit()
                        ' AcceptChanges runs only after the commit, so if the commit throws, the
                        ' rows keep their Added and Modified states and can be sent again.
                        RegistrationUnitDataTable.AcceptChanges()

                    Catch ex As Exception
                        ' Rolling back here undoes whichever of the two adapter calls already
                        ' reached the database before the failure.
                        transaction.Rollback()

                        ExceptionHandling.LogExceptionInFunction(ex, False)
                        ' Returns straight out of both Using blocks, which still dispose the
                        ' transaction and the connection on the way out.
                        Return False

                    End Try

                End Using

            End Using

            res = True
        Catch ex As Exception
            ' Reached when the connection cannot be opened or the transaction cannot be begun; res
            ' is still False at this point.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

        Return res

    End Function

    ''' <summary>
    ''' Deletes a single Registration Unit from the database by ID.
    ''' </summary>
    ''' <param name="RegistrationUnitGUID">Registration Unit ID</param>
    ''' <returns>Boolean value if successful</returns>
    ''' <remarks></remarks>
    Public Function DeleteRegistrationUnit(ByVal RegistrationUnitGUID As Guid) As Boolean Implements IDataInstance.DeleteRegistrationUnit
        ' Set to True only after the commit, so every failure path leaves it False.
        Dim Result As Boolean = False

        Try
            ' Uses the instance's own connection string, unlike UpdateRegistrationUnit, which
            ' takes one as an argument.
            Using Connection As New System.Data.SqlClient.SqlConnection(Me.ConnectionString)
                Connection.Open()
                ' Every statement below runs in this one transaction. If any of them throws, the
                ' transaction is disposed uncommitted, which rolls the whole cascade back, so the
                ' database never keeps a partial deletion.
                Using Transaction As SqlClient.SqlTransaction = Connection.BeginTransaction("DeleteRegistrationUnit")
                    Using oCmd As New SqlCommand
                        With oCmd
                            .Connection = Connection
                            .Transaction = Transaction

                            ' Candidate plots are removed both when tied directly to the
                            ' registration unit and when tied to one of its project units.
                            .CommandText = "DELETE FROM CandidatePlot WHERE CandidatePlot_RegistrationUnitGUID = @RegistrationUnit_GUID " _
                            & "OR CandidatePlot_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                            ' The single parameter is added once and stays on the command while
                            ' only CommandText changes, so every later statement can refer to
                            ' @RegistrationUnit_GUID without re-adding it.
                            .Parameters.Add(New SqlParameter("@RegistrationUnit_GUID", SqlDbType.UniqueIdentifier))
                            .Parameters.Item(0).Value = RegistrationUnitGUID
                            .ExecuteNonQuery()

                            ' Metadata of the unit's project units is removed here because the
                            ' ProjectUnit rows are deleted further down.
                            .CommandText = "DELETE FROM MetaData WHERE MetaData_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                            .ExecuteNonQuery()

                            ' For every method in the protocol dataset, the method-specific
                            ' attribute and sample tables are cleared. The table names come from
                            ' _ProtocolDataInstance and are concatenated into the SQL, since a
                            ' parameter cannot name a table.
                            For Each method As PMDataSet.MethodRow In _ProtocolDataInstance.DataSet.Method
                                'delete for Plots
                                Dim SampleTableName As String = _ProtocolDataInstance.GetDataBaseSampleTableName(method)
                                Dim AttributeTableName As String = _ProtocolDataInstance.GetDataBaseAttributeTableName(method)

                                ' Attribute rows are deleted before their sample rows because they
                                ' are found through the sample table's key column; with the sample
                                ' rows gone, this subquery would match nothing. Sample events in
                                ' scope are those on plots owned by the unit or linked to one of
                                ' its project units.
                                .CommandText = "DELETE FROM " & AttributeTableName & " WHERE " & AttributeSampleForeignKeyName & " IN (SELECT " & AttributeSampleForeignKeyName & " FROM " & SampleTableName & " WHERE SampleData_SampleEvent_GUID IN " _
                                                & "(SELECT SampleEvent_GUID FROM SampleEvent WHERE SampleEvent_Plot_GUID IN " _
                                                & "(SELECT MacroPlot_GUID FROM MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR SampleEvent_Plot_GUID IN (SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID))))"
                                .ExecuteNonQuery()


                                .CommandText = "DELETE FROM " & SampleTableName & " WHERE SampleData_SampleEvent_GUID IN " _
                                                & "(SELECT SampleEvent_GUID FROM SampleEvent WHERE SampleEvent_Plot_GUID IN " _
                                                & "(SELECT MacroPlot_GUID FROM MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR SampleEvent_Plot_GUID IN (SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)))"
                                .ExecuteNonQuery()


                            Next

                            ' Both link tables that reference SampleEvent are emptied for the
                            ' in-scope events before the SampleEvent rows themselves are deleted.
                            .CommandText = "DELETE FROM MM_SampleEvent_Protocol WHERE MM_SampleEvent_GUID IN (SELECT SampleEvent_GUID FROM SampleEvent WHERE SampleEvent_Plot_GUID IN (SELECT MacroPlot_GUID FROM MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR SampleEvent_Plot_GUID IN (SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)))"
                            .ExecuteNonQuery()

                            .CommandText = "DELETE FROM MM_MonitoringStatus_SampleEvent WHERE MM_SampleEvent_GUID IN (SELECT SampleEvent_GUID FROM SampleEvent WHERE SampleEvent_Plot_GUID IN (SELECT MacroPlot_GUID FROM MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR SampleEvent_Plot_GUID IN (SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)))"
                            .ExecuteNonQuery()

                            ' Uses the same plot scope as the statements above, so the events
                            ' whose sample data and link rows were just cleared are the ones
                            ' removed here.
                            .CommandText = "DELETE FROM SampleEvent WHERE SampleEvent_Plot_GUID IN (SELECT MacroPlot_GUID FROM MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR SampleEvent_Plot_GUID IN (SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID))"
                            .ExecuteNonQuery()

                            ' A second pass on the same link table, this time keyed by the
                            ' monitoring statuses of the unit's project units. It removes link
                            ' rows whose sample event lay outside the plot scope but whose status
                            ' is about to be deleted.
                            .CommandText = "DELETE FROM MM_MonitoringStatus_SampleEvent WHERE MM_MonitoringStatus_GUID IN (SELECT MonitoringStatus_GUID FROM MonitoringStatus WHERE MonitoringStatus_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID))"
                            .ExecuteNonQuery()

                            ' Monitoring statuses can go only now, after every link row pointing
                            ' at them has been removed.
                            .CommandText = "DELETE FROM MonitoringStatus WHERE MonitoringStatus_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                            .ExecuteNonQuery()

                            ' Plot link rows are removed before MacroPlot, which they reference.
                            ' The plots are listed first, in the same batch: a parameterized batch
                            ' runs through sp_executesql, which drops the temporary table at its end.
                            .CommandText = "SELECT MacroPlot_GUID INTO #RegistrationUnitMacroPlot FROM MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID OR MacroPlot_GUID IN (SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)); " _
                            & "DELETE FROM MM_ProjectUnit_MacroPlot WHERE MM_MacroPlot_GUID IN (SELECT MacroPlot_GUID FROM #RegistrationUnitMacroPlot); " _
                            & "DELETE FROM MacroPlot WHERE MacroPlot_GUID IN (SELECT MacroPlot_GUID FROM #RegistrationUnitMacroPlot); DROP TABLE #RegistrationUnitMacroPlot"
                            ' The temporary table captures the plot list while the link rows still
                            ' exist. Deleting the links first would empty the subquery that finds
                            ' linked plots, and those plots would then be missed.
                            .ExecuteNonQuery()
                            ' Clears any remaining plot links of the unit's project units, so that
                            ' no link row points at the ProjectUnit rows deleted next.
                            .CommandText = "DELETE FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                            .ExecuteNonQuery()

                            ' Project units are deleted only after their candidate plots,
                            ' metadata, monitoring statuses and plot links are gone.
                            .CommandText = "DELETE FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID"
                            .ExecuteNonQuery()

                            ' The species link table is cleared from both sides, first by the
                            ' unit's local species and then by its pick lists, before either
                            ' parent table is emptied.
                            .CommandText = "DELETE FROM MM_LocalSpecies_SpeciesPickList WHERE MM_LocalSpecies_GUID IN (SELECT LocalSpecies_GUID FROM LocalSpecies WHERE LocalSpecies_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                            .ExecuteNonQuery()

                            .CommandText = "DELETE FROM MM_LocalSpecies_SpeciesPickList WHERE MM_SpeciesPickList_GUID IN (SELECT SpeciesPickList_GUID FROM SpeciesPickList WHERE SpeciesPickList_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                            .ExecuteNonQuery()

                            ' Pick lists and local species can be deleted in either order here,
                            ' because their shared link rows are already gone.
                            .CommandText = "DELETE FROM SpeciesPickList WHERE SpeciesPickList_RegistrationUnitGUID = @RegistrationUnit_GUID"
                            .ExecuteNonQuery()

                            .CommandText = "DELETE FROM LocalSpecies WHERE LocalSpecies_RegistrationUnitGUID = @RegistrationUnit_GUID"
                            .ExecuteNonQuery()

                            .CommandText = "DELETE FROM AuxSpecies WHERE AuxSpecies_RegistrationUnitGUID = @RegistrationUnit_GUID"
                            .ExecuteNonQuery()

                            ' The registration unit row itself is removed last, after every table
                            ' in this chain that points at it.
                            .CommandText = "DELETE FROM RegistrationUnit WHERE RegistrationUnit_GUID = @RegistrationUnit_GUID"
                            .ExecuteNonQuery()

                        End With
                    End Using
                    ' Commit sits outside the command's Using block but inside the transaction's,
                    ' so it runs only when all statements finished without throwing.
                    Transaction.Commit()
                    Result = True
                End Using
                Connection.Close()
            End Using

        Catch ex As Exception
            ' Logs and swallows the exception; the transaction was already rolled back when it was
            ' disposed on the way out.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

        Return Result

    End Function


    ''' <summary>
    ''' Sends pending deletes, inserts and updates of SampleEvent and its two link tables from
    ''' _dataset in one transaction. The import flag keeps caller-supplied CreatedBy and ModifiedBy
    ''' stamps. auditingEnabled writes per-column entries through SqlAuditLog in the same
    ''' transaction, and auditDate fixes the timestamp used for both the stamps and the audit
    ''' entries. The method returns False after a rollback on any failure during the writes, while
    ''' errors opening the connection or starting the transaction propagate to the caller.
    ''' </summary>
    Public Function UpdateSampleEvent(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Date? = Nothing) As Boolean Implements IDataInstance.UpdateSampleEvent
        'Set up Table Adapters
        Dim sampleEventTableAdapt As New PELTALINDataSetTableAdapters.SampleEventTableAdapter
        Dim sampleEventProtocolTableAdapt As New PELTALINDataSetTableAdapters.MM_SampleEvent_ProtocolTableAdapter
        Dim sampleEvent_MonitoringStatusTableAdapt As New PELTALINDataSetTableAdapters.MM_MonitoringStatus_SampleEventTableAdapter

        'Set up audit log
        Dim auditLog As SqlAuditLog = Nothing
        Dim auditTransaction As IDbTransaction = Nothing
        Dim auditDateUse As Date
        ' When no auditDate is given, the current UTC time is taken once, so every stamp and audit
        ' entry of this call shares one value. For example, a call that inserts three events gives
        ' all three the same CreatedDate.
        If auditDate Is Nothing Then
            auditDateUse = Date.UtcNow
        Else
            auditDateUse = auditDate.Value
        End If
        If auditingEnabled Then
            ' auditLog stays Nothing when auditing is off, and every use below is guarded by the
            ' same flag.
            auditLog = New SqlAuditLog(Me)
        End If

        Dim currentOSUser As String = Environment.UserDomainName & "\" & Environment.UserName

        'Columns to ignore for auditing purposes
        Dim ignoredColumns As New HashSet(Of String)(New String() _
            {"SampleEvent_CreatedBy", _
            "SampleEvent_CreatedDate", _
            "SampleEvent_ModifiedBy", _
            "SampleEvent_ModifiedDate"})

        'Open connection
        Using connection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
            ' All three adapters share this connection so that one transaction can cover their
            ' writes.
            sampleEventTableAdapt.Connection = connection
            sampleEventProtocolTableAdapt.Connection = connection
            sampleEvent_MonitoringStatusTableAdapt.Connection = connection
            connection.Open()

            'Begin transaction
            Using transaction As SqlTransaction = connection.BeginTransaction("UpdateSampleEvent")
                'Add transaction to table adapters
                sampleEventTableAdapt.SetTransaction(transaction)
                sampleEventProtocolTableAdapt.SetTransaction(transaction)
                sampleEvent_MonitoringStatusTableAdapt.SetTransaction(transaction)

                If auditingEnabled Then
                    ' The audit log writes through this same transaction, so audit rows are
                    ' committed or rolled back together with the data they describe.
                    auditTransaction = transaction
                End If

                ' A failure anywhere in this block rolls back every table and every audit entry
                ' together, and the dataset keeps its pending row states.
                Try
                    'Need order of hierarchy - first order: 1 to ∞ 
                    'Deletes need last order: ∞ to 1


                    '*******************************deleted SampleEvent_Protocol records****************************
                    Dim deletedSampleEventProtocol() As DataRow = _dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted)
                    ' Deleted rows expose only their Original version. The audit therefore reads
                    ' each column's original value and logs it as the old value, with Nothing as
                    ' the new one.
                    If auditingEnabled Then
                        For Each row As PELTALINDataSet.MM_SampleEvent_ProtocolRow In deletedSampleEventProtocol
                            For Each col As DataColumn In _dataset.MM_SampleEvent_Protocol.Columns
                                Dim newColumnName As String = col.ColumnName
                                Dim newData As Object = row(col, DataRowVersion.Original)
                                auditLog.LogSampleEventProtocol(auditTransaction, row, newColumnName, auditDateUse, newData, Nothing)
                            Next
                        Next
                    End If
                    ' Protocol link rows are deleted before the SampleEvent rows they reference.
                    sampleEventProtocolTableAdapt.Update(deletedSampleEventProtocol)



                    '*******************************deleted MM_MonitoringStatus_SampleEvent records****************************
                    Dim deletedMMmonitoringStatus() As DataRow = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)
                    If auditingEnabled Then
                        For Each row As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In deletedMMmonitoringStatus
                            For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                Dim newColumnName As String = col.ColumnName
                                Dim newData As Object = row(col, DataRowVersion.Original)
                                auditLog.LogMonitoringStatusSampleEvent(auditTransaction, row, newColumnName, auditDateUse, newData, Nothing)
                            Next
                        Next
                    End If
                    ' Monitoring status link rows also go before the SampleEvent deletion below.
                    sampleEvent_MonitoringStatusTableAdapt.Update(deletedMMmonitoringStatus)


                    '*******************************deleted SampleEvent records******************************
                    Dim deletedSampleEventRecords() As DataRow = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)
                    If auditingEnabled Then
                        For Each row As PELTALINDataSet.SampleEventRow In deletedSampleEventRecords
                            For Each col As DataColumn In _dataset.SampleEvent.Columns
                                Dim newColumnName As String = col.ColumnName
                                ' The four stamp columns, which this method fills in itself when
                                ' import is False, are skipped in SampleEvent audit entries. The
                                ' two link tables log every column.
                                If Not ignoredColumns.Contains(newColumnName) Then
                                    Dim newData As Object = row(col, DataRowVersion.Original)
                                    auditLog.LogSampleEvent(auditTransaction, row, newColumnName, auditDateUse, newData, Nothing)
                                End If
                            Next
                        Next
                    End If
                    ' SampleEvent deletions go after both link tables, so no link row still
                    ' references a deleted event.
                    sampleEventTableAdapt.Update(deletedSampleEventRecords)


                    '*******************************added SampleEvent records***************************************
                    Dim insertedSampleEvents() As DataRow = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)
                    ' On import, the stamp values already in the rows are kept. Otherwise both the
                    ' creation and the modification stamps are set to the current user and
                    ' auditDateUse.
                    If Not import Then
                        For Each row As PELTALINDataSet.SampleEventRow In insertedSampleEvents
                            row.SampleEvent_CreatedBy = currentOSUser
                            row.SampleEvent_CreatedDate = auditDateUse
                            row.SampleEvent_ModifiedBy = currentOSUser
                            row.SampleEvent_ModifiedDate = auditDateUse
                        Next
                    End If
                    ' New events are inserted before the link rows added below, which may
                    ' reference them.
                    sampleEventTableAdapt.Update(insertedSampleEvents)

                    'Log added rows
                    If auditingEnabled Then
                        ' Inserted rows are logged after the insert, with Nothing as the old value
                        ' and the row's current value as the new one.
                        For Each row As PELTALINDataSet.SampleEventRow In insertedSampleEvents
                            For Each col As DataColumn In _dataset.SampleEvent.Columns
                                Dim newColumnName As String = col.ColumnName
                                If Not ignoredColumns.Contains(newColumnName) Then
                                    auditLog.LogSampleEvent(auditTransaction, row, newColumnName, auditDateUse, Nothing, row(col))
                                End If
                            Next
                        Next
                    End If

                    '*******************************added SampleEvent_Protocol records******************************
                    Dim insertedSampleEventProtocol() As DataRow = _dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Added)
                    ' Runs after the SampleEvent insert, so protocol links can point at events
                    ' added in this same call.
                    sampleEventProtocolTableAdapt.Update(insertedSampleEventProtocol)

                    'Log added rows
                    If auditingEnabled Then
                        For Each row As PELTALINDataSet.MM_SampleEvent_ProtocolRow In insertedSampleEventProtocol
                            For Each col As DataColumn In _dataset.MM_SampleEvent_Protocol.Columns
                                Dim newColumnName As String = col.ColumnName
                                auditLog.LogSampleEventProtocol(auditTransaction, row, newColumnName, auditDateUse, Nothing, row(col))
                            Next
                        Next
                    End If

                    '*******************************added MM_MonitoringStatus_SampleEvent records**************************************
                    Dim insertedMMmonitoringStatus() As DataRow = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)
                    ' Monitoring status links are inserted after their sample events for the same
                    ' reason.
                    sampleEvent_MonitoringStatusTableAdapt.Update(insertedMMmonitoringStatus)

                    'Log added rows
                    If auditingEnabled Then
                        For Each row As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In insertedMMmonitoringStatus
                            For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                Dim newColumnName As String = col.ColumnName
                                auditLog.LogMonitoringStatusSampleEvent(auditTransaction, row, newColumnName, auditDateUse, Nothing, row(col))
                            Next
                        Next
                    End If

                    '*******************************updated SampleEvent records******************************
                    Dim updatedSampleEventRecords() As DataRow = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                    If auditingEnabled Then
                        For Each row As PELTALINDataSet.SampleEventRow In updatedSampleEventRecords
                            For Each col As DataColumn In _dataset.SampleEvent.Columns
                                Dim newColumnName As String = col.ColumnName
                                ' For updates, each column's Original and Current versions are
                                ' compared, and an entry is written only when ValueChanged reports
                                ' a difference. This happens before the modification stamps are
                                ' set below, and those stamp columns are excluded anyway.
                                Dim oldVal As Object = row(col, DataRowVersion.Original)
                                If Not ignoredColumns.Contains(newColumnName) Then
                                    Dim newVal As Object = row(col)
                                    If auditLog.ValueChanged(oldVal, newVal) Then
                                        auditLog.LogSampleEvent(auditTransaction, row, newColumnName, auditDateUse, oldVal, newVal)
                                    End If
                                End If
                            Next
                        Next
                    End If
                    ' When import is False, only the Modified stamps change; CreatedBy and
                    ' CreatedDate keep their stored values.
                    If Not import Then
                        For Each row As PELTALINDataSet.SampleEventRow In updatedSampleEventRecords
                            row.SampleEvent_ModifiedBy = currentOSUser
                            row.SampleEvent_ModifiedDate = auditDateUse
                        Next
                    End If
                    ' Updates run after all deletes and inserts have been sent.
                    sampleEventTableAdapt.Update(updatedSampleEventRecords)


                    '*******************************updated SampleEvent_Protocol records****************************
                    Dim updatedSampleEventProtocol() As DataRow = _dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                    If auditingEnabled Then
                        For Each row As PELTALINDataSet.MM_SampleEvent_ProtocolRow In updatedSampleEventProtocol
                            For Each col As DataColumn In _dataset.MM_SampleEvent_Protocol.Columns
                                Dim newColumnName As String = col.ColumnName
                                Dim oldVal As Object = row(col, DataRowVersion.Original)
                                Dim newVal As Object = row(col)
                                ' Unlike SampleEvent, no columns are excluded here; every changed
                                ' column of a link row is logged.
                                If auditLog.ValueChanged(oldVal, newVal) Then
                                    auditLog.LogSampleEventProtocol(auditTransaction, row, newColumnName, auditDateUse, oldVal, newVal)
                                End If
                            Next
                        Next
                    End If
                    sampleEventProtocolTableAdapt.Update(updatedSampleEventProtocol)

                    '*******************************updated MM_MonitoringStatus_SampleEvent records**************************************
                    Dim updatedMMmonitoringStatus() As DataRow = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                    If auditingEnabled Then
                        For Each row As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In updatedMMmonitoringStatus
                            For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                Dim newColumnName As String = col.ColumnName
                                Dim oldVal As Object = row(col, DataRowVersion.Original)
                                Dim newVal As Object = row(col)
                                If auditLog.ValueChanged(oldVal, newVal) Then
                                    auditLog.LogMonitoringStatusSampleEvent(auditTransaction, row, newColumnName, auditDateUse, oldVal, newVal)
                                End If
                            Next
                        Next
                    End If
                    ' The last write before the commit; any exception up to here still rolls
                    ' everything back.
                    sampleEvent_MonitoringStatusTableAdapt.Update(updatedMMmonitoringStatus)


                    ' AcceptChanges comes only after the commit. It clears the row states in all
                    ' three tables so the next call does not resend them, and deleted rows leave
                    ' the tables at this point.
                    transaction.Commit()
                    'accept changes if submit changes worked
                    _dataset.SampleEvent.AcceptChanges()
                    _dataset.MM_SampleEvent_Protocol.AcceptChanges()
                    _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()

                Catch ex As Exception
                    ' The rollback undoes data and audit entries alike. The dataset rows keep
                    ' their pending states, but any stamps assigned above remain set on those
                    ' rows.
                    transaction.Rollback()
                    ExceptionHandling.LogExceptionInFunction(ex, False)
                    Return False
                End Try


            End Using
        End Using
        ' Reached only when the commit and all three AcceptChanges calls have completed.
        Return True
    End Function

#End Region

End Class
End Namespace
