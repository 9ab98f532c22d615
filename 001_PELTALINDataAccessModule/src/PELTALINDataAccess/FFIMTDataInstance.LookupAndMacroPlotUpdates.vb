' Saves the pending changes held in the shared `_dataset` to the database set by
' `_sqlDatabaseInformation`, one table group per method. Each method opens its own connection and
' starts one named transaction, binding every table adapter to it. It then sends deleted rows,
' then added rows, then modified rows, commits, and only after that calls AcceptChanges. It
' returns True on commit and False after logging any failure. The macro plot and monitoring status
' methods can also write a per-column audit trail through SqlAuditLog, and the macro plot method
' stamps created and modified user and time columns.
Imports PELTALIN.DataAccessModule.fDataModificationFunctions
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule
Imports System.Data.SqlClient
Imports Utilities

Namespace PELTALINDataAccess
Partial Public Class FFIMTDataInstance
    Implements IDataInstance
#Region "Update Statements"

    ''' <summary>
    ''' Pushes pending LU_LifeCycle changes in one transaction. It returns True once committed. It
    ''' returns False when a send fails, which is rolled back and logged, or when anything before
    ''' the transaction throws, because the outer Catch has no Return and the Boolean default is
    ''' False.
    ''' </summary>
    Public Function UpdateLU_LifeCycle() As Boolean Implements IDataInstance.UpdateLU_LifeCycle
        Dim lu_lifecycletableadapter As New PELTALINDataSetTableAdapters.LU_LifeCycleTableAdapter
        Try
            ' A fresh connection is opened per call and disposed at End Using, so no connection
            ' state carries between calls.
            Using sqlConnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                lu_lifecycletableadapter.Connection = sqlConnection
                sqlConnection.Open()

                Using tran = sqlConnection.BeginTransaction("UpdateLU_LifeCycle")
                    ' SetTransaction puts the adapter's commands on tran; SqlClient rejects
                    ' commands that run on a connection with a pending local transaction unless
                    ' the command is enlisted in it.
                    lu_lifecycletableadapter.SetTransaction(tran)
                    Try
                        ' Each Select returns an array snapshot of the rows in one state. Deletes
                        ' go first, so a key removed in this batch is already gone when an added
                        ' row with the same key is inserted.
                        lu_lifecycletableadapter.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Deleted))
                        lu_lifecycletableadapter.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Added))
                        lu_lifecycletableadapter.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                        tran.Commit()
                        ' AcceptChanges runs only after Commit. On the rollback path it is
                        ' skipped, so the rows keep their Deleted, Added and Modified states and a
                        ' later call sends them again.
                        _dataset.LU_LifeCycle.AcceptChanges()
                    Catch ex As Exception
                        tran.Rollback()
                        ExceptionHandling.LogExceptionInFunction(ex, False)
                        Return False
                    End Try
                End Using
            End Using

            Return True
        Catch ex As Exception
            ' Reached for failures outside the inner Try, such as a bad connection string, Open or
            ' BeginTransaction; the function then falls through and returns False.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Same delete, add, modify pattern as UpdateLU_LifeCycle, applied to LU_LifeForm.
    ''' </summary>
    Public Function UpdateLU_LifeForm() As Boolean Implements IDataInstance.UpdateLU_LifeForm
        Dim lu_lifeformtableadapter As New PELTALINDataSetTableAdapters.LU_LifeFormTableAdapter
        Try
            Using sqlConnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                lu_lifeformtableadapter.Connection = sqlConnection
                sqlConnection.Open()

                Using tran = sqlConnection.BeginTransaction("UpdateLU_LifeForm")
                    lu_lifeformtableadapter.SetTransaction(tran)
                    Try
                        lu_lifeformtableadapter.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Deleted))
                        lu_lifeformtableadapter.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Added))
                        lu_lifeformtableadapter.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                        tran.Commit()
                        ' Accepting changes before Commit would clear the row states even if the
                        ' commit threw, losing the pending edits.
                        _dataset.LU_LifeForm.AcceptChanges()
                    Catch ex As Exception
                        tran.Rollback()
                        ExceptionHandling.LogExceptionInFunction(ex, False)
                        Return False
                    End Try
                End Using
            End Using
            Return True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Same delete, add, modify pattern as UpdateLU_LifeCycle, applied to LU_MacroPlot_Type.
    ''' </summary>
    Public Function UpdateLU_MacroPlot_Type() As Boolean Implements IDataInstance.UpdateLU_MacroPlot_Type
        Dim lu_macroplot_typetableadapter As New PELTALINDataSetTableAdapters.LU_MacroPlot_TypeTableAdapter
        Try
            Using sqlConnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                lu_macroplot_typetableadapter.Connection = sqlConnection
                sqlConnection.Open()

                Using tran = sqlConnection.BeginTransaction("UpdateLU_MacroPlot_Type")
                    lu_macroplot_typetableadapter.SetTransaction(tran)
                    Try
                        lu_macroplot_typetableadapter.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Deleted))
                        lu_macroplot_typetableadapter.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Added))
                        lu_macroplot_typetableadapter.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                        tran.Commit()
                        _dataset.LU_MacroPlot_Type.AcceptChanges()
                    Catch ex As Exception
                        tran.Rollback()
                        ExceptionHandling.LogExceptionInFunction(ex, False)
                        Return False
                    End Try
                End Using
            End Using
            Return True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Saves MacroPlot and MM_ProjectUnit_MacroPlot together in one transaction. import suppresses
    ''' the created/modified stamping, auditingEnabled turns on per-column audit logging, and
    ''' auditDate overrides the time used for both.
    ''' </summary>
    Public Function UpdateMacroPlot(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False,
                                    Optional ByVal auditDate As System.Nullable(Of Date) = Nothing) As Boolean Implements IDataInstance.UpdateMacroPlot
        Dim macroplottableadapter As New PELTALINDataSetTableAdapters.MacroPlotTableAdapter
        Dim mm_projectunit_macroplottableadapter As New PELTALINDataSetTableAdapters.MM_ProjectUnit_MacroPlotTableAdapter
        Try
            Dim sal As SqlAuditLog = Nothing
            Dim tran As IDbTransaction = Nothing
            ' Computed once, so every stamp and audit entry in one call shares the same time. For
            ' example, passing auditDate = 2020-01-01 stamps all rows with that value, while
            ' passing Nothing uses UtcNow as read at this line.
            Dim updateTime As DateTime = If(auditDate.HasValue, auditDate.Value, Date.UtcNow)

            If auditingEnabled = True Then
                ' sal stays Nothing unless auditing is on; every use of sal below sits inside an
                ' auditingEnabled check.
                sal = New SqlAuditLog(Me)
            End If

            Dim userName As String = Environment.UserDomainName & "\" & Environment.UserName
            ' Columns skipped by the MacroPlot audit loops, so the stamps themselves never produce
            ' audit entries. The link table loops do not use this set and log every column.
            Dim updateFields As New HashSet(Of String)({"MacroPlot_CreatedBy", "MacroPlot_CreatedDate",
                                                        "MacroPlot_ModifiedBy", "MacroPlot_ModifiedDate"})

            Using sqlConnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                macroplottableadapter.Connection = sqlConnection
                mm_projectunit_macroplottableadapter.Connection = sqlConnection
                sqlConnection.Open()

                Using sqlTran = sqlConnection.BeginTransaction("UpdateMacroPlot")
                    macroplottableadapter.SetTransaction(sqlTran)
                    mm_projectunit_macroplottableadapter.SetTransaction(sqlTran)
                    If auditingEnabled = True Then
                        ' tran is handed to the audit calls only when auditing; otherwise it stays
                        ' Nothing and is never passed.
                        tran = sqlTran
                    End If

                    Try
                        'Delete project unit macroplot
                        Dim mm_projectunit_macroplot_dataRows = _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted)
                        If auditingEnabled = True Then
                            For Each mm_projectunit_macroplotRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In mm_projectunit_macroplot_dataRows
                                For Each col As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns
                                    Dim colName = col.ColumnName

                                    ' A deleted DataRow has no Current version, so values are read
                                    ' with DataRowVersion.Original. Each column is logged with its
                                    ' old value and Nothing as the new value.
                                    sal.LogProjectUnitMacroPlot(tran, mm_projectunit_macroplotRow, colName, updateTime, mm_projectunit_macroplotRow(col, DataRowVersion.Original), Nothing)
                                Next
                            Next
                        End If
                        ' The audit loop runs before the send, while the rows are still in the
                        ' Deleted state and their Original values are readable.
                        mm_projectunit_macroplottableadapter.Update(mm_projectunit_macroplot_dataRows)

                        'Delete macroplots
                        Dim macroplot_dataRows = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted)
                        If auditingEnabled = True Then
                            For Each macroplotRow As PELTALINDataSet.MacroPlotRow In macroplot_dataRows
                                For Each col As DataColumn In _dataset.MacroPlot.Columns
                                    Dim colName = col.ColumnName

                                    If updateFields.Contains(colName) Then
                                        Continue For
                                    End If

                                    Dim originalValue = macroplotRow(col, DataRowVersion.Original)

                                    ' The same old-value-only logging as for the link rows, but
                                    ' skipping the four stamp columns.
                                    sal.LogMacroPlot(tran, macroplotRow, colName, updateTime, originalValue, Nothing)
                                Next
                            Next
                        End If
                        macroplottableadapter.Update(macroplot_dataRows)

                        'Set update fields for added macroplots
                        Dim macroplots_added = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added)
                        ' When import is True the rows keep whatever created and modified values
                        ' they arrived with. Otherwise a new row gets the same user and time in
                        ' both the created and the modified columns.
                        If Not import Then
                            For Each mprow As PELTALINDataSet.MacroPlotRow In macroplots_added
                                mprow.MacroPlot_CreatedBy = userName
                                mprow.MacroPlot_CreatedDate = updateTime
                                mprow.MacroPlot_ModifiedBy = userName
                                mprow.MacroPlot_ModifiedDate = updateTime
                            Next
                        End If

                        'Update added macroplots
                        macroplottableadapter.Update(macroplots_added)
                        ' Auditing for added rows runs after the send, logging each non-stamp
                        ' column with Nothing as the old value and the row's current value as the
                        ' new one.
                        If auditingEnabled = True Then
                            For Each mprow As PELTALINDataSet.MacroPlotRow In macroplots_added
                                For Each col As DataColumn In _dataset.MacroPlot.Columns
                                    Dim colName = col.ColumnName

                                    If updateFields.Contains(colName) Then
                                        Continue For
                                    End If

                                    sal.LogMacroPlot(tran, mprow, colName, updateTime, Nothing, mprow(col))
                                Next
                            Next
                        End If


                        'add new project unit macroplot link
                        Dim mm_projectunit_macroplot_dataRows_add = _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added)
                        ' Link rows are added only after the MacroPlot adds above have been sent
                        ' within this transaction.
                        mm_projectunit_macroplottableadapter.Update(mm_projectunit_macroplot_dataRows_add)
                        If auditingEnabled = True Then
                            For Each macroplotRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In mm_projectunit_macroplot_dataRows_add
                                For Each col As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns
                                    Dim colName = col.ColumnName

                                    sal.LogProjectUnitMacroPlot(tran, macroplotRow, colName, updateTime, Nothing, macroplotRow(col))
                                Next
                            Next
                        End If


                        'update macroplots
                        Dim macroplotupdate_dataRows = _dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                        ' Modified rows are audited before the ModifiedBy/ModifiedDate stamps are
                        ' set, and only columns that ValueChanged reports as different are logged.
                        ' For example, a row with two edited columns yields two entries and
                        ' nothing for its unchanged columns.
                        If auditingEnabled = True Then
                            For Each macroplotRow As PELTALINDataSet.MacroPlotRow In macroplotupdate_dataRows
                                For Each col As DataColumn In _dataset.MacroPlot.Columns
                                    Dim colName = col.ColumnName

                                    If updateFields.Contains(colName) Then
                                        Continue For
                                    End If

                                    Dim originalValue = macroplotRow(col, DataRowVersion.Original)
                                    Dim currentValue = macroplotRow(col)

                                    If sal.ValueChanged(originalValue, currentValue) Then
                                        sal.LogMacroPlot(tran, macroplotRow, colName, updateTime, originalValue, currentValue)
                                    End If
                                Next
                            Next
                        End If

                        If Not import Then
                            For Each mprow As PELTALINDataSet.MacroPlotRow In macroplotupdate_dataRows
                                ' Only the modified stamps are refreshed on edited rows; the
                                ' created columns keep their loaded values.
                                mprow.MacroPlot_ModifiedBy = userName
                                mprow.MacroPlot_ModifiedDate = updateTime
                            Next
                        End If

                        ' Modified rows are selected after the adds were sent, so rows inserted
                        ' earlier in this call are sent only through the add step.
                        macroplottableadapter.Update(macroplotupdate_dataRows)

                        'update project unit macroplot link
                        Dim mm_projectunit_macroplot_dataRows_Update = _dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                        If auditingEnabled = True Then
                            For Each macroplotRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In mm_projectunit_macroplot_dataRows_Update
                                For Each col As DataColumn In _dataset.MM_ProjectUnit_MacroPlot.Columns()
                                    Dim colName = col.ColumnName

                                    ' No stamp-column skip applies here, so every changed link
                                    ' column, including key columns, is checked.
                                    Dim originalValue = macroplotRow(col, DataRowVersion.Original)
                                    Dim currentValue = macroplotRow(col)

                                    If sal.ValueChanged(originalValue, currentValue) Then
                                        sal.LogProjectUnitMacroPlot(tran, macroplotRow, colName, updateTime, originalValue, currentValue)
                                    End If
                                Next
                            Next
                        End If
                        mm_projectunit_macroplottableadapter.Update(mm_projectunit_macroplot_dataRows_Update)

                        ' One Commit covers all six sends, so either every change to both tables
                        ' lands or, on any exception, none does.
                        sqlTran.Commit()

                        ' Both tables are accepted only after the commit succeeds; after a
                        ' rollback both keep their pending row states.
                        _dataset.MacroPlot.AcceptChanges()
                        _dataset.MM_ProjectUnit_MacroPlot.AcceptChanges()
                    Catch ex As Exception
                        sqlTran.Rollback()
                        ExceptionHandling.LogExceptionInFunction(ex, False)
                        Return False
                    End Try
                End Using
            End Using

            Return True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Saves MM_MonitoringStatus_SampleEvent in one transaction, with optional per-column auditing.
    ''' A concurrency conflict on a modified row does not fail the call, but any other error rolls
    ''' back and returns False.
    ''' </summary>
    Public Function UpdateMM_MonitoringStatus_SampleEvent(Optional ByVal auditingEnabled As Boolean = False,
                                                     Optional ByVal auditDate As System.Nullable(Of Date) = Nothing) As Boolean Implements IDataInstance.UpdateMM_MonitoringStatus_SampleEvent
        Dim mm_monitoringstatus_sampleeventtableadapter As New PELTALINDataSetTableAdapters.MM_MonitoringStatus_SampleEventTableAdapter
        Try
            Dim sal As SqlAuditLog = Nothing
            Dim tran As IDbTransaction = Nothing
            Dim updateTime As Date

            If auditingEnabled = True Then
                ' updateTime is set only when auditing. Otherwise it keeps the default Date value,
                ' which is never read because every audit call is gated by auditingEnabled.
                updateTime = If(auditDate.HasValue, auditDate.Value, Date.UtcNow)
                sal = New SqlAuditLog(Me)
            End If

            Using sqlConnection As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
                mm_monitoringstatus_sampleeventtableadapter.Connection = sqlConnection
                sqlConnection.Open()

                Using sqlTran = sqlConnection.BeginTransaction("UpdateProjectUnit")
                    mm_monitoringstatus_sampleeventtableadapter.SetTransaction(sqlTran)
                    If auditingEnabled = True Then
                        tran = sqlTran
                    End If

                    Try
                        'deletes
                        Dim deleted_rows = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted)
                        If auditingEnabled = True Then
                            For Each mmMsSeRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In deleted_rows
                                For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                    Dim colName = col.ColumnName
                                    ' Deleted rows expose only their Original version, so the old
                                    ' value is read from it and logged with Nothing as the new
                                    ' value.
                                    Dim originalvalue = mmMsSeRow(col, DataRowVersion.Original)

                                    sal.LogMonitoringStatusSampleEvent(tran, mmMsSeRow, colName, updateTime, originalvalue, Nothing)
                                Next
                            Next
                        End If
                        mm_monitoringstatus_sampleeventtableadapter.Update(deleted_rows)

                        'add rows
                        Dim add_rows = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added)
                        ' Added rows are sent before they are audited, and each column is then
                        ' logged with Nothing as the old value and the row's current value as the
                        ' new one.
                        mm_monitoringstatus_sampleeventtableadapter.Update(add_rows)
                        If auditingEnabled = True Then
                            For Each mmMsSeRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In add_rows
                                For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                    Dim colName = col.ColumnName
                                    Dim currentvalue = mmMsSeRow(col)

                                    sal.LogMonitoringStatusSampleEvent(tran, mmMsSeRow, colName, updateTime, Nothing, currentvalue)
                                Next
                            Next
                        End If

                        'updates
                        Dim update_rows = _dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                        If auditingEnabled = True Then
                            For Each mmMsSeRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In update_rows
                                For Each col As DataColumn In _dataset.MM_MonitoringStatus_SampleEvent.Columns
                                    Dim colName = col.ColumnName
                                    Dim originalvalue = mmMsSeRow(col, DataRowVersion.Original)
                                    Dim currentvalue = mmMsSeRow(col)

                                    ' Only columns whose value actually changed produce an entry;
                                    ' the audit for modified rows is written before those rows are
                                    ' sent below.
                                    If sal.ValueChanged(originalvalue, currentvalue) Then
                                        sal.LogMonitoringStatusSampleEvent(tran, mmMsSeRow, colName, updateTime, originalvalue, currentvalue)
                                    End If
                                Next
                            Next
                        End If

                        ' A concurrency conflict on the update rows (a row changed or removed
                        ' elsewhere since it was loaded) is logged quietly, and the deletes and
                        ' adds still commit. Each row is sent on its own, so a conflict skips only
                        ' that row and the later rows in update_rows are still sent. Any other
                        ' error rolls everything back.
                        For Each update_row As DataRow In update_rows
                            Try
                                ' Each row goes out on its own through the adapter, inside the
                                ' same transaction as the deletes and adds.
                                mm_monitoringstatus_sampleeventtableadapter.Update(update_row)
                            Catch ex As DBConcurrencyException
                                ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                            End Try
                        Next


                        sqlTran.Commit()

                        ' AcceptChanges covers every row in the table, including those whose send
                        ' hit a concurrency conflict. Those skipped edits leave the pending set
                        ' and are not resent by a later call.
                        _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()
                    Catch ex As Exception
                        sqlTran.Rollback()
                        ExceptionHandling.LogExceptionInFunction(ex, False)
                        Return False
                    End Try
                End Using
            End Using

            Return True
        Catch ex As Exception
            ' Catches failures before or outside the transaction, such as Open or
            ' BeginTransaction; with no Return, the function yields False.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function


#End Region
End Class

End Namespace
