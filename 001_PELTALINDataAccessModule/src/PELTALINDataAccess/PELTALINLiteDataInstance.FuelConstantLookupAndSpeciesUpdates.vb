' Saves pending changes from the shared _dataset to a SQL Server Compact database, one table or
' table group per method. Each method opens its own connection and transaction and builds adapters
' with SqlCeDataAdapters.CreateDataAdapter. It writes rows by state, deletes first, then
' additions, then edits, and commits before accepting changes in _dataset. An exception inside the
' transaction block rolls back, is logged and makes the method return False. The fuel-constant
' saves also carry a changed key value into its attribute tables before the constants are written,
' and the species save orders its writes across five adapters and inserts master species that new
' local species need.
Imports PELTALIN.ErrorModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports System.Data.SqlServerCe

Namespace PELTALINDataAccess
Partial Public Class PELTALINLiteDataInstance
    Implements IDataInstance

#Region " Update Routines "

    ''' <summary>
    ''' Saves FuelConstants_ExpDL and carries any changed ExpDLFuConSt into both attribute tables,
    ''' all inside one transaction. A row whose ExpDLFuConSt is DBNull in either version makes CStr
    ''' throw. That throw rolls back the whole save.
    ''' </summary>
    Public Function UpdateFuelConstantsExpDL() As Boolean Implements IDataInstance.UpdateFuelConstantsExpDL
        Try
            ' Each call opens a fresh connection. The Using blocks dispose the connection and the
            ' transaction on every exit, including the early Return False.
            Using _conn As New SqlCeConnection(_databaseInformation.ConnectionString)
                Dim _FuelConstantsExpDL_Adapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.FuelConstants_ExpDL, _conn)

                _conn.Open()
                Using _transaction As SqlCeTransaction = _conn.BeginTransaction
                    ' The Commit and Rollback below cover the adapter's writes only if its
                    ' commands carry this transaction, so this runs before any Update call.
                    SqlCeTools.SetAdapterTransactions(_FuelConstantsExpDL_Adapter, _transaction)
                    ' With this off, rows keep their Deleted, Added or Modified state after each
                    ' Update. A rollback then leaves the unsaved edits in the DataSet for a later
                    ' attempt, and the explicit AcceptChanges after the commit is what marks them
                    ' saved.
                    _FuelConstantsExpDL_Adapter.AcceptChangesDuringUpdate = False

                    Try
                        Dim dr As DataRow()

                        ' Update both tables!

#Region "FuelConstants_ExpDL"
                        ' Only modified rows are checked for a changed key. Added rows have no
                        ' Original version to read, and deleted rows are left to the adapter with
                        ' no cascade.
                        dr = _dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                        For Each r As DataRow In dr
                            Dim OriginalExpDLFuConSt As String = CStr(r("ExpDLFuConSt", DataRowVersion.Original))
                            Dim NewExpDLFuConSt As String = CStr(r("ExpDLFuConSt", DataRowVersion.Current))
                            ' Example: a constant changed from A to B rewrites every attribute row
                            ' that holds A so that it holds B, before the constants table itself
                            ' is saved. A row edited only in other columns skips both UPDATEs.
                            If NewExpDLFuConSt <> OriginalExpDLFuConSt Then
                                ' Since ExpDLFuConSt may be referenced in multiple places, update it directly in other tables
                                Dim SQL As String = "UPDATE SurfaceFuels_AlaskaDuff_Litter_Attribute" & _
                                    " SET ExpDLFuConSt = @NewValue" & _
                                    " WHERE ExpDLFuConSt = @OriginalValue"
                                ' The command is built with the open transaction, so these
                                ' cascaded UPDATEs commit or roll back together with the adapter
                                ' writes.
                                Dim cmd As New SqlCeCommand(SQL, _conn, _transaction)
                                cmd.Parameters.AddWithValue("@NewValue", NewExpDLFuConSt)
                                cmd.Parameters.AddWithValue("@OriginalValue", OriginalExpDLFuConSt)
                                ' A SqlCeException from the cascade is logged silently and not
                                ' rethrown, so the save goes on. Any other exception type reaches
                                ' the catch below and rolls everything back.
                                Try
                                    cmd.ExecuteNonQuery()
                                Catch ex As SqlCeException
                                    LogSilentExceptionInFunction(ex)
                                End Try
                                ' The same rewrite is applied to the metric attribute table,
                                ' reusing the command and both parameters with only the text
                                ' swapped.
                                SQL = "UPDATE SurfaceFuels_AlaskaDuff_Litter_metric_Attribute" & _
                                    " SET ExpDLFuConSt = @NewValue" & _
                                    " WHERE ExpDLFuConSt = @OriginalValue"
                                cmd.CommandText = SQL
                                Try
                                    cmd.ExecuteNonQuery()
                                Catch ex As SqlCeException
                                    LogSilentExceptionInFunction(ex)
                                End Try
                                cmd.Dispose()
                            End If
                        Next

                        ' Deletes go first so that a key freed by a deleted row can be taken by an
                        ' added row without a duplicate-key clash. Additions and then edits
                        ' follow. Each pass selects by row state, so an empty selection writes
                        ' nothing.
                        _FuelConstantsExpDL_Adapter.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Deleted))
                        _FuelConstantsExpDL_Adapter.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Added))
                        _FuelConstantsExpDL_Adapter.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
#End Region

                        ' CommitMode.Immediate flushes the commit to the database file before
                        ' returning rather than deferring the flush.
                        _transaction.Commit(CommitMode.Immediate)

                        ' Row states are cleared only after a successful commit, which keeps the
                        ' DataSet and the database in step.
                        _dataset.FuelConstants_ExpDL.AcceptChanges()
                    Catch ex As Exception
                        ' Rollback undoes both the cascaded UPDATEs and the adapter writes.
                        ' Returning here skips AcceptChanges, so the table's pending edits remain.
                        _transaction.Rollback()
                        LogExceptionInFunction(ex)
                        Return False
                    End Try
                End Using
            End Using
            ' This Return is reached only after a commit. A rolled-back save returns False from
            ' the inner catch, and an exception outside it, such as failing to open the
            ' connection, falls through to the default False.
            Return True
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same steps as UpdateFuelConstantsExpDL for FuelConstants_FWD. A changed FWDFuConSt
    ''' is carried into SurfaceFuels_Fine_Attribute and its metric counterpart.
    ''' </summary>
    Public Function UpdateFuelConstantsFWD() As Boolean Implements IDataInstance.UpdateFuelConstantsFWD
        Try
            Using _conn As New SqlCeConnection(_databaseInformation.ConnectionString)
                Dim _FuelConstantsFWD_Adapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.FuelConstants_FWD, _conn)

                _conn.Open()
                Using _transaction As SqlCeTransaction = _conn.BeginTransaction
                    SqlCeTools.SetAdapterTransactions(_FuelConstantsFWD_Adapter, _transaction)
                    ' This is off here as well, which is what lets the array taken before the loop
                    ' be reused for the final edit pass.
                    _FuelConstantsFWD_Adapter.AcceptChangesDuringUpdate = False

                    Try
                        Dim dr As DataRow()

                        ' Update both tables!

#Region "FuelConstants_FWD"
                        ' This array feeds both the cascade loop and the last adapter pass below.
                        dr = _dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                        For Each r As DataRow In dr
                            Dim OriginalFWDFuConSt As String = CStr(r("FWDFuConSt", DataRowVersion.Original))
                            Dim NewFWDFuConSt As String = CStr(r("FWDFuConSt", DataRowVersion.Current))
                            ' The cascade runs only when the key text itself differs between the
                            ' Original and Current versions.
                            If NewFWDFuConSt <> OriginalFWDFuConSt Then
                                ' Since FWDFuConSt may be referenced in multiple places, update it directly in other tables
                                Dim SQL As String = "UPDATE SurfaceFuels_Fine_Attribute" & _
                                    " SET FWDFuConSt = @NewValue" & _
                                    " WHERE FWDFuConSt = @OriginalValue"
                                Dim cmd As New SqlCeCommand(SQL, _conn, _transaction)
                                cmd.Parameters.AddWithValue("@NewValue", NewFWDFuConSt)
                                cmd.Parameters.AddWithValue("@OriginalValue", OriginalFWDFuConSt)
                                Try
                                    cmd.ExecuteNonQuery()
                                Catch ex As SqlCeException
                                    LogSilentExceptionInFunction(ex)
                                End Try
                                SQL = "UPDATE SurfaceFuels_Fine_metric_Attribute" & _
                                    " SET FWDFuConSt = @NewValue" & _
                                    " WHERE FWDFuConSt = @OriginalValue"
                                cmd.CommandText = SQL
                                Try
                                    cmd.ExecuteNonQuery()
                                Catch ex As SqlCeException
                                    LogSilentExceptionInFunction(ex)
                                End Try
                                cmd.Dispose()
                            End If
                        Next

                        _FuelConstantsFWD_Adapter.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Deleted))
                        _FuelConstantsFWD_Adapter.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Added))
                        ' Reuses the ModifiedCurrent array taken before the loop. The loop touches
                        ' only other tables and rows keep their state between passes, so these are
                        ' the same rows a fresh Select would return.
                        _FuelConstantsFWD_Adapter.Update(dr)
#End Region

                        ' The commit covers the cascade UPDATEs and all three adapter passes at
                        ' once.
                        _transaction.Commit(CommitMode.Immediate)

                        _dataset.FuelConstants_FWD.AcceptChanges()
                    Catch ex As Exception
                        _transaction.Rollback()
                        LogExceptionInFunction(ex)
                        Return False
                    End Try
                End Using
            End Using
            Return True
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same steps for FuelConstants_Veg. A changed VegFuCon is carried into
    ''' SurfaceFuels_Vegetation_Attribute and its metric counterpart.
    ''' </summary>
    Public Function UpdateFuelConstantsVeg() As Boolean Implements IDataInstance.UpdateFuelConstantsVeg
        Try
            Using _conn As New SqlCeConnection(_databaseInformation.ConnectionString)
                Dim _FuelConstantsVeg_Adapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.FuelConstants_Veg, _conn)

                _conn.Open()
                Using _transaction As SqlCeTransaction = _conn.BeginTransaction
                    SqlCeTools.SetAdapterTransactions(_FuelConstantsVeg_Adapter, _transaction)
                    _FuelConstantsVeg_Adapter.AcceptChangesDuringUpdate = False

                    Try
                        Dim dr As DataRow()

                        ' Update both tables!

#Region "FuelConstants_Veg"
                        ' Only modified rows can carry an Original VegFuCon to compare against the
                        ' current one.
                        dr = _dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                        For Each r As DataRow In dr
                            Dim OriginalVegFuCon As String = CStr(r("VegFuCon", DataRowVersion.Original))
                            Dim NewVegFuCon As String = CStr(r("VegFuCon", DataRowVersion.Current))
                            If NewVegFuCon <> OriginalVegFuCon Then
                                ' Since VegFuCon may be referenced in multiple places, update it directly in other tables
                                Dim SQL As String = "UPDATE SurfaceFuels_Vegetation_Attribute" & _
                                    " SET VegFuCon = @NewValue" & _
                                    " WHERE VegFuCon = @OriginalValue"
                                Dim cmd As New SqlCeCommand(SQL, _conn, _transaction)
                                cmd.Parameters.AddWithValue("@NewValue", NewVegFuCon)
                                cmd.Parameters.AddWithValue("@OriginalValue", OriginalVegFuCon)
                                Try
                                    cmd.ExecuteNonQuery()
                                Catch ex As SqlCeException
                                    LogSilentExceptionInFunction(ex)
                                End Try
                                ' The second UPDATE reuses the command, parameters and transaction
                                ' of the first one.
                                SQL = "UPDATE SurfaceFuels_Vegetation_metric_Attribute" & _
                                    " SET VegFuCon = @NewValue" & _
                                    " WHERE VegFuCon = @OriginalValue"
                                cmd.CommandText = SQL
                                Try
                                    cmd.ExecuteNonQuery()
                                Catch ex As SqlCeException
                                    LogSilentExceptionInFunction(ex)
                                End Try
                                cmd.Dispose()
                            End If
                        Next

                        ' Delete, add and modify passes run in that order so that a removed key is
                        ' free before any added row reuses it.
                        _FuelConstantsVeg_Adapter.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Deleted))
                        _FuelConstantsVeg_Adapter.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Added))
                        _FuelConstantsVeg_Adapter.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
#End Region

                        _transaction.Commit(CommitMode.Immediate)

                        ' Reached only after the commit succeeds. If any earlier step throws,
                        ' control goes to the catch and this is skipped.
                        _dataset.FuelConstants_Veg.AcceptChanges()
                    Catch ex As Exception
                        _transaction.Rollback()
                        LogExceptionInFunction(ex)
                        Return False
                    End Try
                End Using
            End Using
            Return True
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

#Region "Lookup Tables"

    ''' <summary>
    ''' Saves LU_LifeCycle with the plain delete, add and modify passes and no cascade.
    ''' AcceptChangesDuringUpdate keeps its default here, so the adapter marks each row unchanged as
    ''' it writes it.
    ''' </summary>
    Public Function UpdateLU_LifeCycle() As Boolean Implements IDataInstance.UpdateLU_LifeCycle
        Try
            Using _conn As New SqlCeConnection(_databaseInformation.ConnectionString)
                Dim _luLifeCycleAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.LU_LifeCycle, _conn)

                _conn.Open()
                Using _transaction As SqlCeTransaction = _conn.BeginTransaction
                    ' Binds the single adapter to the transaction before any write.
                    SqlCeTools.SetAdapterTransactions(_luLifeCycleAdapter, _transaction)

                    Try
                        ' Deletes run first so that an added row reusing a removed key does not
                        ' collide with it.
                        _luLifeCycleAdapter.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Deleted))
                        _luLifeCycleAdapter.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Added))
                        _luLifeCycleAdapter.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                        _transaction.Commit(CommitMode.Immediate)

                        ' Marks any remaining pending rows unchanged, but only once the commit has
                        ' gone through.
                        _dataset.LU_LifeCycle.AcceptChanges()
                    Catch ex As Exception
                        _transaction.Rollback()
                        LogExceptionInFunction(ex)
                        Return False
                    End Try
                End Using
            End Using
            Return True
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

    ''' <summary>
    ''' Follows the same pattern as UpdateLU_LifeCycle, for the LU_LifeForm table.
    ''' </summary>
    Public Function UpdateLU_LifeForm() As Boolean Implements IDataInstance.UpdateLU_LifeForm
        Try
            Using _conn As New SqlCeConnection(_databaseInformation.ConnectionString)
                Dim _luLifeFormAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.LU_LifeForm, _conn)

                _conn.Open()
                Using _transaction As SqlCeTransaction = _conn.BeginTransaction
                    SqlCeTools.SetAdapterTransactions(_luLifeFormAdapter, _transaction)

                    Try
                        ' The same order applies here: deletions, then additions, then edits.
                        _luLifeFormAdapter.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Deleted))
                        _luLifeFormAdapter.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Added))
                        _luLifeFormAdapter.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                        _transaction.Commit(CommitMode.Immediate)

                        _dataset.LU_LifeForm.AcceptChanges()
                    Catch ex As Exception
                        _transaction.Rollback()
                        LogExceptionInFunction(ex)
                        Return False
                    End Try
                End Using
            End Using
            Return True
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

    ''' <summary>
    ''' Follows the same pattern, for LU_MacroPlot_Type.
    ''' </summary>
    Public Function UpdateLU_MacroPlot_Type() As Boolean Implements IDataInstance.UpdateLU_MacroPlot_Type
        Try
            Using _conn As New SqlCeConnection(_databaseInformation.ConnectionString)
                Dim _luMacroPlot_TypeAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.LU_MacroPlot_Type, _conn)

                _conn.Open()
                Using _transaction As SqlCeTransaction = _conn.BeginTransaction
                    SqlCeTools.SetAdapterTransactions(_luMacroPlot_TypeAdapter, _transaction)

                    Try
                        ' Deleted rows are written before added and modified ones, as in the other
                        ' lookup saves.
                        _luMacroPlot_TypeAdapter.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Deleted))
                        _luMacroPlot_TypeAdapter.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Added))
                        _luMacroPlot_TypeAdapter.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                        _transaction.Commit(CommitMode.Immediate)

                        _dataset.LU_MacroPlot_Type.AcceptChanges()
                    Catch ex As Exception
                        _transaction.Rollback()
                        LogExceptionInFunction(ex)
                        Return False
                    End Try
                End Using
            End Using
            Return True
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

#End Region

#Region "Local Species"

    ''' <summary>
    ''' Saves species edits across LocalSpecies, AuxSpecies, SpeciesPickList,
    ''' MM_LocalSpecies_SpeciesPickList and MasterSpecies in one transaction. Deletes run from the
    ''' link table toward LocalSpecies, and additions and edits run the other way. Master species
    ''' that new local species refer to are inserted just before those local species are written.
    ''' </summary>
    Public Function UpdateLocalSpecies() As Boolean Implements IDataInstance.UpdateLocalSpecies
        Try
            Using _conn As New SqlCeConnection(_databaseInformation.ConnectionString)
                Dim _localSpeciesAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.LocalSpecies, _conn)
                Dim _auxSpeciesAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.AuxSpecies, _conn)
                Dim _speciesPickListAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.SpeciesPickList, _conn)
                Dim _mmLocalSpeciesSpeciesPickListAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.MM_LocalSpecies_SpeciesPickList, _conn)
                Dim _masterSpeciesAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.MasterSpecies, _conn)

                _conn.Open()
                ' All five adapters share this one transaction, so a failure at any step undoes
                ' the writes to every table.
                Using _transaction As SqlCeTransaction = _conn.BeginTransaction
                    SqlCeTools.SetAdapterTransactions(_localSpeciesAdapter, _transaction)
                    SqlCeTools.SetAdapterTransactions(_auxSpeciesAdapter, _transaction)
                    SqlCeTools.SetAdapterTransactions(_speciesPickListAdapter, _transaction)
                    SqlCeTools.SetAdapterTransactions(_mmLocalSpeciesSpeciesPickListAdapter, _transaction)
                    SqlCeTools.SetAdapterTransactions(_masterSpeciesAdapter, _transaction)
                    Try
                        'taken from Ruby version

                        ' order of updates:
                        '   MM_LocalSpecies_SpeciesPickList (deletes)
                        '   SpeciesPickList (deletes)
                        '   LocalSpecies (deletes)
                        '   AuxSpecies (deletes)
                        '   AuxSpecies (adds)
                        '   LocalSpecies (adds)
                        '   SpeciesPickList (adds)
                        '   MM_LocalSpecies_SpeciesPickList (adds)
                        '   AuxSpecies (mods)
                        '   LocalSpecies (mods)
                        '   SpeciesPickList (mods)
                        '   MM_LocalSpecies_SpeciesPickList (mods)

                        _mmLocalSpeciesSpeciesPickListAdapter.Update(_dataset.MM_LocalSpecies_SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Deleted))
                        ' Link rows are deleted first, then pick lists, then local species, so
                        ' that rows which name other rows are removed before the rows they name.
                        _speciesPickListAdapter.Update(_dataset.SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Deleted))
                        _localSpeciesAdapter.Update(_dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.Deleted))

                        'update MasterSpecies table and AuxSpecies table with MasterSpecies changes
                        TrimInternalMasterSpeciesTable(_transaction)
                        ' TrimInternalMasterSpeciesTable is handed this transaction and runs
                        ' between the local species deletes and the AuxSpecies writes, so its work
                        ' commits or rolls back with the rest.
                        _auxSpeciesAdapter.Update(_dataset.AuxSpecies.Select(Nothing, Nothing, DataViewRowState.Deleted))

                        ' AuxSpecies additions are written before any LocalSpecies addition, which
                        ' comes only after the master species loop below.
                        _auxSpeciesAdapter.Update(_dataset.AuxSpecies.Select(Nothing, Nothing, DataViewRowState.Added))

                        'Prepare for adding new records
                        '        -Set masterspeciesguid for changed and new species for sql table, and
                        '        -Add lookup species for new ecodivision spatial-child rows, and

                        Dim hs As New HashSet(Of Guid)
                        ' hs records each master species GUID already handled. Several new local
                        ' species that share one master species therefore cause a single lookup
                        ' and at most one insert.
                        Dim dr As DataRow() = _dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.Added)
                        For Each newLocalSpecies As PELTALINDataSet.LocalSpeciesRow In dr
                            'for firstmasterspeciesguid, change underlying column values from master species
                            ''get entire master species record and add it to datatable
                            If newLocalSpecies.IsLocalSpecies_MasterSpeciesGUIDNull = False Then
                                If (hs.Contains(newLocalSpecies.LocalSpecies_MasterSpeciesGUID) = False) Then
                                    hs.Add(newLocalSpecies.LocalSpecies_MasterSpeciesGUID)

                                    ' Looks up the in-memory MasterSpecies row for this GUID,
                                    ' using the filter literal built by GuidToSQL_String.
                                    Dim msDt As DataRow() = _dataset.MasterSpecies.Select("MasterSpecies_Guid = " & PELTALIN.Utilities.GUIDTools.GuidToSQL_String(newLocalSpecies.LocalSpecies_MasterSpeciesGUID))
                                    If msDt.Length > 0 Then 'just add species?
                                        For Each dataRow As DataRow In msDt
                                            ' Counts how many rows with this GUID are already in
                                            ' the database. The query goes through
                                            ' ExecuteSQLAgainstDatabaseGetDataTable with
                                            ' ConnectionString, not through _conn and
                                            ' _transaction.
                                            Dim cnt As DataTable = ExecuteSQLAgainstDatabaseGetDataTable("SELECT COUNT(*) AS RecordCount FROM MasterSpecies WHERE MasterSpecies_Guid = " & _
                                                        "'" & newLocalSpecies.LocalSpecies_MasterSpeciesGUID.ToString & "'", ConnectionString)
                                            Dim records As Integer = DirectCast(cnt.Rows(0).Item("RecordCount"), Integer)
                                            ' Example: a count of 0 marks the row Added, so the
                                            ' adapter call below inserts it. A count of 1 leaves
                                            ' the row as it is, and an Unchanged row is not
                                            ' written. SetAdded accepts only an Unchanged row and
                                            ' throws otherwise, which rolls back the whole save.
                                            If records = 0 Then
                                                dataRow.SetAdded()
                                            End If
                                        Next
                                        ' The master adapter keeps AcceptChangesDuringUpdate at
                                        ' its default, so each row it writes is accepted at once.
                                        ' Those rows then stay in the table when MasterSpecies
                                        ' changes are rejected after the commit.
                                        _masterSpeciesAdapter.Update(msDt)
                                    Else
                                        ' When the DataSet has no master row for the GUID, the
                                        ' GUID is cleared before the LocalSpecies additions below.
                                        ' The local species is then inserted without a master
                                        ' species reference instead of the save failing.
                                        LogWarning("Master Species '" & newLocalSpecies.LocalSpecies_MasterSpeciesGUID.ToString & "' not found!")
                                        newLocalSpecies.SetLocalSpecies_MasterSpeciesGUIDNull()
                                    End If
                                End If
                            End If
                        Next

                        'add new species for child spatial tables
                        _localSpeciesAdapter.Update(_dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.Added))
                        ' Pick lists and then link rows are added after LocalSpecies, which is the
                        ' reverse of the delete order above.
                        _speciesPickListAdapter.Update(_dataset.SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Added))
                        _mmLocalSpeciesSpeciesPickListAdapter.Update(_dataset.MM_LocalSpecies_SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Added))

                        'update the whole kit and kaboodle (note order)
                        _auxSpeciesAdapter.Update(_dataset.AuxSpecies.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                        ' Edits follow the same AuxSpecies, LocalSpecies, SpeciesPickList and
                        ' link-table order as the additions.
                        _localSpeciesAdapter.Update(_dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                        _speciesPickListAdapter.Update(_dataset.SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                        _mmLocalSpeciesSpeciesPickListAdapter.Update(_dataset.MM_LocalSpecies_SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                        _transaction.Commit(CommitMode.Immediate)

                        ' These four tables are accepted only after the commit has succeeded. A
                        ' rollback returns before this point.
                        _dataset.MM_LocalSpecies_SpeciesPickList.AcceptChanges()
                        _dataset.SpeciesPickList.AcceptChanges()
                        _dataset.LocalSpecies.AcceptChanges()
                        _dataset.AuxSpecies.AcceptChanges()
                        ' RejectChanges is used here, not AcceptChanges, so pending MasterSpecies
                        ' edits that the loop did not write are reverted in memory rather than
                        ' marked saved.
                        _dataset.MasterSpecies.RejectChanges()

                    Catch ex As Exception
                        _transaction.Rollback()
                        LogExceptionInFunction(ex)
                        Return False
                    End Try
                End Using
                _conn.Close()
            End Using
            Return True
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Saves MacroPlot and its MM_ProjectUnit_MacroPlot link rows in one transaction and returns
    ''' True only after the commit.
    ''' </summary>
    Public Function UpdateMacroPlot(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As DateTime? = Nothing) As Boolean Implements IDataInstance.UpdateMacroPlot
        Try
            Using _conn As New SqlCeConnection(_databaseInformation.ConnectionString)
                Dim _macroPlotAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.MacroPlot, _conn)
                Dim _mmProjectUnitMacroPlotAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                    SqlCeDataAdapters.AdapterType.MM_ProjectUnit_MacroPlot, _conn)


                _conn.Open()
                Using _transaction As SqlCeTransaction = _conn.BeginTransaction
                    SqlCeTools.SetAdapterTransactions(_macroPlotAdapter, _transaction)
                    SqlCeTools.SetAdapterTransactions(_mmProjectUnitMacroPlotAdapter, _transaction)
                    Try
                        'taken from Ruby version

                        ' order of updates: (based off of MicroPlot transform clean up rules and take into account hierarchy...)
                        '           MM_ProjectUnit_MacroPlot (deletes)
                        '           MacroPlot (deletes)
                        '           MacroPlot (adds)
                        '           MM_ProjectUnit_MacroPlot (adds)
                        '           MacroPlot (mods)
                        '           MM_ProjectUnit_MacroPlot (mods)


#Region "Macroplot updates"

                        ' Link rows are removed before the MacroPlot rows and added after them, so
                        ' the two tables are written in opposite orders for deletes and for
                        ' additions.
                        _mmProjectUnitMacroPlotAdapter.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted))

                        _macroPlotAdapter.Update(_dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Deleted))

                        ' MacroPlot additions precede the link additions on the next line.
                        _macroPlotAdapter.Update(_dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added))
                        _mmProjectUnitMacroPlotAdapter.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.Added))

                        ' Edits to both tables come last, after every delete and addition has been
                        ' sent.
                        _macroPlotAdapter.Update(_dataset.MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                        _mmProjectUnitMacroPlotAdapter.Update(_dataset.MM_ProjectUnit_MacroPlot.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

#End Region

                        _transaction.Commit(CommitMode.Immediate)

                        ' Marks both tables unchanged once the commit has succeeded. A failure
                        ' returns False before reaching here.
                        _dataset.MacroPlot.AcceptChanges()
                        _dataset.MM_ProjectUnit_MacroPlot.AcceptChanges()
                    Catch ex As Exception
                        _transaction.Rollback()
                        LogExceptionInFunction(ex)
                        Return False
                    End Try
                End Using
            End Using
            Return True
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

#End Region

End Class
End Namespace
