' Writes changes for project units, registration units and sample events from a SQL Server Compact
' database back to that database, and deletes registration units and sample data with explicit
' SQL. The two Update methods that read the instance's shared _dataset run one transaction per
' call. They send deleted rows child-first, then added and modified rows parent-first, and accept
' the DataSet changes only after the commit. The delete methods run a fixed sequence of DELETE
' statements on one command and one transaction, looping over the protocol's Method rows to reach
' each method's sample and attribute tables. Every method catches its exceptions, logs them and
' returns False instead of throwing.
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess
    Partial Public Class PELTALINLiteDataInstance
        Implements IDataInstance


#Region " Private Members "


#End Region

#Region " Private Data "

#End Region

#Region " Functions "


        ''' <summary>  Updates the database with the Project Unit related tables of the DataSet held in this class. </summary>
        ''' <remarks>Deleted rows are processed first, children before parents, then added rows and modified rows.</remarks>
        Public Function UpdateProjectUnit(Optional import As Boolean = False, Optional auditingEnabled As Boolean = False, Optional auditDate As DateTime? = Nothing) As Boolean Implements IDataInstance.UpdateProjectUnit
            'Initialize return value
            Try
                Dim lResult As Boolean = True
                ' Uses the instance's database information for the connection string, unlike the
                ' delete methods, which read the ConnectionString member.
                Using lConnection As New SqlServerCe.SqlCeConnection(_databaseInformation.ConnectionString)
                    ' One adapter for each of the seven DataSet tables saved here, all bound to
                    ' this single connection before it is opened.
                    Dim lProjectUnitAdapter As SqlServerCe.SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProjectUnit, lConnection)
                    Dim lMetaDataAdapter As SqlServerCe.SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MetaData, lConnection)
                    Dim lMonitoringStatusAdapter As SqlServerCe.SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MonitoringStatus, lConnection)
                    Dim lCandidatePlotAdapter As SqlServerCe.SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.CandidatePlot, lConnection)
                    Dim lMacroPlotAdapter As SqlServerCe.SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MacroPlot, lConnection)
                    Dim lMM_MonitoringStatus_SampleEventAdapter As SqlServerCe.SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_MonitoringStatus_SampleEvent, lConnection)
                    Dim lMM_ProjectUnit_MacroPlotAdapter As SqlServerCe.SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_ProjectUnit_MacroPlot, lConnection)

                    lConnection.Open()
                    Using lTransaction As SqlServerCe.SqlCeTransaction = lConnection.BeginTransaction()
                        'Assign adapter transactions
                        SqlCeTools.SetAdapterTransactions(lProjectUnitAdapter, lTransaction)
                        ' With AcceptChangesDuringUpdate off, each row keeps its Added, Modified
                        ' or Deleted state after its Update call. If a later call fails and the
                        ' transaction rolls back, the DataSet still holds every pending change and
                        ' matches the unchanged database, so the save can be retried.
                        lProjectUnitAdapter.AcceptChangesDuringUpdate = False
                        ' Every adapter gets the same transaction so all twenty-one Update calls
                        ' commit or roll back together, and none accepts its rows before the
                        ' commit.
                        SqlCeTools.SetAdapterTransactions(lMetaDataAdapter, lTransaction)
                        lMetaDataAdapter.AcceptChangesDuringUpdate = False
                        SqlCeTools.SetAdapterTransactions(lMonitoringStatusAdapter, lTransaction)
                        lMonitoringStatusAdapter.AcceptChangesDuringUpdate = False
                        SqlCeTools.SetAdapterTransactions(lCandidatePlotAdapter, lTransaction)
                        lCandidatePlotAdapter.AcceptChangesDuringUpdate = False
                        SqlCeTools.SetAdapterTransactions(lMacroPlotAdapter, lTransaction)
                        lMacroPlotAdapter.AcceptChangesDuringUpdate = False
                        SqlCeTools.SetAdapterTransactions(lMM_MonitoringStatus_SampleEventAdapter, lTransaction)
                        lMM_MonitoringStatus_SampleEventAdapter.AcceptChangesDuringUpdate = False
                        SqlCeTools.SetAdapterTransactions(lMM_ProjectUnit_MacroPlotAdapter, lTransaction)
                        lMM_ProjectUnit_MacroPlotAdapter.AcceptChangesDuringUpdate = False

                        Try ' to Update the DataTables in the correct order

                            ' The order of Update is critical. You must process deleted rows first and "delete children first".
                            ' Also delete junction tables before deleting tables on either end of the junction table.
                            lMM_MonitoringStatus_SampleEventAdapter.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' Both junction tables go before MacroPlot, MonitoringStatus and
                            ' ProjectUnit, the tables their rows point at.
                            lMM_ProjectUnit_MacroPlotAdapter.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' MacroPlot, MetaData, MonitoringStatus and CandidatePlot rows
                            ' reference a project unit, which the ProjectUnit-keyed columns in
                            ' this file's delete statements show, so they are removed before
                            ' ProjectUnit.
                            lMacroPlotAdapter.Update(_dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            lMetaDataAdapter.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            lMonitoringStatusAdapter.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            lCandidatePlotAdapter.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' ProjectUnit is deleted last because every other table in this batch
                            ' can hold a reference to it.
                            lProjectUnitAdapter.Update(_dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            ' Inserts run in the reverse order, parents first. For example, a new
                            ' project unit P with a new MetaData row M pointing at it sends
                            ' nothing in the delete pass, inserts P here, and then inserts M on
                            ' the next line with its parent already present. The junction tables
                            ' come last because they need both ends.
                            lProjectUnitAdapter.Update(_dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.Added))
                            lMetaDataAdapter.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.Added))
                            lMonitoringStatusAdapter.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.Added))
                            lCandidatePlotAdapter.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.Added))
                            lMacroPlotAdapter.Update(_dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added))
                            lMM_MonitoringStatus_SampleEventAdapter.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added))
                            lMM_ProjectUnit_MacroPlotAdapter.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added))

                            ' Modified rows go after all inserts, so a modified row that now
                            ' points at a newly added parent finds that parent already written.
                            lProjectUnitAdapter.Update(_dataset.ProjectUnit.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            lMetaDataAdapter.Update(_dataset.MetaData.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            lMonitoringStatusAdapter.Update(_dataset.MonitoringStatus.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            lCandidatePlotAdapter.Update(_dataset.CandidatePlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            lMacroPlotAdapter.Update(_dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            lMM_MonitoringStatus_SampleEventAdapter.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            lMM_ProjectUnit_MacroPlotAdapter.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            'Commit transaction and accept changes on the dataset
                            lTransaction.Commit(SqlServerCe.CommitMode.Immediate)

                            ' These calls are reached only after Commit succeeds. They set
                            ' surviving rows to Unchanged and drop Deleted rows from the tables,
                            ' so the next call finds nothing pending. If Commit throws, the catch
                            ' below rolls back and the row states stay as they were.
                            _dataset.ProjectUnit.AcceptChanges()
                            _dataset.MetaData.AcceptChanges()
                            _dataset.MonitoringStatus.AcceptChanges()
                            _dataset.CandidatePlot.AcceptChanges()
                            _dataset.MacroPlot.AcceptChanges()
                            _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()
                            _dataset.MM_ProjectUnit_MacroPlot.AcceptChanges()

                            Return lResult

                        Catch ex As DBConcurrencyException
                            ' A data adapter raises DBConcurrencyException when an update or
                            ' delete command reports zero rows affected. The message shown names
                            ' the offending row by its first column.
                            Dim lMessage As String = "Concurrency violation" + vbCrLf
                            ' A row in Deleted state has no Current version, so reading ex.Row(0)
                            ' would throw. The Original version is read instead.
                            lMessage += If(ex.Row.RowState = DataRowState.Deleted, ex.Row(0, DataRowVersion.Original), ex.Row(0)).ToString
                            ' The dialog is modal, so the transaction stays open and uncommitted
                            ' until the user dismisses it. The rollback follows afterwards.
                            MsgBox(lMessage)
                            lTransaction.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False
                        Catch ex As Exception
                            ' Any other failure in any of the Update calls or the Commit undoes
                            ' the whole batch. The DataSet rows keep their pending states because
                            ' nothing was accepted.
                            lTransaction.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using
            Catch ex As Exception
                ' This catch covers failures before or around the transaction, such as opening the
                ' connection, building an adapter, beginning the transaction or a Rollback that
                ' throws. Control then falls off the end of the function, which returns Boolean's
                ' default of False.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Function


        ''' <summary>
        ''' Saves the added and modified rows of the registration unit table in one transaction.
        ''' </summary>
        Public Function UpdateRegistrationUnit(ByVal RegistrationUnitDataTable As PELTALINDataSet.RegistrationUnitDataTable, ByVal ConnectionString As String) As Boolean Implements IDataInstance.UpdateRegistrationUnit
            ' The result starts as False and becomes True only when both Using blocks finish. An
            ' inner failure returns False directly.
            Dim result As Boolean

            Try
                ' The connection string and the table both come from the arguments, not from the
                ' instance's own database information or _dataset.
                Using lCeConnection As New SqlServerCe.SqlCeConnection(ConnectionString)
                    Dim lCeDataAdapter As SqlServerCe.SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegistrationUnit, lCeConnection)

                    lCeConnection.Open()

                    Using lCeTransaction As SqlServerCe.SqlCeTransaction = lCeConnection.BeginTransaction
                        ' The adapter keeps its default AcceptChangesDuringUpdate. Each added row
                        ' is therefore accepted as it is written, and the ModifiedCurrent pass
                        ' that follows does not pick it up a second time.
                        SqlCeTools.SetAdapterTransactions(lCeDataAdapter, lCeTransaction)

                        Try
                            ' Only added and modified rows are sent. No DELETE is issued for rows
                            ' in Deleted state.
                            lCeDataAdapter.Update(RegistrationUnitDataTable.Select(Nothing, Nothing, DataViewRowState.Added))
                            lCeDataAdapter.Update(RegistrationUnitDataTable.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            lCeTransaction.Commit(SqlServerCe.CommitMode.Immediate) ' force to disk with a commit
                            ' This call runs only after the commit. It marks every row Unchanged
                            ' and discards rows in Deleted state from the table.
                            RegistrationUnitDataTable.AcceptChanges()


                        Catch ex As Exception
                            ' Rolls back both passes together, so a failure in the modified pass
                            ' also undoes the inserts.
                            lCeTransaction.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using

                End Using
                result = True
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Delete a sample event and all of its children. Returns true if the method ran ok.
        ''' </summary>
        Public Function DeleteSampleEvent(ByVal sampleEventGuid As Guid) As Boolean Implements IDataInstance.DeleteSampleEvent
            ' The result stays False unless the commit completes. The inner catch logs and rolls
            ' back without returning, so it falls through to this value.
            Dim result As Boolean = False

            Try
                Using lConnection As New SqlServerCe.SqlCeConnection(ConnectionString)
                    lConnection.Open()
                    Using lTransaction As SqlServerCe.SqlCeTransaction = lConnection.BeginTransaction
                        Try
                            ' One command serves every statement. Its single parameter is added
                            ' once and referenced by each DELETE built in the loop.
                            Using lCommand As New SqlServerCe.SqlCeCommand()
                                With lCommand
                                    .Connection = lConnection
                                    .Transaction = lTransaction

                                    .Parameters.Add(New SqlServerCe.SqlCeParameter("@SampleEvent_GUID", SqlDbType.UniqueIdentifier))
                                    .Parameters(0).Value = sampleEventGuid
                                End With

                                ' Loop through the tables
                                For Each lMethodRow As PMDataSet.MethodRow In ProtocolDataInstance.DataSet.Method
                                    ' Each protocol Method row names its own sample table and
                                    ' attribute table. Table names cannot be passed as SQL
                                    ' parameters, so they are concatenated into the text, and only
                                    ' the sample event GUID travels as a parameter.
                                    Dim lSampleTable As String = ProtocolDataInstance.GetDataBaseSampleTableName(lMethodRow)
                                    Dim lAttributeTable As String = ProtocolDataInstance.GetDataBaseAttributeTableName(lMethodRow)

                                    ' Attribute rows are deleted before sample rows because they
                                    ' reference samples through AttributeSampleForeignKeyName. The
                                    ' subquery needs the sample rows to still exist. For example,
                                    ' for event E with samples S1 and S2 in one method's table and
                                    ' attributes A1 to A3 on S1, this statement removes A1 to A3,
                                    ' and the next one removes S1 and S2.
                                    lCommand.CommandText = "DELETE FROM " & lAttributeTable & " WHERE " & _
                                        AttributeSampleForeignKeyName & " IN (SELECT " & SampleDataPrimaryKeyName & " FROM " & _
                                        lSampleTable & " SampleData WHERE SampleData_SampleEvent_GUID = @SampleEvent_Guid )"
                                    lCommand.ExecuteNonQuery()

                                    ' The loop touches only the per-method sample and attribute
                                    ' tables named by the protocol.
                                    lCommand.CommandText = "DELETE FROM " & lSampleTable & " WHERE " & _
                                    "SampleData_SampleEvent_GUID = @SampleEvent_GUID "
                                    lCommand.ExecuteNonQuery()

                                Next

                            End Using

                            ' The commit runs only after every method's tables are cleared. A
                            ' failure in any iteration rolls back the deletes from earlier
                            ' iterations as well.
                            lTransaction.Commit(SqlServerCe.CommitMode.Immediate)
                            result = True

                        Catch ex As Exception
                            lTransaction.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                        End Try
                    End Using
                    ' Closes the connection explicitly after the transaction is disposed. The
                    ' enclosing Using would also release it.
                    lConnection.Close()
                End Using

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Delete a registration unit and everything that belongs to it.
        ''' </summary>
        Public Function DeleteRegistrationUnit(ByVal RegistrationUnitGUID As Guid) As Boolean Implements IDataInstance.DeleteRegistrationUnit
            Dim result As Boolean = False

            Try
                Using lConnection As New SqlServerCe.SqlCeConnection(ConnectionString)
                    lConnection.Open()
                    ' There is no inner catch here. If any statement throws, control leaves both
                    ' Using blocks without reaching Commit or setting the result, and the outer
                    ' catch logs the error and returns False. The uncommitted transaction is
                    ' disposed on the way out.
                    Using lTransaction As SqlServerCe.SqlCeTransaction = lConnection.BeginTransaction
                        'command for deleting
                        Using lCommand As New SqlServerCe.SqlCeCommand()
                            ' Candidate plots are matched two ways, by their own registration-unit
                            ' column and through the project units of this registration unit.
                            With lCommand
                                .Connection = lConnection
                                .Transaction = lTransaction
                                'PELTALIN 1.1.6 should delete candidate plots and their metadata associated to a registration unit guid
                                .CommandText = "DELETE FROM CandidatePlot WHERE CandidatePlot_RegistrationUnitGUID = @RegistrationUnit_GUID OR CandidatePlot_ProjectUnit_GUID IN " & _
                                    "(SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                                ' This parameter is added once and reused by every later
                                ' CommandText, and each statement refers to it by the same name.
                                .Parameters.Add(New SqlServerCe.SqlCeParameter("@RegistrationUnit_GUID", SqlDbType.UniqueIdentifier))
                                .Parameters(0).Value = RegistrationUnitGUID
                            End With
                            lCommand.ExecuteNonQuery()

                            ' MetaData rows are found through ProjectUnit, so this must run while
                            ' those ProjectUnit rows still exist. Every later subquery through
                            ' ProjectUnit depends on the same thing, which is why ProjectUnit
                            ' itself is deleted near the end.
                            lCommand.CommandText = "DELETE FROM MetaData WHERE MetaData_ProjectUnit_GUID IN " & _
                            "(SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                            lCommand.ExecuteNonQuery()

                            ' Loop through the tables and delete the attributes and sample data from each table
                            For Each lMethodRow As PMDataSet.MethodRow In ProtocolDataInstance.DataSet.Method
                                ' Runs the same per-method attribute-then-sample order as
                                ' DeleteSampleEvent, but over every sample event of this
                                ' registration unit rather than one.
                                Dim lSampleTable As String = ProtocolDataInstance.GetDataBaseSampleTableName(lMethodRow)
                                Dim lAttributeTable As String = ProtocolDataInstance.GetDataBaseAttributeTableName(lMethodRow)

                                ' A sample event belongs to this registration unit when its plot
                                ' is a MacroPlot owned by the unit, or a macro plot linked through
                                ' MM_ProjectUnit_MacroPlot to one of the unit's project units. The
                                ' same selection is repeated in each sample-event statement below.
                                lCommand.CommandText = "DELETE FROM " & lAttributeTable & " WHERE " & _
                                AttributeSampleForeignKeyName & " IN (SELECT " & SampleDataPrimaryKeyName & " FROM " & _
                                lSampleTable & " WHERE SampleData_SampleEvent_GUID IN (SELECT SampleEvent_GUID FROM " & _
                                "SampleEvent WHERE SampleEvent_Plot_GUID IN (SELECT MacroPlot_GUID FROM " & _
                                "MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR SampleEvent_Plot_GUID IN " & _
                                "(SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN " & _
                                "(SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID))))"
                                lCommand.ExecuteNonQuery()

                                ' Sample rows go only after their attributes, and while
                                ' SampleEvent, MacroPlot and the junction rows still exist for the
                                ' nested subqueries to resolve.
                                lCommand.CommandText = "DELETE FROM " & lSampleTable & " WHERE " & _
                                "SampleData_SampleEvent_GUID IN (SELECT SampleEvent_GUID FROM " & _
                                "SampleEvent WHERE SampleEvent_Plot_GUID IN (SELECT MacroPlot_GUID FROM " & _
                                "MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR SampleEvent_Plot_GUID IN " & _
                                "(SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN " & _
                                "(SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)))"
                                lCommand.ExecuteNonQuery()

                            Next

                            'delete SampleEventMethods that match those that are in the junction SampleEvents Table
                            lCommand.CommandText = "DELETE FROM MM_SampleEvent_Protocol WHERE MM_SampleEvent_GUID IN " & _
                            "(SELECT SampleEvent_GUID FROM SampleEvent WHERE SampleEvent_Plot_GUID IN (SELECT MacroPlot_GUID FROM " & _
                            "MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR SampleEvent_Plot_GUID IN " & _
                            "(SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN " & _
                            "(SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)))"
                            ' Protocol links reference sample events, so they must go before the
                            ' SampleEvent delete.
                            lCommand.ExecuteNonQuery()

                            'delete junction SampleEvents and Monitoring Status that match the guid for DeleteRegistrationUnit 
                            lCommand.CommandText = "DELETE FROM MM_MonitoringStatus_SampleEvent WHERE MM_SampleEvent_GUID IN " & _
                            "(SELECT SampleEvent_GUID FROM SampleEvent WHERE SampleEvent_Plot_GUID IN (SELECT MacroPlot_GUID FROM " & _
                            "MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR SampleEvent_Plot_GUID IN " & _
                            "(SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN " & _
                            "(SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)))"
                            ' This pass removes links from these sample events to any monitoring
                            ' status. A later pass removes links from this unit's monitoring
                            ' statuses to any sample event.
                            lCommand.ExecuteNonQuery()

                            ' SampleEvent rows are deleted after the sample data, protocol links
                            ' and monitoring-status links that reference them. They are deleted
                            ' before MacroPlot and MM_ProjectUnit_MacroPlot rows, which this WHERE
                            ' clause needs in order to find them.
                            lCommand.CommandText = "DELETE FROM SampleEvent WHERE SampleEvent_Plot_GUID IN (SELECT " & _
                            "MacroPlot_GUID FROM MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR " & _
                            "SampleEvent_Plot_GUID IN (SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot " & _
                            "WHERE MM_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE " & _
                            "ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID))"
                            lCommand.ExecuteNonQuery()

                            ' The second junction pass is keyed by monitoring status. It clears
                            ' links to sample events outside this registration unit, which the
                            ' sample-event pass could not match, before MonitoringStatus rows are
                            ' deleted.
                            lCommand.CommandText = "DELETE FROM MM_MonitoringStatus_SampleEvent WHERE " & _
                            "MM_MonitoringStatus_GUID IN (SELECT MonitoringStatus_GUID FROM MonitoringStatus WHERE MonitoringStatus_ProjectUnit_GUID " & _
                            "IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID))"
                            lCommand.ExecuteNonQuery()

                            ' Runs after both junction passes, so no
                            ' MM_MonitoringStatus_SampleEvent row still points at a deleted
                            ' status.
                            lCommand.CommandText = "DELETE FROM MonitoringStatus WHERE MonitoringStatus_ProjectUnit_GUID IN " & _
                            "(SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                            lCommand.ExecuteNonQuery()

                            ' Removes every junction row for a macro plot that is either owned by
                            ' this registration unit or linked to one of its project units. This
                            ' includes links those plots have to project units of other
                            ' registration units.
                            lCommand.CommandText = "DELETE FROM MM_ProjectUnit_MacroPlot WHERE MM_MacroPlot_GUID IN " & _
                            "(SELECT MacroPlot_GUID FROM MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR " & _
                            "MM_MacroPlot_GUID IN (SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE " & _
                            "MM_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE " & _
                            "ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID))"
                            lCommand.ExecuteNonQuery()

                            ' Runs after the junction rows pointing at these plots are gone, so no
                            ' MM_ProjectUnit_MacroPlot row still references a plot being deleted.
                            lCommand.CommandText = "DELETE FROM MacroPlot WHERE MacroPlot_GUID IN " & _
                            "(SELECT MacroPlot_GUID FROM MacroPlot WHERE MacroPlot_RegistrationUnit_GUID = @RegistrationUnit_GUID) OR " & _
                            "MacroPlot_GUID IN (SELECT MM_MacroPlot_GUID AS MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot " & _
                            "WHERE MM_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE " & _
                            "ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID))"
                            lCommand.ExecuteNonQuery()

                            ' Clears any junction row still pointing at one of these project
                            ' units, so the ProjectUnit delete that follows leaves no dangling
                            ' link.
                            lCommand.CommandText = "DELETE FROM MM_ProjectUnit_MacroPlot WHERE MM_ProjectUnit_GUID IN (SELECT ProjectUnit_GUID FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                            lCommand.ExecuteNonQuery()

                            ' ProjectUnit goes only after every statement whose subquery resolves
                            ' through it.
                            lCommand.CommandText = "DELETE FROM ProjectUnit WHERE ProjectUnit_RegistrationUnitGUID = @RegistrationUnit_GUID"
                            lCommand.ExecuteNonQuery()

                            ' The species junction is cleared from both sides, by local species
                            ' and then by pick list, before either parent table is touched.
                            lCommand.CommandText = "DELETE FROM MM_LocalSpecies_SpeciesPickList WHERE MM_LocalSpecies_GUID IN (SELECT LocalSpecies_GUID FROM LocalSpecies WHERE LocalSpecies_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                            lCommand.ExecuteNonQuery()

                            lCommand.CommandText = "DELETE FROM MM_LocalSpecies_SpeciesPickList WHERE MM_SpeciesPickList_GUID IN (SELECT SpeciesPickList_GUID FROM SpeciesPickList WHERE SpeciesPickList_RegistrationUnitGUID = @RegistrationUnit_GUID)"
                            lCommand.ExecuteNonQuery()

                            ' Pick lists and local species can be deleted only after the junction
                            ' rows that join them are removed.
                            lCommand.CommandText = "DELETE FROM SpeciesPickList WHERE SpeciesPickList_RegistrationUnitGUID = @RegistrationUnit_GUID"
                            lCommand.ExecuteNonQuery()

                            lCommand.CommandText = "DELETE FROM LocalSpecies WHERE LocalSpecies_RegistrationUnitGUID = @RegistrationUnit_GUID"
                            lCommand.ExecuteNonQuery()

                            ' No other statement here reads AuxSpecies, so its position among the
                            ' species deletes does not affect the others.
                            lCommand.CommandText = "DELETE FROM AuxSpecies WHERE AuxSpecies_RegistrationUnitGUID = @RegistrationUnit_GUID"
                            lCommand.ExecuteNonQuery()

                            ' The registration unit row itself goes last, after every row that
                            ' carries its GUID.
                            lCommand.CommandText = "DELETE FROM RegistrationUnit WHERE RegistrationUnit_GUID = @RegistrationUnit_GUID"
                            lCommand.ExecuteNonQuery()

                        End Using

                        lTransaction.Commit(SqlServerCe.CommitMode.Immediate)

                        ' True is returned only after all statements and the commit have
                        ' succeeded.
                        result = True

                    End Using

                    lConnection.Close()
                End Using
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

            Return result
        End Function


        ''' <summary>
        ''' Saves the pending SampleEvent rows and their two junction tables from _dataset in one
        ''' transaction. Junction deletes come before SampleEvent deletes, SampleEvent inserts come
        ''' before junction inserts, and modifications come last.
        ''' </summary>
        Public Function UpdateSampleEvent(Optional import As Boolean = False, Optional auditingEnabled As Boolean = False, Optional auditDate As DateTime? = Nothing) As Boolean Implements IDataInstance.UpdateSampleEvent
            Try
                Using lConnection As New SqlServerCe.SqlCeConnection(_databaseInformation.ConnectionString)

                    ' Three adapters share one connection and, below, one transaction.
                    ' UpdateProjectUnit also saves MM_MonitoringStatus_SampleEvent.
                    Dim lSampleEventAdapter As SqlServerCe.SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleEvent, lConnection)
                    Dim lMM_SampleEvent_ProtocolAdapter As SqlServerCe.SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_SampleEvent_Protocol, lConnection)
                    Dim lMM_MonitoringStatus_SampleEventAdapter As SqlServerCe.SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_MonitoringStatus_SampleEvent, lConnection)
                    lConnection.Open()

                    Using lTransaction As SqlServerCe.SqlCeTransaction = lConnection.BeginTransaction()

                        'Assign adapter transactions
                        SqlCeTools.SetAdapterTransactions(lSampleEventAdapter, lTransaction)
                        ' As in UpdateProjectUnit, rows keep their states until after the commit,
                        ' so a rollback leaves every pending change in the DataSet.
                        lSampleEventAdapter.AcceptChangesDuringUpdate = False
                        SqlCeTools.SetAdapterTransactions(lMM_SampleEvent_ProtocolAdapter, lTransaction)
                        lMM_SampleEvent_ProtocolAdapter.AcceptChangesDuringUpdate = False
                        SqlCeTools.SetAdapterTransactions(lMM_MonitoringStatus_SampleEventAdapter, lTransaction)
                        lMM_MonitoringStatus_SampleEventAdapter.AcceptChangesDuringUpdate = False

                        Try ' to Update the DataTables in the correct order
                            ' Junction rows that reference a sample event are deleted before the
                            ' sample event itself.
                            lMM_SampleEvent_ProtocolAdapter.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            lMM_MonitoringStatus_SampleEventAdapter.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            lSampleEventAdapter.Update(_dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            ' The sample event is inserted before any junction row that points at
                            ' it.
                            lSampleEventAdapter.Update(_dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added))
                            lMM_SampleEvent_ProtocolAdapter.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            lMM_MonitoringStatus_SampleEventAdapter.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.Added))

                            lSampleEventAdapter.Update(_dataset.SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            lMM_SampleEvent_ProtocolAdapter.Update(_dataset.MM_SampleEvent_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            lMM_MonitoringStatus_SampleEventAdapter.Update(_dataset.MM_MonitoringStatus_SampleEvent.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            'Commit transaction and accept changes on the dataset
                            lTransaction.Commit(SqlServerCe.CommitMode.Immediate)

                            ' Both this method and UpdateProjectUnit save
                            ' MM_MonitoringStatus_SampleEvent from the same _dataset. Whichever
                            ' runs first sends that table's pending rows and accepts them here, so
                            ' the other finds none.
                            _dataset.SampleEvent.AcceptChanges()
                            _dataset.MM_SampleEvent_Protocol.AcceptChanges()
                            _dataset.MM_MonitoringStatus_SampleEvent.AcceptChanges()

                        Catch ex As Exception
                            lTransaction.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using

                End Using
                ' Reached only when the inner Try finished. An inner failure has already returned
                ' False after its rollback.
                Return True
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                ' Leaving the function this way returns Boolean's default of False.
                Exit Function

            End Try

        End Function


#End Region


    End Class

End Namespace
