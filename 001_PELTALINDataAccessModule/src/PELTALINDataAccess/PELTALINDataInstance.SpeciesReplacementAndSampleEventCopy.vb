' Replaces one species GUID with another in stored AttributeData values, copies a previous sample
' event's data into a new event, saves grid-view settings, and formats a three-character number.
' The four replacement functions each run one parameterised UPDATE in their own transaction. They
' differ only in how far the sample rows reach: a method plus a project unit, a macro plot or a
' sample event, or every method attribute of one fixed data type within a registration unit.
' Failures there and in the settings save are logged and reported through the return value. The
' copy routine instead rethrows after rolling back. The database work goes through
' ConnectionString or _sqlDatabaseInformation, and the copy and settings code also reads and
' writes in-memory tables of _dataset and ProtocolDataInstance.
Imports System.Data.SqlClient
Imports System.Text
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.Utilities

Namespace PELTALINDataAccess
    Partial Public Class PELTALINDataInstance
        Implements IDataInstance

        ''' <summary>
        ''' Sets AttributeData_Value from oldSpeciesGuid to newSpeciesGuid, but only on attributes
        ''' of the method methodGuid whose data type is speciesTypeGUID. It also only touches sample
        ''' rows whose event's macro plot is linked to projectUnitGuid. Exceptions are logged and
        ''' never reach the caller, so the returned count is the only result.
        ''' </summary>
        Public Function ReplaceGuidInMethodAndProjectUnit(ByVal methodGuid As Guid, ByVal projectUnitGuid As Guid, ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid, ByVal speciesTypeGUID As Guid) As Integer Implements IDataInstance.ReplaceGuidInMethodAndProjectUnit
            ' Stays 0 when opening, building or executing fails before ExecuteNonQuery assigns it.
            Dim rowsAffected As Integer = 0
            Try
                Using conn As New SqlConnection(ConnectionString)
                    conn.Open()
                    ' A single UPDATE runs here; the transaction lets the catch below undo it if
                    ' anything after the statement starts fails.
                    Using transaction As SqlTransaction = conn.BeginTransaction("ReplaceGuidInMethodAndPU")
                        Try

                            ' The first IN subquery picks the MethodAttribute IDs of this method
                            ' that carry the species data type. The value test then leaves every
                            ' other value alone. For example, if the method has a species-type
                            ' attribute and a numeric attribute, only species-type values equal to
                            ' oldSpeciesGuid change.
                            Dim sqlAttData As StringBuilder = New StringBuilder("UPDATE AttributeData ")
                            sqlAttData.Append("SET AttributeData_Value = @NewSpeciesGUID ")
                            sqlAttData.Append("WHERE AttributeData_MethodAtt_ID IN ( ")
                            sqlAttData.Append("SELECT MethodAtt_ID FROM MethodAttribute ")
                            sqlAttData.Append("JOIN Method ON Method_ID = MethodAtt_Method_ID ")
                            sqlAttData.Append("WHERE MethodAtt_DataType_GUID = @SpeciesTypeGUID ")
                            sqlAttData.Append("AND Method_GUID = @MethodGUID) ")
                            sqlAttData.Append("AND AttributeData_Value = @OldSpeciesGUID ")
                            ' The second IN subquery narrows the update to sample rows reachable
                            ' through SampleEvent, MacroPlot and the MM_Projectunit_MacroPlot
                            ' link. A macro plot linked to several project units needs only one
                            ' matching link, and duplicate IDs from the joins make no difference
                            ' to IN.
                            sqlAttData.Append("AND Attributedata_SampleRow_ID IN ( ")
                            sqlAttData.Append("SELECT SampleData_SampleRow_ID FROM SampleData ")
                            sqlAttData.Append("JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID ")
                            sqlAttData.Append("JOIN MacroPlot ON MacroPlot_GUID = SampleEvent_Plot_GUID ")
                            sqlAttData.Append("JOIN MM_Projectunit_MacroPlot ON MacroPlot_GUID = MM_MacroPlot_GUID ")
                            ' The parameter is spelled @@ProjectUnitGUID here and in the two
                            ' statements that add it and set its value; any rename has to change
                            ' all three together.
                            sqlAttData.Append("WHERE MM_ProjectUnit_GUID = @@ProjectUnitGUID) ")

                            ' The command gets both conn and transaction because SqlClient refuses
                            ' to execute a command on a connection with a pending local
                            ' transaction unless that transaction is assigned.
                            Using cmd As New SqlCommand(sqlAttData.ToString, conn, transaction)
                                ' Typed UniqueIdentifier parameters keep the GUIDs out of the SQL
                                ' text.
                                cmd.Parameters.Add("@OldSpeciesGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@NewSpeciesGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@SpeciesTypeGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@MethodGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@@ProjectUnitGUID", SqlDbType.UniqueIdentifier)

                                cmd.Parameters("@OldSpeciesGUID").Value = oldSpeciesGuid
                                cmd.Parameters("@NewSpeciesGUID").Value = newSpeciesGuid
                                cmd.Parameters("@SpeciesTypeGUID").Value = speciesTypeGUID
                                cmd.Parameters("@MethodGUID").Value = methodGuid
                                cmd.Parameters("@@ProjectUnitGUID").Value = projectUnitGuid
                                ' Allows the statement up to 600 seconds instead of the ADO.NET
                                ' default of 30.
                                cmd.CommandTimeout = 600
                                ' ExecuteNonQuery returns the number of AttributeData rows the
                                ' UPDATE changed.
                                rowsAffected = cmd.ExecuteNonQuery
                            End Using
                            transaction.Commit()
                        Catch ex As Exception
                            ' The exception is swallowed after rollback and logging, so the outer
                            ' catch sees only failures from connecting, beginning the transaction
                            ' or the rollback itself.
                            transaction.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                        End Try
                    End Using
                End Using
            Catch ex As Exception
                ' Connection or transaction failures are logged the same way and also not
                ' rethrown.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            ' Holds the ExecuteNonQuery count once the update has run, or 0 if the failure came
            ' earlier.
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Same replacement as the project-unit version, but the scope is a single macro plot, so
        ''' no link table is joined. Errors are logged and the count is returned the same way.
        ''' </summary>
        Public Function ReplaceGuidInMethodAndMacroPlot(ByVal methodGuid As Guid, ByVal macroPlotGuid As Guid, ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid, ByVal speciesTypeGUID As Guid) As Integer Implements IDataInstance.ReplaceGuidInMethodAndMacroPlot
            Dim rowsAffected As Integer = 0
            Try
                Using conn As New SqlConnection(ConnectionString)
                    conn.Open()
                    Using transaction As SqlTransaction = conn.BeginTransaction("ReplaceGuidInMethodAndMP")
                        Try
                            Dim sqlAttData As StringBuilder = New StringBuilder("UPDATE AttributeData ")
                            sqlAttData.Append("SET AttributeData_Value = @NewSpeciesGUID ")
                            sqlAttData.Append("WHERE AttributeData_MethodAtt_ID IN ( ")
                            sqlAttData.Append("SELECT MethodAtt_ID FROM MethodAttribute ")
                            sqlAttData.Append("JOIN Method ON Method_ID = MethodAtt_Method_ID ")
                            sqlAttData.Append("WHERE MethodAtt_DataType_GUID = @SpeciesTypeGUID ")
                            sqlAttData.Append("AND Method_GUID = @MethodGUID) ")
                            sqlAttData.Append("AND AttributeData_Value = @OldSpeciesGUID ")
                            sqlAttData.Append("AND Attributedata_SampleRow_ID IN ( ")
                            sqlAttData.Append("SELECT SampleData_SampleRow_ID FROM SampleData ")
                            sqlAttData.Append("JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID ")
                            sqlAttData.Append("JOIN MacroPlot ON MacroPlot_GUID = SampleEvent_Plot_GUID ")
                            ' The MacroPlot join only restates the SampleEvent_Plot_GUID match. A
                            ' sample row qualifies exactly when its event's plot GUID equals
                            ' macroPlotGuid.
                            sqlAttData.Append("WHERE MacroPlot_GUID = @MacroPlotGUID) ")

                            Using cmd As New SqlCommand(sqlAttData.ToString, conn, transaction)
                                cmd.Parameters.Add("@OldSpeciesGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@NewSpeciesGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@SpeciesTypeGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@MethodGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@MacroPlotGUID", SqlDbType.UniqueIdentifier)

                                cmd.Parameters("@OldSpeciesGUID").Value = oldSpeciesGuid
                                cmd.Parameters("@NewSpeciesGUID").Value = newSpeciesGuid
                                cmd.Parameters("@SpeciesTypeGUID").Value = speciesTypeGUID
                                cmd.Parameters("@MethodGUID").Value = methodGuid
                                cmd.Parameters("@MacroPlotGUID").Value = macroPlotGuid
                                ' Same 600-second allowance as the other replacement statements.
                                cmd.CommandTimeout = 600
                                rowsAffected = cmd.ExecuteNonQuery
                            End Using
                            transaction.Commit()
                        Catch ex As Exception
                            transaction.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                        End Try
                    End Using
                End Using
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Narrowest scope of the method-bound replacements: only sample rows belonging to
        ''' sampleEventGuid, still limited to the method's attributes of the species data type.
        ''' </summary>
        Public Function ReplaceGuidInMethodAndSampleEvent(ByVal methodGuid As Guid, ByVal sampleEventGuid As Guid, ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid, ByVal speciesTypeGUID As Guid) As Integer Implements IDataInstance.ReplaceGuidInMethodAndSampleEvent
            Dim rowsAffected As Integer = 0
            Try
                Using conn As New SqlConnection(ConnectionString)
                    conn.Open()
                    Using transaction As SqlTransaction = conn.BeginTransaction("ReplaceGuidInMethodAndSE")
                        Try
                            Dim sqlAttData As StringBuilder = New StringBuilder("UPDATE AttributeData ")
                            sqlAttData.Append("SET AttributeData_Value = @NewSpeciesGUID ")
                            sqlAttData.Append("WHERE AttributeData_MethodAtt_ID IN ( ")
                            sqlAttData.Append("SELECT MethodAtt_ID FROM MethodAttribute ")
                            sqlAttData.Append("JOIN Method ON Method_ID = MethodAtt_Method_ID ")
                            sqlAttData.Append("WHERE MethodAtt_DataType_GUID = @SpeciesTypeGUID ")
                            sqlAttData.Append("AND Method_GUID = @MethodGUID) ")
                            sqlAttData.Append("AND AttributeData_Value = @OldSpeciesGUID ")
                            sqlAttData.Append("AND Attributedata_SampleRow_ID IN ( ")
                            sqlAttData.Append("SELECT SampleData_SampleRow_ID FROM SampleData ")
                            sqlAttData.Append("JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID ")
                            ' Sample rows are matched by their SampleEvent_GUID alone. The
                            ' SampleEvent join adds no further condition beyond requiring that the
                            ' event exists.
                            sqlAttData.Append("WHERE SampleEvent_GUID = @SampleEventGUID) ")

                            Using cmd As New SqlCommand(sqlAttData.ToString, conn, transaction)
                                cmd.Parameters.Add("@OldSpeciesGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@NewSpeciesGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@SpeciesTypeGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@MethodGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@SampleEventGUID", SqlDbType.UniqueIdentifier)

                                cmd.Parameters("@OldSpeciesGUID").Value = oldSpeciesGuid
                                cmd.Parameters("@NewSpeciesGUID").Value = newSpeciesGuid
                                cmd.Parameters("@SpeciesTypeGUID").Value = speciesTypeGUID
                                cmd.Parameters("@MethodGUID").Value = methodGuid
                                cmd.Parameters("@SampleEventGUID").Value = sampleEventGuid
                                cmd.CommandTimeout = 600
                                rowsAffected = cmd.ExecuteNonQuery
                            End Using
                            transaction.Commit()
                        Catch ex As Exception
                            transaction.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                        End Try
                    End Using
                End Using
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Unlike the method-bound versions, this replacement is tied to no method and takes no
        ''' data-type argument. It updates every attribute whose data type equals the literal GUID
        ''' in the SQL, across all sample rows reachable from RegistrationUnitGuid by either of two
        ''' routes.
        ''' </summary>
        Public Function GlobalSpeciesReplacement(ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid, ByVal RegistrationUnitGuid As Guid) As Integer Implements IDataInstance.GlobalSpeciesReplacement
            Dim rowsAffected As Integer = 0
            Try
                Using conn As New SqlConnection(ConnectionString)
                    conn.Open()
                    Using transaction As SqlTransaction = conn.BeginTransaction("GlobalSpeciesReplacement")
                        Try
                            Dim sqlAttData As StringBuilder = New StringBuilder("UPDATE AttributeData ")
                            sqlAttData.Append("SET AttributeData_Value = @NewSpeciesGUID ")
                            sqlAttData.Append("WHERE AttributeData_MethodAtt_ID IN ( ")
                            sqlAttData.Append("SELECT MethodAtt_ID FROM MethodAttribute ")
                            ' The data type GUID is written into the SQL text as a literal, so
                            ' changing which attributes qualify means editing this string rather
                            ' than passing an argument.
                            sqlAttData.Append("WHERE MethodAtt_DataType_GUID = '80859F74-8B8D-4D47-9110-BF154E06F5F1') ")
                            sqlAttData.Append("AND AttributeData_Value = @OldSpeciesGUID ")
                            ' The opening parenthesis groups the two IN tests joined by OR, so the
                            ' method-attribute and value conditions apply to both. Without it, AND
                            ' would bind first and the second IN test alone would qualify rows of
                            ' any attribute type and value.
                            sqlAttData.Append("AND (Attributedata_SampleRow_ID IN ( ")
                            sqlAttData.Append("SELECT SampleData_SampleRow_ID FROM SampleData ")
                            sqlAttData.Append("JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID ")
                            sqlAttData.Append("JOIN MacroPlot ON MacroPlot_GUID = SampleEvent_Plot_GUID ")
                            sqlAttData.Append("JOIN MM_Projectunit_MacroPlot ON MacroPlot_GUID = MM_MacroPlot_GUID ")
                            ' First route: the sample row's macro plot is linked to a project unit
                            ' whose ProjectUnit_RegistrationUnitGUID is the registration unit.
                            sqlAttData.Append("JOIN ProjectUnit ON ProjectUnit_GUID = MM_ProjectUnit_GUID ")
                            sqlAttData.Append("WHERE ProjectUnit_RegistrationUnitGUID = @RegUnit) ")

                            sqlAttData.Append("OR Attributedata_SampleRow_ID IN ( ")
                            sqlAttData.Append("SELECT SampleData_SampleRow_ID FROM SampleData ")
                            sqlAttData.Append("JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID ")
                            sqlAttData.Append("JOIN MacroPlot ON MacroPlot_GUID = SampleEvent_Plot_GUID ")
                            ' Second route: the macro plot's own MacroPlot_RegistrationUnit_GUID
                            ' matches. A row reached by both routes is still updated and counted
                            ' once.
                            sqlAttData.Append("WHERE MacroPlot_RegistrationUnit_GUID = @RegUnit)) ")

                            Using cmd As New SqlCommand(sqlAttData.ToString, conn, transaction)
                                cmd.Parameters.Add("@OldSpeciesGUID", SqlDbType.UniqueIdentifier)
                                cmd.Parameters.Add("@NewSpeciesGUID", SqlDbType.UniqueIdentifier)
                                ' @RegUnit appears in both subqueries but is declared once; SQL
                                ' Server lets one parameter be referenced several times.
                                cmd.Parameters.Add("@RegUnit", SqlDbType.UniqueIdentifier)

                                cmd.Parameters("@OldSpeciesGUID").Value = oldSpeciesGuid
                                cmd.Parameters("@NewSpeciesGUID").Value = newSpeciesGuid
                                cmd.Parameters("@RegUnit").Value = RegistrationUnitGuid
                                cmd.CommandTimeout = 600
                                rowsAffected = cmd.ExecuteNonQuery
                            End Using
                            transaction.Commit()
                        Catch ex As Exception
                            transaction.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                        End Try
                    End Using
                End Using
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Copies each method's sample rows from oldRow's event into newSampleEventRow's event,
        ''' plus attribute rows for two methods, then copies the event's protocol links. Any
        ''' exception rolls back tran, is logged and is rethrown, so the caller learns that nothing
        ''' was copied.
        ''' </summary>
        Public Sub CopyPreviousSampleEventData(ByVal oldRow As PELTALINDataSet.SampleEventRow, ByVal newSampleEventRow As PELTALINDataSet.SampleEventRow, Optional auditingEnabled As Boolean = False, Optional auditDate As DateTime? = Nothing) Implements IDataInstance.CopyPreviousSampleEventData

            'load protocols
            'foreach protocol
            'For now, going to use PM_DataSet versions of the tables.  These
            'might need to be PELTALINDataSet if you are using PELTALIN specific fields, but
            'most current uses of this function are fine w/ PM_DataSet

            Dim protocolView As New DataView(ProtocolDataInstance.DataSet.Method)

            ' One connection and one transaction span every method's inserts and the protocol-link
            ' update. A failure in any method therefore undoes the rows already inserted for
            ' earlier methods.
            Using conn As New SqlClient.SqlConnection(ConnectionString)
                conn.Open()
                Using tran As SqlTransaction = conn.BeginTransaction("CopyPreviousSampleEventData")
                    Try
                        ' auditLog and currentDateTime are set only when auditingEnabled is true,
                        ' and every audit call below is guarded by the same flag.
                        Dim auditLog As SqlAuditLog = Nothing
                        Dim transConn As IDbConnection = Nothing
                        Dim currentDateTime As DateTime
                        ' One timestamp is fixed for the whole copy. It is auditDate when
                        ' supplied, otherwise the current UTC time, so every audit entry of this
                        ' call shares it.
                        If (auditingEnabled) Then
                            If Not auditDate.HasValue Then
                                currentDateTime = DateTime.UtcNow
                            Else
                                currentDateTime = auditDate.Value
                            End If
                            auditLog = New SqlAuditLog(Me)
                        End If

                        ' Iterates the unfiltered view of every Method row in ProtocolDataInstance
                        ' and builds an adapter over each method's data for the old event.
                        For Each protocolRowView As DataRowView In protocolView
                            Dim protocolRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow = CType(protocolRowView.Row, ProtocolManagerDataAccess.PMDataSet.MethodRow)
                            Dim sourceTable As DataTableTableAdapter = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, protocolRow, oldRow, Me)
                            Dim destTable As DataTableTableAdapter

                            'temp. variables
                            Dim DestGroupViewTable As DataTable
                            Dim attributeTable As DataTable
                            Dim sampleAttributeDataAdapter As SqlClient.SqlDataAdapter
                            Dim methodAttributeDataAdapter As SqlClient.SqlDataAdapter

                            ' Methods with no sample rows in the old event are skipped entirely,
                            ' so no destination adapter is created for them.
                            If sourceTable.SampleAttributeDataTable.Rows.Count > 0 Then
                                destTable = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, protocolRow, newSampleEventRow, Me)
                                ' DataView.ToTable gives a separate copy, so the key and event
                                ' edits below do not alter the source event's in-memory rows.
                                DestGroupViewTable = New DataView(sourceTable.SampleAttributeDataTable).ToTable

                                'map insert new data to destination
                                Dim sampleDataMap As New Dictionary(Of Integer, Integer)
                                ' The insert command is moved onto conn and tran for the loop. Its
                                ' own connection is kept in transConn, opened if closed, and put
                                ' back afterwards.
                                sampleAttributeDataAdapter = CType(destTable.SampleAttributeDataAdapter, SqlClient.SqlDataAdapter)
                                transConn = sampleAttributeDataAdapter.InsertCommand.Connection
                                If transConn.State = ConnectionState.Closed Then
                                    transConn.Open()
                                End If
                                sampleAttributeDataAdapter.InsertCommand.Connection = conn
                                sampleAttributeDataAdapter.InsertCommand.Transaction = tran

                                ' Each copied row is sent as its own insert, so its
                                ' database-assigned key can be read back straight away for the
                                ' old-to-new map.
                                For Each r As DataRow In DestGroupViewTable.Rows
                                    Dim oldID As Integer = CInt(r(SampleDataPrimaryKeyName))
                                    ' Clearing the key leaves it for the database to assign. The
                                    ' read on the newID line relies on the insert command writing
                                    ' the generated ID back into the row.
                                    r(SampleDataPrimaryKeyName) = DBNull.Value
                                    r("SampleData_SampleEvent_GUID") = newSampleEventRow.SampleEvent_GUID
                                    'Add any data that should be cleared.  MM Collected By for example.
                                    If DestGroupViewTable.Columns.Contains("FieldTeam") Then
                                        r("FieldTeam") = ""
                                    End If
                                    If DestGroupViewTable.Columns.Contains("EntryTeam") Then
                                        r("EntryTeam") = ""
                                    End If
                                    If DestGroupViewTable.Columns.Contains("CollectedBy") Then
                                        r("CollectedBy") = ""
                                    End If
                                    If DestGroupViewTable.Columns.Contains("EnteredVerifBy") Then
                                        r("EnteredVerifBy") = ""
                                    End If

                                    ' SetAdded works only on an Unchanged row, so AcceptChanges
                                    ' must come first. Together they make the adapter issue an
                                    ' INSERT rather than an UPDATE.
                                    r.AcceptChanges()
                                    r.SetAdded()
                                    Dim RowsToSave(0) As DataRow
                                    RowsToSave(0) = r

                                    sampleAttributeDataAdapter.Update(RowsToSave)
                                    Dim newID As Integer = CInt(r(SampleDataPrimaryKeyName))
                                    ' Records old key to new key. For example, source rows 101 and
                                    ' 102 inserted as 5001 and 5002 give {101→5001, 102→5002}.
                                    ' Dictionary.Add would throw if the same old ID appeared
                                    ' twice.
                                    sampleDataMap.Add(oldID, newID)

                                    If auditingEnabled Then
                                        ' Each column of the inserted row is logged as a separate
                                        ' entry, so 3 rows of a 12-column table make 36
                                        ' LogSampleAttribute calls inside the transaction.
                                        For Each c As DataColumn In DestGroupViewTable.Columns
                                            Dim columnName As String = c.ColumnName
                                            auditLog.LogSampleAttribute(tran, newSampleEventRow, protocolRow, columnName, currentDateTime, Nothing, r(c))
                                        Next
                                    End If
                                Next
                                ' Detaches tran and restores the adapter's own connection so later
                                ' use of the adapter outside this method is unaffected.
                                sampleAttributeDataAdapter.InsertCommand.Transaction = Nothing
                                sampleAttributeDataAdapter.InsertCommand.Connection = CType(transConn, SqlClient.SqlConnection)
                                ' Merging adds the copies to the destination's in-memory table,
                                ' and AcceptChanges marks them unchanged so a later Update of that
                                ' table does not insert them a second time.
                                destTable.SampleAttributeDataTable.Merge(DestGroupViewTable)
                                destTable.SampleAttributeDataTable.AcceptChanges()
                                ' Attribute rows are copied only for these two method GUIDs; every
                                ' other method gets its sample rows copied and nothing more.
                                If protocolRow.Method_GUID = New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea") Or protocolRow.Method_GUID = New Guid("393A5918-21AB-4380-8150-3259F777409C") Then 'Nested species groups or Large plot, small plot guids
                                    attributeTable = (New DataView(sourceTable.MethodAttributeDataTable)).ToTable
                                    methodAttributeDataAdapter = CType(destTable.MethodAttributeDataAdapter, SqlClient.SqlDataAdapter)
                                    transConn = methodAttributeDataAdapter.InsertCommand.Connection
                                    If transConn.State = ConnectionState.Closed Then
                                        transConn.Open()
                                    End If
                                    methodAttributeDataAdapter.InsertCommand.Connection = conn
                                    methodAttributeDataAdapter.InsertCommand.Transaction = tran
                                    For Each r As DataRow In attributeTable.Rows
                                        ' The attribute key is cleared for the database to assign,
                                        ' and IsVerified, where present, is reset to 0 so the copy
                                        ' starts unverified.
                                        r(AttributePrimaryKeyName) = DBNull.Value
                                        If attributeTable.Columns.Contains("IsVerified") Then
                                            r("IsVerified") = 0
                                        End If
                                        ' Repoints the attribute at its copied sample row through
                                        ' sampleDataMap. An attribute whose sample row was not
                                        ' copied above raises KeyNotFoundException, which rolls
                                        ' back the whole copy.
                                        r(AttributeSampleForeignKeyName) = sampleDataMap(CInt(r(AttributeSampleForeignKeyName)))
                                        r.AcceptChanges()
                                        r.SetAdded()
                                        Dim RowsToSave(0) As DataRow
                                        RowsToSave(0) = r
                                        methodAttributeDataAdapter.Update(RowsToSave)
                                        If auditingEnabled Then
                                            ' The attribute row's GUID is read after the insert
                                            ' and tags each column's audit entry for that row.
                                            Dim attGuidAsString As String = r(AttributeRowGuidField).ToString
                                            For Each c As DataColumn In attributeTable.Columns
                                                Dim columnName As String = c.ColumnName
                                                auditLog.LogMethodAttribute(tran, newSampleEventRow, protocolRow, attGuidAsString, columnName, currentDateTime, Nothing, r(c))
                                            Next
                                        End If
                                    Next
                                    ' Same restore as for the sample-data adapter, so this adapter
                                    ' also leaves with its original connection and no transaction.
                                    methodAttributeDataAdapter.InsertCommand.Transaction = Nothing
                                    methodAttributeDataAdapter.InsertCommand.Connection = CType(transConn, SqlClient.SqlConnection)
                                    destTable.MethodAttributeDataTable.Merge(attributeTable)
                                    destTable.MethodAttributeDataTable.AcceptChanges()
                                End If
                            End If
                        Next
                        ' The protocol-link adapter is bound to the same conn and tran, so these
                        ' links commit or roll back with the copied data.
                        Dim sampleEventAdapter As New PELTALINDataSetTableAdapters.MM_SampleEvent_ProtocolTableAdapter
                        sampleEventAdapter.Connection = conn
                        sampleEventAdapter.SetTransaction(tran)
                        Dim sampleEventProtocolView As New DataView(_dataset.MM_SampleEvent_Protocol)
                        ' Selects the links of the old event and copies them through ToTable, so
                        ' the originals keep their event GUID.
                        sampleEventProtocolView.RowFilter = Utilities.DataViewTools.GetFilterStringByGuid(_dataset.MM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn.ColumnName, oldRow.SampleEvent_GUID)
                        Dim protocolTable As DataTable = sampleEventProtocolView.ToTable
                        'update newsampleeventguid
                        For Each r As DataRow In protocolTable.Rows
                            ' Each copied link is repointed to the new event before it is merged
                            ' back.
                            r("MM_SampleEvent_GUID") = newSampleEventRow.SampleEvent_GUID
                        Next
                        _dataset.MM_SampleEvent_Protocol.Merge(protocolTable)
                        ' Update sends every pending change in _dataset.MM_SampleEvent_Protocol,
                        ' including the merged links and any change already pending there.
                        sampleEventAdapter.Update(_dataset.MM_SampleEvent_Protocol)
                        ' Commits only after every method and the protocol links have gone
                        ' through.
                        tran.Commit()
                    Catch ex As Exception
                        tran.Rollback()
                        ExceptionHandling.LogExceptionInFunction(ex, False)
                        Throw
                    End Try
                End Using
                conn.Close()
            End Using
        End Sub

        ''' <summary>
        ''' Saves pending changes in _dataset.DataGridViewSettings in one transaction: deletions
        ''' first, then additions, then modifications. A DBConcurrencyException in a step is logged
        ''' silently, ends that step, and does not stop the later steps or the commit.
        ''' </summary>
        Public Function UpdateDataGridViewSettings() As Boolean Implements IDataInstance.UpdateDataGridViewSettings
            Dim DataGridViewSettingsAdapter As New PELTALINDataSetTableAdapters.DataGridViewSettingsTableAdapter
            Try
                ' This connection comes from _sqlDatabaseInformation.ConnectionString rather than
                ' the ConnectionString used by the other methods.
                Using conn As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    DataGridViewSettingsAdapter.Connection = conn
                    conn.Open()
                    Using tran As SqlTransaction = conn.BeginTransaction("UpdateDataGridViewSettings")
                        ' The adapter must share the transaction or its commands cannot run on a
                        ' connection with an open transaction.
                        DataGridViewSettingsAdapter.SetTransaction(tran)
                        Try
                            Try
                                ' Select with no filter or sort and a row-state argument returns
                                ' only rows in that state; here the deleted ones.
                                DataGridViewSettingsAdapter.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            Catch ex As DBConcurrencyException
                                ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                            End Try

                            Try
                                DataGridViewSettingsAdapter.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Added))
                            Catch ex As DBConcurrencyException
                                ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                            End Try


                            Try
                                DataGridViewSettingsAdapter.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            Catch ex As DBConcurrencyException
                                ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                            End Try

                            tran.Commit()
                            ' After the commit, AcceptChanges marks every row unchanged, including
                            ' any row whose step was cut short by a concurrency conflict.
                            _dataset.DataGridViewSettings.AcceptChanges()
                        Catch ex As Exception
                            ' Any other exception undoes every step already sent before False is
                            ' returned.
                            tran.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using
                ' Failures inside the transaction are rolled back, logged and return False.
                ' Failures outside it leave the default False.
                Return True
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Function

        ''' <summary>
        ''' Computes start_number + i × increment_by and returns the last three characters of "00"
        ''' plus that number. For example, start 1, increment 1, i = 4 gives 5 → "005", and 1234
        ''' gives "001234" → "234". If start_number or increment_by is Nothing, l has no value and
        ''' .Value throws InvalidOperationException.
        ''' </summary>
        Private Shared Function GetBatchNum(ByVal start_number As Nullable(Of Integer), ByVal increment_by As Nullable(Of Integer), ByVal i As Integer) As String
            Dim LeadZero As String = "00"
            Dim k As Nullable(Of Integer) = start_number
            Dim j As Nullable(Of Integer) = i * increment_by
            Dim l As Nullable(Of Integer) = k + j
            Return Right(LeadZero & CStr(l.Value), 3)
        End Function

    End Class
End Namespace
