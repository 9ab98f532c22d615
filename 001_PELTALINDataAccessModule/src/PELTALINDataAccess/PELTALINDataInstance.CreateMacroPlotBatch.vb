' Creates a batch of macro plots in one SQL Server transaction. For each requested plot it builds,
' in an in-memory PELTALINDataSet, a MacroPlot row, an optional project-unit link, a SampleEvent
' row, an optional monitoring-status link and one protocol link per listed GUID. It then writes
' the tables in parent-to-child order through table adapters that share one connection and
' transaction. When auditing is on, every column of every written row is logged through
' SqlAuditLog inside that same transaction. Success returns 1, and any caught exception returns 0;
' errors after the transaction starts also roll back the whole batch.
Imports PELTALIN.DataAccessModule.CrownDensityObject
Imports PELTALIN.DataAccessModule.DataSource
Imports PELTALIN.DataAccessModule.GFISSampleTreeObject
Imports PELTALIN.DataAccessModule.GFISTreeObject
Imports PELTALIN.DataAccessModule.TreeIDObject
Imports PELTALIN.DataAccessModule.usp_GetSampleTreeBatches_Result
Imports PELTALIN.DataAccessModule.usp_GetSampleTreeByUnitLevel_Result1

Imports PELTALIN.DataAccessModule.SortingAdapter
Imports PELTALIN.DataAccessModule.SortingAdapter.FilterItems
Imports PELTALIN.ErrorModule

Imports PELTALIN.Utilities

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.DirectoryServices.AccountManagement

Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSetTableAdapters

Namespace PELTALINDataAccess
    Partial Public Class PELTALINDataInstance
        Implements IDataInstance

        ''' <summary>
        ''' registrationUnit_GUID and sampleEvent_Date are read with .Value for every plot, so they
        ''' need values whenever at least one plot is made. If num_plots is zero or less the loop
        ''' does not run, and empty tables are saved and committed.
        ''' </summary>
        Public Function CreateMacroPlotBatch(ByVal registrationUnit_GUID As Nullable(Of Guid), _
                                     ByVal projectUnit_GUID As Nullable(Of Guid), _
                                     ByVal num_plots As Nullable(Of Integer), _
                                     ByVal sampleEvent_Date As Nullable(Of Date), _
                                     ByVal monitoringStatus_GUID As Nullable(Of Guid), _
                                     ByVal start_number As Nullable(Of Integer), _
                                     ByVal increment_by As Nullable(Of Integer), _
                                     ByVal macroPlot_Name As String, _
                                     ByVal prefixSuffix As String, _
                                     ByVal macroPlot_Type As String, _
                                     ByVal macroPlot_Purpose As String, _
                                     ByVal protocol_GUIDS As String, _
                                     Optional ByVal auditingEnabled As Boolean = False, _
                                     Optional ByVal auditDate As Nullable(Of Date) = Nothing) As Integer Implements IDataInstance.CreateMacroPlotBatch

            ' Stays 0 unless both Using blocks finish, so every failure path reports 0.
            Dim result As Integer = 0
            Try
                Dim auditLog As SqlAuditLog = Nothing
                Dim trans As IDbTransaction = Nothing

                ' theDate is assigned only when auditing and read only in audit branches. One
                ' timestamp is taken for the whole call, so all audit entries in the batch share
                ' it.
                Dim theDate As Date
                If auditingEnabled = True Then
                    If auditDate Is Nothing Then
                        theDate = Date.UtcNow
                    Else
                        theDate = auditDate.Value
                    End If
                    auditLog = New SqlAuditLog(Me)
                End If

                ' Every adapter is bound below to the same connection, which SetTransaction needs
                ' because a command enlisted in a transaction must use that transaction's
                ' connection.
                Dim thisMacroPlotTA As New MacroPlotTableAdapter
                Dim thisMM_ProjectUnit_MacroPlotTA As New MM_ProjectUnit_MacroPlotTableAdapter
                Dim thisMonitoringStatusTA As New MonitoringStatusTableAdapter
                Dim thisSampleEventTA As New SampleEventTableAdapter
                Dim thisMM_MonitoringStatus_SampleEventTA As New MM_MonitoringStatus_SampleEventTableAdapter
                Dim thisMM_SampleEvent_ProtocolTA As New MM_SampleEvent_ProtocolTableAdapter


                Using conn As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    thisMacroPlotTA.Connection = conn
                    thisMM_ProjectUnit_MacroPlotTA.Connection = conn
                    thisMonitoringStatusTA.Connection = conn
                    thisSampleEventTA.Connection = conn
                    thisMM_MonitoringStatus_SampleEventTA.Connection = conn
                    thisMM_SampleEvent_ProtocolTA.Connection = conn

                    conn.Open()
                    Using _trans As SqlClient.SqlTransaction = conn.BeginTransaction("CreateMacroPlotBatch")
                        thisMacroPlotTA.SetTransaction(_trans)
                        thisMM_ProjectUnit_MacroPlotTA.SetTransaction(_trans)
                        thisMonitoringStatusTA.SetTransaction(_trans)
                        thisSampleEventTA.SetTransaction(_trans)
                        thisMM_MonitoringStatus_SampleEventTA.SetTransaction(_trans)
                        thisMM_SampleEvent_ProtocolTA.SetTransaction(_trans)

                        If auditingEnabled = True Then
                            ' trans is set only when auditing and is handed to the audit log, so
                            ' log writes join this transaction and roll back with the data.
                            trans = _trans
                        End If

                        Try
                            Dim tableData As New PELTALINDataSet
                            Dim _thisMacroPlotRow As PELTALINDataSet.MacroPlotRow
                            Dim _thisSampleEventRow As PELTALINDataSet.SampleEventRow

                            ' Each iteration makes an independent set of rows with fresh GUIDs.
                            ' Nothing is written to the database until after the loop.
                            For p As Integer = 0 To num_plots - 1
                                'Create the MacroPlot GUID here so that the macroPlot_Original GUID can be set to the MacroPlot GUID
                                Dim newMacroPlotGUID As Guid = Guid.NewGuid()

                                Dim _batchMacroPlotName As String
                                ' Any prefixSuffix other than exactly "Suffix" (case-sensitive)
                                ' puts the name first. If GetBatchNum gives 5 and the name is
                                ' "Plot", the default yields "Plot5" and "Suffix" yields "5Plot".
                                Dim formatStr As String = "{1}{0}"
                                If prefixSuffix = "Suffix" Then
                                    formatStr = "{0}{1}"
                                End If
                                _batchMacroPlotName = String.Format(formatStr, GetBatchNum(start_number, increment_by, p), macroPlot_Name)

                                ' The new row points its Original GUID at itself, which is why the
                                ' GUID is generated before the row.
                                _thisMacroPlotRow = tableData.MacroPlot.NewMacroPlotRow
                                With _thisMacroPlotRow
                                    .MacroPlot_GUID = newMacroPlotGUID
                                    .MacroPlot_RegistrationUnit_GUID = registrationUnit_GUID.Value
                                    .MacroPlot_Name = _batchMacroPlotName
                                    .MacroPlot_Purpose = macroPlot_Purpose
                                    .MacroPlot_Type = macroPlot_Type
                                    .MacroPlot_Original_GUID = newMacroPlotGUID
                                End With

                                ' Added rows keep RowState Added, so the later Update call issues
                                ' inserts for them.
                                tableData.MacroPlot.AddMacroPlotRow(_thisMacroPlotRow)

                                ' A missing or empty project unit GUID simply skips the link row;
                                ' the plot is still created.
                                If projectUnit_GUID.HasValue AndAlso projectUnit_GUID.Value <> Guid.Empty Then
                                    Dim _thisMM_ProjectUnit_MacroPlotRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow
                                    _thisMM_ProjectUnit_MacroPlotRow = tableData.MM_ProjectUnit_MacroPlot.NewMM_ProjectUnit_MacroPlotRow
                                    With _thisMM_ProjectUnit_MacroPlotRow
                                        .MM_ProjectUnit_GUID = projectUnit_GUID.Value
                                        .MM_MacroPlot_GUID = newMacroPlotGUID
                                    End With

                                    tableData.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(_thisMM_ProjectUnit_MacroPlotRow)
                                End If

                                ' Runs once per plot, inside the transaction. It filters by the
                                ' RegistrationUnit_GUID of the first row in the instance's
                                ' _dataset, not by the registrationUnit_GUID argument, and throws
                                ' if that table has no rows.
                                thisMonitoringStatusTA.Fill(tableData.MonitoringStatus, CType(_dataset.RegistrationUnit.Rows(0), PELTALINDataSet.RegistrationUnitRow).RegistrationUnit_GUID)
                                Dim monitoringStatusName As String = Nothing

                                ' monitoringStatusName stays Nothing when no status is given, the
                                ' GUID is empty, the status is not in the filled table, or its
                                ' name is null.
                                If monitoringStatus_GUID.HasValue AndAlso Not Guid.Empty.Equals(monitoringStatus_GUID) Then
                                    Dim msRow = tableData.MonitoringStatus.FindByMonitoringStatus_GUID(monitoringStatus_GUID.Value)
                                    If Not msRow Is Nothing AndAlso Not msRow.IsMonitoringStatus_NameNull Then
                                        monitoringStatusName = msRow.MonitoringStatus_Name
                                    End If
                                End If


                                ' Like the plot, the sample event uses its own GUID as its
                                ' Original GUID.
                                Dim _thisSampleEventGUID As Guid = Guid.NewGuid
                                _thisSampleEventRow = tableData.SampleEvent.NewSampleEventRow
                                With _thisSampleEventRow
                                    .SampleEvent_GUID = _thisSampleEventGUID
                                    .SampleEvent_Plot_GUID = newMacroPlotGUID
                                    .SampleEvent_Date = sampleEvent_Date.Value
                                    ' Stores the status name, which may be Nothing as described
                                    ' above.
                                    .SampleEvent_DefaultMonitoringStatus = monitoringStatusName
                                    .SampleEvent_Original_GUID = _thisSampleEventGUID
                                End With

                                tableData.SampleEvent.AddSampleEventRow(_thisSampleEventRow)

                                ' The link row depends only on the GUID being non-empty. It is
                                ' added even when the name lookup above found no matching status.
                                If monitoringStatus_GUID.HasValue AndAlso Not Guid.Empty.Equals(monitoringStatus_GUID.Value) Then
                                    Dim _mmMSSERow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow
                                    _mmMSSERow = tableData.MM_MonitoringStatus_SampleEvent.NewMM_MonitoringStatus_SampleEventRow
                                    With _mmMSSERow
                                        .MM_MonitoringStatus_GUID = monitoringStatus_GUID.Value
                                        .MM_SampleEvent_GUID = _thisSampleEventGUID
                                    End With

                                    tableData.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(_mmMSSERow)
                                End If

                                ' Pieces are not trimmed. Any piece that does not parse as a GUID,
                                ' such as the empty piece after a trailing comma, makes New Guid
                                ' throw and rolls back the whole batch.
                                If Not String.IsNullOrEmpty(protocol_GUIDS) Then
                                    Dim protocolGUIDs() As String = protocol_GUIDS.Split(","c)
                                    For Each protocolG As String In protocolGUIDs
                                        Dim _mmSEPRow As PELTALINDataSet.MM_SampleEvent_ProtocolRow
                                        _mmSEPRow = tableData.MM_SampleEvent_Protocol.NewMM_SampleEvent_ProtocolRow
                                        With _mmSEPRow
                                            .MM_SampleEvent_GUID = _thisSampleEventGUID
                                            .MM_Protocol_GUID = New Guid(protocolG)
                                        End With

                                        tableData.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(_mmSEPRow)
                                    Next
                                End If
                            Next


                            'Save changes
                            thisMacroPlotTA.Update(tableData.MacroPlot)
                            ' Each column of each row is logged as a separate entry, with Nothing
                            ' as the old value and the row's current value as the new one. Three
                            ' plots with ten MacroPlot columns give thirty entries.
                            If auditingEnabled = True Then
                                For Each _thisMPRow As PELTALINDataSet.MacroPlotRow In tableData.MacroPlot.Rows
                                    For Each _dc As DataColumn In tableData.MacroPlot.Columns
                                        Dim keyName = _dc.ColumnName
                                        auditLog.LogMacroPlot(trans, _thisMPRow, keyName, theDate, Nothing, _thisMPRow(_dc))
                                    Next
                                Next
                            End If

                            ' Tables are saved parents first: MacroPlot before its project link
                            ' and sample events, then SampleEvent before the status and protocol
                            ' links. This way every insert that references a plot or sample event
                            ' runs after that row exists.
                            thisMM_ProjectUnit_MacroPlotTA.Update(tableData.MM_ProjectUnit_MacroPlot)
                            If auditingEnabled = True Then
                                For Each _thisMMPMPRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In tableData.MM_ProjectUnit_MacroPlot
                                    For Each _dc As DataColumn In tableData.MM_ProjectUnit_MacroPlot.Columns
                                        Dim keyName = _dc.ColumnName
                                        auditLog.LogProjectUnitMacroPlot(trans, _thisMMPMPRow, keyName, theDate, Nothing, _thisMMPMPRow(_dc))
                                    Next
                                Next
                            End If

                            ' Sample events reference plots by SampleEvent_Plot_GUID, so this save
                            ' must follow the MacroPlot update.
                            thisSampleEventTA.Update(tableData.SampleEvent)
                            If auditingEnabled = True Then
                                For Each _thisSERow As PELTALINDataSet.SampleEventRow In tableData.SampleEvent.Rows
                                    For Each _dc As DataColumn In tableData.SampleEvent.Columns
                                        Dim keyName = _dc.ColumnName
                                        auditLog.LogSampleEvent(trans, _thisSERow, keyName, theDate, Nothing, _thisSERow(_dc))
                                    Next
                                Next
                            End If

                            ' This and the following protocol save both point at sample events
                            ' already inserted above.
                            thisMM_MonitoringStatus_SampleEventTA.Update(tableData.MM_MonitoringStatus_SampleEvent)
                            If auditingEnabled = True Then
                                For Each _thisMMMSSERow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In tableData.MM_MonitoringStatus_SampleEvent.Rows
                                    For Each _dc As DataColumn In tableData.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim keyName = _dc.ColumnName
                                        auditLog.LogMonitoringStatusSampleEvent(trans, _thisMMMSSERow, keyName, theDate, Nothing, _thisMMMSSERow(_dc))
                                    Next
                                Next
                            End If

                            thisMM_SampleEvent_ProtocolTA.Update(tableData.MM_SampleEvent_Protocol)
                            ' Same pattern as the other audit loops; it runs only after this
                            ' table's Update call succeeds.
                            If auditingEnabled = True Then
                                For Each _thisMMSEPRow As PELTALINDataSet.MM_SampleEvent_ProtocolRow In tableData.MM_SampleEvent_Protocol.Rows
                                    For Each _dc As DataColumn In tableData.MM_SampleEvent_Protocol.Columns
                                        Dim keyName = _dc.ColumnName
                                        auditLog.LogSampleEventProtocol(trans, _thisMMSEPRow, keyName, theDate, Nothing, _thisMMSEPRow(_dc))
                                    Next
                                Next
                            End If

                            ' Commit happens only after every table and every audit entry has been
                            ' written, so the batch is all or nothing.
                            _trans.Commit()
                        Catch ex As Exception
                            ' Rollback discards every insert and audit entry made so far. The
                            ' Return then leaves through the Using blocks, which dispose the
                            ' transaction and connection.
                            _trans.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return 0
                        End Try

                    End Using
                End Using
                ' Reached only after a successful commit.
                result = 1
            Catch ex As Exception
                ' Catches failures outside the inner Try, such as opening the connection, starting
                ' the transaction or a failing rollback. result stays 0 in those cases.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

            Return result
        End Function

    End Class
End Namespace
