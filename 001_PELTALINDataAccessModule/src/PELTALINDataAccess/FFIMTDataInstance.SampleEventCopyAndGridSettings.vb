' Copies one sample event's stored data into a newly created sample event inside a single SQL
' transaction, and saves grid layout settings. For each protocol method, the sample attribute rows
' of the old event get fresh keys and are inserted under the new event. For two fixed methods the
' method attribute rows follow, re-pointed to the new sample keys through an old-to-new lookup.
' The protocol links of the old event are then copied. Audit entries are written along the way
' when requested. Any exception rolls the whole copy back and is rethrown, while the grid settings
' save reports failure through its Boolean result.
Imports System.IO
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports System.Data
Imports System.Data.SqlClient


Namespace PELTALINDataAccess


    Partial Public Class FFIMTDataInstance
        Implements IDataInstance


#Region "   Member Variables"

#End Region


#Region "   Member Functions"

        ''' <summary>
        ''' Walks every method row in the protocol data set, reads the old event's rows through a
        ''' per-method table adapter, inserts copies one row at a time on a shared connection and
        ''' transaction, then commits once at the end.
        ''' </summary>
        Public Sub CopyPreviousSampleEventData(oldRow As PELTALINDataSet.SampleEventRow, newSampleEventRow As PELTALINDataSet.SampleEventRow, Optional auditingEnabled As Boolean = False, Optional auditDate As Date? = Nothing) Implements IDataInstance.CopyPreviousSampleEventData 'Throws Sql exceptions
            Dim _pmDataView As New DataView(ProtocolDataInstance.DataSet.Method)
            Using _sqlConnect As New SqlConnection(Me.ConnectionString)
                _sqlConnect.Open()

                Using _sqlTrans As SqlTransaction = _sqlConnect.BeginTransaction("CopyPreviousSampleEventData") 'Throws SqlException


                    Try
                        Dim sqlAudit As SqlAuditLog = Nothing

                        Dim sqlAuditConnect As IDbConnection = Nothing
                        Dim auditDateToPass As Date
                        ' One timestamp, the caller's or the current UTC time, is stamped on every
                        ' created/modified field and audit entry, so all copied rows share the
                        ' same time.
                        If auditDate Is Nothing Then auditDateToPass = Date.UtcNow Else auditDateToPass = auditDate.Value
                        ' sqlAudit stays Nothing unless auditing is on, and it is only used inside
                        ' the auditingEnabled branches below.
                        If auditingEnabled Then sqlAudit = New SqlAuditLog(Me)


                        Dim UserName As String = (System.Environment.UserDomainName & "\" & System.Environment.UserName)

                        ' Bookkeeping columns named here are skipped when logging audit entries,
                        ' so only data columns are audited.
                        Dim sampleDataCorePropertyNames As New HashSet(Of String)({"SampleData_CreatedBy", "SampleData_CreatedDate", "SampleData_ModifiedBy", "SampleData_ModifiedDate"})
                        Dim attributeDataCorePropertyNames As New HashSet(Of String)({"AttributeData_CreatedBy", "AttributeData_CreatedDate", "AttributeData_ModifiedBy", "AttributeData_ModifiedDate"})
                        For Each RowIn As DataRowView In _pmDataView
                            Dim _instancePMRow As PMDataSet.MethodRow = RowIn.Row

                            ' Adapter holding the old event's data for this method; methods with
                            ' no sample attribute rows for the old event are skipped entirely.
                            Dim _peltalinAdpt = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, _instancePMRow, oldRow, Me)
                            If _peltalinAdpt.SampleAttributeDataTable.Rows.Count > 0 Then

                                Dim newPELTALINAdpt = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, _instancePMRow, newSampleEventRow, Me)

                                ' DataView.ToTable makes a separate copy, so rewriting keys below
                                ' does not alter the old adapter's table.
                                Dim sampleAttributeDataTable As DataTable = New DataView(_peltalinAdpt.SampleAttributeDataTable).ToTable
                                Dim sampleAttributeDataAdapter As SqlDataAdapter = newPELTALINAdpt.SampleAttributeDataAdapter

                                ' Maps each old sample key to its replacement so method attribute
                                ' rows can later be re-pointed at the copied samples.
                                Dim oldSampleIDToNewSampleIDLookUpTable As New Dictionary(Of Guid, Guid)

                                ' The insert command's own connection is remembered (and opened if
                                ' closed) before being swapped for the transaction's connection,
                                ' so the inserts join the transaction; it is put back after the
                                ' loop.
                                sqlAuditConnect = sampleAttributeDataAdapter.InsertCommand.Connection
                                If sqlAuditConnect.State = ConnectionState.Closed Then sqlAuditConnect.Open()
                                sampleAttributeDataAdapter.InsertCommand.Connection = _sqlConnect
                                sampleAttributeDataAdapter.InsertCommand.Transaction = _sqlTrans

                                For Each RowOfData As DataRow In sampleAttributeDataTable.Rows
                                    Dim newGuid As Guid = Guid.NewGuid

                                    ' Dictionary.Add throws on a repeated old key, which aborts
                                    ' and rolls back the whole copy.
                                    oldSampleIDToNewSampleIDLookUpTable.Add(RowOfData(SampleDataPrimaryKeyName), newGuid)

                                    ' The new key is also written as the original GUID, and the
                                    ' row is re-parented to the new sample event.
                                    RowOfData(SampleDataPrimaryKeyName) = newGuid
                                    RowOfData("SampleData_Original_GUID") = newGuid
                                    RowOfData("SampleData_SampleEvent_GUID") = newSampleEventRow.SampleEvent_GUID

                                    ' Team and person columns are blanked when present, so the
                                    ' copy does not inherit who collected or entered the old data.
                                    If sampleAttributeDataTable.Columns.Contains("FieldTeam") Then RowOfData("FieldTeam") = ""
                                    If sampleAttributeDataTable.Columns.Contains("EntryTeam") Then RowOfData("EntryTeam") = ""
                                    If sampleAttributeDataTable.Columns.Contains("CollectedBy") Then RowOfData("CollectedBy") = ""
                                    If sampleAttributeDataTable.Columns.Contains("EnteredVerifBy") Then RowOfData("EnteredVerifBy") = ""

                                    'Added so the file size modified can be set properly.
                                    RowOfData("SampleData_CreatedBy") = UserName
                                    RowOfData("SampleData_CreatedDate") = auditDateToPass
                                    RowOfData("SampleData_ModifiedBy") = UserName
                                    RowOfData("SampleData_ModifiedDate") = auditDateToPass

                                    ' SetAdded only works on an Unchanged row, hence AcceptChanges
                                    ' first; the Added state makes the adapter issue an INSERT
                                    ' rather than an UPDATE.
                                    RowOfData.AcceptChanges()
                                    RowOfData.SetAdded()

                                    ' Passing a one-row array makes each row insert immediately,
                                    ' before its audit entries are logged.
                                    Dim rowsToUpdate(0) As DataRow
                                    rowsToUpdate(0) = RowOfData

                                    sampleAttributeDataAdapter.Update(rowsToUpdate)

                                    If auditingEnabled Then

                                        For Each col As DataColumn In sampleAttributeDataTable.Columns
                                            Dim propName As String = col.ColumnName
                                            If Not sampleDataCorePropertyNames.Contains(propName) Then
                                                ' Each non-bookkeeping column is logged with Nothing
                                                ' as the old value and the copied value as the new
                                                ' one.
                                                sqlAudit.LogSampleAttribute(_sqlTrans, newSampleEventRow, _instancePMRow, propName, auditDateToPass, Nothing, RowOfData(col))
                                            End If
                                        Next

                                    End If
                                Next
                                ' Restores the insert command's earlier connection and clears the
                                ' transaction, so the adapter can be used outside this copy.
                                sampleAttributeDataAdapter.InsertCommand.Transaction = Nothing
                                sampleAttributeDataAdapter.InsertCommand.Connection = CType(sqlAuditConnect, SqlConnection)
                                ' Merging keeps the new adapter's in-memory table in step with the
                                ' database. AcceptChanges marks the merged rows Unchanged so a
                                ' later update will not insert them again.
                                newPELTALINAdpt.SampleAttributeDataTable.Merge(sampleAttributeDataTable)

                                newPELTALINAdpt.SampleAttributeDataTable.AcceptChanges()

                                'This part may no longer be needed RemalNeeded as method attributes are no longer dependent on the batch tables.  We think.....
                                If _instancePMRow.Method_GUID = New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea") Or _instancePMRow.Method_GUID = New Guid("393A5918-21AB-4380-8150-3259F777409C") Then

                                    ' Method attribute rows are copied only for the two method
                                    ' GUIDs tested above, using the same connection swap and
                                    ' row-by-row insert as the sample rows.
                                    Dim methodAttributeDataTable As DataTable = New DataView(_peltalinAdpt.MethodAttributeDataTable).ToTable
                                    Dim methodAttributeDataAdapter As SqlDataAdapter = newPELTALINAdpt.MethodAttributeDataAdapter

                                    sqlAuditConnect = methodAttributeDataAdapter.InsertCommand.Connection
                                    If sqlAuditConnect.State = ConnectionState.Closed Then sqlAuditConnect.Open()
                                    methodAttributeDataAdapter.InsertCommand.Connection = _sqlConnect
                                    methodAttributeDataAdapter.InsertCommand.Transaction = _sqlTrans

                                    For Each RowOfData As DataRow In methodAttributeDataTable.Rows
                                        Dim newID As Guid = Guid.NewGuid
                                        ' Each attribute row gets a new key (also used as its
                                        ' original GUID), and its IsVerified flag is reset to 0
                                        ' when the column exists.
                                        RowOfData.Item(AttributePrimaryKeyName) = newID
                                        RowOfData.Item("AttributeData_Original_GUID") = newID
                                        If methodAttributeDataTable.Columns.Contains("IsVerified") Then RowOfData.Item("IsVerified") = 0


                                        ' Re-points the row to the copied sample; an attribute
                                        ' whose sample was not among the copied rows raises
                                        ' KeyNotFoundException and rolls everything back.
                                        RowOfData(AttributeSampleForeignKeyName) = oldSampleIDToNewSampleIDLookUpTable(RowOfData(AttributeSampleForeignKeyName))

                                        'Added so the file size modified can be set properly.
                                        RowOfData("AttributeData_CreatedBy") = UserName
                                        RowOfData("AttributeData_CreatedDate") = auditDateToPass
                                        RowOfData("AttributeData_ModifiedBy") = UserName
                                        RowOfData("AttributeData_ModifiedDate") = auditDateToPass

                                        RowOfData.AcceptChanges()
                                        RowOfData.SetAdded()

                                        Dim rowsToUpdate(0) As DataRow
                                        rowsToUpdate(0) = RowOfData

                                        methodAttributeDataAdapter.Update(rowsToUpdate)
                                        If auditingEnabled Then

                                            ' The AttributeRowGuidField value, as text, identifies
                                            ' the attribute in each audit entry for this row.
                                            Dim attributeValue As String = RowOfData(AttributeRowGuidField).ToString
                                            For Each col As DataColumn In methodAttributeDataTable.Columns
                                                Dim propName As String = col.ColumnName
                                                If Not attributeDataCorePropertyNames.Contains(propName) Then
                                                    sqlAudit.LogMethodAttribute(_sqlTrans, newSampleEventRow, _instancePMRow, attributeValue, propName, auditDateToPass, Nothing, RowOfData(col))
                                                End If
                                            Next

                                        End If
                                    Next
                                    methodAttributeDataAdapter.InsertCommand.Transaction = Nothing
                                    methodAttributeDataAdapter.InsertCommand.Connection = CType(sqlAuditConnect, SqlConnection)
                                    newPELTALINAdpt.MethodAttributeDataTable.Merge(methodAttributeDataTable)
                                    newPELTALINAdpt.MethodAttributeDataTable.AcceptChanges()
                                End If


                            End If

                        Next

                        ' The protocol adapter is bound to the same connection and transaction, so
                        ' the link rows commit or roll back with the data rows.
                        Dim _protocolTa As New PELTALINDataSetTableAdapters.MM_SampleEvent_ProtocolTableAdapter()
                        _protocolTa.Connection = _sqlConnect
                        _protocolTa.SetTransaction(_sqlTrans)

                        Dim sampleEventProtoView As New DataView(_dataset.MM_SampleEvent_Protocol)
                        ' Selects the links of the old sample event; each copy is re-parented to
                        ' the new event before merging.
                        sampleEventProtoView.RowFilter = Utilities.DataViewTools.GetFilterStringByGuid(_dataset.MM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn.ColumnName, oldRow.SampleEvent_GUID)
                        Dim sampleEventProtoTable As DataTable = sampleEventProtoView.ToTable()
                        For Each RowOfData As DataRow In sampleEventProtoTable.Rows
                            RowOfData("MM_SampleEvent_GUID") = newSampleEventRow.SampleEvent_GUID
                        Next
                        _dataset.MM_SampleEvent_Protocol.Merge(sampleEventProtoTable)
                        ' Update runs over the whole MM_SampleEvent_Protocol table, so any other
                        ' pending changes in it are written in this transaction as well.
                        _protocolTa.Update(_dataset.MM_SampleEvent_Protocol)

                        ' Commit happens only after every method and the protocol links succeed;
                        ' any exception lands in the handler, which rolls back, logs and rethrows
                        ' to the caller.
                        _sqlTrans.Commit()

                    Catch ex As Exception
                        _sqlTrans.Rollback()
                        LogExceptionInFunction(ex, False)
                        Throw
                    End Try
                End Using

                _sqlConnect.Close()
            End Using
        End Sub

#Region "   DataGridViewSettings"
        ''' <summary>
        ''' Writes pending grid settings changes in three passes (deleted, then added, then modified
        ''' rows) inside one transaction, and returns whether the commit went through.
        ''' </summary>
        Public Function UpdateDataGridViewSettings() As Boolean Implements IDataInstance.UpdateDataGridViewSettings
            Dim temp As Boolean
            Dim _datagridViewTA As New PELTALINDataSetTableAdapters.DataGridViewSettingsTableAdapter
            Try

                Using _sqlConnect As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    _datagridViewTA.Connection = _sqlConnect
                    _sqlConnect.Open()
                    Using _sqlTrans As SqlTransaction = _sqlConnect.BeginTransaction("UpdateDataGridViewSettings")
                        _datagridViewTA.SetTransaction(_sqlTrans)
                        Try

                            Try
                                ' Each pass catches DBConcurrencyException on its own and logs it
                                ' silently, so a concurrency failure in one pass does not stop the
                                ' later passes or the commit.
                                _datagridViewTA.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            Catch ex As DBConcurrencyException
                                'This happens every time so just swallow it.............
                                LogSilentExceptionInFunction(ex, False)
                            End Try
                            Try
                                _datagridViewTA.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Added))
                            Catch ex As DBConcurrencyException
                                LogSilentExceptionInFunction(ex, False)
                            End Try
                            Try
                                _datagridViewTA.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            Catch ex As DBConcurrencyException
                                LogSilentExceptionInFunction(ex, False)
                            End Try


                            ' AcceptChanges runs only after a successful commit; on rollback the
                            ' rows keep their pending states, so a later call can try them again.
                            _sqlTrans.Commit()
                            _dataset.DataGridViewSettings.AcceptChanges()
                        Catch ex As Exception
                            _sqlTrans.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using
                ' False is returned when the inner block rolled back or when an exception
                ' escapes to the outer handler.
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
            Return temp
        End Function
#End Region

        'This returns a formated batch number for the sample.
        Private Overloads Shared Function GetBatchNum(ByVal start_number As Integer?, ByVal increment_by As Integer?, i As Integer) As String
            'This returns a padded batch number for the sample.
            'We need to figure out the batch number we want to insert.
            Dim Temp As String
            Dim TempInt As Integer?
            Temp = "00"
            ' With start 1, increment 2 and i = 3 this gives 7, and the line below pads "007" to
            ' "007". If either nullable is Nothing the sum is Nothing and .Value throws.
            TempInt = start_number + (i * increment_by)
            ' Keeps the last three characters, so values under 10 get two leading zeros and 10 to
            ' 99 get one. For 1234 the result is "234".
            Return Microsoft.VisualBasic.Right(Temp & TempInt.Value, 3)
        End Function

#End Region

    End Class

End Namespace
