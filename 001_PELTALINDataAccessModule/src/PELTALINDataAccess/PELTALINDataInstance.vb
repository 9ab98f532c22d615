' Saves pending edits from the shared typed DataSet back to SQL Server for three lookup tables and
' five fuel-constant tables, one table per public Update method. Each method opens its own
' connection and a named transaction, and binds a new table adapter to both. It then writes
' deleted, added and modified rows in that order, commits, and finally accepts the changes on the
' in-memory table. The fuel-constant methods first collect the modified rows whose name column
' changed and pass the old and new pairs to RenameAttributeValues. That method rewrites matching
' AttributeData values inside the same transaction, before the table rows are written. Every
' method reads _dataset and _sqlDatabaseInformation, and any failure is logged and reported as a
' False return.
#Region "Imports"

Imports System.Data.SqlClient
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSetTableAdapters
Imports PELTALIN.ErrorModule

#End Region

Namespace PELTALINDataAccess

    Partial Public Class PELTALINDataInstance
        Implements IDataInstance

#Region "Private Variables"

        ''' <summary>
        ''' Supplies the connection string. A new SqlConnection is built from it on each Update
        ''' call, so no connection is held between calls; if it is Nothing, the outer Try logs the
        ''' error and the method returns False.
        ''' </summary>
        Private _sqlDatabaseInformation As IDatabaseInfoObject
        ''' <summary>
        ''' Typed DataSet whose row states (Deleted, Added, ModifiedCurrent) decide which rows each
        ''' Update method sends to the database.
        ''' </summary>
        Private _dataset As PELTALINDataSet
        Private _ProtocolDataInstance As IPMDataInstance
        Private _dataTableTableAdaptorFactory As DataTableTableAdapterFactory

#End Region


#Region "Table Update Methods"

#Region "PELTALINDataSet Tables"

#Region "Update Fuel Pathway Tables"

        ''' <summary>
        ''' Updates the LU_LifeCycle table values in the database.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function UpdateLU_LifeCycle() As Boolean Implements IDataInstance.UpdateLU_LifeCycle

            ' A new adapter per call; its own connection is replaced below by the one that carries
            ' the transaction.
            Dim _LU_LifeCycleTableAdapter As New LU_LifeCycleTableAdapter
            ' Starts as False and becomes True only when the whole Using block finishes without
            ' throwing or returning early.
            Dim Success As Boolean

            ' The outer Try catches failures in building or opening the connection, in
            ' BeginTransaction, and in disposal. These are logged and the method returns False.
            Try

                Using SQLConn As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)

                    ' The adapter has to use the same connection the transaction is started on,
                    ' because SqlClient refuses a command on a connection with a pending local
                    ' transaction unless the command is enlisted in that transaction.
                    _LU_LifeCycleTableAdapter.Connection = SQLConn
                    SQLConn.Open()

                    Using txn As SqlTransaction = SQLConn.BeginTransaction("UpdateLU_LifeCycle")

                        _LU_LifeCycleTableAdapter.SetTransaction(txn)

                        Try

                            ' Deletes go first, then inserts, then edits, so a row deleted and
                            ' re-added with the same key in one save does not clash with the copy
                            ' still stored. Each Select returns an array that may be empty, and an
                            ' empty array writes nothing.
                            _LU_LifeCycleTableAdapter.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            _LU_LifeCycleTableAdapter.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.Added))
                            _LU_LifeCycleTableAdapter.Update(_dataset.LU_LifeCycle.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ' Commit comes before AcceptChanges, so the in-memory table is marked
                            ' clean only after the database has kept every batch.
                            txn.Commit()
                            _dataset.LU_LifeCycle.AcceptChanges()

                        Catch ex As Exception

                            ' Rolls back whichever of the three batches already reached the
                            ' database. The early Return still disposes the transaction and the
                            ' connection through the Using blocks.
                            txn.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False

                        End Try

                    End Using

                End Using

                ' Reached only when the inner Try completed, since the inner Catch returns before
                ' this line.
                Success = True

            Catch ex As Exception

                ' Any failure caught here leaves Success at its default of False.
                ExceptionHandling.LogExceptionInFunction(ex, False)

            End Try

            Return Success

        End Function

        ''' <summary>
        ''' Updates the table LU_LifeForm values in the database.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function UpdateLU_LifeForm() As Boolean Implements IDataInstance.UpdateLU_LifeForm

            ' Follows UpdateLU_LifeCycle step for step; only the table, the adapter and the
            ' transaction name differ.
            Dim _LU_LifeFormTableAdapter As New LU_LifeFormTableAdapter
            Dim Success As Boolean

            Try

                Using SQLConn As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)

                    _LU_LifeFormTableAdapter.Connection = SQLConn
                    SQLConn.Open()

                    Using txn As SqlTransaction = SQLConn.BeginTransaction("UpdateLU_LifeForm")

                        _LU_LifeFormTableAdapter.SetTransaction(txn)

                        Try

                            ' Same delete, add, modify order, for the same key-reuse reason as in
                            ' UpdateLU_LifeCycle.
                            _LU_LifeFormTableAdapter.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            _LU_LifeFormTableAdapter.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.Added))
                            _LU_LifeFormTableAdapter.Update(_dataset.LU_LifeForm.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            txn.Commit()
                            _dataset.LU_LifeForm.AcceptChanges()

                        Catch ex As Exception

                            ' Undoes any batch already sent, and the method reports False without
                            ' touching the in-memory row states itself.
                            txn.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False

                        End Try

                    End Using

                End Using

                Success = True

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

            Return Success

        End Function

        ''' <summary>
        ''' Updates the table LU_MacroPlot_Type values in the database.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function UpdateLU_MacroPlot_Type() As Boolean Implements IDataInstance.UpdateLU_MacroPlot_Type

            ' Same pattern again, applied to LU_MacroPlot_Type under its own transaction name.
            Dim _LU_MacroPlot_TypeTableAdapter As New LU_MacroPlot_TypeTableAdapter
            Dim Success As Boolean

            Try

                Using SQLConn As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)

                    _LU_MacroPlot_TypeTableAdapter.Connection = SQLConn
                    SQLConn.Open()

                    Using txn As SqlTransaction = SQLConn.BeginTransaction("UpdateLU_MacroPlot_Type")

                        _LU_MacroPlot_TypeTableAdapter.SetTransaction(txn)

                        Try

                            ' Each Select is evaluated when its line runs, so the three calls see
                            ' the row states left by the previous call.
                            _LU_MacroPlot_TypeTableAdapter.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            _LU_MacroPlot_TypeTableAdapter.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.Added))
                            _LU_MacroPlot_TypeTableAdapter.Update(_dataset.LU_MacroPlot_Type.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            txn.Commit()
                            _dataset.LU_MacroPlot_Type.AcceptChanges()

                        Catch ex As Exception

                            ' A failure in any of the three batches or in Commit lands here and
                            ' returns False.
                            txn.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False

                        End Try

                    End Using

                End Using

                Success = True

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

            Return Success

        End Function

        ''' <summary>
        ''' Renames the attribute values stored under one fuel-constant field, for the renamed
        ''' rows of a fuel-constant save (pairs of old and new name). All renames run as one
        ''' statement, so each stored value is matched only against its name before this save.
        ''' The command carries the save's transaction, for the same reason as the adapter's
        ''' SetTransaction call. A SqlException is logged silently and then rethrown, so the
        ''' save rolls everything back.
        ''' </summary>
        Private Shared Sub RenameAttributeValues(ByVal fieldName As String, ByVal renames As List(Of KeyValuePair(Of String, String)), ByVal connection As SqlConnection, ByVal transaction As SqlTransaction)
            ' Returns before building a command, because with no pairs the CASE would have no WHEN
            ' and the IN list would be empty, and both are invalid SQL.
            If renames.Count = 0 Then Return
            ' The command text is filled in after the loop, once the CASE branches and the IN list
            ' are known.
            Using _updateCommand As New SqlClient.SqlCommand("", connection, transaction)
                ' Worked example: the pairs (A→B, C→D) give _Cases " WHEN @ValueToChangeFrom0 THEN
                ' @ValueToChangeTo0 WHEN @ValueToChangeFrom1 THEN @ValueToChangeTo1" and _FromList
                ' "@ValueToChangeFrom0,@ValueToChangeFrom1".
                Dim _Cases As String = ""
                Dim _FromList As String = ""
                For _Index As Integer = 0 To renames.Count - 1
                    ' Both values travel as parameters, so quotes in a name need no escaping.
                    _Cases &= " WHEN @ValueToChangeFrom" & _Index & " THEN @ValueToChangeTo" & _Index
                    ' Puts a comma before every entry except the first, so the IN list has no
                    ' leading or trailing comma.
                    If _FromList <> "" Then _FromList &= ","
                    _FromList &= "@ValueToChangeFrom" & _Index
                    ' The index suffix keeps the name of each pair's parameters unique within the
                    ' command.
                    _updateCommand.Parameters.AddWithValue("@ValueToChangeTo" & _Index, renames(_Index).Value)
                    _updateCommand.Parameters.AddWithValue("@ValueToChangeFrom" & _Index, renames(_Index).Key)
                Next
                ' The subquery limits the change to attributes of that field name. The same text
                ' stored under any other attribute is left as it is.
                _updateCommand.CommandText = "UPDATE AttributeData" & _
                     " SET AttributeData_Value = CASE AttributeData_Value" & _Cases & " END" & _
                         " WHERE AttributeData_MethodAtt_ID IN (SELECT MethodAtt_ID FROM MethodAttribute WHERE MethodAtt_FieldName = @FieldName) AND AttributeData_Value IN (" & _FromList & ")"
                ' The IN list holds exactly the WHEN values, so every row the WHERE clause selects
                ' matches a WHEN; without that filter, the CASE with no ELSE would set unmatched
                ' values to NULL. A swap such as A→B with B→A works, because each row is compared
                ' with its value before the statement runs.
                _updateCommand.Parameters.AddWithValue("@FieldName", fieldName)
                Try
                    _updateCommand.ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    ' Throw with no argument rethrows the same exception with its stack trace
                    ' intact, so the caller's Catch rolls back.
                    ExceptionHandling.LogSilentExceptionInFunction(ex, False)
                    Throw
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Updates the FuelConstants_CWD table values in the database.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function UpdateFuelConstantsCWD() As Boolean Implements IDataInstance.UpdateFuelConstantsCWD

            ' The adapter's commands and the rename command share SQLConn and ftxn, so the renamed
            ' attribute values and the table rows are saved or rolled back together.
            Dim _FuelConstants_CWDtableadapter As New FuelConstants_CWDTableAdapter
            Dim Success As Boolean

            Try

                Using SQLConn As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)

                    _FuelConstants_CWDtableadapter.Connection = SQLConn
                    SQLConn.Open()
                    Using ftxn As SqlTransaction = SQLConn.BeginTransaction("UpdateFuelConstants_CWD")

                        _FuelConstants_CWDtableadapter.SetTransaction(ftxn)

                        Try

                            ' Captured before any adapter Update runs, because the Original
                            ' version of a row can only be read while the row is still in the
                            ' modified state.
                            Dim _rowsToUpdate() As DataRow = _dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            Dim _renames As New List(Of KeyValuePair(Of String, String))
                            For Each _modifiedrow As DataRow In _rowsToUpdate
                                ' CType raises an InvalidCastException if either version of
                                ' CWDFuConSt is DBNull, and that exception rolls back the whole
                                ' save.
                                Dim _ValueToChangeFrom As String = CType(_modifiedrow("CWDFuConSt", DataRowVersion.Original), String)
                                Dim _ValueToChangeTo As String = CType(_modifiedrow("CWDFuConSt", DataRowVersion.Current), String)

                                ' A row whose other columns changed but whose name did not is
                                ' written by the adapter, but does not produce a rename. For
                                ' example, ("X"→"X") is skipped, while ("X"→"Y") adds the pair (X,
                                ' Y).
                                If _ValueToChangeTo <> _ValueToChangeFrom Then

                                    _renames.Add(New KeyValuePair(Of String, String)(_ValueToChangeFrom, _ValueToChangeTo))
                                End If
                            Next

                            ' Runs before the table rows are written and inside ftxn, so if a
                            ' later adapter batch fails, the attribute renames are rolled back
                            ' with it.
                            RenameAttributeValues("CWDFuConSt", _renames, SQLConn, ftxn)
                            _FuelConstants_CWDtableadapter.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            _FuelConstants_CWDtableadapter.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Added))
                            _FuelConstants_CWDtableadapter.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ' Both the renames and the table batches become permanent here, in a
                            ' single commit.
                            ftxn.Commit()
                            _dataset.FuelConstants_CWD.AcceptChanges()

                        Catch ex As Exception

                            ' The rollback also covers the AttributeData rows rewritten by
                            ' RenameAttributeValues.
                            ftxn.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False

                        End Try
                    End Using

                End Using
                Success = True
            Catch ex As Exception

                ExceptionHandling.LogExceptionInFunction(ex, False)

            End Try

            Return Success

        End Function

        '1.Updates the FuelConstant_DL table values in the database.
        Public Function UpdateFuelConstantsDL() As Boolean Implements IDataInstance.UpdateFuelConstantsDL

            ' Same rename-then-write sequence as UpdateFuelConstantsCWD, keyed on the DLFuConSt
            ' column.
            Dim _FuelConstants_DLtableadapter As New FuelConstants_DLTableAdapter
            Dim Success As Boolean

            Try

                Using SQLConn As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)

                    _FuelConstants_DLtableadapter.Connection = SQLConn
                    SQLConn.Open()
                    Using ftxn As SqlTransaction = SQLConn.BeginTransaction("UpdateFuelConstants_DL")

                        _FuelConstants_DLtableadapter.SetTransaction(ftxn)

                        Try

                            ' Modified rows are gathered first, while both of their row versions
                            ' can still be read.
                            Dim _rowsToUpdate() As DataRow = _dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            Dim _renames As New List(Of KeyValuePair(Of String, String))
                            For Each _modifiedrow As DataRow In _rowsToUpdate
                                Dim _ValueToChangeFrom As String = CType(_modifiedrow("DLFuConSt", DataRowVersion.Original), String)
                                Dim _ValueToChangeTo As String = CType(_modifiedrow("DLFuConSt", DataRowVersion.Current), String)

                                If _ValueToChangeTo <> _ValueToChangeFrom Then

                                    _renames.Add(New KeyValuePair(Of String, String)(_ValueToChangeFrom, _ValueToChangeTo))
                                End If
                            Next

                            ' Matches only AttributeData rows whose attribute's
                            ' MethodAtt_FieldName is DLFuConSt.
                            RenameAttributeValues("DLFuConSt", _renames, SQLConn, ftxn)
                            _FuelConstants_DLtableadapter.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            _FuelConstants_DLtableadapter.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Added))
                            _FuelConstants_DLtableadapter.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ftxn.Commit()
                            _dataset.FuelConstants_DL.AcceptChanges()

                        Catch ex As Exception

                            ' Undoes both the renames and any table batch already sent.
                            ftxn.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False

                        End Try
                    End Using

                End Using
                Success = True
            Catch ex As Exception

                ExceptionHandling.LogExceptionInFunction(ex, False)

            End Try

            Return Success

        End Function

        '2.Updates the FuelConstant_ExpDL table values in the database.
        Public Function UpdateFuelConstantsExpDL() As Boolean Implements IDataInstance.UpdateFuelConstantsExpDL

            ' Same sequence again, keyed on the ExpDLFuConSt column.
            Dim _FuelConstants_ExpDLtableadapter As New FuelConstants_ExpDLTableAdapter
            Dim Success As Boolean

            Try

                Using SQLConn As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)

                    _FuelConstants_ExpDLtableadapter.Connection = SQLConn
                    SQLConn.Open()
                    Using ftxn As SqlTransaction = SQLConn.BeginTransaction("UpdateFuelConstants_ExpDL")

                        _FuelConstants_ExpDLtableadapter.SetTransaction(ftxn)

                        Try

                            ' This array is reused for the modified batch below instead of being
                            ' selected again.
                            Dim _rowsToUpdate() As DataRow = _dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            Dim _renames As New List(Of KeyValuePair(Of String, String))
                            For Each _modifiedrow As DataRow In _rowsToUpdate
                                Dim _ValueToChangeFrom As String = CType(_modifiedrow("ExpDLFuConSt", DataRowVersion.Original), String)
                                Dim _ValueToChangeTo As String = CType(_modifiedrow("ExpDLFuConSt", DataRowVersion.Current), String)

                                If _ValueToChangeTo <> _ValueToChangeFrom Then

                                    _renames.Add(New KeyValuePair(Of String, String)(_ValueToChangeFrom, _ValueToChangeTo))
                                End If
                            Next

                            RenameAttributeValues("ExpDLFuConSt", _renames, SQLConn, ftxn)
                            _FuelConstants_ExpDLtableadapter.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            _FuelConstants_ExpDLtableadapter.Update(_dataset.FuelConstants_ExpDL.Select(Nothing, Nothing, DataViewRowState.Added))
                            ' The array captured before the renames holds the same rows a fresh
                            ' ModifiedCurrent Select would return. The delete and insert batches
                            ' change only deleted and added rows, and RenameAttributeValues
                            ' touches only AttributeData.
                            _FuelConstants_ExpDLtableadapter.Update(_rowsToUpdate)

                            ftxn.Commit()
                            _dataset.FuelConstants_ExpDL.AcceptChanges()

                        Catch ex As Exception

                            ' A failure in the renames, in any batch, or in Commit rolls back
                            ' everything done under ftxn.
                            ftxn.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False

                        End Try
                    End Using

                End Using
                Success = True
            Catch ex As Exception

                ExceptionHandling.LogExceptionInFunction(ex, False)

            End Try

            Return Success

        End Function

        '3.  Updates the Table FuelConstant_FWD table values in the database.
        Public Function UpdateFuelConstantsFWD() As Boolean Implements IDataInstance.UpdateFuelConstantsFWD

            ' Same sequence again, keyed on the FWDFuConSt column.
            Dim _FuelConstants_FWDtableadapter As New FuelConstants_FWDTableAdapter
            Dim Success As Boolean

            Try

                Using SQLConn As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)

                    _FuelConstants_FWDtableadapter.Connection = SQLConn
                    SQLConn.Open()
                    Using ftxn As SqlTransaction = SQLConn.BeginTransaction("UpdateFuelConstants_FWD")

                        _FuelConstants_FWDtableadapter.SetTransaction(ftxn)

                        Try

                            ' Read before any write, so that each row's Original value is still
                            ' the name currently stored in AttributeData.
                            Dim _rowsToUpdate() As DataRow = _dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            Dim _renames As New List(Of KeyValuePair(Of String, String))
                            For Each _modifiedrow As DataRow In _rowsToUpdate
                                Dim _ValueToChangeFrom As String = CType(_modifiedrow("FWDFuConSt", DataRowVersion.Original), String)
                                Dim _ValueToChangeTo As String = CType(_modifiedrow("FWDFuConSt", DataRowVersion.Current), String)

                                If _ValueToChangeTo <> _ValueToChangeFrom Then

                                    _renames.Add(New KeyValuePair(Of String, String)(_ValueToChangeFrom, _ValueToChangeTo))
                                End If
                            Next

                            ' An empty rename list returns at once inside RenameAttributeValues,
                            ' so saves that change no names run no extra statement.
                            RenameAttributeValues("FWDFuConSt", _renames, SQLConn, ftxn)
                            _FuelConstants_FWDtableadapter.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            _FuelConstants_FWDtableadapter.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.Added))
                            _FuelConstants_FWDtableadapter.Update(_dataset.FuelConstants_FWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ftxn.Commit()
                            _dataset.FuelConstants_FWD.AcceptChanges()

                        Catch ex As Exception

                            ' Leaves the database as it was before this call.
                            ftxn.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False

                        End Try
                    End Using

                End Using
                Success = True
            Catch ex As Exception

                ExceptionHandling.LogExceptionInFunction(ex, False)

            End Try

            Return Success

        End Function

        '4.	Updates the Table FuelConstant_Veg table values in the database.
        Public Function UpdateFuelConstantsVeg() As Boolean Implements IDataInstance.UpdateFuelConstantsVeg

            ' Same sequence again, keyed on the VegFuCon column; note that this name has no
            ' trailing "St", unlike the other four.
            Dim _FuelConstants_Vegtableadapter As New FuelConstants_VegTableAdapter
            Dim Success As Boolean

            Try

                Using SQLConn As New SqlClient.SqlConnection(_sqlDatabaseInformation.ConnectionString)

                    _FuelConstants_Vegtableadapter.Connection = SQLConn
                    SQLConn.Open()
                    Using ftxn As SqlTransaction = SQLConn.BeginTransaction("UpdateFuelConstants_Veg")

                        _FuelConstants_Vegtableadapter.SetTransaction(ftxn)

                        Try

                            ' Only rows in the modified state can carry a rename; added and
                            ' deleted rows have no old and new name pair.
                            Dim _rowsToUpdate() As DataRow = _dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            Dim _renames As New List(Of KeyValuePair(Of String, String))
                            For Each _modifiedrow As DataRow In _rowsToUpdate
                                Dim _ValueToChangeFrom As String = CType(_modifiedrow("VegFuCon", DataRowVersion.Original), String)
                                Dim _ValueToChangeTo As String = CType(_modifiedrow("VegFuCon", DataRowVersion.Current), String)

                                If _ValueToChangeTo <> _ValueToChangeFrom Then

                                    _renames.Add(New KeyValuePair(Of String, String)(_ValueToChangeFrom, _ValueToChangeTo))
                                End If
                            Next

                            ' The field name passed here must be the same column name read from
                            ' the rows above, or the renames would target other attributes.
                            RenameAttributeValues("VegFuCon", _renames, SQLConn, ftxn)
                            _FuelConstants_Vegtableadapter.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            _FuelConstants_Vegtableadapter.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.Added))
                            _FuelConstants_Vegtableadapter.Update(_dataset.FuelConstants_Veg.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ftxn.Commit()
                            _dataset.FuelConstants_Veg.AcceptChanges()

                        Catch ex As Exception

                            ' Any exception inside the transaction, including a rethrown
                            ' SqlException from RenameAttributeValues, ends here and the method
                            ' returns False.
                            ftxn.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False

                        End Try
                    End Using

                End Using
                ' Set only after the transaction committed and the connection closed without
                ' error.
                Success = True
            Catch ex As Exception

                ExceptionHandling.LogExceptionInFunction(ex, False)

            End Try

            Return Success

        End Function

#End Region


#End Region

#End Region

#Region "Species Batch Update Methods"


#End Region

    End Class

End Namespace
