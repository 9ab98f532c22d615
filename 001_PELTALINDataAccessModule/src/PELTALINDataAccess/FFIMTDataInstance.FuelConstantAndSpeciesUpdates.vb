' Sends pending edits from the in-memory dataset's fuel constant and species tables to SQL Server,
' with each method using its own connection and transaction. The five fuel constant methods follow
' one pattern. When a constant's text changes, attribute rows that store the old text are
' rewritten to the new text. Then the constant table's deletes, inserts and edits are sent, and
' dataset changes are accepted only after commit. The species method deletes child-first and
' inserts parent-first across the link, pick list, LocalSpecies and AuxSpecies tables, and first
' inserts any referenced MasterSpecies rows the database lacks. Failures are logged and reported
' as False rather than thrown.
Imports PELTALIN.Utilities
Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess
  Partial Public Class FFIMTDataInstance
    Implements IDataInstance

#Region "Table Adapters"

    ''' <summary>
    ''' Check if Table with name exists in sql connection string.
    ''' </summary>
    Public Function CheckTableExists(tableName As String) As Boolean Implements IDataInstance.CheckTableExists
      Try
        ' Each single quote is doubled, so a name like Plot's stays inside the quoted literal.
        ' TABLE_NAME is matched without a schema, so a table of that name under any schema yields
        ' a row.
        Dim sql As String = "SELECT 1 FROM Information_Schema.Tables WHERE TABLE_NAME = '" & Replace(tableName, "'", "''") & "'"
        ' Runs against the current database's connection string. A Nothing result is treated the
        ' same as an empty one.
        Dim dt As DataTable = ExecuteSQLAgainstDatabaseGetDataTable(sql, _sqlDatabaseInformation.ConnectionString)
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return True
        Return False
      Catch ex As Exception
        ' Any failure, such as a lost connection, is logged and reported as False, so callers
        ' cannot tell an error from a missing table.
        ExceptionHandling.LogExceptionInFunction(ex, False)
        Return False
      End Try
    End Function

    ''' <summary>
    ''' Update the FuelConstants_CWD table in the database with the current values in the PELTALINDataset.
    ''' </summary>
    ''' <returns>True on success.</returns>
    Public Function UpdateFuelConstantsCWD() As Boolean Implements IDataInstance.UpdateFuelConstantsCWD
      ' The adapter is created per call and bound below to this method's own connection, so no
      ' adapter state carries over between saves.
      Dim FuelConstants_CWDTable As New PELTALINDataSetTableAdapters.FuelConstants_CWDTableAdapter

      Try
        Using sqlConnection1 As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
          FuelConstants_CWDTable.Connection = sqlConnection1
          sqlConnection1.Open()

          ' SetTransaction points the adapter's commands at this transaction, so the cascading
          ' rewrites and the adapter's deletes, inserts and updates commit or roll back together.
          Using transaction As SqlClient.SqlTransaction = sqlConnection1.BeginTransaction("UpdateFuelConstants_CWD")
            FuelConstants_CWDTable.SetTransaction(transaction)
            Try
              'If cwd fuel constant is modified, change value everywhere it may exist
              Dim modifieds As DataRow() = _dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
              ' The modifieds array is captured once and reused for the final Update, so the rows
              ' whose constant was cascaded are the same rows then written to FuelConstants_CWD.
              For Each row As DataRow In modifieds
                ' Original holds the value as last loaded or accepted. A DBNull in either version
                ' fails the String conversion, which reaches the inner Catch, rolls back and
                ' returns False.
                Dim oldValue As String = row("CWDFuConSt", DataRowVersion.Original)
                Dim newValue As String = row("CWDFuConSt", DataRowVersion.Current)

                'update tables that have a cwd fuel constant column
                If newValue <> oldValue Then
                  ' Example: an old value Hvy'Mix becomes Hvy''Mix here, so the WHERE clause
                  ' matches the stored text Hvy'Mix exactly.
                  Dim s1 = oldValue.Replace("'", "''")
                  Dim s2 = newValue.Replace("'", "''")
                  ' Matching is by exact text, so every attribute row holding the old constant is
                  ' pointed at the new one, and rows with other constants are untouched.
                  Dim sql As String = "UPDATE Logs_Fixed_area_Attribute SET CWDFuConSt = '" & s2 & "' WHERE CWDFuConSt = '" & s1 & "'"
                  ' One command is reused for all four attribute tables by swapping CommandText.
                  ' It is bound to the transaction, so these rewrites roll back if a later adapter
                  ' update fails.
                  Dim updateCommand As New SqlClient.SqlCommand(sql, sqlConnection1, transaction)
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ' A SqlException on one table is logged silently and the next table is still
                    ' tried, so one failing table does not stop the rest of the save.
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  ' The metric attribute table carries the same constant column and gets the same
                  ' rewrite.
                  sql = "UPDATE Logs_Fixed_Area_metric_Attribute SET CWDFuConSt = '" & s2 & "' WHERE CWDFuConSt = '" & s1 & "'"
                  updateCommand.CommandText = sql
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  sql = "UPDATE SurfaceFuels_1000Hr_Attribute SET CWDFuConSt = '" & s2 & "' WHERE CWDFuConSt = '" & s1 & "'"
                  updateCommand.CommandText = sql
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  sql = "UPDATE SurfaceFuels_1000Hr_metric_Attribute SET CWDFuConSt = '" & s2 & "' WHERE CWDFuConSt = '" & s1 & "'"
                  updateCommand.CommandText = sql
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  updateCommand.Dispose()
                End If
              Next

              ' Deleted rows are sent first, so an added row that reuses a deleted row's key finds
              ' it already gone; additions follow, then modifications.
              FuelConstants_CWDTable.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Deleted))
              FuelConstants_CWDTable.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Added))

              FuelConstants_CWDTable.Update(modifieds)

              ' Commit comes before AcceptChanges, so if anything above throws, the dataset keeps
              ' its pending changes and a later call can resend them.
              transaction.Commit()
              ' AcceptChanges makes Current the new Original, which is what the next call compares
              ' against to detect a renamed constant.
              _dataset.FuelConstants_CWD.AcceptChanges()
            Catch ex As Exception
              ' Rollback also undoes the attribute-table rewrites, since they ran on the same
              ' transaction.
              transaction.Rollback()
              ExceptionHandling.LogExceptionInFunction(ex, False)
              Return False
            End Try
          End Using
        End Using
        ' Reached only when the inner block committed; the inner Catch returns False on its own.
        Return True
      Catch ex As Exception
        ' Covers failures before the transaction exists, such as the connection failing to open.
        ExceptionHandling.LogExceptionInFunction(ex, False)
        Return False
      End Try
    End Function


    ''' <summary>
    ''' Update the FuelConstants_DL table in the database with the current values in the PELTALINDataset.
    ''' </summary>
    ''' <returns>True on success.</returns>
    Public Function UpdateFuelConstantsDL() As Boolean Implements IDataInstance.UpdateFuelConstantsDL
      ' Follows the same sequence as UpdateFuelConstantsCWD, applied to FuelConstants_DL and the
      ' two duff and litter attribute tables.
      Dim FuelConstants_DLTable As New PELTALINDataSetTableAdapters.FuelConstants_DLTableAdapter

      Try
        Using sqlConnection1 As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
          FuelConstants_DLTable.Connection = sqlConnection1
          sqlConnection1.Open()

          Using transaction As SqlClient.SqlTransaction = sqlConnection1.BeginTransaction("UpdateFuelConstants_DL")
            FuelConstants_DLTable.SetTransaction(transaction)
            Try
              'If duff fuel constant is modified, change value everywhere it may exist
              Dim modifieds As DataRow() = _dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
              ' Only rows whose DLFuConSt text actually changed trigger the cascade. A row edited
              ' only in other columns is still written by the final Update.
              For Each row As DataRow In modifieds
                Dim oldValue As String = row("DLFuConSt", DataRowVersion.Original)
                Dim newValue As String = row("DLFuConSt", DataRowVersion.Current)

                'update tables that have a duff fuel constant column
                If newValue <> oldValue Then
                  Dim s1 = oldValue.Replace("'", "''")
                  Dim s2 = newValue.Replace("'", "''")
                  ' Example: changing DLFuConSt from A to B issues SET DLFuConSt = 'B' WHERE
                  ' DLFuConSt = 'A' on this table, then the same statement on the metric table.
                  Dim sql As String = "UPDATE SurfaceFuels_Duff_Litter_Attribute SET DLFuConSt = '" & s2 & "' WHERE DLFuConSt = '" & s1 & "'"
                  Dim updateCommand As New SqlClient.SqlCommand(sql, sqlConnection1, transaction)
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  sql = "UPDATE SurfaceFuels_Duff_Litter_metric_Attribute SET DLFuConSt = '" & s2 & "' WHERE DLFuConSt = '" & s1 & "'"
                  updateCommand.CommandText = sql
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  updateCommand.Dispose()
                End If
              Next

              ' Same delete, add, modify order as the CWD save, all inside the one transaction.
              FuelConstants_DLTable.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Deleted))
              FuelConstants_DLTable.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Added))

              FuelConstants_DLTable.Update(modifieds)

              transaction.Commit()
              ' Only FuelConstants_DL is accepted; any in-memory copies of the attribute tables
              ' are not touched by this method.
              _dataset.FuelConstants_DL.AcceptChanges()
            Catch ex As Exception
              transaction.Rollback()
              ExceptionHandling.LogExceptionInFunction(ex, False)
              Return False
            End Try
          End Using
        End Using
        Return True
      Catch ex As Exception
        ExceptionHandling.LogExceptionInFunction(ex, False)
        Return False
      End Try
    End Function

    ''' <summary>
    ''' Update the FuelConstants_ExpDL table in the database with the current values in the PELTALINDataset.
    ''' </summary>
    ''' <returns>True on success.</returns>
    Public Function UpdateFuelConstantsExpDL() As Boolean Implements IDataInstance.UpdateFuelConstantsExpDL
      ' Same pattern again, for ExpDLFuConSt on FuelConstants_ExpDL and the AlaskaDuff litter
      ' attribute tables.
      Dim FuelConstants_ExpDLTable As New PELTALINDataSetTableAdapters.FuelConstants_ExpDLTableAdapter

      Try
        Using sqlConnection1 As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
          FuelConstants_ExpDLTable.Connection = sqlConnection1
          sqlConnection1.Open()

          Using transaction As SqlClient.SqlTransaction = sqlConnection1.BeginTransaction("UpdateFuelConstants_ExpDL")
            FuelConstants_ExpDLTable.SetTransaction(transaction)
            Try
              'If exp duff fuel constant is modified, change value everywhere it may exist
              Dim modifieds As DataRow() = _dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
              For Each row As DataRow In modifieds
                Dim oldValue As String = row("ExpDLFuConSt", DataRowVersion.Original)
                Dim newValue As String = row("ExpDLFuConSt", DataRowVersion.Current)

                'update tables that have an exp duff fuel constant column
                If newValue <> oldValue Then
                  Dim s1 = oldValue.Replace("'", "''")
                  Dim s2 = newValue.Replace("'", "''")
                  ' Both the imperial and metric AlaskaDuff tables are rewritten inside the
                  ' transaction before the constant table itself changes.
                  Dim sql As String = "UPDATE SurfaceFuels_AlaskaDuff_Litter_Attribute SET ExpDLFuConSt = '" & s2 & "' WHERE ExpDLFuConSt = '" & s1 & "'"
                  Dim updateCommand As New SqlClient.SqlCommand(sql, sqlConnection1, transaction)
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  sql = "UPDATE SurfaceFuels_AlaskaDuff_Litter_metric_Attribute SET ExpDLFuConSt = '" & s2 & "' WHERE ExpDLFuConSt = '" & s1 & "'"
                  updateCommand.CommandText = sql
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  updateCommand.Dispose()
                End If
              Next

              FuelConstants_ExpDLTable.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Deleted))
              FuelConstants_ExpDLTable.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Added))

              FuelConstants_ExpDLTable.Update(modifieds)

              transaction.Commit()
              _dataset.FuelConstants_ExpDL.AcceptChanges()
            Catch ex As Exception
              ' A failed adapter update or commit lands here. Returning from inside the Using
              ' blocks still disposes the transaction and the connection.
              transaction.Rollback()
              ExceptionHandling.LogExceptionInFunction(ex, False)
              Return False
            End Try
          End Using
        End Using
        Return True
      Catch ex As Exception
        ExceptionHandling.LogExceptionInFunction(ex, False)
        Return False
      End Try
    End Function

    ''' <summary>
    ''' Update the FuelConstants_FWD table in the database with the current values in the PELTALINDataset.
    ''' </summary>
    ''' <returns>True on success.</returns>
    Public Function UpdateFuelConstantsFWD() As Boolean Implements IDataInstance.UpdateFuelConstantsFWD
      ' Same pattern for FWDFuConSt, rewriting the fine surface fuel attribute tables.
      Dim FuelConstants_FWDTable As New PELTALINDataSetTableAdapters.FuelConstants_FWDTableAdapter

      Try
        Using sqlConnection1 As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
          FuelConstants_FWDTable.Connection = sqlConnection1
          sqlConnection1.Open()

          Using transaction As SqlClient.SqlTransaction = sqlConnection1.BeginTransaction("UpdateFuelConstants_FWD")
            FuelConstants_FWDTable.SetTransaction(transaction)
            Try
              'If Surface Fine Fuel constant is modified, change value everywhere it may exist
              Dim modifieds As DataRow() = _dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
              For Each row As DataRow In modifieds
                ' If a row was edited and then set back to its loaded text, old and new are equal
                ' and no cascade runs, though the row is still sent as modified.
                Dim oldValue As String = row("FWDFuConSt", DataRowVersion.Original)
                Dim newValue As String = row("FWDFuConSt", DataRowVersion.Current)

                'update tables that have a fwd fuel constant column
                If newValue <> oldValue Then
                  Dim s1 = oldValue.Replace("'", "''")
                  Dim s2 = newValue.Replace("'", "''")
                  Dim sql As String = "UPDATE SurfaceFuels_Fine_Attribute SET FWDFuConSt = '" & s2 & "' WHERE FWDFuConSt = '" & s1 & "'"
                  Dim updateCommand As New SqlClient.SqlCommand(sql, sqlConnection1, transaction)
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  sql = "UPDATE SurfaceFuels_Fine_metric_Attribute SET FWDFuConSt = '" & s2 & "' WHERE FWDFuConSt = '" & s1 & "'"
                  updateCommand.CommandText = sql
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  updateCommand.Dispose()
                End If
              Next

              FuelConstants_FWDTable.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Deleted))
              FuelConstants_FWDTable.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Added))

              FuelConstants_FWDTable.Update(modifieds)

              transaction.Commit()
              _dataset.FuelConstants_FWD.AcceptChanges()
            Catch ex As Exception
              transaction.Rollback()
              ExceptionHandling.LogExceptionInFunction(ex, False)
              Return False
            End Try
          End Using
        End Using
        Return True
      Catch ex As Exception
        ExceptionHandling.LogExceptionInFunction(ex, False)
        Return False
      End Try
    End Function

    ''' <summary>
    ''' Update the FuelConstants_Veg table in the database with the current values in the PELTALINDataset.
    ''' </summary>
    ''' <returns>True on success.</returns>
    Public Function UpdateFuelConstantsVeg() As Boolean Implements IDataInstance.UpdateFuelConstantsVeg
      ' Same pattern for VegFuCon and the two vegetation attribute tables.
      Dim FuelConstants_VegTable As New PELTALINDataSetTableAdapters.FuelConstants_VegTableAdapter

      Try
        Using sqlConnection1 As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)
          FuelConstants_VegTable.Connection = sqlConnection1
          sqlConnection1.Open()

          Using transaction As SqlClient.SqlTransaction = sqlConnection1.BeginTransaction("UpdateFuelConstants_Veg")
            FuelConstants_VegTable.SetTransaction(transaction)
            Try
              'If Shrubby Vegetation fuel constant is modified, change value everywhere it may exist
              Dim modifieds As DataRow() = _dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
              For Each row As DataRow In modifieds
                Dim oldValue As String = row("VegFuCon", DataRowVersion.Original)
                Dim newValue As String = row("VegFuCon", DataRowVersion.Current)

                'update tables that have a vegetation fuel constant column
                If newValue <> oldValue Then
                  Dim s1 = oldValue.Replace("'", "''")
                  Dim s2 = newValue.Replace("'", "''")
                  Dim sql As String = "UPDATE SurfaceFuels_Vegetation_Attribute SET VegFuCon = '" & s2 & "' WHERE VegFuCon = '" & s1 & "'"
                  Dim updateCommand As New SqlClient.SqlCommand(sql, sqlConnection1, transaction)
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  sql = "UPDATE SurfaceFuels_Vegetation_metric_Attribute SET VegFuCon = '" & s2 & "' WHERE VegFuCon = '" & s1 & "'"
                  updateCommand.CommandText = sql
                  Try
                    updateCommand.ExecuteNonQuery()
                  Catch ex As SqlClient.SqlException
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                  End Try
                  updateCommand.Dispose()
                End If
              Next

              FuelConstants_VegTable.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Deleted))
              FuelConstants_VegTable.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Added))

              ' The modified rows are selected again instead of reusing modifieds. The cascade
              ' loop does not edit dataset rows, so this yields the same rows.
              FuelConstants_VegTable.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

              transaction.Commit()
              _dataset.FuelConstants_Veg.AcceptChanges()
            Catch ex As Exception
              transaction.Rollback()
              ExceptionHandling.LogExceptionInFunction(ex, False)
              Return False
            End Try
          End Using
        End Using
        Return True
      Catch ex As Exception
        ExceptionHandling.LogExceptionInFunction(ex, False)
        Return False
      End Try
    End Function

    ''' <summary>
    ''' Update LocalSpecies in the database with the current values in the PELTALINDataset.
    ''' </summary>
    ''' <returns>True on success.</returns>
    Public Function UpdateLocalSpecies() As Boolean Implements IDataInstance.UpdateLocalSpecies
      ' Five adapters share one connection and one transaction, so species, link and master rows
      ' are saved as a unit.
      Dim LocalSpeciesTable As New PELTALINDataSetTableAdapters.LocalSpeciesTableAdapter
      Dim AuxSpeciesTable As New PELTALINDataSetTableAdapters.AuxSpeciesTableAdapter
      Dim SpeciesPickListTable As New PELTALINDataSetTableAdapters.SpeciesPickListTableAdapter
      Dim MM_LocalSpecies_SpeciesPickListTable As New PELTALINDataSetTableAdapters.MM_LocalSpecies_SpeciesPickListTableAdapter

      Dim MasterSpeciesTable As New PELTALINDataSetTableAdapters.MasterSpeciesTableAdapter

      Try
        Using sqlConnection1 As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)

          LocalSpeciesTable.Connection = sqlConnection1

          AuxSpeciesTable.Connection = sqlConnection1

          SpeciesPickListTable.Connection = sqlConnection1

          MM_LocalSpecies_SpeciesPickListTable.Connection = sqlConnection1

          MasterSpeciesTable.Connection = sqlConnection1

          ' The connection is opened once before the transaction starts, and every adapter was
          ' handed it above.
          sqlConnection1.Open()

          Using transaction As SqlClient.SqlTransaction = sqlConnection1.BeginTransaction("UpdateProjectUnit")

            ' Every adapter must be bound to the transaction, because SqlClient rejects a command
            ' run outside a pending local transaction on the same connection.
            LocalSpeciesTable.SetTransaction(transaction)
            AuxSpeciesTable.SetTransaction(transaction)
            SpeciesPickListTable.SetTransaction(transaction)
            MM_LocalSpecies_SpeciesPickListTable.SetTransaction(transaction)

            MasterSpeciesTable.SetTransaction(transaction)

            Try
              'Need to delete Child records from the MM table before we can update the parent record.
              MM_LocalSpecies_SpeciesPickListTable.Update(_dataset.MM_LocalSpecies_SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Deleted))

              ' Link rows are deleted before the pick list and LocalSpecies rows they join; pick
              ' list deletions then precede LocalSpecies deletions.
              SpeciesPickListTable.Update(_dataset.SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Deleted))

              LocalSpeciesTable.Update(_dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.Deleted))
              ' Runs inside the same transaction, after LocalSpecies deletions have been sent and
              ' before AuxSpecies deletions, so whatever it changes commits or rolls back with
              ' them.
              TrimInternalMasterSpeciesTable(transaction)
              ' AuxSpecies deletions come after LocalSpecies deletions here, while AuxSpecies
              ' additions come before LocalSpecies additions below.
              AuxSpeciesTable.Update(_dataset.AuxSpecies.Select(Nothing, Nothing, DataViewRowState.Deleted))


              ' done records each MasterSpecies GUID already handled, so several new local species
              ' sharing one master species cause a single lookup and insert.
              Dim done As New HashSet(Of Guid)
              For Each row As PELTALINDataSet.LocalSpeciesRow In _dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.Added)
                ' New local species with no master link skip this step entirely.
                If Not row.IsLocalSpecies_MasterSpeciesGUIDNull Then
                  If Not done.Contains(row.LocalSpecies_MasterSpeciesGUID) Then
                    done.Add(row.LocalSpecies_MasterSpeciesGUID)
                    ' The filter searches the in-memory MasterSpecies table, not the database.
                    Dim MatchingRows = _dataset.MasterSpecies.Select("MasterSpecies_Guid = " & GUIDTools.GuidToSQL_String(row.LocalSpecies_MasterSpeciesGUID))
                    If MatchingRows.Length > 0 Then
                      For Each matchRow As DataRow In MatchingRows
                        ' This count runs on the open connection inside the same transaction.
                        Dim countCommand As New SqlClient.SqlCommand("SELECT COUNT(*) AS RecordCount FROM MasterSpecies WHERE MasterSpecies_Guid = '" & row.LocalSpecies_MasterSpeciesGUID.ToString & "'", sqlConnection1, transaction)
                        ' COUNT returns zero when the database lacks this master species; any
                        ' other count leaves the dataset row in its current state.
                        Dim recordCount As Integer = CInt(countCommand.ExecuteScalar())
                        countCommand.Dispose()
                        ' SetAdded only accepts an Unchanged row, so a row in another state throws
                        ' and the Catch below rolls the whole save back.
                        If recordCount = 0 Then matchRow.SetAdded()
                      Next
                      ' Update sends only rows whose state is not Unchanged, so master species
                      ' already in the database produce no command. This runs before the
                      ' LocalSpecies insert that refers to them.
                      MasterSpeciesTable.Update(MatchingRows)
                    Else
                      ' With no in-memory master species for the GUID, the link is cleared, so the
                      ' local species row is inserted with a null master link.
                      ExceptionHandling.LogWarning("Master Species '" & row.LocalSpecies_MasterSpeciesGUID.ToString & "' not found!")
                      row.SetLocalSpecies_MasterSpeciesGUIDNull()
                    End If
                  End If
                End If
              Next
              ' Additions run in the reverse order of the deletions: AuxSpecies and LocalSpecies
              ' first, then pick list entries, with link rows last.
              AuxSpeciesTable.Update(_dataset.AuxSpecies.Select(Nothing, Nothing, DataViewRowState.Added))
              LocalSpeciesTable.Update(_dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.Added))
              SpeciesPickListTable.Update(_dataset.SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Added))
              MM_LocalSpecies_SpeciesPickListTable.Update(_dataset.MM_LocalSpecies_SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.Added))

              ' Modifications follow all inserts, in the same table order.
              AuxSpeciesTable.Update(_dataset.AuxSpecies.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
              LocalSpeciesTable.Update(_dataset.LocalSpecies.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
              SpeciesPickListTable.Update(_dataset.SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
              MM_LocalSpecies_SpeciesPickListTable.Update(_dataset.MM_LocalSpecies_SpeciesPickList.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

              transaction.Commit()

              ' Changes are accepted only after commit, so a failure leaves every pending row for
              ' another attempt.
              _dataset.MM_LocalSpecies_SpeciesPickList.AcceptChanges()
              _dataset.SpeciesPickList.AcceptChanges()
              _dataset.LocalSpecies.AcceptChanges()
              _dataset.AuxSpecies.AcceptChanges()
              ' MasterSpecies is rejected rather than accepted, which undoes in memory the states
              ' set on it during this save; per DataTable rules, rows in Added state are removed
              ' by this call.
              _dataset.MasterSpecies.RejectChanges()
            Catch ex As Exception
              transaction.Rollback()
              ExceptionHandling.LogExceptionInFunction(ex, False)
              ' On failure MasterSpecies is likewise rejected, while the other four tables keep
              ' their pending changes. A master GUID cleared on a local species row above stays
              ' cleared.
              _dataset.MasterSpecies.RejectChanges()
              Return False
            End Try
          End Using
          sqlConnection1.Close()
        End Using

        ' Reached only after a commit, because the inner Catch returns False on its own.
        Return True
      Catch ex As Exception
        ExceptionHandling.LogExceptionInFunction(ex, False)
        Return False
      End Try
    End Function

#End Region

  End Class
End Namespace
