' Saves every pending change in the in-memory data set to SQL Server as one transaction and, if
' asked, writes a field-by-field audit trail into the same transaction. UpdateDatabase sends the
' changes in three passes: deletes, then inserts, then modifications. Deletes go from child tables
' up to parents, and inserts and modifications go from parents down to children, so foreign keys
' hold at every step. For project units, macro plots and sample events it also stamps the
' created/modified columns before saving. After the commit it accepts the changes locally, then
' saves each sample event's method attribute data through per-method adapters that share the same
' timestamp.
Imports PELTALIN.ErrorModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSetTableAdapters
Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement
Imports System.Data.SqlClient
Imports System.Security.AccessControl
Imports System.Security.Cryptography
Imports PELTALIN.Utilities

Namespace PELTALINDataAccess

  Partial Public Class PELTALINDataInstance

#Region "Update database methods"
    ''' <summary>
    ''' Updates the database with all changed data.
    ''' </summary>
    ''' <param name="import"></param>
    ''' <param name="auditingEnabled"></param>
    ''' <returns>True if update is successful, otherwise false.</returns>
    ''' <remarks></remarks>
    Public Function UpdateDatabase(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Date? = Nothing) As Boolean Implements IDataInstance.UpdateDatabase
      ' With no pending changes the method returns True straight away. It does not open a
      ' connection and does not run the attribute-data save at the end.
      If _dataset.HasChanges Then
        ' Runs before the Try, so an exception thrown here is not caught or logged by this method
        ' and reaches the caller.
        UpdateLocalSpecies()
        Try
          ' Stays Nothing when auditing is off. Every use of auditLog and trans below sits inside
          ' an auditingEnabled check.
          Dim auditLog As SqlAuditLog = Nothing
          Dim trans As IDbTransaction = Nothing

          Dim timeStamp As DateTime
          ' One timestamp is fixed for the whole save, so every stamp and audit entry written by
          ' this call, including the attribute-data save at the end, carries the same time. A
          ' caller can pass auditDate to set it; otherwise the current UTC time is used.
          If auditDate Is Nothing Then
            timeStamp = Date.UtcNow
          Else
            timeStamp = auditDate
          End If

          If auditingEnabled Then
            auditLog = New SqlAuditLog(Me)
          End If

          Dim userDomain As String = Environment.UserDomainName
          Dim userName As String = Environment.UserName
          ' The editor name is the Windows domain and user joined by a backslash. For example,
          ' domain ABC and user xyz give "ABC\xyz". It is written into the CreatedBy/ModifiedBy
          ' columns.
          Dim editor As String = userDomain & "\" & userName

          ' These three sets list the bookkeeping columns that this method stamps itself. The
          ' audit loops skip them, so an audit entry is only written for real data fields, never
          ' for the stamps.
          Dim projectUnitColumns As HashSet(Of String) = New HashSet(Of String) _
          (New String() {"ProjectUnit_CreatedBy", "ProjectUnit_CreatedDate", "ProjectUnit_ModifiedBy", "ProjectUnit_ModifiedDate"})

          Dim macroPlotColumns As HashSet(Of String) = New HashSet(Of String) _
          (New String() {"MacroPlot_CreatedBy", "MacroPlot_CreatedDate", "MacroPlot_ModifiedBy", "MacroPlot_ModifiedDate"})

          Dim sampleColumns As HashSet(Of String) = New HashSet(Of String) _
              (New String() {"SampleEvent_CreatedBy", "SampleEvent_CreatedDate", "SampleEvent_ModifiedBy", "SampleEvent_ModifiedDate"})

          ' Table adapter list
          Dim dataGridViewSettingsTA As New DataGridViewSettingsTableAdapter
          ' One adapter is created for each table, all with default settings. Below, they are
          ' bound to one shared connection and transaction.
          Dim fuelConstantsCWDTA As New FuelConstants_CWDTableAdapter
          Dim fuelConstantsDLTA As New FuelConstants_DLTableAdapter
          Dim FuelConstantsExpDLTA As New FuelConstants_ExpDLTableAdapter
          Dim fuelConstantsFWDTA As New FuelConstants_FWDTableAdapter
          Dim fuelConstantsVegTA As New FuelConstants_VegTableAdapter
          Dim LU_LifeCycleTA As New LU_LifeCycleTableAdapter
          Dim LU_LifeFormTA As New LU_LifeFormTableAdapter
          Dim lu_macroplottypeTA As New LU_MacroPlot_TypeTableAdapter
          Dim registrationUnitTA As New RegistrationUnitTableAdapter
          Dim projectUnitTA As New ProjectUnitTableAdapter
          Dim metaDataTA As New MetaDataTableAdapter
          Dim monitoringStatusTA As New MonitoringStatusTableAdapter
          Dim candidatePlotTA As New CandidatePlotTableAdapter
          Dim macroPlotTA As New MacroPlotTableAdapter
          Dim MM_MonitoringStatus_SampleEventTA As New MM_MonitoringStatus_SampleEventTableAdapter
          Dim MM_ProjectUnit_MacroPlotTA As New MM_ProjectUnit_MacroPlotTableAdapter
          Dim sampleEventTA As New SampleEventTableAdapter
          Dim MM_SampleEvent_ProtocolTA As New MM_SampleEvent_ProtocolTableAdapter

          ' Sets up transaction condition for updating tables
          Using cn As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
            ' Each adapter gets the same connection before it is opened, which lets all of them
            ' join the single local transaction started below.
            With dataGridViewSettingsTA
              .Connection = cn
            End With
            With fuelConstantsCWDTA
              .Connection = cn
            End With
            With fuelConstantsDLTA
              .Connection = cn
            End With
            With FuelConstantsExpDLTA
              .Connection = cn
            End With
            With fuelConstantsFWDTA
              .Connection = cn
            End With
            With fuelConstantsVegTA
              .Connection = cn
            End With
            With LU_LifeCycleTA
              .Connection = cn
            End With
            With LU_LifeFormTA
              .Connection = cn
            End With
            With lu_macroplottypeTA
              .Connection = cn
            End With
            With registrationUnitTA
              .Connection = cn
            End With
            With projectUnitTA
              .Connection = cn
            End With
            With metaDataTA
              .Connection = cn
            End With
            With monitoringStatusTA
              .Connection = cn
            End With
            With candidatePlotTA
              .Connection = cn
            End With
            With macroPlotTA
              .Connection = cn
            End With
            With MM_MonitoringStatus_SampleEventTA
              .Connection = cn
            End With
            With MM_ProjectUnit_MacroPlotTA
              .Connection = cn
            End With
            With sampleEventTA
              .Connection = cn
            End With
            With MM_SampleEvent_ProtocolTA
              .Connection = cn
            End With
            ' The connection is opened only after every adapter holds it. The Using block closes
            ' it on every exit path, including the Return statements inside.
            cn.Open()
            ' SqlClient refuses to run a command on a connection with a pending local transaction
            ' unless that command is given the transaction. So every adapter has to receive t
            ' before any Update runs.
            Using t As SqlClient.SqlTransaction = cn.BeginTransaction("UpdateDatabase")

              With dataGridViewSettingsTA
                .SetTransaction(t)
              End With
              With fuelConstantsCWDTA
                .SetTransaction(t)
              End With
              With fuelConstantsDLTA
                .SetTransaction(t)
              End With
              With FuelConstantsExpDLTA
                .SetTransaction(t)
              End With
              With fuelConstantsFWDTA
                .SetTransaction(t)
              End With
              With fuelConstantsVegTA
                .SetTransaction(t)
              End With
              With LU_LifeCycleTA
                .SetTransaction(t)
              End With
              With LU_LifeFormTA
                .SetTransaction(t)
              End With
              With lu_macroplottypeTA
                .SetTransaction(t)
              End With
              With registrationUnitTA
                .SetTransaction(t)
              End With
              With projectUnitTA
                .SetTransaction(t)
              End With
              With metaDataTA
                .SetTransaction(t)
              End With
              With monitoringStatusTA
                .SetTransaction(t)
              End With
              With candidatePlotTA
                .SetTransaction(t)
              End With
              With macroPlotTA
                .SetTransaction(t)
              End With
              With MM_MonitoringStatus_SampleEventTA
                .SetTransaction(t)
              End With
              With MM_ProjectUnit_MacroPlotTA
                .SetTransaction(t)
              End With
              With sampleEventTA
                .SetTransaction(t)
              End With
              With MM_SampleEvent_ProtocolTA
                .SetTransaction(t)
              End With
              ' The audit log receives the same transaction, so its entries are committed or
              ' rolled back together with the data they describe.
              If auditingEnabled Then
                trans = t
              End If
              ' Stays False until Commit succeeds. The catch below relies on it to decide whether
              ' a rollback is still possible.
              Dim committed As Boolean = False
              Try

                'Deletes
                If _dataset.HasChanges(DataRowState.Deleted) Then

                  ' Deletes run child tables first: the link tables, then sample events,
                  ' monitoring status, candidate plots, metadata and the project unit to macro
                  ' plot links, then macro plots, project units and finally registration units. This way no row is
                  ' removed while another row still refers to it.
                  dataGridViewSettingsTA.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  ' The settings, fuel-constant and lookup tables have their deletions sent first,
                  ' before any of the linked plot and event tables.
                  fuelConstantsCWDTA.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  fuelConstantsDLTA.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  FuelConstantsExpDLTA.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  fuelConstantsFWDTA.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  fuelConstantsVegTA.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  LU_LifeCycleTA.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  LU_LifeFormTA.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  lu_macroplottypeTA.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  ' The two link tables that point at sample events lose their deleted rows before
                  ' the sample events themselves.
                  MM_SampleEvent_ProtocolTA.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  MM_MonitoringStatus_SampleEventTA.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  ' The deleted rows are captured once, and the same array is audited and then
                  ' passed to the adapter. A deleted row can only be read through its Original
                  ' version; reading it the default way throws.
                  Dim sampleEvents As DataRow() = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)
                  ' Logging has to happen before the Update. Once the adapter accepts the
                  ' deletion, the row leaves the table and its values can no longer be read.
                  If auditingEnabled Then
                    For Each eventRow As SampleEventRow In sampleEvents
                      For Each column As DataColumn In _dataset.SampleEvent.Columns
                        Dim ColumnName As String = column.ColumnName

                        ' Check for auditing column
                        If sampleColumns.Contains(ColumnName) Then
                          Continue For
                        End If

                        Dim origValue = eventRow(column, DataRowVersion.Original)

                        ' A deletion is logged as one entry per non-stamp column, with the old
                        ' value and Nothing as the new value. For example, a sample event with
                        ' eight data columns gives eight entries.
                        auditLog.LogSampleEvent(trans, eventRow, ColumnName, timeStamp, origValue, Nothing)
                      Next
                    Next
                  End If
                  sampleEventTA.Update(sampleEvents)

                  monitoringStatusTA.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  candidatePlotTA.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  metaDataTA.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  MM_ProjectUnit_MacroPlotTA.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted))

                  ' Same pattern as the sample events: capture, audit from Original values, then
                  ' delete.
                  Dim macroPlots As DataRow() = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted)
                  If auditingEnabled Then
                    For Each plotRow As MacroPlotRow In macroPlots
                      For Each column As DataColumn In _dataset.MacroPlot.Columns
                        Dim ColumnName As String = column.ColumnName

                        ' Check for auditing column
                        If macroPlotColumns.Contains(ColumnName) Then
                          Continue For
                        End If

                        Dim origValue = plotRow(column, DataRowVersion.Original)

                        auditLog.LogMacroPlot(trans, plotRow, ColumnName, timeStamp, origValue, Nothing)
                      Next
                    Next
                  End If
                  macroPlotTA.Update(macroPlots)

                  ' Project units are deleted after their macro plots and the project unit to
                  ' macro plot links. Otherwise the database would still hold rows pointing at
                  ' them.
                  Dim projectUnits As DataRow() = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Deleted)
                  If auditingEnabled Then
                    For Each unitRow As ProjectUnitRow In projectUnits
                      For Each column As DataColumn In _dataset.ProjectUnit.Columns
                        Dim ColumnName As String = column.ColumnName

                        ' Check for auditing column
                        If projectUnitColumns.Contains(ColumnName) Then
                          Continue For
                        End If

                        Dim origValue = unitRow(column, DataRowVersion.Original)

                        auditLog.LogProjectUnit(trans, unitRow, ColumnName, timeStamp, origValue, Nothing)
                      Next
                    Next
                  End If
                  projectUnitTA.Update(projectUnits)

                  ' Registration units are deleted last because project units may refer to them.
                  registrationUnitTA.Update(_dataset.RegistrationUnit.Select(Nothing, Nothing, DataViewRowState.Deleted))

                End If

                ' Applies changes for new records
                If _dataset.HasChanges(DataRowState.Added) Then

                  ' Inserts run in the reverse order of deletes. Lookup and settings tables come
                  ' first, then registration units, project units and macro plots, and only then
                  ' the rows that refer to them.
                  dataGridViewSettingsTA.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Added))

                  fuelConstantsCWDTA.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Added))

                  fuelConstantsDLTA.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Added))

                  FuelConstantsExpDLTA.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Added))

                  fuelConstantsFWDTA.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Added))

                  fuelConstantsVegTA.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Added))

                  LU_LifeCycleTA.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Added))

                  LU_LifeFormTA.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Added))

                  lu_macroplottypeTA.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Added))

                  registrationUnitTA.Update(_dataset.RegistrationUnit.Select(Nothing, Nothing, DataViewRowState.Added))

                  ' Without the import flag, new rows get both created and modified stamps set to
                  ' the editor and timestamp before the insert, so the stamps are written in the
                  ' same INSERT. With import set, the rows keep whatever stamp values they already
                  ' carry.
                  Dim projectUnits As DataRow() = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Added)
                  If Not import Then
                    ' Update Created & Modified Audit Columns
                    For Each unitRow As ProjectUnitRow In projectUnits
                      unitRow.ProjectUnit_CreatedBy = editor
                      unitRow.ProjectUnit_CreatedDate = timeStamp
                      unitRow.ProjectUnit_ModifiedBy = editor
                      unitRow.ProjectUnit_ModifiedDate = timeStamp
                    Next
                  End If
                  projectUnitTA.Update(projectUnits)

                  ' Insert auditing runs after the Update and reads each row's current values. It
                  ' writes Nothing as the old value and the inserted value as the new one, for
                  ' every non-stamp column.
                  If auditingEnabled Then
                    ' Log entry for each property
                    For Each unitRow As ProjectUnitRow In projectUnits
                      For Each column As DataColumn In _dataset.ProjectUnit.Columns
                        Dim ColumnName As String = column.ColumnName

                        ' Check for auditing column
                        If projectUnitColumns.Contains(ColumnName) Then
                          Continue For
                        End If
                        auditLog.LogProjectUnit(trans, unitRow, ColumnName, timeStamp, Nothing, unitRow(column))
                      Next
                    Next
                  End If

                  ' Macro plots are inserted after project units and before the project unit to
                  ' macro plot links, so both ends of a link already exist when it is inserted.
                  Dim macroPlots As DataRow() = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added)
                  If Not import Then
                    ' Update Created & Modified Audit Columns
                    For Each plotRow As MacroPlotRow In macroPlots
                      plotRow.MacroPlot_CreatedBy = editor
                      plotRow.MacroPlot_CreatedDate = timeStamp
                      plotRow.MacroPlot_ModifiedBy = editor
                      plotRow.MacroPlot_ModifiedDate = timeStamp
                    Next
                  End If
                  macroPlotTA.Update(macroPlots)

                  If auditingEnabled Then
                    ' Log entry for each property
                    For Each plotRow As MacroPlotRow In macroPlots
                      For Each column As DataColumn In _dataset.MacroPlot.Columns
                        Dim ColumnName As String = column.ColumnName

                        ' Check for auditing column
                        If macroPlotColumns.Contains(ColumnName) Then
                          Continue For
                        End If
                        auditLog.LogMacroPlot(trans, plotRow, ColumnName, timeStamp, Nothing, plotRow(column))
                      Next
                    Next
                  End If

                  ' Metadata, candidate plots and monitoring status go in after the plot tables,
                  ' and sample events after them.
                  MM_ProjectUnit_MacroPlotTA.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added))

                  metaDataTA.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Added))

                  candidatePlotTA.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Added))

                  monitoringStatusTA.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Added))

                  ' Sample events are stamped, inserted and audited the same way as project units
                  ' and macro plots.
                  Dim sampleEvents As DataRow() = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)
                  If Not import Then
                    ' Update Created & Modified Audit Columns
                    For Each eventRow As SampleEventRow In sampleEvents
                      eventRow.SampleEvent_CreatedBy = editor
                      eventRow.SampleEvent_CreatedDate = timeStamp
                      eventRow.SampleEvent_ModifiedBy = editor
                      eventRow.SampleEvent_ModifiedDate = timeStamp
                    Next
                  End If
                  sampleEventTA.Update(sampleEvents)

                  If auditingEnabled Then
                    ' Log entry for each property
                    For Each eventRow As SampleEventRow In sampleEvents
                      For Each column As DataColumn In _dataset.SampleEvent.Columns
                        Dim ColumnName As String = column.ColumnName

                        ' Check for auditing column
                        If sampleColumns.Contains(ColumnName) Then
                          Continue For
                        End If
                        auditLog.LogSampleEvent(trans, eventRow, ColumnName, timeStamp, Nothing, eventRow(column))
                      Next
                    Next
                  End If

                  ' The two sample event link tables are inserted last, once both the events and
                  ' the monitoring status rows exist.
                  MM_MonitoringStatus_SampleEventTA.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added))

                  MM_SampleEvent_ProtocolTA.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))


                End If

                'Updates modified records
                If _dataset.HasChanges(DataRowState.Modified) Then

                  ' ModifiedCurrent selects rows in the Modified state. The adapter uses their
                  ' Original values to locate the database row and their current values to update
                  ' it.
                  dataGridViewSettingsTA.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  fuelConstantsCWDTA.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  fuelConstantsDLTA.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  FuelConstantsExpDLTA.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  fuelConstantsFWDTA.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  fuelConstantsVegTA.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  LU_LifeCycleTA.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  LU_LifeFormTA.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  lu_macroplottypeTA.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  registrationUnitTA.Update(_dataset.RegistrationUnit.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  Dim projectUnits As DataRow() = _dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                  ' Auditing of edits runs before the Update, while Original and current values
                  ' still differ. ValueChanged filters out unchanged columns. For example, a row
                  ' with ten data columns where only one was edited produces one entry.
                  If auditingEnabled Then
                    For Each unitRow As ProjectUnitRow In projectUnits
                      For Each column As DataColumn In _dataset.ProjectUnit.Columns
                        Dim ColumnName As String = column.ColumnName

                        ' Check for auditing column
                        If projectUnitColumns.Contains(ColumnName) Then
                          Continue For
                        End If
                        Dim origValue = unitRow(column, DataRowVersion.Original)
                        Dim newVal = unitRow(column)
                        If auditLog.ValueChanged(origValue, newVal) Then
                          auditLog.LogProjectUnit(trans, unitRow, ColumnName, timeStamp, origValue, newVal)
                        End If
                      Next
                    Next
                  End If
                  ' The modified stamps are set after auditing, so they never show up as an edited
                  ' field. They are set before the Update, so they are saved in the same
                  ' statement. CreatedBy and CreatedDate are left as they were.
                  If Not import Then
                    For Each unitRow As ProjectUnitRow In projectUnits
                      ' Update Modified Audit Columns
                      unitRow.ProjectUnit_ModifiedBy = editor
                      unitRow.ProjectUnit_ModifiedDate = timeStamp
                    Next
                  End If

                  projectUnitTA.Update(projectUnits)

                  ' Macro plots follow the same sequence: audit the edited columns, stamp, then
                  ' update.
                  Dim macroPlots As DataRow() = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                  If auditingEnabled Then
                    For Each plotRow As MacroPlotRow In macroPlots
                      For Each column As DataColumn In _dataset.MacroPlot.Columns
                        Dim ColumnName As String = column.ColumnName

                        ' Check for auditing column
                        If macroPlotColumns.Contains(ColumnName) Then
                          Continue For
                        End If
                        Dim origValue = plotRow(column, DataRowVersion.Original)
                        Dim newVal = plotRow(column)
                        If auditLog.ValueChanged(origValue, newVal) Then
                          auditLog.LogMacroPlot(trans, plotRow, ColumnName, timeStamp, origValue, newVal)
                        End If
                      Next
                    Next
                  End If
                  If Not import Then
                    For Each plotRow As MacroPlotRow In macroPlots
                      ' Update Modified Audit Columns
                      plotRow.MacroPlot_ModifiedBy = editor
                      plotRow.MacroPlot_ModifiedDate = timeStamp
                    Next
                  End If

                  macroPlotTA.Update(macroPlots)

                  ' The remaining tables are updated in the same parent-to-child order used for
                  ' inserts.
                  MM_ProjectUnit_MacroPlotTA.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  metaDataTA.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  candidatePlotTA.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  monitoringStatusTA.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  ' Sample events follow the same sequence: audit the edited columns, stamp, then
                  ' update.
                  Dim sampleEvents As DataRow() = _dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                  If auditingEnabled Then
                    For Each eventRow As SampleEventRow In sampleEvents
                      For Each column As DataColumn In _dataset.SampleEvent.Columns
                        Dim ColumnName As String = column.ColumnName
                        Dim origValue = eventRow(column, DataRowVersion.Original)
                        ' Check for auditing column
                        If sampleColumns.Contains(ColumnName) Then
                          Continue For
                        End If
                        Dim newVal = eventRow(column)
                        If auditLog.ValueChanged(origValue, newVal) Then
                          auditLog.LogSampleEvent(trans, eventRow, ColumnName, timeStamp, origValue, newVal)
                        End If
                      Next
                    Next
                  End If
                  If Not import Then
                    For Each eventRow As SampleEventRow In sampleEvents
                      ' Update Modified Audit Columns
                      eventRow.SampleEvent_ModifiedBy = editor
                      eventRow.SampleEvent_ModifiedDate = timeStamp
                    Next
                  End If

                  ' The sample event update runs before its two link tables, matching the insert
                  ' order.
                  sampleEventTA.Update(sampleEvents)

                  MM_MonitoringStatus_SampleEventTA.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                  MM_SampleEvent_ProtocolTA.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                End If

                ' All three passes succeed or none do. Any exception before this Commit lands in
                ' the catch below, which rolls back every delete, insert, update and audit entry
                ' from this call.
                t.Commit()
                ' This is set immediately after Commit because a rollback on a transaction that
                ' has already committed throws. The AcceptChanges calls that follow mark each
                ' table's remaining rows as Unchanged and drop deleted ones, so the next
                ' HasChanges check sees only edits made after this save.
                committed = True

                ' Make sure table adapter update order takes place in order the top down

                _dataset.DataGridViewSettings.AcceptChanges()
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

                ' The attribute-data save runs after the commit and is not given the transaction
                ' t. If it fails, the main tables stay saved and accepted, and the method still
                ' returns False.
                LogPerformanceTrace("Begin saving sample and method attribute data.")
                'Now put in a loop for save each specific attribute
                Using sampleEvents = _dataset.SampleEvent.GetEnumerator
                  ' Every sample event in the table is visited, not only the ones changed in this
                  ' call.
                  Do While sampleEvents.MoveNext
                    Dim sampleEvent As SampleEventRow = sampleEvents.Current

                    ' A sample event's link rows name its protocols. For each protocol, the
                    ' protocol data set lists its methods, and each method gets its own data-table
                    ' adapter.
                    For Each methodProtocolRow As PELTALINDataSet.MM_SampleEvent_ProtocolRow In sampleEvent.GetMM_SampleEvent_ProtocolRows
                      Dim protocolRow As ProtocolManagerDataAccess.PMDataSet.ProtocolRow = ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(methodProtocolRow.MM_Protocol_GUID)
                      ' The filter compares GUIDs as strings by converting the link column with
                      ' CONVERT. The protocol's GUID is inserted into the expression as its text
                      ' form.
                      For Each methodRow As ProtocolManagerDataAccess.PMDataSet.MM_Protocol_MethodRow In CType(ProtocolDataInstance.DataSet.MM_Protocol_Method.Select("CONVERT(MM_Protocol_GUID, 'System.String') = '" & protocolRow.Protocol_GUID.ToString() & "'"), ProtocolManagerDataAccess.PMDataSet.MM_Protocol_MethodRow())
                        Dim methodDesignRow As ProtocolManagerDataAccess.PMDataSet.MethodRow = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(methodRow.MM_Method_GUID)
                        ' The factory builds the adapter from the protocol data instance, the
                        ' method design row, the sample event and this data instance.
                        Dim dataTableAdapter As DataTableTableAdapter = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, methodDesignRow, sampleEvent, Me)
                        ' auditingEnabled and timeStamp are passed on, so attribute audit entries
                        ' share the flag and the time with the main save.
                        dataTableAdapter.updateDataTables(False, auditingEnabled, timeStamp)
                      Next
                    Next

                  Loop
                End Using
                LogPerformanceTrace("Finished saving sample and method attribute data.")
                ' True is returned only after the main commit and the whole attribute-data loop
                ' have finished.
                Return True

              Catch ex As Exception
                ' On failure before the commit the transaction is rolled back, and the error is logged. The method
                ' then returns False instead of throwing, so the caller must check the result.
                If Not committed Then t.Rollback()
                LogExceptionInFunction(ex, False)
                Return False
              End Try
            End Using
          End Using
        Catch ex As Exception
          ' This outer handler catches failures that happen before or outside the transaction
          ' block, such as building the audit log, opening the connection or starting the
          ' transaction. It logs them and returns False in the same way.
          LogExceptionInFunction(ex, False)
          Return False
        End Try
      Else
        Return True
      End If


    End Function


#End Region


  End Class

End Namespace
