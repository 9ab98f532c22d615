' Runs SQL against a SQL Server Compact database and writes batched changes through data adapters.
' The SQL helpers open their own connection from a connection string, except the table variant,
' which uses a connection the caller passes in. They report failure by returning False or Nothing
' after logging, rather than throwing. UpdateDataGridViewSettings and CreateMacroPlotBatch build
' adapters with CreateDataAdapter, open one connection and bind every adapter to one transaction,
' so their writes commit or roll back together. CreateMacroPlotBatch builds all rows in a fresh
' in-memory data set and writes them only after its loop ends.
Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.SqlCeDataAdapters
Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess
    Partial Public Class PELTALINLiteDataInstance
        Implements IDataInstance

        ''' <summary>
        ''' Runs a statement that returns no rows. Returns True once it executes; any failure, from
        ''' opening the connection to running the SQL, is logged and turned into False, so callers
        ''' must check the result.
        ''' </summary>
        Public Function ExecuteSQLAgainstDatabase(ByVal SQL As String, ConnectionString As String) As Boolean Implements IDataInstance.ExecuteSQLAgainstDatabase
            Try
                Using Conn As New SqlCeConnection(ConnectionString)
                    Conn.Open()
                    Dim sqlCommand As New SqlCeCommand(SQL, Conn)
                    sqlCommand.CommandTimeout = 600
                    ' The number of affected rows is discarded, so a statement that matches
                    ' nothing still returns True.
                    sqlCommand.ExecuteNonQuery()
                    If Conn.State <> ConnectionState.Closed Then
                        Conn.Close()
                    End If
                    Return True
                End Using

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex)
                ' bubbling up false... j.i.c.
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Same as ExecuteSQLAgainstDatabase, but it sets no timeout and logs nothing, so a False
        ''' result carries no record of the cause.
        ''' </summary>
        Public Function ExecuteSQLAgainstDatabaseCe(ByVal SQL As String, ConnectionString As String) As Boolean
            Try
                Using Conn As New SqlCeConnection(ConnectionString)
                    Conn.Open()
                    Dim sqlCommand As New SqlCeCommand(SQL, Conn)
                    sqlCommand.ExecuteNonQuery()

                    Return True
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Returns Nothing, not an empty table, when anything fails, so callers must test for
        ''' Nothing before reading rows. A query that matches no rows still returns a DataTable that
        ''' has its columns and no rows.
        ''' </summary>
        Public Function ExecuteSQLAgainstDatabaseGetDataTable(ByVal SQL As String, ByVal ConnectionString As String) As DataTable Implements IDataInstance.ExecuteSQLAgainstDatabaseGetDataTable
            Dim dt As New DataTable
            Try
                Using Conn As New SqlCeConnection(ConnectionString)
                    If Not Conn.State = ConnectionState.Open Then
                        Conn.Open()
                    End If
                    Dim sqlCommand As New SqlCeCommand(SQL, Conn)
                    Dim sqlReader As SqlCeDataReader = sqlCommand.ExecuteReader()
                    ' Load reads the reader to its end, so the table is fully filled before the
                    ' connection is closed below.
                    dt.Load(sqlReader)
                    If Conn.State <> ConnectionState.Closed Then
                        Conn.Close()
                    End If
                    Return dt
                End Using


            Catch ex As Exception
                ' The SQL text is logged on its own before the exception, so the failing statement
                ' can be found in the log.
                ExceptionHandling.LogWarning(SQL)
                ExceptionHandling.LogWarning(ex)
                Return Nothing
            End Try
        End Function
        ''' <summary>
        ''' The caller owns the connection: it must already be open, and it is neither opened nor
        ''' closed here. This lets several queries share one connection. A failure logs only the SQL
        ''' as a warning and returns Nothing.
        ''' </summary>
        Public Function ExecuteSQLAgainstDatabaseGetDataTableCE(ByVal SQL As String, ByVal Conn As SqlCeConnection) As DataTable
            Dim dt As New DataTable
            Try
                Dim sqlCommand As New SqlCeCommand(SQL, Conn)
                Dim sqlReader As SqlCeDataReader = sqlCommand.ExecuteReader()
                dt.Load(sqlReader)
                Return dt
            Catch ex As Exception
                ExceptionHandling.LogWarning(SQL)
                Return Nothing
            End Try
        End Function
        ''' <summary>
        ''' Writes pending changes in the cached DataGridViewSettings table to the database. Returns
        ''' True after a commit. It returns False when the transaction is rolled back, and also when
        ''' the outer Catch leaves through Exit Function without setting the result.
        ''' </summary>
        Public Function UpdateDataGridViewSettings() As Boolean Implements IDataInstance.UpdateDataGridViewSettings
            Try
                Using Conn As New SqlCeConnection(_databaseInformation.ConnectionString)
                    ' The adapter is created before Open because only its transaction must be set
                    ' after the connection is open.
                    Dim dataGridViewSettingsAdapter As SqlCeDataAdapter = CreateDataAdapter(SqlCeDataAdapters.AdapterType.DataGridViewSettings, Conn)
                    Conn.Open()
                    Using tnx As SqlCeTransaction = Conn.BeginTransaction()
                        SqlCeTools.SetAdapterTransactions(dataGridViewSettingsAdapter, tnx)
                        Try
                            ' Update in order of Delete, Insert, and then Update
                            Try
                                ' Select with a row-state filter passes the adapter only rows in
                                ' that state, which is how the deletes, inserts and updates are
                                ' sent as three separate stages.
                                dataGridViewSettingsAdapter.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            Catch dbccD As DBConcurrencyException
                                ' A concurrency conflict in one stage is only logged and
                                ' swallowed, so the remaining stages still run and the transaction
                                ' still commits.
                                ExceptionHandling.LogSilentExceptionInFunction(dbccD)
                            End Try
                            Try
                                dataGridViewSettingsAdapter.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Added))
                            Catch dbccI As DBConcurrencyException
                                ExceptionHandling.LogSilentExceptionInFunction(dbccI)
                            End Try
                            Try
                                dataGridViewSettingsAdapter.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            Catch dbccU As DBConcurrencyException
                                ExceptionHandling.LogSilentExceptionInFunction(dbccU)
                            End Try
                            tnx.Commit(CommitMode.Immediate)
                            ' AcceptChanges runs only after the commit succeeds, marking the rows
                            ' unchanged so a later call does not send them again. On rollback the
                            ' pending changes stay in the table.
                            _dataset.DataGridViewSettings.AcceptChanges()
                        Catch ex As Exception
                            tnx.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex)
                            Return False
                        End Try
                    End Using
                End Using
                UpdateDataGridViewSettings = True
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex)
                Exit Function
            End Try
        End Function
        ' Changing to allow leading zeros - 2/12/2016
        Private Shared Function GetBatchNum(ByVal start_number As Integer?, ByVal increment_by As Integer?, i As Integer) As String
            Dim val As String = "00"
            Dim nextNumber As Integer? = start_number + (i * increment_by)
            Dim padded As String = val & nextNumber
            Return Right(padded, Math.Max(3, padded.Length - val.Length))
        End Function
        ''' <summary>
        ''' Creates num_plots macro plots, each with one sample event plus optional link rows, in
        ''' one transaction. Returns 1 on success and 0 on any failure. A num_plots of 0 writes
        ''' nothing and still returns 1.
        ''' </summary>
        Public Function CreateMacroPlotBatch(registrationUnit_GUID As Guid?,
                                             projectUnit_GUID As Guid?,
                                             num_plots As Integer?,
                                             sampleEvent_Date As Date?,
                                             monitoringStatus_GUID As Guid?,
                                             start_number As Integer?,
                                             increment_by As Integer?,
                                             macroPlot_Name As String,
                                             prefixSuffix As String,
                                             macroPlot_Type As String,
                                             macroPlot_Purpose As String,
                                             protocol_GUIDS As String,
                                             Optional auditingEnabled As Boolean = False,
                                             Optional auditDate As Date? = Nothing) As Integer Implements IDataInstance.CreateMacroPlotBatch
            ' Stays 0 when the batch is rolled back or an exception escapes the outer Try, for
            ' example when opening the connection fails.
            Dim success As Integer = 0
            Try
                Using conn As New SqlCeConnection(_databaseInformation.ConnectionString)
                    Dim ma As SqlCeDataAdapter = CreateDataAdapter(AdapterType.MacroPlot, conn)
                    Dim mapa As SqlCeDataAdapter = CreateDataAdapter(AdapterType.MM_ProjectUnit_MacroPlot, conn)
                    Dim msa As SqlCeDataAdapter = CreateDataAdapter(AdapterType.MonitoringStatus, conn)
                    Dim sa As SqlCeDataAdapter = CreateDataAdapter(AdapterType.SampleEvent, conn)
                    Dim mmssea As SqlCeDataAdapter = CreateDataAdapter(AdapterType.MM_MonitoringStatus_SampleEvent, conn)
                    Dim mspa As SqlCeDataAdapter = CreateDataAdapter(AdapterType.MM_SampleEvent_Protocol, conn)
                    conn.Open()
                    Using tnx As SqlCeTransaction = conn.BeginTransaction()
                        SqlCeTools.SetAdapterTransactions(ma, tnx)
                        SqlCeTools.SetAdapterTransactions(mapa, tnx)
                        SqlCeTools.SetAdapterTransactions(msa, tnx)
                        SqlCeTools.SetAdapterTransactions(sa, tnx)
                        SqlCeTools.SetAdapterTransactions(mmssea, tnx)
                        SqlCeTools.SetAdapterTransactions(mspa, tnx)
                        Try
                            Dim ds As New PELTALINDataSet()
                            ' Each pass creates fresh GUIDs for the plot and its sample event.
                            ' These GUIDs also serve as the Original GUID values and as the keys
                            ' for the link rows made in the same pass.
                            For i As Integer = 0 To (num_plots - 1)
                                Dim plotGuid As Guid = Guid.NewGuid
                                Dim batchNum As String
                                ' The default pattern puts the name before the number, so name
                                ' "Plot" and number "005" give "Plot005". Only the exact value
                                ' "Suffix" puts the number first, giving "005Plot".
                                Dim s As String = "{1}{0}"
                                If prefixSuffix = "Suffix" Then
                                    s = "{0}{1}"
                                End If
                                batchNum = String.Format(s, GetBatchNum(start_number, increment_by, i), macroPlot_Name)
                                ' macro plot table
                                Dim macroPlotRow As PELTALINDataSet.MacroPlotRow = ds.MacroPlot.NewMacroPlotRow()
                                With macroPlotRow
                                    .MacroPlot_GUID = plotGuid
                                    ' Calling Value on an empty registrationUnit_GUID or
                                    ' sampleEvent_Date throws inside the inner Try. The whole
                                    ' batch is then rolled back and 0 is returned.
                                    .MacroPlot_RegistrationUnit_GUID = registrationUnit_GUID.Value
                                    .MacroPlot_Name = batchNum
                                    .MacroPlot_Purpose = macroPlot_Purpose
                                    .MacroPlot_Type = macroPlot_Type
                                    .MacroPlot_Original_GUID = plotGuid
                                End With
                                ds.MacroPlot.AddMacroPlotRow(macroPlotRow)

                                ' macro plot to project unit table
                                If projectUnit_GUID.HasValue AndAlso projectUnit_GUID.Value <> Guid.Empty Then
                                    Dim mmpm = ds.MM_ProjectUnit_MacroPlot.NewMM_ProjectUnit_MacroPlotRow()
                                    With mmpm
                                        .MM_ProjectUnit_GUID = projectUnit_GUID.Value
                                        .MM_MacroPlot_GUID = plotGuid
                                    End With
                                    ds.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(mmpm)
                                End If


                                ' monitoring status
                                msa.Fill(ds.MonitoringStatus)
                                Dim monitoringStatusName As String = Nothing
                                If monitoringStatus_GUID IsNot Nothing AndAlso Not Guid.Empty.Equals(monitoringStatus_GUID) Then
                                    ' The monitoring status table is filled only so the status
                                    ' name can be looked up and copied into the sample event. That
                                    ' table is never written back. A status GUID that is not found
                                    ' leaves the default status name as Nothing.
                                    Dim monitoringStatus As PELTALINDataSet.MonitoringStatusRow = ds.MonitoringStatus.FindByMonitoringStatus_GUID(monitoringStatus_GUID.Value)
                                    If monitoringStatus IsNot Nothing AndAlso Not monitoringStatus.IsMonitoringStatus_NameNull() Then
                                        monitoringStatusName = monitoringStatus.MonitoringStatus_Name
                                    End If
                                End If
                                ' sample event
                                Dim seguid As Guid = Guid.NewGuid
                                Dim seRow = ds.SampleEvent.NewSampleEventRow()
                                With seRow
                                    .SampleEvent_GUID = seguid
                                    .SampleEvent_Plot_GUID = plotGuid
                                    .SampleEvent_Date = sampleEvent_Date.Value
                                    .SampleEvent_DefaultMonitoringStatus = monitoringStatusName
                                    .SampleEvent_Original_GUID = seguid
                                End With

                                ds.SampleEvent.AddSampleEventRow(seRow)
                                ' m&m sample event to monitoring status
                                If monitoringStatus_GUID IsNot Nothing AndAlso Not Guid.Empty.Equals(monitoringStatus_GUID.Value) Then
                                    Dim mmMonitoringStatusSampleEventRow = ds.MM_MonitoringStatus_SampleEvent.NewMM_MonitoringStatus_SampleEventRow()
                                    With mmMonitoringStatusSampleEventRow
                                        .MM_MonitoringStatus_GUID = monitoringStatus_GUID.Value
                                        .MM_SampleEvent_GUID = seguid
                                    End With

                                    ds.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(mmMonitoringStatusSampleEventRow)
                                End If

                                'sample event to protocol
                                If Not String.IsNullOrEmpty(protocol_GUIDS) Then
                                    Dim prots = protocol_GUIDS.Split(","c)
                                    For Each prot In prots
                                        Dim mmSampleEventProtocolRow As PELTALINDataSet.MM_SampleEvent_ProtocolRow = ds.MM_SampleEvent_Protocol.NewMM_SampleEvent_ProtocolRow
                                        With mmSampleEventProtocolRow
                                            .MM_SampleEvent_GUID = seguid
                                            .MM_Protocol_GUID = New Guid(prot)
                                        End With
                                        ds.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(mmSampleEventProtocolRow)
                                    Next
                                End If
                            Next
                            ' Parent tables are written before the link tables that refer to them:
                            ' plots before project links, and sample events before status and
                            ' protocol links.
                            ma.Update(ds.MacroPlot)
                            mapa.Update(ds.MM_ProjectUnit_MacroPlot)
                            sa.Update(ds.SampleEvent)
                            mmssea.Update(ds.MM_MonitoringStatus_SampleEvent)
                            mspa.Update(ds.MM_SampleEvent_Protocol)
                            tnx.Commit(CommitMode.Immediate)
                        Catch ex As Exception
                            tnx.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex)
                            Return 0
                        End Try
                    End Using
                End Using
                ' Reached only when the transaction committed, because the inner Catch returns 0
                ' before this line is reached.
                success = 1
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex)
            End Try

            Return success
        End Function
    End Class
End Namespace
