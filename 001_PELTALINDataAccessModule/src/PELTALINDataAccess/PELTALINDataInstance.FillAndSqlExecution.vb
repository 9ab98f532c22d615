' Loads the in-memory PELTALIN dataset from SQL Server for one registration unit, or with an empty
' GUID when none is given, and fills MasterSpecies from a separate SQL Server Compact file.
' FillDataset opens one shared connection and fills each table in a fixed order. It calls
' FillMasterSpecies right after LocalSpecies, so the master rows copied into SQL Server match the
' local species just loaded. FillMasterSpecies does the trim (through
' TrimInternalMasterSpeciesTable), the foreign-key NULL update and the insert-or-update copy
' inside one SQL transaction. The ExecuteSQLAgainstDatabase helpers run ad-hoc SQL with a
' 600-second timeout and report failure by logging and returning Nothing or False rather than
' throwing.
#Region " Imports "

Imports System.Data.SqlClient
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities.GUIDTools


#End Region


Namespace PELTALINDataAccess

    Partial Public Class PELTALINDataInstance
        Implements IDataInstance


#Region " Fields "


#End Region

        ''' <summary>
        ''' We have to do something special for the Master Species table, since it may have millions
        ''' of records.  We'll basically fill the thing with only the records that we're interested in.
        ''' </summary>
        Public Sub FillMasterSpecies() Implements IDataInstance.FillMasterSpecies

            ' Anything thrown in this method and not caught by the inner handlers ends here, so
            ' FillMasterSpecies never throws to its caller.
            Try

                ' The engine is used only to bring the Compact file up to the 4.0 format in place.
                ' It is disposed before the connection below is created, so it no longer holds the
                ' file when the connection opens it.
                Using engine As New System.Data.SqlServerCe.SqlCeEngine(String.Format("Data Source={0};", masterspeciesfile))

                    Try
                        engine.EnsureVersion40(masterspeciesfile)
                    Catch ex As Exception
                        'just swallow the exception- it is fine if it is not needed
                        LogWarning(ex)
                    End Try

                End Using

                Using connection As New System.Data.SqlServerCe.SqlCeConnection(String.Format("Data Source={0};", masterspeciesfile))

                    ' The connection is never opened explicitly. The adapter's Fill opens it for
                    ' the query and returns it to its closed state afterwards.
                    Dim dad As New System.Data.SqlServerCe.SqlCeDataAdapter(SqlCEQuery.Sel_MasterSpecies, connection)
                    dad.SelectCommand.CommandType = CommandType.Text
                    DataSet.MasterSpecies.BeginInit()
                    ' Fill leaves the loaded rows in the Unchanged state, because a DataAdapter
                    ' accepts changes during fill by default. The copy loop below selects only
                    ' Unchanged rows, so it is this state that makes them eligible to be sent.
                    dad.Fill(DataSet.MasterSpecies)
                    DataSet.MasterSpecies.EndInit()

                    'copy over the guid's to the SQL table
                    If _sqlDatabaseInformation.GetPermissions() < Utilities.UserAccessLevel.dbReader Then

                        ' The copy to SQL Server runs only when GetPermissions returns a level below
                        ' dbReader (3). Otherwise only the in-memory MasterSpecies table is filled.
                        Dim SQLMasterSpeciesAdapter As New PELTALINDataSetTableAdapters.MasterSpeciesTableAdapter

                        ' This is a separate SqlClient connection to the main database. The
                        ' adapter is bound to it so that its insert and update commands run in the
                        ' same transaction as the trim and the NULL update.
                        Using sqlConnection As New SqlConnection(ConnectionString)
                            SQLMasterSpeciesAdapter.Connection = sqlConnection
                            sqlConnection.Open()
                            Using sqlTransaction As SqlTransaction = sqlConnection.BeginTransaction("UpdateMasterSpecies")
                                ' With a local transaction pending on the connection, SqlClient
                                ' rejects any command on that connection that does not carry the
                                ' transaction. That is why the adapter and every SqlCommand here
                                ' are given sqlTransaction.
                                SQLMasterSpeciesAdapter.SetTransaction(sqlTransaction)

                                Try

                                    ' The trim deletes the SQL MasterSpecies rows that no
                                    ' LocalSpecies row references. The UPDATE that follows clears
                                    ' LocalSpecies references to GUIDs that are not in SQL
                                    ' MasterSpecies.
                                    TrimInternalMasterSpeciesTable(CType(sqlTransaction, IDbTransaction))
                                    Using sqlAdapterUpdate As New SqlCommand
                                        'update LocalSpecies to remove foreign key to MasterSpecies.
                                        With sqlAdapterUpdate
                                            .Connection = sqlConnection
                                            .Transaction = sqlTransaction
                                            ' Example: a LocalSpecies row holds GUID G and SQL
                                            ' MasterSpecies has no row G. The row's reference
                                            ' becomes NULL, while rows whose G exists keep their
                                            ' reference.
                                            .CommandText = "UPDATE LocalSpecies " & _
                                                "SET LocalSpecies_MasterSpeciesGUID = NULL " & _
                                                "WHERE LocalSpecies_MasterSpeciesGUID IS NOT NULL " & _
                                                "AND LocalSpecies_MasterSpeciesGUID NOT IN " & _
                                                "(SELECT MasterSpecies_GUID FROM MasterSpecies)"
                                        End With
                                        sqlAdapterUpdate.ExecuteNonQuery()
                                    End Using

                                    ' The loop walks the in-memory LocalSpecies table, not the SQL
                                    ' table. Those rows still hold the GUIDs loaded before the
                                    ' NULL update, so a master row can be written here for a GUID
                                    ' whose SQL reference was just cleared.
                                    For Each lsRow As PELTALINDataSet.LocalSpeciesRow In _dataset.LocalSpecies
                                        If Not lsRow.IsLocalSpecies_MasterSpeciesGUIDNull Then
                                            ' Select returns every in-memory master row with this
                                            ' GUID. When the local species file has none, the
                                            ' array is empty and the Update below writes nothing.
                                            ' Rows already sent for an earlier local species of the
                                            ' same GUID are no longer Unchanged and are left out.
                                            Dim msrows() As DataRow = _dataset.MasterSpecies.Select( _
                                                "MasterSpecies_Guid = " & GuidToSQL_String(lsRow.LocalSpecies_MasterSpeciesGUID), Nothing, DataViewRowState.Unchanged)

                                            ' Each selected row gets its own COUNT query. That
                                            ' query runs on a new connection outside this
                                            ' transaction. If it fails, the helper returns
                                            ' Nothing, reading its Rows throws, and the inner
                                            ' Catch rolls everything back.
                                            For Each msrow As DataRow In msrows
                                                'check to see if this is already in the SQL tables...
                                                Dim sqlData As DataTable = _
                                                ExecuteSQLAgainstDatabaseGetDataTable( _
                                                "SELECT COUNT(*) AS RecordCount FROM dbo.MasterSpecies " & _
                                                "WHERE MasterSpecies_Guid = '" & lsRow.LocalSpecies_MasterSpeciesGUID.ToString & "'", ConnectionString)

                                                'if the record exists on the SQL database, set the row state to modified.
                                                'otherwise, mark it as added so the adapter inserts it
                                                If CInt(sqlData.Rows(0).Item("RecordCount")) > 0 Then
                                                    ' SetModified makes the adapter send an UPDATE for
                                                    ' this row, and SetAdded makes it send an INSERT.
                                                    ' Both calls throw unless the row is Unchanged,
                                                    ' which the Select filter above ensures.
                                                    msrow.SetModified()
                                                Else
                                                    msrow.SetAdded()
                                                End If

                                            Next
                                            ' Only the rows in msrows are sent. By default a
                                            ' DataAdapter accepts each row it writes successfully,
                                            ' which returns that row to the Unchanged state.
                                            SQLMasterSpeciesAdapter.Update(msrows)
                                        End If
                                    Next
                                    ' Commit makes the trim, the NULL update and every row written
                                    ' permanent together. The AcceptChanges that follows marks the
                                    ' in-memory MasterSpecies rows as matching what was saved.
                                    sqlTransaction.Commit()
                                    _dataset.MasterSpecies.AcceptChanges()

                                Catch ex As Exception
                                    ' Rollback undoes the trim, the NULL update and every row
                                    ' written so far as one unit. AcceptChanges then drops the
                                    ' SetModified and SetAdded marks in memory and keeps the rows,
                                    ' which RejectChanges would remove where added. If Rollback
                                    ' itself throws, the outer catch handles it.
                                    sqlTransaction.Rollback()
                                    LogExceptionInFunction(ex, False)
                                    _dataset.MasterSpecies.AcceptChanges()
                                End Try
                            End Using
                            ' The SQL connection is closed explicitly here, and then disposed when
                            ' the Using block ends.
                            sqlConnection.Close()
                        End Using

                    End If

                    ' This closes the Compact connection. The SQL copy above has already finished
                    ' by this point, whether it committed or rolled back.
                    connection.Close()


                End Using

            Catch ex As Exception
                ' The same file message is shown for every exception that reaches this handler,
                ' whatever its cause, and the exception is then logged.
                PELTALIN.ErrorModule.ExceptionHandling.ShowInfoMessage(masterspeciesfile.ToString & " : File can't be found")
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' The caller must pass a SqlTransaction on an open connection. CType throws for any other
        ''' IDbTransaction, and the DELETE runs on the transaction's own connection.
        ''' </summary>
        Public Sub TrimInternalMasterSpeciesTable(ByRef transaction As IDbTransaction) Implements IDataInstance.TrimInternalMasterSpeciesTable

            Dim SQLTransaction As SqlTransaction = CType(transaction, SqlTransaction)

            Using SQLCommand As New SqlCommand
                With SQLCommand
                    .Connection = SQLTransaction.Connection
                    .Transaction = SQLTransaction
                    ' The IS NOT NULL filter matters because NOT IN against a list containing NULL
                    ' matches nothing in SQL. Example: if one LocalSpecies row had a NULL GUID, no
                    ' MasterSpecies row would be deleted at all.
                    .CommandText = "DELETE FROM MasterSpecies " & _
                        "WHERE MasterSpecies_GUID NOT IN " & _
                        "(SELECT LocalSpecies_MasterSpeciesGUID FROM LocalSpecies " & _
                        "WHERE LocalSpecies_MasterSpeciesGUID IS NOT NULL)"
                End With
                ' The DELETE covers the whole SQL MasterSpecies table. It checks against every
                ' LocalSpecies row in the database, not only those of the loaded registration
                ' unit.
                SQLCommand.ExecuteNonQuery()
            End Using

        End Sub

        ''' <summary>
        ''' Opens its own connection from the given string, runs the query and returns the loaded
        ''' table. On any failure it logs the SQL text and the exception and returns Nothing, so
        ''' callers must check for Nothing before reading Rows. A query with no matching rows
        ''' returns a table with its columns and zero rows.
        ''' </summary>
        Public Function ExecuteSQLAgainstDatabaseGetDataTable(ByVal SQL As String, ByVal connectionString As String) As DataTable Implements IDataInstance.ExecuteSQLAgainstDatabaseGetDataTable

            Dim tempTable As New DataTable

            Try
                Using connection As New SqlConnection(connectionString)

                    If connection.State <> ConnectionState.Open Then connection.Open()

                    Using cmd As New SqlCommand(SQL, connection)

                        ' The timeout is 600 seconds (ten minutes), in place of SqlCommand's
                        ' default of 30 seconds.
                        cmd.CommandTimeout = 600

                        ' Load reads every row from the reader and builds the table's columns from
                        ' the reader's schema.
                        tempTable.Load(cmd.ExecuteReader)

                    End Using

                    If connection.State <> ConnectionState.Closed Then connection.Close()

                End Using

                Return tempTable

            Catch ex As Exception
                LogWarning(SQL)
                LogWarning(ex)
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' This overload uses a connection supplied by the caller, which must already be open.
        ''' Unlike the public version, it neither opens nor closes that connection, so the caller
        ''' keeps control of it.
        ''' </summary>
        Private Function ExecuteSQLAgainstDatabaseGetDataTable(ByVal SQL As String, ByRef connection As SqlConnection) As DataTable

            Dim tempTable As New DataTable

            Try


                Using cmd As New SqlCommand(SQL, connection)

                    cmd.CommandTimeout = 600

                    tempTable.Load(cmd.ExecuteReader)

                End Using


                Return tempTable

            Catch ex As Exception
                LogWarning(SQL)
                LogWarning(ex)
                Return Nothing
            End Try

        End Function


        ''' <summary>
        ''' Returns True when the statement runs without an exception. The affected-row count is
        ''' discarded, so a statement that changes zero rows still returns True. On failure it logs
        ''' only the exception, not the SQL text, and returns False.
        ''' </summary>
        Public Function ExecuteSQLAgainstDatabase(ByVal SQL As String, ByVal ConnectionString As String) As Boolean Implements IDataInstance.ExecuteSQLAgainstDatabase

            Try

                Using connection As New SqlConnection(ConnectionString)

                    If connection.State <> ConnectionState.Open Then connection.Open()

                    Using cmd As New SqlCommand(SQL, connection)
                        cmd.CommandTimeout = 600
                        cmd.ExecuteNonQuery()
                    End Using

                    If connection.State <> ConnectionState.Closed Then connection.Close()

                End Using

                Return True

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
                Return False
            End Try

        End Function


        ''' <summary>
        ''' When RegistrationUnit is Nothing, the scoped fills receive Guid.Empty. All tables share
        ''' one connection, and any exception is logged and not passed to the caller.
        ''' </summary>
        Private Sub FillDataset(ByVal RegistrationUnit As PELTALINDataSet.RegistrationUnitRow)

            Try

                Dim RegistrationUnitGUID As Guid
                ' This connection takes its string from _sqlDatabaseInformation, while
                ' FillMasterSpecies opens its own connection from the ConnectionString property.
                Using sqlConnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)

                    'fill the required bits of data
                    If RegistrationUnit Is Nothing Then
                        RegistrationUnitGUID = Guid.Empty
                    Else
                        RegistrationUnitGUID = RegistrationUnit.RegistrationUnit_GUID
                    End If

                    ' Each table started with BeginInit here is finished with a matching EndInit
                    ' after the connection is disposed. A table added to the fill list needs both
                    ' calls.
                    DataSet.Schema_Version.BeginInit()
                    DataSet.LU_LifeCycle.BeginInit()
                    DataSet.LU_LifeForm.BeginInit()
                    DataSet.LocalSpecies.BeginInit()
                    DataSet.SpeciesPickList.BeginInit()
                    DataSet.AuxSpecies.BeginInit()
                    DataSet.MM_LocalSpecies_SpeciesPickList.BeginInit()
                    DataSet.RegistrationUnit.BeginInit()
                    DataSet.CandidatePlot.BeginInit()
                    DataSet.LU_MacroPlot_Type.BeginInit()
                    DataSet.ProjectUnit.BeginInit()
                    DataSet.MacroPlot.BeginInit()
                    DataSet.MonitoringStatus.BeginInit()
                    DataSet.SampleEvent.BeginInit()
                    DataSet.MetaData.BeginInit()
                    DataSet.MM_ProjectUnit_MacroPlot.BeginInit()
                    DataSet.MM_MonitoringStatus_SampleEvent.BeginInit()
                    DataSet.MM_SampleEvent_Protocol.BeginInit()
                    DataSet.FuelConstants_CWD.BeginInit()
                    DataSet.FuelConstants_DL.BeginInit()
                    DataSet.FuelConstants_ExpDL.BeginInit()
                    DataSet.FuelConstants_FWD.BeginInit()
                    DataSet.FuelConstants_Veg.BeginInit()
                    DataSet.DataGridViewSettings.BeginInit()
                    DataSet.Settings.BeginInit()

                    Dim Schema_VersionTableAdapter As New PELTALINDataSetTableAdapters.Schema_VersionTableAdapter
                    Schema_VersionTableAdapter.Connection = sqlConnection

                    Dim LU_LifeCycleTableAdapter As New PELTALINDataSetTableAdapters.LU_LifeCycleTableAdapter
                    LU_LifeCycleTableAdapter.Connection = sqlConnection

                    Dim LU_LifeFormTableAdapter As New PELTALINDataSetTableAdapters.LU_LifeFormTableAdapter
                    LU_LifeFormTableAdapter.Connection = sqlConnection

                    Dim LocalSpeciesTableAdapter As New PELTALINDataSetTableAdapters.LocalSpeciesTableAdapter
                    LocalSpeciesTableAdapter.Connection = sqlConnection

                    Dim SpeciesPickListTableAdapter As New PELTALINDataSetTableAdapters.SpeciesPickListTableAdapter
                    SpeciesPickListTableAdapter.Connection = sqlConnection

                    Dim AuxSpeciesTableAdapter As New PELTALINDataSetTableAdapters.AuxSpeciesTableAdapter
                    AuxSpeciesTableAdapter.Connection = sqlConnection

                    Dim MM_LocalSpecies_SpeciesPickListTableAdapter As New PELTALINDataSetTableAdapters.MM_LocalSpecies_SpeciesPickListTableAdapter
                    MM_LocalSpecies_SpeciesPickListTableAdapter.Connection = sqlConnection

                    Dim RegistrationUnitTableAdapter As New PELTALINDataSetTableAdapters.RegistrationUnitTableAdapter
                    RegistrationUnitTableAdapter.Connection = sqlConnection

                    Dim CandidatePlotTableAdapter As New PELTALINDataSetTableAdapters.CandidatePlotTableAdapter
                    CandidatePlotTableAdapter.Connection = sqlConnection

                    Dim LU_MacroPlot_TypeTableAdapter As New PELTALINDataSetTableAdapters.LU_MacroPlot_TypeTableAdapter
                    LU_MacroPlot_TypeTableAdapter.Connection = sqlConnection

                    Dim ProjectUnitTableAdapter As New PELTALINDataSetTableAdapters.ProjectUnitTableAdapter
                    ProjectUnitTableAdapter.Connection = sqlConnection

                    Dim MacroPlotTableAdapter As New PELTALINDataSetTableAdapters.MacroPlotTableAdapter
                    MacroPlotTableAdapter.Connection = sqlConnection

                    Dim MonitoringStatusTableAdapter As New PELTALINDataSetTableAdapters.MonitoringStatusTableAdapter
                    MonitoringStatusTableAdapter.Connection = sqlConnection

                    Dim SampleEventTableAdapter As New PELTALINDataSetTableAdapters.SampleEventTableAdapter
                    SampleEventTableAdapter.Connection = sqlConnection

                    Dim MetaDataTableAdapter As New PELTALINDataSetTableAdapters.MetaDataTableAdapter
                    MetaDataTableAdapter.Connection = sqlConnection

                    Dim MM_ProjectUnit_MacroPlotTableAdapter As New PELTALINDataSetTableAdapters.MM_ProjectUnit_MacroPlotTableAdapter
                    MM_ProjectUnit_MacroPlotTableAdapter.Connection = sqlConnection

                    Dim MM_MonitoringStatus_SampleEventTableAdapter As New PELTALINDataSetTableAdapters.MM_MonitoringStatus_SampleEventTableAdapter
                    MM_MonitoringStatus_SampleEventTableAdapter.Connection = sqlConnection

                    Dim MM_SampleEvent_ProtocolTableAdapter As New PELTALINDataSetTableAdapters.MM_SampleEvent_ProtocolTableAdapter
                    MM_SampleEvent_ProtocolTableAdapter.Connection = sqlConnection

                    Dim FuelConstants_CWDTableAdapter As New PELTALINDataSetTableAdapters.FuelConstants_CWDTableAdapter
                    FuelConstants_CWDTableAdapter.Connection = sqlConnection

                    Dim FuelConstants_DLTableAdapter As New PELTALINDataSetTableAdapters.FuelConstants_DLTableAdapter
                    FuelConstants_DLTableAdapter.Connection = sqlConnection

                    Dim FuelConstants_ExpDLTableAdapter As New PELTALINDataSetTableAdapters.FuelConstants_ExpDLTableAdapter
                    FuelConstants_ExpDLTableAdapter.Connection = sqlConnection

                    Dim FuelConstants_FWDTableAdapter As New PELTALINDataSetTableAdapters.FuelConstants_FWDTableAdapter
                    FuelConstants_FWDTableAdapter.Connection = sqlConnection

                    Dim FuelConstants_VegTableAdapter As New PELTALINDataSetTableAdapters.FuelConstants_VegTableAdapter
                    FuelConstants_VegTableAdapter.Connection = sqlConnection

                    Dim DataGridViewSettingsTableAdapter As New PELTALINDataSetTableAdapters.DataGridViewSettingsTableAdapter
                    DataGridViewSettingsTableAdapter.Connection = sqlConnection

                    Dim SettingsTableAdapter As New PELTALINDataSetTableAdapters.SettingsTableAdapter
                    SettingsTableAdapter.Connection = sqlConnection

                    'only open one connection in this function and re-use it in each table adapter...
                    sqlConnection.Open()
                    ' The connection is already open, so each Fill reuses it and leaves it open
                    ' instead of opening and closing it for every table.
                    Schema_VersionTableAdapter.Fill(_dataset.Schema_Version)
                    LU_LifeCycleTableAdapter.Fill(_dataset.LU_LifeCycle)
                    LU_LifeFormTableAdapter.Fill(_dataset.LU_LifeForm)

                    ' AuxSpecies and LocalSpecies are limited to the registration unit.
                    ' LocalSpecies must be filled before FillMasterSpecies runs.
                    AuxSpeciesTableAdapter.Fill(_dataset.AuxSpecies, RegistrationUnitGUID)
                    LocalSpeciesTableAdapter.Fill(_dataset.LocalSpecies, RegistrationUnitGUID)

                    'fill master species with the filtered results
                    ' LocalSpecies is filled above, so the copy loop in FillMasterSpecies works
                    ' from the LocalSpecies rows of this load.
                    FillMasterSpecies()
                    ' The pick-list tables are filled after the master species step.
                    ' FillMasterSpecies does not use them.
                    SpeciesPickListTableAdapter.Fill(_dataset.SpeciesPickList, RegistrationUnitGUID)
                    MM_LocalSpecies_SpeciesPickListTableAdapter.Fill(_dataset.MM_LocalSpecies_SpeciesPickList, RegistrationUnitGUID)

                    'The new Skeleton Data Set Linking project will require us to have the unfiltered version of this.
                    'it'll pick up whatever registration units are necessary for the plotlist
                    If RegistrationUnitGUID = Guid.Empty Then
                        ' Nothing is passed here instead of Guid.Empty, so the RegistrationUnit
                        ' adapter receives a null parameter when no unit is selected.
                        RegistrationUnitTableAdapter.Fill(_dataset.RegistrationUnit, Nothing)
                    Else
                        RegistrationUnitTableAdapter.Fill(_dataset.RegistrationUnit, RegistrationUnitGUID)
                    End If
                    CandidatePlotTableAdapter.Fill(_dataset.CandidatePlot, RegistrationUnitGUID)
                    LU_MacroPlot_TypeTableAdapter.Fill(_dataset.LU_MacroPlot_Type)
                    ProjectUnitTableAdapter.Fill(_dataset.ProjectUnit, RegistrationUnitGUID)
                    MacroPlotTableAdapter.Fill(_dataset.MacroPlot, RegistrationUnitGUID)
                    MonitoringStatusTableAdapter.Fill(_dataset.MonitoringStatus, RegistrationUnitGUID)
                    SampleEventTableAdapter.Fill(_dataset.SampleEvent, RegistrationUnitGUID)
                    MetaDataTableAdapter.Fill(_dataset.MetaData, RegistrationUnitGUID)
                    ' This fill, the lookup tables and the fuel-constant fills take no GUID, so
                    ' they load their tables regardless of the registration unit.
                    MM_ProjectUnit_MacroPlotTableAdapter.Fill(_dataset.MM_ProjectUnit_MacroPlot)
                    MM_MonitoringStatus_SampleEventTableAdapter.Fill(_dataset.MM_MonitoringStatus_SampleEvent, RegistrationUnitGUID)
                    MM_SampleEvent_ProtocolTableAdapter.Fill(_dataset.MM_SampleEvent_Protocol, RegistrationUnitGUID)

                    'Fuel_Constants
                    FuelConstants_CWDTableAdapter.Fill(_dataset.FuelConstants_CWD)
                    ' The fuel-constant tables come from the shared connection like the rest, one
                    ' adapter per table.
                    FuelConstants_DLTableAdapter.Fill(_dataset.FuelConstants_DL)
                    FuelConstants_ExpDLTableAdapter.Fill(_dataset.FuelConstants_ExpDL)
                    FuelConstants_FWDTableAdapter.Fill(_dataset.FuelConstants_FWD)
                    FuelConstants_VegTableAdapter.Fill(_dataset.FuelConstants_Veg)

                    'datagridview settings
                    DataGridViewSettingsTableAdapter.FillBy(DataSet.DataGridViewSettings)

                    '512 - added settings table
                    SettingsTableAdapter.FillBy(_dataset.Settings)

                End Using

                ' The EndInit calls run only after every fill has succeeded and the connection has
                ' been disposed.
                _dataset.Schema_Version.EndInit()
                _dataset.LU_LifeCycle.EndInit()
                _dataset.LU_LifeForm.EndInit()
                _dataset.LocalSpecies.EndInit()
                _dataset.SpeciesPickList.EndInit()
                _dataset.AuxSpecies.EndInit()
                _dataset.MM_LocalSpecies_SpeciesPickList.EndInit()
                _dataset.RegistrationUnit.EndInit()
                _dataset.CandidatePlot.EndInit()
                _dataset.LU_MacroPlot_Type.EndInit()
                _dataset.ProjectUnit.EndInit()
                _dataset.MacroPlot.EndInit()
                _dataset.MonitoringStatus.EndInit()
                _dataset.SampleEvent.EndInit()
                _dataset.MetaData.EndInit()
                _dataset.MM_ProjectUnit_MacroPlot.EndInit()
                _dataset.MM_MonitoringStatus_SampleEvent.EndInit()
                _dataset.MM_SampleEvent_Protocol.EndInit()
                _dataset.FuelConstants_CWD.EndInit()
                _dataset.FuelConstants_DL.EndInit()
                _dataset.FuelConstants_ExpDL.EndInit()
                _dataset.FuelConstants_FWD.EndInit()
                _dataset.FuelConstants_Veg.EndInit()
                _dataset.DataGridViewSettings.EndInit()
                _dataset.Settings.EndInit()

            Catch ex As Exception
                ' The failure is logged and not rethrown, so a caller of FillDataset cannot tell
                ' from the call itself whether the load completed.
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

    End Class

End Namespace
