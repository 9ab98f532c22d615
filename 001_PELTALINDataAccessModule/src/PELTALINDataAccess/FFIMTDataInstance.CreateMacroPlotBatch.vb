' Creates a batch of macroplots, each with one new sample event, in a single database transaction.
' Each plot gets an optional project unit link, an optional monitoring status link and one
' protocol link per GUID in a comma-separated list. All rows are built first in a private
' PELTALINDataSet, then written table by table, parents before link tables. When auditing is on,
' per-column audit entries go into the same transaction, so data and audit commit or roll back
' together. The result is 1 after a commit and 0 after any failure, whatever the number of plots.
Option Strict On
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSetTableAdapters
Imports PELTALIN.ErrorModule

Imports System.Data.SqlClient

Namespace PELTALINDataAccess

    Partial Public Class FFIMTDataInstance
        Implements IDataInstance

#Region "Private Members"
#End Region

        ''' <summary>
        ''' Returns a success flag rather than a row count. num_plots, registrationUnit_GUID and
        ''' sampleEvent_Date are read through .Value, so passing Nothing for any of them throws
        ''' inside the transaction, which rolls back and yields 0. A num_plots of zero skips the
        ''' loop, runs every Update with empty input, commits and returns 1.
        ''' </summary>
        Public Function CreateMacroPlotBatch(registrationUnit_GUID As Nullable(Of Guid),
                projectUnit_GUID As Nullable(Of Guid),
                num_plots As Nullable(Of Integer),
                sampleEvent_Date As Nullable(Of DateTime),
                monitoringStatus_GUID As Nullable(Of Guid),
                start_number As Nullable(Of Integer),
                increment_by As Nullable(Of Integer),
                macroPlot_Name As String,
                prefixSuffix As String,
                macroPlot_Type As String,
                macroPlot_Purpose As String,
                protocol_GUIDS As String,
                Optional auditingEnabled As Boolean = False, Optional auditDate As Nullable(Of DateTime) = Nothing) As Integer Implements IDataInstance.CreateMacroPlotBatch

            ' Stays 0 unless the commit succeeds, so both catch blocks fall through to returning
            ' 0.
            Dim count = 0
            Try

                Dim userAuditLog As SqlAuditLog = Nothing
                Dim userAuditTransaction As IDbTransaction = Nothing

                ' One timestamp, either the caller's auditDate or the current UTC time, stamps
                ' every created/modified field and every audit entry, so the whole batch shares a
                ' single time.
                Dim audit_date_time As DateTime = If(Not auditDate.HasValue, DateTime.UtcNow, auditDate.Value)
                If auditingEnabled Then
                    userAuditLog = New SqlAuditLog(Me)
                End If

                Dim userName As String = Environment.UserDomainName & "\" & Environment.UserName

                ' The audit loops skip these columns because the created/modified values are
                ' already on the row itself. The link tables have no exclusion set and log every
                ' column.
                Dim macroPlot_exclude_columns = New HashSet(Of String)({"MacroPlot_CreatedBy", "MacroPlot_CreatedDate", "MacroPlot_ModifiedBy", "MacroPlot_ModifiedDate"})
                Dim sampleEvent_exclude_columns = New HashSet(Of String)({"SampleEvent_CreatedBy", "SampleEvent_CreatedDate", "SampleEvent_ModifiedBy", "SampleEvent_ModifiedDate"})

                Dim macroPlotTableAdapter As MacroPlotTableAdapter = New MacroPlotTableAdapter
                Dim mm_ProjectUnit_MacroPlotTableAdapter As MM_ProjectUnit_MacroPlotTableAdapter = New MM_ProjectUnit_MacroPlotTableAdapter()

                Dim monitoringStatusTableAdapter As MonitoringStatusTableAdapter = New MonitoringStatusTableAdapter
                Dim sampleEventTableAdapter As SampleEventTableAdapter = New SampleEventTableAdapter
                Dim mm_MonitoringStatus_SampleEventTableAdapter As MM_MonitoringStatus_SampleEventTableAdapter =
                    New MM_MonitoringStatus_SampleEventTableAdapter
                Dim mm_SampleEvent_ProtocolTableAdapter As MM_SampleEvent_ProtocolTableAdapter = New MM_SampleEvent_ProtocolTableAdapter

                ' Every adapter is pointed at this one connection so that all inserts can run
                ' under the single transaction opened below.
                Using conn As New SqlConnection(_sqlDatabaseInformation.ConnectionString)

                    macroPlotTableAdapter.Connection = conn
                    mm_ProjectUnit_MacroPlotTableAdapter.Connection = conn
                    monitoringStatusTableAdapter.Connection = conn
                    sampleEventTableAdapter.Connection = conn
                    mm_MonitoringStatus_SampleEventTableAdapter.Connection = conn
                    mm_SampleEvent_ProtocolTableAdapter.Connection = conn

                    conn.Open()
                    ' If the block is left without Commit, disposing the transaction rolls it
                    ' back, so a partly written batch is never kept.
                    Using sqlTransaction = conn.BeginTransaction("CreateMacroPlotBatch")

                        ' SqlClient rejects commands on a connection with a pending transaction
                        ' unless the command carries that transaction, so every adapter must be
                        ' enlisted before any Fill or Update runs.
                        macroPlotTableAdapter.SetTransaction(sqlTransaction)
                        mm_ProjectUnit_MacroPlotTableAdapter.SetTransaction(sqlTransaction)
                        monitoringStatusTableAdapter.SetTransaction(sqlTransaction)
                        sampleEventTableAdapter.SetTransaction(sqlTransaction)
                        mm_MonitoringStatus_SampleEventTableAdapter.SetTransaction(sqlTransaction)
                        mm_SampleEvent_ProtocolTableAdapter.SetTransaction(sqlTransaction)

                        ' The audit log receives the same transaction so that its inserts share
                        ' the batch's commit or rollback.
                        If auditingEnabled Then
                            userAuditTransaction = sqlTransaction
                        End If

                        Try
                            ' Rows stay in memory until after the loop, so a bad value in any
                            ' later plot (for example an unparsable protocol GUID) fails before
                            ' anything is written to the database.
                            Dim local_dataset As PELTALINDataSet = New PELTALINDataSet()

                            ' declare an internal dataset to store new macroplot and supporting tables.

                            For i = 0 To num_plots.Value - 1
                                Dim macroPlot_GUID As Guid = Guid.NewGuid()
                                ' Placeholder {0} is the batch number and {1} is macroPlot_Name.
                                ' The default order puts the name first; for name "Plot" and
                                ' number 5 this gives "Plot5".
                                Dim macroPlotName_BatchFormat As String = "{1}{0}"
                                ' Only the exact, case-sensitive value "Suffix" swaps the order,
                                ' giving "5Plot" for the example above. Any other value, including
                                ' Nothing, keeps the name-first form.
                                If prefixSuffix = "Suffix" Then
                                    macroPlotName_BatchFormat = "{0}{1}"
                                End If
                                ' The number comes from GetBatchNum using the start value, the
                                ' step and the zero-based loop index i.
                                Dim macroPlotName As String = String.Format(macroPlotName_BatchFormat, GetBatchNum(start_number, increment_by, i), macroPlot_Name)

                                Dim newMacroPlotRow As PELTALINDataSet.MacroPlotRow = local_dataset.MacroPlot.NewMacroPlotRow()

                                With newMacroPlotRow
                                    .MacroPlot_GUID = macroPlot_GUID
                                    .MacroPlot_RegistrationUnit_GUID = registrationUnit_GUID.Value
                                    .MacroPlot_Name = macroPlotName
                                    .MacroPlot_Purpose = macroPlot_Purpose
                                    .MacroPlot_Type = macroPlot_Type
                                    ' A newly created plot records its own GUID as its original
                                    ' GUID, and the sample event below does the same.
                                    .MacroPlot_Original_GUID = macroPlot_GUID
                                    .MacroPlot_CreatedBy = userName
                                    .MacroPlot_CreatedDate = audit_date_time
                                    .MacroPlot_ModifiedBy = userName
                                    .MacroPlot_ModifiedDate = audit_date_time
                                End With
                                local_dataset.MacroPlot.AddMacroPlotRow(newMacroPlotRow)

                                ' The link row is added only for a real project unit, so neither
                                ' Nothing nor Guid.Empty produces a link.
                                If (projectUnit_GUID.HasValue AndAlso
                                    projectUnit_GUID.Value <> Guid.Empty) Then
                                    Dim mmMacroPlotProjectUnitNew As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow =
                                        local_dataset.MM_ProjectUnit_MacroPlot.NewMM_ProjectUnit_MacroPlotRow
                                    With mmMacroPlotProjectUnitNew
                                        .MM_ProjectUnit_GUID = projectUnit_GUID.Value
                                        .MM_MacroPlot_GUID = macroPlot_GUID
                                    End With
                                    local_dataset.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(mmMacroPlotProjectUnitNew)
                                End If

                                ' new sample events

                                monitoringStatusTableAdapter.Fill(local_dataset.MonitoringStatus, CType(_dataset.RegistrationUnit.Rows(0), PELTALINDataSet.RegistrationUnitRow).RegistrationUnit_GUID)
                                ' The status table is filled just above for the registration unit
                                ' in the first row of the instance's _dataset, not for
                                ' registrationUnit_GUID. The status name is therefore found only
                                ' when the given status belongs to that unit, and an empty
                                ' RegistrationUnit table throws and rolls back the batch. The name
                                ' stays Nothing when the GUID is absent or empty, is not found, or
                                ' has a null name.
                                Dim monitoringStatusName As String = Nothing
                                If monitoringStatus_GUID.HasValue AndAlso Not Guid.Empty.Equals(monitoringStatus_GUID) Then
                                    Dim monitoringStatus As PELTALINDataSet.MonitoringStatusRow =
                                        local_dataset.MonitoringStatus.FindByMonitoringStatus_GUID(monitoringStatus_GUID.Value)
                                    If monitoringStatus IsNot Nothing AndAlso
                                       Not monitoringStatus.IsMonitoringStatus_NameNull Then
                                        monitoringStatusName = monitoringStatus.MonitoringStatus_Name
                                    End If
                                End If

                                ' Each plot gets exactly one sample event, dated sampleEvent_Date
                                ' and linked to the plot through SampleEvent_Plot_GUID.
                                Dim sampleEvent_GUID As Guid = Guid.NewGuid()
                                Dim sampleEventRow As PELTALINDataSet.SampleEventRow = local_dataset.SampleEvent.NewSampleEventRow()
                                With sampleEventRow
                                    .SampleEvent_GUID = sampleEvent_GUID
                                    .SampleEvent_Plot_GUID = macroPlot_GUID
                                    .SampleEvent_Date = sampleEvent_Date.Value
                                    ' The sample event stores the status name as text, while the
                                    ' link row below stores the status GUID. The link row is
                                    ' written whenever a non-empty GUID was passed, even if no
                                    ' name was found.
                                    .SampleEvent_DefaultMonitoringStatus = monitoringStatusName
                                    .SampleEvent_Original_GUID = sampleEvent_GUID
                                    .SampleEvent_CreatedBy = userName
                                    .SampleEvent_CreatedDate = audit_date_time
                                    .SampleEvent_ModifiedBy = userName
                                    .SampleEvent_ModifiedDate = audit_date_time
                                End With
                                local_dataset.SampleEvent.AddSampleEventRow(sampleEventRow)

                                If monitoringStatus_GUID.HasValue AndAlso
                                   Not Guid.Empty.Equals(monitoringStatus_GUID.Value) Then

                                    Dim monitoringStatusSampleEventRow As _
                                        PELTALINDataSet.MM_MonitoringStatus_SampleEventRow =
                                            local_dataset.MM_MonitoringStatus_SampleEvent.NewMM_MonitoringStatus_SampleEventRow
                                    With monitoringStatusSampleEventRow
                                        .MM_MonitoringStatus_GUID = monitoringStatus_GUID.Value
                                        .MM_SampleEvent_GUID = sampleEvent_GUID
                                    End With
                                    local_dataset.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow _
                                        (monitoringStatusSampleEventRow)
                                End If

                                ' The same protocol list is attached to every plot's sample event,
                                ' so N plots and P protocols yield N×P link rows. A repeated GUID
                                ' in the list produces repeated link rows with the same pair.
                                If Not String.IsNullOrEmpty(protocol_GUIDS) Then
                                    Dim protocolGuidsParsed = protocol_GUIDS.Split(","c)

                                    For Each protocolgd In protocolGuidsParsed

                                        Dim mm_SampleEvent_Protocol As PELTALINDataSet.MM_SampleEvent_ProtocolRow =
                                            local_dataset.MM_SampleEvent_Protocol.NewMM_SampleEvent_ProtocolRow

                                        With mm_SampleEvent_Protocol
                                            .MM_SampleEvent_GUID = sampleEvent_GUID
                                            ' New Guid throws FormatException on any segment that
                                            ' is not a GUID. For example, "a,,b" or a trailing
                                            ' comma yields an empty segment, which aborts the
                                            ' whole batch.
                                            .MM_Protocol_GUID = New Guid(protocolgd)
                                        End With

                                        local_dataset.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(
                                            mm_SampleEvent_Protocol)
                                    Next
                                End If
                            Next

                            ' Plots are saved first because the project unit link and the sample
                            ' event rows refer to their GUIDs. Reordering these Updates would
                            ' insert child rows before their parents exist.
                            macroPlotTableAdapter.Update(local_dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added))
                            If auditingEnabled Then
                                For Each macroPlotRow As PELTALINDataSet.MacroPlotRow In local_dataset.MacroPlot.Rows
                                    For Each col As DataColumn In local_dataset.MacroPlot.Columns
                                        Dim columnName As String = col.ColumnName

                                        ' Each audit entry passes Nothing as the old value and the
                                        ' row's current column value as the new value, recording
                                        ' the row as freshly inserted.
                                        If Not macroPlot_exclude_columns.Contains(columnName) Then
                                            userAuditLog.LogMacroPlot(userAuditTransaction, macroPlotRow,
                                                            columnName, audit_date_time,
                                                            Nothing,
                                                            macroPlotRow(col))
                                        End If
                                    Next
                                Next

                            End If

                            ' Link tables are passed whole, not filtered to Added rows. Because
                            ' the dataset is new, every row in it is an added row anyway.
                            mm_ProjectUnit_MacroPlotTableAdapter.Update(local_dataset.MM_ProjectUnit_MacroPlot)
                            If auditingEnabled Then
                                For Each mmProjectUnitMacroPlotRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In local_dataset.MM_ProjectUnit_MacroPlot
                                    For Each col As DataColumn In local_dataset.MM_ProjectUnit_MacroPlot.Columns
                                        Dim columnName As String = col.ColumnName

                                        ' All columns of the link row, including both GUIDs, are
                                        ' logged one entry per column.
                                        userAuditLog.LogProjectUnitMacroPlot(userAuditTransaction, mmProjectUnitMacroPlotRow,
                                            columnName, audit_date_time,
                                            Nothing,
                                            mmProjectUnitMacroPlotRow(col))
                                    Next
                                Next
                            End If

                            ' Sample events are written after the plots they reference and before
                            ' the two link tables that reference them.
                            sampleEventTableAdapter.Update(local_dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added))
                            If auditingEnabled Then

                                For Each sampleEventRow As PELTALINDataSet.SampleEventRow In local_dataset.SampleEvent.Rows
                                    For Each col As DataColumn In local_dataset.SampleEvent.Columns
                                        Dim columnName As String = col.ColumnName

                                        If Not sampleEvent_exclude_columns.Contains(columnName) Then

                                            userAuditLog.LogSampleEvent(userAuditTransaction, sampleEventRow,
                                                                                  columnName, audit_date_time,
                                                                                  Nothing,
                                                                                  sampleEventRow(col))
                                        End If
                                    Next
                                Next
                            End If


                            ' Only plots created with a non-empty monitoring status GUID have rows
                            ' here, so with no status this Update and its audit loop have nothing
                            ' to process.
                            mm_MonitoringStatus_SampleEventTableAdapter.Update(local_dataset.MM_MonitoringStatus_SampleEvent)
                            If auditingEnabled Then
                                For Each mmMonitoringStatusSampleEventRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In local_dataset.MM_MonitoringStatus_SampleEvent.Rows

                                    For Each col As DataColumn In local_dataset.MM_MonitoringStatus_SampleEvent.Columns
                                        Dim columnName As String = col.ColumnName
                                        userAuditLog.LogMonitoringStatusSampleEvent(userAuditTransaction, mmMonitoringStatusSampleEventRow,
                                            columnName, audit_date_time,
                                            Nothing,
                                            mmMonitoringStatusSampleEventRow(col))
                                    Next

                                Next

                            End If

                            ' Protocol links come last because they depend on the sample event
                            ' rows written above. An empty protocol_GUIDS leaves this table empty.
                            mm_SampleEvent_ProtocolTableAdapter.Update(local_dataset.MM_SampleEvent_Protocol)
                            If auditingEnabled Then
                                For Each mmSampleEventProtocolRow As PELTALINDataSet.MM_SampleEvent_ProtocolRow In local_dataset.MM_SampleEvent_Protocol.Rows

                                    For Each col As DataColumn In local_dataset.MM_SampleEvent_Protocol.Columns
                                        Dim columnName As String = col.ColumnName
                                        userAuditLog.LogSampleEventProtocol(userAuditTransaction, mmSampleEventProtocolRow,
                                            columnName, audit_date_time,
                                            Nothing,
                                            mmSampleEventProtocolRow(col))
                                    Next

                                Next

                            End If

                            ' Committing only after every Update and audit write succeeded makes
                            ' the batch all-or-nothing.
                            sqlTransaction.Commit()
                            ' The flag is set to 1 only after the commit returns, so a failure
                            ' inside Commit leaves the result at 0.
                            count = 1
                        Catch exception As Exception
                            ' This discards every plot, link and audit row written so far. The
                            ' exception is logged and not rethrown, so callers learn of the
                            ' failure only from the 0 result.
                            sqlTransaction.Rollback()
                            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(exception, False)
                        End Try
                    End Using

                End Using
            Catch ex As Exception
                ' This catches failures outside the transaction block, such as the connection
                ' failing to open or the rollback itself throwing, and logs them without
                ' rethrowing.
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            ' Returns 1 when the whole batch committed, otherwise 0.
            Return count
        End Function


    End Class
End Namespace
