' Reads report tables from the local SQL Server Compact database, marks plot report rows as
' visited by probing per-method sample tables, replaces species GUIDs across method tables for a
' registration unit, and writes the in-memory dataset back to the database. UpdateDatabase is the
' central path. It pushes deletes, then adds, then modifications through one adapter per table
' inside a single transaction. It accepts the in-memory changes only after the commit, then hands
' each sample event's method data to per-method table adapters. CheckPlotReportVisited relies on
' GetDataBaseSampleTableName to turn protocol or method names into physical table names, and
' UpdateLastModified and GetLastModified share the Last_Modified_Date table.
Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule.Queries.DataConstruction
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.Queries.ProjectAssignmentReport
Imports PELTALIN.DataAccessModule.Queries.ProjAssignReport

Namespace PELTALINDataAccess

    Partial Public Class PELTALINLiteDataInstance
        Implements IDataInstance

        ''' <summary>
        ''' Turns a display name into a sample table name: hyphens and opening parentheses become
        ''' underscores, spaces and closing parentheses are dropped, and _Sample is appended. For
        ''' example, "Trees - Individuals (metric)" becomes "Trees _ Individuals (metric)", then
        ''' "Trees_Individuals(metric)", then "Trees_Individuals_metric", and finally
        ''' "Trees_Individuals_metric_Sample".
        ''' </summary>
        Private Function GetDataBaseSampleTableName(ByVal inputTableName As String) As String
            ' Stays Nothing if any Replace call throws, for example when inputTableName is
            ' Nothing, so callers get Nothing rather than an exception.
            Dim outputTableName As String = Nothing
            Try
                Dim tempName As String = inputTableName.Replace("-", "_")
                tempName = tempName.Replace(" ", "")
                tempName = tempName.Replace("(", "_")
                tempName = tempName.Replace(")", "")
                ' The suffix is added after all character replacements, so the suffix itself is
                ' never altered.
                tempName = tempName & "_Sample"
                outputTableName = tempName
            Catch ex As Exception
                ' The error is logged without rethrowing, and the Nothing result is returned
                ' below.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return outputTableName
        End Function


        ''' <summary>
        ''' Fills a typed plot report table by running the PlotReport adapter's select command for
        ''' one registration unit. On failure the error is logged and the table is returned with
        ''' whatever rows were loaded before the error, so an empty table can mean either no data or
        ''' a failure.
        ''' </summary>
        Public Function GetPlotReportDataTable(ByVal registrationUnitGuid As Guid) As PELTALINSummaryDataSet.sp_PlotReportDataTable Implements IDataInstance.GetPlotReportDataTable
            Dim dtPlotReport As New PELTALINSummaryDataSet.sp_PlotReportDataTable
            Try
                ' The Using block closes the connection even when Fill throws, before the outer
                ' Catch logs the error.
                Using conn As New SqlCeConnection(Me.ConnectionString)
                    conn.Open()
                    Dim daPlotReport As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.PlotReport, conn)
                    ' The parameter name must match the placeholder in the select command that the
                    ' PlotReport adapter type carries.
                    daPlotReport.SelectCommand.Parameters.AddWithValue("@RegistrationUnitGuid", registrationUnitGuid)
                    daPlotReport.Fill(dtPlotReport)
                End Using

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            ' The table is created before the Try, so a non-null table is always returned.
            Return dtPlotReport
        End Function

        ''' <summary>
        ''' Follows the same pattern as GetPlotReportDataTable, using the
        ''' ProjectUnitAssignmentReport adapter type and the same registration unit parameter name.
        ''' </summary>
        Public Function GetProjectUnitAssignmentReportDataTable(ByVal registrationUnitGuid As Guid) As PELTALINSummaryDataSet.sp_ProjectUnitAssignmentReportDataTable Implements IDataInstance.GetProjectUnitAssignmentReportDataTable
            Dim dt As New PELTALINSummaryDataSet.sp_ProjectUnitAssignmentReportDataTable
            Try
                Using conn As New SqlCeConnection(Me.ConnectionString)
                    conn.Open()
                    Dim da As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProjectUnitAssignmentReport, conn)
                    da.SelectCommand.Parameters.AddWithValue("@RegistrationUnitGuid", registrationUnitGuid)
                    ' Fill appends to the new table, so every returned row comes from this single
                    ' query.
                    da.Fill(dt)
                End Using
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            ' On failure the logged error is not surfaced, and the caller receives an empty or
            ' partial table.
            Return dt
        End Function
        ''' <summary>
        ''' Writes Y or N into the Visited column of every row in place and returns the same table
        ''' instance it was given. For each row, the code picks a sample table from the Protocols
        ''' value for five known protocols, and from the Methods value for all others. It then
        ''' queries that table for the row's sample event and copies the stored Visited flag.
        ''' </summary>
        Private Function CheckPlotReportVisited(ByVal dtPlotReport As PELTALINSummaryDataSet.sp_PlotReportDataTable) As PELTALINSummaryDataSet.sp_PlotReportDataTable Implements IDataInstance.CheckPlotReportVisited
            Dim returnDT As PELTALINSummaryDataSet.sp_PlotReportDataTable = dtPlotReport
            Try
                ' The Visited column is unlocked first so the assignments in the loop can write to
                ' it.
                returnDT.Columns("Visited").ReadOnly = False
                ' One connection is opened for the whole loop and reused by every per-row query.
                Using dbConnection As New SqlCeConnection(_databaseInformation.ConnectionString)
                    dbConnection.Open()
                    For Each row As DataRow In returnDT.Rows
                        ' The GUID is taken as text because it is spliced into the SQL string
                        ' below.
                        Dim slkGuid As String = row("SampleEvent_GUID").ToString
                        ' The catch sits outside the loop, so an exception on any row, such as a
                        ' conversion failure here, leaves the Visited values of that row and all
                        ' later rows as they were.
                        Dim SampleTableName As String = row("Protocols")


                        ' The comparisons use ToUpper, so they ignore case. Each of the five names
                        ' selects one specific method whose sample table is probed. For example,
                        ' "Trees" selects "Trees - Individuals", which becomes
                        ' Trees_Individuals_Sample.
                        If SampleTableName.ToUpper = "SURFACE FUELS" Then
                            ' This name has no space inside SurfaceFuels, but spaces are stripped
                            ' anyway. It maps to SurfaceFuels_1000Hr_Sample, and the metric
                            ' variant below maps to SurfaceFuels_1000Hr_metric_Sample.
                            SampleTableName = "SurfaceFuels - 1000Hr"
                        ElseIf SampleTableName.ToUpper = "TREES" Then
                            SampleTableName = "Trees - Individuals"
                        ElseIf SampleTableName.ToUpper = "CBI" Then
                            SampleTableName = "CBI - Info"
                        ElseIf SampleTableName.ToUpper = "SURFACE FUELS (METRIC)" Then
                            SampleTableName = "Surface Fuels - 1000Hr (metric)"
                        ElseIf SampleTableName.ToUpper = "TREES (METRIC)" Then
                            SampleTableName = "Trees - Individuals (metric)"
                        Else

                            ' Any other protocol is treated as naming its method directly, so the
                            ' Methods column supplies the table name.
                            SampleTableName = row("Methods")

                        End If
                        ' With no name there is no table to probe, and the row is marked N in the
                        ' Else branch.
                        If Not String.IsNullOrEmpty(SampleTableName) Then
                            Dim databaseTable As String = GetDataBaseSampleTableName(SampleTableName)
                            ' Single quotes in the GUID text are doubled before it is placed in
                            ' the literal. The table name is concatenated as built by
                            ' GetDataBaseSampleTableName.
                            Dim sqlCheckVisited As String = "Select * from " & databaseTable & " where SampleData_SampleEvent_GUID = '" & slkGuid.Replace("'", "''") & "'"

                            ' The query runs on the already open loop connection rather than
                            ' opening a new one per row.
                            Dim tmpDTChkVist As DataTable = ExecuteSQLAgainstDatabaseGetDataTableCE(sqlCheckVisited, dbConnection)
                            If tmpDTChkVist.Rows.Count > 0 Then
                                ' Only the first matching sample row decides the flag. A DBNull
                                ' Visited value makes Convert.ToBoolean throw, which ends the loop
                                ' through the outer catch.
                                Dim bVisited As Boolean = Convert.ToBoolean(tmpDTChkVist.Rows(0).Item("Visited"))
                                If bVisited Then

                                    row("Visited") = "Y"
                                Else
                                    row("Visited") = "N"
                                End If
                            Else
                                ' A sample event with no row in its sample table counts as not
                                ' visited.
                                row("Visited") = "N"
                            End If
                        Else
                            row("Visited") = "N"
                        End If
                    Next


                End Using
            Catch ex As Exception
                ' After logging, the partly updated table is still returned, with earlier rows
                ' already set.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

            ' The return value is the caller's own table, so the caller sees the changes even if
            ' it ignores the result.
            Return returnDT
        End Function

        ''' <summary>
        ''' This is the species replacement routine.
        ''' </summary>
        Public Function GlobalSpeciesReplacement(ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid, ByVal RegistrationUnit As Guid) As Integer Implements IDataInstance.GlobalSpeciesReplacement

            ' Accumulates the counts from the two replacement passes below.
            Dim totalReplacement As Integer = 0

            ' A fixed GUID passed through as the datatype argument of ReplaceGuidInMethodTables.
            Dim datatype As Guid = New Guid("80859f74-8b8d-4d47-9110-bf154e06f5f1")
            ' The first pass reaches the registration unit through the project units linked to
            ' each macroplot. The fragment ends at the column name, so the comparison with
            ' RegistrationUnit is left for ReplaceGuidInMethodTables to complete.
            Dim SpeciesRepSelect As String = "JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID JOIN " & _
                            "Macroplot ON MacroPlot_GUID = SampleEvent_Plot_GUID JOIN MM_ProjectUnit_MacroPlot ON MacroPlot_GUID = MM_MacroPlot_GUID JOIN " & _
                            "ProjectUnit ON ProjectUnit_GUID = MM_ProjectUnit_GUID WHERE ProjectUnit_RegistrationUnitGUID "

            totalReplacement = ReplaceGuidInMethodTables(oldSpeciesGuid, newSpeciesGuid, datatype, SpeciesRepSelect, RegistrationUnit, Nothing)

            ' The second pass matches on the macroplot's own registration unit column instead of
            ' going through project unit links.
            SpeciesRepSelect = "JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID JOIN " & _
                               "Macroplot ON MacroPlot_GUID = SampleEvent_Plot_GUID " & _
                               "WHERE MacroPlot_RegistrationUnit_GUID "

            ' The two pass counts are added, so the result is the sum of whatever each
            ' ReplaceGuidInMethodTables call reports.
            totalReplacement = totalReplacement + ReplaceGuidInMethodTables(oldSpeciesGuid, newSpeciesGuid, datatype, SpeciesRepSelect, RegistrationUnit, Nothing)

            Return totalReplacement
        End Function

        ''' <summary>
        ''' Returns True without touching the database when the dataset has no pending changes.
        ''' Otherwise it first refreshes local species, then saves all tracked tables in one
        ''' transaction. After that it saves method sample data for every sample event, and it
        ''' passes auditingEnabled through to that step.
        ''' </summary>
        Public Function UpdateDatabase(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As DateTime? = Nothing) As Boolean Implements IDataInstance.UpdateDatabase
            If _dataset.HasChanges Then
                'Update the species table with records from the rejected species table.
                UpdateLocalSpecies()
                ' The outer Try catches failures in creating adapters, opening the connection or
                ' starting the transaction. It returns False with no rollback needed.
                Try
                    Using sqlConnection As New SqlCeConnection(_databaseInformation.ConnectionString)
                        ' Each adapter serves exactly one dataset table, and all of them share the
                        ' same connection so they can join one transaction.
                        Dim daDGVSettings As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.DataGridViewSettings, sqlConnection)
                        Dim daFuelConstants_CWD As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_CWD, sqlConnection)
                        Dim daFuelConstants_DL As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_DL, sqlConnection)
                        Dim daFuelConstants_ExpDL As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_ExpDL, sqlConnection)
                        Dim daFuelConstants_FWD As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_FWD, sqlConnection)
                        Dim daFuelConstants_Veg As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_Veg, sqlConnection)
                        Dim daLu_LifeCycle As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_LifeCycle, sqlConnection)
                        Dim daLu_LifeForm As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_LifeForm, sqlConnection)
                        Dim daLu_MacroPlot_Type As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_MacroPlot_Type, sqlConnection)
                        Dim daRegistrationUnit As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegistrationUnit, sqlConnection)
                        Dim daProjectUnit As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProjectUnit, sqlConnection)
                        Dim daMetaData As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MetaData, sqlConnection)
                        Dim daMonitoringStatus As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MonitoringStatus, sqlConnection)
                        Dim daCandidatePlot As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.CandidatePlot, sqlConnection)
                        Dim daMacroPlot As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MacroPlot, sqlConnection)
                        Dim daMM_MonitoringStatus_SampleEvent As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_MonitoringStatus_SampleEvent, sqlConnection)
                        Dim daMM_ProjectUnit_MacroPlot As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_ProjectUnit_MacroPlot, sqlConnection)
                        Dim daSampleEvent As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleEvent, sqlConnection)
                        Dim daMM_SampleEvent_Protocol As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_SampleEvent_Protocol, sqlConnection)


                        ' The connection is opened after the adapters are built but before
                        ' BeginTransaction, which requires an open connection.
                        sqlConnection.Open()

                        ' Every Update below runs inside this transaction, so a failure before
                        ' Commit undoes all deletes, adds and modifications together.
                        Using sqlTrans As SqlCeTransaction = sqlConnection.BeginTransaction

                            'Set the transaction.
                            SqlCeTools.SetAdapterTransactions(daDGVSettings, sqlTrans)
                            ' With AcceptChangesDuringUpdate off, rows keep their Added, Modified
                            ' or Deleted state after each Update. If a later step fails and the
                            ' transaction rolls back, the dataset still holds every pending change
                            ' for a retry. Changes are accepted explicitly only after the commit.
                            daDGVSettings.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daFuelConstants_CWD, sqlTrans)
                            daFuelConstants_CWD.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daFuelConstants_DL, sqlTrans)
                            daFuelConstants_DL.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daFuelConstants_ExpDL, sqlTrans)
                            daFuelConstants_ExpDL.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daFuelConstants_FWD, sqlTrans)
                            daFuelConstants_FWD.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daFuelConstants_Veg, sqlTrans)
                            daFuelConstants_Veg.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daLu_LifeCycle, sqlTrans)
                            daLu_LifeCycle.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daLu_LifeForm, sqlTrans)
                            daLu_LifeForm.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daLu_MacroPlot_Type, sqlTrans)
                            daLu_MacroPlot_Type.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daRegistrationUnit, sqlTrans)
                            daRegistrationUnit.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daProjectUnit, sqlTrans)
                            daProjectUnit.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daMetaData, sqlTrans)
                            daMetaData.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daMonitoringStatus, sqlTrans)
                            daMonitoringStatus.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daCandidatePlot, sqlTrans)
                            daCandidatePlot.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daMacroPlot, sqlTrans)
                            daMacroPlot.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daMM_MonitoringStatus_SampleEvent, sqlTrans)
                            daMM_MonitoringStatus_SampleEvent.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daMM_ProjectUnit_MacroPlot, sqlTrans)
                            daMM_ProjectUnit_MacroPlot.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daSampleEvent, sqlTrans)
                            daSampleEvent.AcceptChangesDuringUpdate = False
                            SqlCeTools.SetAdapterTransactions(daMM_SampleEvent_Protocol, sqlTrans)
                            daMM_SampleEvent_Protocol.AcceptChangesDuringUpdate = False


                            ' Tells the catch block whether the commit already happened. An error
                            ' after the commit, in AcceptChanges or the method data loop, must not
                            ' try to roll back a finished transaction.
                            Dim committed As Boolean = False
                            Try

                                'Do Deletes First


                                If _dataset.HasChanges(DataRowState.Deleted) Then
                                    ' Deletes run child-first. The order is the exact reverse of
                                    ' the add order for the linked tables: protocol and monitoring
                                    ' status links, sample events, monitoring status, candidate
                                    ' plots, metadata, project unit to macroplot links,
                                    ' macroplots, project units and then registration units. This
                                    ' way no row is removed while rows pointing at it by GUID
                                    ' remain.
                                    daDGVSettings.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daFuelConstants_CWD.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daFuelConstants_DL.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daFuelConstants_ExpDL.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daFuelConstants_FWD.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daFuelConstants_Veg.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daLu_LifeCycle.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daLu_LifeForm.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daLu_MacroPlot_Type.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daMM_SampleEvent_Protocol.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daMM_MonitoringStatus_SampleEvent.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daSampleEvent.Update(_dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daMonitoringStatus.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daCandidatePlot.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daMetaData.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daMM_ProjectUnit_MacroPlot.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daMacroPlot.Update(_dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daProjectUnit.Update(_dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                    daRegistrationUnit.Update(_dataset.RegistrationUnit.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                End If
                                'Now do the adds

                                If _dataset.HasChanges(DataRowState.Added) Then
                                    ' Adds run parent-first, starting with registration units and
                                    ' ending with the sample event link tables, so each new row's
                                    ' parents already exist when it is inserted.
                                    daDGVSettings.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daFuelConstants_CWD.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daFuelConstants_DL.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daFuelConstants_ExpDL.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daFuelConstants_FWD.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daFuelConstants_Veg.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daLu_LifeCycle.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daLu_LifeForm.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daLu_MacroPlot_Type.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daRegistrationUnit.Update(_dataset.RegistrationUnit.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daProjectUnit.Update(_dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daMacroPlot.Update(_dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daMM_ProjectUnit_MacroPlot.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daMetaData.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daCandidatePlot.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daMonitoringStatus.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daSampleEvent.Update(_dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daMM_MonitoringStatus_SampleEvent.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added))
                                    daMM_SampleEvent_Protocol.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                                End If

                                'Do updates last.
                                If _dataset.HasChanges(DataRowState.Modified) Then
                                    ' Modifications run last, in the same order as the adds, so an
                                    ' edited row can point at a row inserted in this same save.
                                    ' ModifiedCurrent sends the current values of changed rows.
                                    daDGVSettings.Update(_dataset.DataGridViewSettings.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daFuelConstants_CWD.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daFuelConstants_DL.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daFuelConstants_ExpDL.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daFuelConstants_FWD.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daFuelConstants_Veg.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daLu_LifeCycle.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daLu_LifeForm.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daLu_MacroPlot_Type.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daRegistrationUnit.Update(_dataset.RegistrationUnit.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daProjectUnit.Update(_dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daMacroPlot.Update(_dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daMM_ProjectUnit_MacroPlot.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daMetaData.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daCandidatePlot.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daMonitoringStatus.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daSampleEvent.Update(_dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daMM_MonitoringStatus_SampleEvent.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                    daMM_SampleEvent_Protocol.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                                End If

                                'Commit the transaction.
                                sqlTrans.Commit(CommitMode.Immediate)
                                ' Set immediately after Commit so any later exception skips the
                                ' rollback.
                                committed = True

                                'Accept the datatable changes.
                                _dataset.DataGridViewSettings.AcceptChanges()
                                ' Accepting only after the commit turns added and modified rows
                                ' into unchanged rows and removes deleted rows from the dataset,
                                ' keeping it in step with the committed database.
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
                                ' The method data step runs after the commit and is not given
                                ' sqlTrans. A failure here returns False even though the table
                                ' changes above are already saved.
                                ErrorModule.ExceptionHandling.LogPerformanceTrace("Begin saving sample and attribute data.")
                                ' Every sample event in the dataset is processed, not only changed
                                ' ones. For each protocol linked to it, each method of that
                                ' protocol gets its own table adapter from DataTableFactory.
                                For Each sampleEvent As PELTALINDataSet.SampleEventRow In _dataset.SampleEvent
                                    For Each sampleEventProtocol As PELTALINDataSet.MM_SampleEvent_ProtocolRow In sampleEvent.GetMM_SampleEvent_ProtocolRows
                                        ' The protocol comes from the protocol manager's dataset.
                                        ' If no row matches the GUID, FindBy returns Nothing and
                                        ' the next line throws into the catch.
                                        Dim protocol As PMDataSet.ProtocolRow = Me.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(sampleEventProtocol.MM_Protocol_GUID)

                                        ' The GUID column is converted to text and compared with
                                        ' the protocol GUID's string form, so the filter
                                        ' expression needs no GUID literal.
                                        Dim methodProtocols() As PMDataSet.MM_Protocol_MethodRow = Me.ProtocolDataInstance.DataSet.MM_Protocol_Method.Select("CONVERT(MM_Protocol_GUID, 'System.String') = '" & protocol.Protocol_GUID.ToString & "'")
                                        For Each methodProtocol As PMDataSet.MM_Protocol_MethodRow In methodProtocols
                                            Dim method As PMDataSet.MethodRow = Me.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(methodProtocol.MM_Method_GUID)
                                            ' The adapter is built from the protocol instance, the
                                            ' method row, the sample event and this data instance.
                                            Dim da As DataTableTableAdapter = DataTableFactory.GetDataTableTableAdapter(Me.ProtocolDataInstance, method, sampleEvent, Me)
                                            ' auditingEnabled is forwarded from this method's
                                            ' argument, while the other two arguments are fixed.
                                            da.updateDataTables(False, auditingEnabled, Nothing)


                                        Next
                                    Next

                                Next
                                ErrorModule.ExceptionHandling.LogPerformanceTrace("Finished saving sample and attribute data.")
                                ' Reached only after the commit, the in-memory accept and every
                                ' method table save all succeed.
                                Return True
                            Catch ex As Exception
                                'Rollback the transaction, unless it was already committed.
                                If Not committed Then sqlTrans.Rollback()
                                ' The exception is logged after any rollback. Since nothing was
                                ' accepted before the commit, the dataset still holds its pending
                                ' changes.
                                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                                Return False
                            End Try
                        End Using
                    End Using
                Catch ex As Exception
                    ' Covers failures outside the transaction block, such as a bad connection
                    ' string or a failed Open.
                    ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                    Return False
                End Try
            End If
            ' Reached only when the dataset had no changes, because every path inside the If
            ' returns.
            Return True
        End Function

        ''' <summary>
        ''' Keeps a single record in Last_Modified_Date by deleting every row and then inserting the
        ''' current local time, machine name and user name. The two statements run as separate
        ''' calls, so if the insert fails after the delete, the table is left empty and False is
        ''' returned. Errors are swallowed without logging.
        ''' </summary>
        Public Function UpdateLastModified() As Boolean Implements IDataInstance.UpdateLastModified
            Dim success As Boolean = True
            Try
                ' The date is written in the culture-independent sortable format.
                Dim lastModifiedDate As DateTime = DateTime.Now
                Dim machineName As String = My.Computer.Name
                Dim userName As String = My.User.Name
                Dim sqlDelete As String = "Delete from [Last_Modified_Date]"
                ' The "s" format with the invariant culture gives a yyyy-MM-ddTHH:mm:ss string,
                ' which the machine's regional settings do not change. Single quotes in the
                ' machine and user names are doubled, so a name containing an apostrophe stays
                ' inside its SQL literal.
                Dim sqlInsert As String = "Insert into [Last_Modified_Date] (Last_Edit_Date, Machine_Name, User_Name)" & " VALUES ('" & lastModifiedDate.ToString("s", System.Globalization.CultureInfo.InvariantCulture) & "', '" & machineName.Replace("'", "''") & "', '" & userName.Replace("'", "''") & "')"
                ' The delete runs first so that at most one row exists after a successful insert.
                ExecuteSQLAgainstDatabaseCe(sqlDelete, Me.ConnectionString)
                ExecuteSQLAgainstDatabaseCe(sqlInsert, Me.ConnectionString)
            Catch ex As Exception
                success = False
            End Try
            Return success
        End Function

        ''' <summary>
        ''' Returns the first row of Last_Modified_Date, or Nothing when the table is empty or the
        ''' query fails. No exception reaches the caller.
        ''' </summary>
        Public Function GetLastModified() As DataRow Implements IDataInstance.GetLastModified
            Try
                Dim lastModifiedDate As DateTime = DateTime.Now
                Dim machineName As String = My.Computer.Name
                Dim userName As String = My.User.Name
                Dim sqlSelect As String = "Select * from [Last_Modified_Date] "
                ' The query uses ExecuteSQLAgainstDatabaseGetDataTable with a connection string
                ' rather than the open-connection CE helper used in CheckPlotReportVisited.
                Dim dt As DataTable = ExecuteSQLAgainstDatabaseGetDataTable(sqlSelect, Me.ConnectionString)
                If dt.Rows.Count > 0 Then
                    ' Because UpdateLastModified leaves a single row, the first row is that
                    ' record. Without ORDER BY, the choice among several rows is not fixed.
                    Return dt.Rows(0)
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                ' Any failure, including a missing table, yields Nothing, the same result as an
                ' empty table.
                Return Nothing
            End Try

        End Function

    End Class
End Namespace
