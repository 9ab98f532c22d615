' Gives one SQL Server Compact database access through a PELTALINDataSet that each instance holds.
' The constructor builds that dataset and a protocol-manager instance on the same database
' information, and it can fill the dataset for a registration unit. FillMasterSpecies loads the
' species list from a separate .sdf file. For users below Analyst level it then prunes the local
' MasterSpecies table, clears LocalSpecies references that point to no master row, and rewrites
' the referenced rows, all inside one transaction. CalculateCbiSumFields reads per-event Sum and
' NRated values from five protocol methods and writes combined totals and means through a sixth.
' ReplaceGuidInMethodTables swaps one species GUID for another across species-typed attribute
' columns, also inside one transaction.
Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule
Imports System.IO
Imports PELTALIN.Utilities
Imports PELTALIN.Utilities.GUIDTools

Namespace PELTALINDataAccess
Partial Public Class PELTALINLiteDataInstance : Implements IDataInstance

    ''' <summary>
    ''' The path is read once, when the instance is created, because field initializers run before
    ''' the constructor body. FillMasterSpecies uses it for both the version upgrade and the
    ''' connection.
    ''' </summary>
    Private masterspeciesfile As String = FileSystemTools.GetSpeciesFilePath
    ''' <summary>
    ''' Supplies the connection details and the user's permission level. GetPermissions and
    ''' FillMasterSpecies both read it.
    ''' </summary>
    Private _databaseInformation As IDatabaseInfoObject
    Private _dataset As PELTALINDataSet
    Private _ProtocolDataInstance As ProtocolManagerDataAccess.IPMDataInstance
    Private _dataTableTableAdaptorFactory As DataTableTableAdapterFactory

    ''' <summary>
    ''' Any failure is logged and not rethrown, so a caller can receive an instance whose dataset or
    ''' protocol instance was never set. Passing loadData False builds empty tables and skips
    ''' FillDataset.
    ''' </summary>
    Sub New(ByVal SqlDatabaseInformation As IDatabaseInfoObject, ByVal RegistrationUnit As PELTALINDataSet.RegistrationUnitRow, Optional ByVal loadData As Boolean = True)
        Try
            _databaseInformation = SqlDatabaseInformation
            _dataset = New PELTALINDataSet
            ' The protocol instance is built on the same database information, so method and
            ' attribute definitions come from the database whose data this class edits.
            _ProtocolDataInstance = New ProtocolManagerDataAccess.PMLiteDataInstance(SqlDatabaseInformation)
            If loadData Then
                FillDataset(RegistrationUnit)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Errors inside the transaction are logged and rolled back. Any other failure lands in the
    ''' outer catch, which reports the species file as missing whatever the actual cause was.
    ''' </summary>
    Public Sub FillMasterSpecies() Implements IDataInstance.FillMasterSpecies
        Try
            ' The upgrade is attempted on its own engine, before any connection opens. If it
            ' fails, only a warning is logged and the fill still goes ahead on the file as it is.
            Using engine As New SqlCeEngine(String.Format("Data Source={0};", masterspeciesfile))
                Try
                    engine.EnsureVersion40(masterspeciesfile)
                Catch ex As Exception
                    ExceptionHandling.LogWarning(ex)
                End Try
            End Using
            'Open connection to MasterSpecies.sdf and load the MasterSpecies Table
            Using sceconnection As New SqlCeConnection(String.Format("Data Source={0};", masterspeciesfile))
                Dim sceAdapter As New SqlCeDataAdapter(SqlCEQuery.Sel_MasterSpecies, sceconnection)
                sceAdapter.SelectCommand.CommandType = CommandType.Text
                ' BeginInit and EndInit bracket the fill, so the table is loaded as one batch.
                ' Rows loaded by Fill come in as Unchanged, which the Modified marking further
                ' down depends on.
                _dataset.MasterSpecies.BeginInit()
                sceAdapter.Fill(_dataset.MasterSpecies)
                _dataset.MasterSpecies.EndInit()

                ' Only users below Analyst level write to the local database. Other users just get
                ' the in-memory list loaded from the .sdf file.
                If _databaseInformation.GetPermissions() < Utilities.UserAccessLevel.Analyst Then
                    ' Open connection to the database and update its MasterSpecies rows from MasterSpecies.sdf
                    Using localdb As New SqlCeConnection(ConnectionString())
                        localdb.Open()
                        ' The trim, the NULL update and the row updates share this one
                        ' transaction, so either all of them take effect or none do.
                        Using sqlceTransaction As SqlCeTransaction = localdb.BeginTransaction()
                            ' The adapter's commands are bound to this transaction below. Without
                            ' that, SQL Server Compact rejects commands on a connection that has
                            ' an open transaction.
                            Dim sqlceLocalSpeciesAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MasterSpecies, localdb)
                            sqlceLocalSpeciesAdapter.SetAdapterTransactions(sqlceTransaction)

                            Try
                                ' The trim has to run first: the UPDATE that follows and the
                                ' per-row writes then work against the pruned table.
                                Me.TrimInternalMasterSpeciesTable(sqlceTransaction)
                                ' Update the LocalSpecies.LocalSpecies_MasterSpeciesGUID value to NULL on species that have been removed by the TrimInternalMasterSpeciesTable() function call above
                                Using sqlceCommand As New SqlCeCommand()
                                    With sqlceCommand
                                        .Connection = localdb
                                        .Transaction = sqlceTransaction
                                        ' This clears every LocalSpecies reference whose GUID has
                                        ' no row left in MasterSpecies, so no local species points
                                        ' to a missing master row.
                                        .CommandText = "UPDATE LocalSpecies SET LocalSpecies_MasterSpeciesGUID = NULL " &
                                            "WHERE LocalSpecies_MasterSpeciesGUID IS NOT NULL " &
                                            "AND LocalSpecies_MasterSpeciesGUID NOT IN (SELECT MasterSpecies_GUID FROM MasterSpecies)"
                                    End With
                                    Dim rows As Integer = sqlceCommand.ExecuteNonQuery()
                                End Using

                                ' Update the MasterSpecies rows used by LocalSpecies
                                For Each localspeciesrow As PELTALINDataSet.LocalSpeciesRow In _dataset.LocalSpecies
                                    If Not localspeciesrow.IsLocalSpecies_MasterSpeciesGUIDNull Then
                                        ' Looks up the master rows loaded from the .sdf file that
                                        ' carry this local species' GUID. The result can be empty,
                                        ' and then the Update below has nothing to send.
                                        Dim dr() As DataRow = _dataset.MasterSpecies.Select("MasterSpecies_Guid = " & guidtosql_string(localspeciesrow.LocalSpecies_MasterSpeciesGUID))
                                        For Each mcrow As DataRow In dr
                                            ' This count runs on localdb inside the open
                                            ' transaction.
                                            Dim recordCount As Integer
                                            Using countCommand As New SqlCeCommand("SELECT COUNT(*) FROM MasterSpecies WHERE MasterSpecies_Guid = @guid", localdb, sqlceTransaction)
                                                countCommand.Parameters.Add(New SqlCeParameter("@guid", localspeciesrow.LocalSpecies_MasterSpeciesGUID))
                                                ' A count above zero means the local table still
                                                ' holds this GUID after the trim.
                                                recordCount = Convert.ToInt32(countCommand.ExecuteScalar())
                                            End Using

                                            If recordCount > 0 Then
                                                ' Marking the row Modified makes the adapter send it
                                                ' as an UPDATE, so the local row is refreshed from
                                                ' the .sdf copy. A row left Unchanged is skipped by
                                                ' Update, so GUIDs missing from the local table are
                                                ' never inserted here.
                                                mcrow.SetModified()
                                            End If
                                        Next
                                        sqlceLocalSpeciesAdapter.Update(dr)
                                    End If

                                Next

                                ' Immediate mode flushes the commit to disk at once, not in the
                                ' background. AcceptChanges afterwards clears the Modified marks
                                ' so later saves do not send these rows again.
                                sqlceTransaction.Commit(CommitMode.Immediate)
                                _dataset.MasterSpecies.AcceptChanges()
                            Catch ex As Exception
                                ' RejectChanges undoes the in-memory Modified marks, so the
                                ' dataset matches the rolled-back database.
                                sqlceTransaction.Rollback()

                                ExceptionHandling.LogExceptionInFunction(ex, False)
                                _dataset.MasterSpecies.RejectChanges()
                            End Try
                        End Using
                        localdb.Close()
                    End Using
                End If
                sceconnection.Close()
            End Using
        Catch ex As Exception
            ExceptionHandling.ShowInfoMessage(MasterSpeciesfile.ToString + " : File can't be found")
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The transaction must be a SqlCeTransaction on an open connection. Any other IDbTransaction
    ''' fails the implicit cast and throws.
    ''' </summary>
    Public Sub TrimInternalMasterSpeciesTable(ByRef transaction As System.Data.IDbTransaction) Implements IDataInstance.TrimInternalMasterSpeciesTable
        Dim sqlceTransaction As SqlCeTransaction = transaction
        Using sqlceCommand As New SqlCeCommand()
            Dim rows As Integer

            With sqlceCommand
                .Connection = sqlceTransaction.Connection
                .Transaction = sqlceTransaction
                ' The subquery drops NULLs on purpose: in SQL, a NULL inside a NOT IN list makes
                ' the test unknown for every row, and nothing would be deleted. Master rows that
                ' no local species references are removed.
                .CommandText = "DELETE FROM MasterSpecies WHERE MasterSpecies_GUID NOT IN " &
                    "(SELECT LocalSpecies_MasterSpeciesGUID FROM LocalSpecies WHERE LocalSpecies_MasterSpeciesGUID IS NOT NULL)"
            End With
            rows = sqlceCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Each sample event gets US, OS and PT totals and means, built from the Sum and NRated values
    ''' stored for Method102 to Method106. They are written through Method107's tables, and
    ''' auditingEnabled is passed on to the save.
    ''' </summary>
    Public Sub CalculateCbiSumFields(Optional ByVal auditingEnabled As Boolean = False) Implements IDataInstance.CalculateCbiSumFields
        ' FindByMethod_GUID returns Nothing when the protocol lacks that method. Each adapter
        ' below is only built for methods that were found.
        Dim Method102 As ProtocolManagerDataAccess.PMDataSet.MethodRow = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("d5a6e0fb-e2bf-4227-99f2-b90c34b27af3"))
        Dim Method103 As ProtocolManagerDataAccess.PMDataSet.MethodRow = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("7817ce6d-5d54-42b6-ba36-aa15561d34d4"))
        Dim Method104 As ProtocolManagerDataAccess.PMDataSet.MethodRow = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("12a0b964-b2c4-4a35-95b3-9246a16b4cfa"))
        Dim Method105 As ProtocolManagerDataAccess.PMDataSet.MethodRow = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("389a6356-5149-4295-8f08-33d42bf878ca"))
        Dim Method106 As ProtocolManagerDataAccess.PMDataSet.MethodRow = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("dbbb2b8b-b74d-4db3-af45-d78a3487f392"))
        Dim Method107 As ProtocolManagerDataAccess.PMDataSet.MethodRow = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("10234887-951c-4a78-bfab-5d5969594a62"))

        'Initialize variables
        Dim mi_sum As New Decimal 'Method 102
        Dim mi_nrated As Int16 = 0
        Dim mo_sum As New Decimal 'Method 103
        Dim mo_nrated As Int16 = 0
        Dim mt_sum As New Decimal 'Method 104
        Dim mt_nrated As Int16 = 0
        Dim ni_sum As New Decimal 'Method 105
        Dim ni_nrated As Int16 = 0
        Dim nm_sum As New Decimal 'Method 106
        Dim nm_nrated As Int16 = 0
        Dim mi_plus_nm_sum As New Decimal
        Dim mi_plus_nm_nrated As Int16 = 0
        Dim mi_mean As New Decimal
        Dim f_plus_nm_sum As New Decimal
        Dim f_plus_nm_nrated As Int16 = 0
        Dim f_mean As New Decimal
        Dim allsum As New Decimal
        Dim all_Nrated As Int16 = 0
        Dim all_mean As New Decimal

        ' The sums and counts are declared outside the loop. They are reset to zero for each
        ' event, so a method with no row for an event adds nothing.
        Try
            'Step through events adding up totals
            For Each sampleeventrow As PELTALINDataSet.SampleEventRow In Me.DataSet.SampleEvent.Rows
                ' The Method rows are fixed for the whole loop, so each adapter variable is either
                ' reassigned on every event or stays Nothing. A value from a previous event is
                ' never left behind.
                Dim Method102DataTableTableAdapter As DataTableTableAdapter
                If Method102 IsNot Nothing Then Method102DataTableTableAdapter = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, Method102, sampleeventrow, Me)
                Dim Method103DataTableTableAdapter As DataTableTableAdapter
                If Method103 IsNot Nothing Then Method103DataTableTableAdapter = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, Method103, sampleeventrow, Me)
                Dim Method104DataTableTableAdapter As DataTableTableAdapter
                If Method104 IsNot Nothing Then Method104DataTableTableAdapter = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, Method104, sampleeventrow, Me)
                Dim Method105DataTableTableAdapter As DataTableTableAdapter
                If Method105 IsNot Nothing Then Method105DataTableTableAdapter = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, Method105, sampleeventrow, Me)
                Dim Method106DataTableTableAdapter As DataTableTableAdapter
                If Method106 IsNot Nothing Then Method106DataTableTableAdapter = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, Method106, sampleeventrow, Me)
                Dim sampleeventDataTableTableAdapter As DataTableTableAdapter
                If Method107 IsNot Nothing Then
                    sampleeventDataTableTableAdapter = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, Method107, sampleeventrow, Me)
                    ' The five source adapters are registered on Method107's adapter under their
                    ' own method GUIDs, so the save that follows treats them as related tables.
                    If Method102DataTableTableAdapter IsNot Nothing Then sampleeventDataTableTableAdapter.AddRelatedDataTableTableAdapter(New Guid("D5A6E0FB-E2BF-4227-99F2-B90C34B27AF3"), Method102DataTableTableAdapter)
                    If Method103DataTableTableAdapter IsNot Nothing Then sampleeventDataTableTableAdapter.AddRelatedDataTableTableAdapter(New Guid("7817CE6D-5D54-42B6-BA36-AA15561D34D4"), Method103DataTableTableAdapter)
                    If Method104DataTableTableAdapter IsNot Nothing Then sampleeventDataTableTableAdapter.AddRelatedDataTableTableAdapter(New Guid("12A0B964-B2C4-4A35-95B3-9246A16B4CFA"), Method104DataTableTableAdapter)
                    If Method105DataTableTableAdapter IsNot Nothing Then sampleeventDataTableTableAdapter.AddRelatedDataTableTableAdapter(New Guid("389A6356-5149-4295-8F08-33D42BF878CA"), Method105DataTableTableAdapter)
                    If Method106DataTableTableAdapter IsNot Nothing Then sampleeventDataTableTableAdapter.AddRelatedDataTableTableAdapter(New Guid("DBBB2B8B-B74D-4DB3-AF45-D78A3487F392"), Method106DataTableTableAdapter)

                    ' Totals are only computed for an event when Method102 has a stored row and
                    ' Method107 has a sample row to attach the result to.
                    If Method102DataTableTableAdapter IsNot Nothing AndAlso Method102DataTableTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                        If sampleeventDataTableTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                            ' Resetting here keeps a method that has no row for this event from
                            ' carrying over the previous event's values.
                            mi_sum = 0 : mi_nrated = 0 : mo_sum = 0 : mo_nrated = 0 : mt_sum = 0 : mt_nrated = 0
                            ni_sum = 0 : ni_nrated = 0 : nm_sum = 0 : nm_nrated = 0
                            If Method102DataTableTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                                ' Only the first row of each method table is read. A DBNull or
                                ' non-numeric Sum throws, and NRated outside the Int16 range
                                ' throws OverflowException. Either error ends the loop in the
                                ' outer catch, leaving later events uncalculated and earlier ones
                                ' already saved.
                                mi_sum = Convert.ToDecimal(Method102DataTableTableAdapter.MethodAttributeDataTable(0)("Sum"))
                                mi_nrated = Convert.ToInt16(Method102DataTableTableAdapter.MethodAttributeDataTable(0)("NRated"))
                            End If
                            If Method103DataTableTableAdapter IsNot Nothing AndAlso Method103DataTableTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                                mo_sum = Convert.ToDecimal(Method103DataTableTableAdapter.MethodAttributeDataTable(0)("Sum"))
                                mo_nrated = Convert.ToInt16(Method103DataTableTableAdapter.MethodAttributeDataTable(0)("NRated"))
                            End If
                            If Method104DataTableTableAdapter IsNot Nothing AndAlso Method104DataTableTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                                mt_sum = Convert.ToDecimal(Method104DataTableTableAdapter.MethodAttributeDataTable(0)("Sum"))
                                mt_nrated = Convert.ToInt16(Method104DataTableTableAdapter.MethodAttributeDataTable(0)("NRated"))
                            End If
                            If Method105DataTableTableAdapter IsNot Nothing AndAlso Method105DataTableTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                                ni_sum = Convert.ToDecimal(Method105DataTableTableAdapter.MethodAttributeDataTable(0)("Sum"))
                                ni_nrated = Convert.ToInt16(Method105DataTableTableAdapter.MethodAttributeDataTable(0)("NRated"))
                            End If

                            If Method106DataTableTableAdapter IsNot Nothing AndAlso Method106DataTableTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                                nm_sum = Convert.ToDecimal(Method106DataTableTableAdapter.MethodAttributeDataTable(0)("Sum"))
                                nm_nrated = Convert.ToInt16(Method106DataTableTableAdapter.MethodAttributeDataTable(0)("NRated"))
                            End If

                            ' Worked example: mi, mo and mt sums of 10, 6 and 4 with NRated 4, 2
                            ' and 2 give US_Sum 20, US_Nrated 8 and US_Mean 2.5. ni 3 with NRated
                            ' 2 and nm 0 with NRated 0 give OS 3, 2 and 1.5. PT is then 23, 10 and
                            ' 2.3.
                            mi_plus_nm_sum = mi_sum + mo_sum + mt_sum
                            mi_plus_nm_nrated = mi_nrated + mo_nrated + mt_nrated
                            f_plus_nm_sum = ni_sum + nm_sum
                            f_plus_nm_nrated = ni_nrated + nm_nrated
                            allsum = mi_plus_nm_sum + f_plus_nm_sum
                            all_Nrated = mi_plus_nm_nrated + f_plus_nm_nrated

                            ' Decimal division by zero throws, so each mean is computed only
                            ' when its group has a rated item. Otherwise that mean is zero.
                            If all_Nrated > 0 Then all_mean = allsum / all_Nrated Else all_mean = 0
                            If f_plus_nm_nrated > 0 Then f_mean = f_plus_nm_sum / f_plus_nm_nrated Else f_mean = 0
                            If mi_plus_nm_nrated > 0 Then mi_mean = mi_plus_nm_sum / mi_plus_nm_nrated Else mi_mean = 0

                            Dim datarow As DataRow
                            ' An existing result row is overwritten in place. Otherwise a new row
                            ' is created and keyed to the event through the sample table's first
                            ' row.
                            If sampleeventDataTableTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                                datarow = sampleeventDataTableTableAdapter.MethodAttributeDataTable.Rows(0)
                            Else
                                Dim eventguid As Guid = sampleeventDataTableTableAdapter.SampleAttributeDataTable(0)(SampleDataPrimaryKeyName)
                                datarow = sampleeventDataTableTableAdapter.MethodAttributeDataTable.NewRow()
                                datarow(AttributeSampleForeignKeyName) = eventguid
                            End If
                            ' Sums are rounded to 2 places and means to 3. Decimal Math.Round uses
                            ' round-half-to-even, so 2.0005 becomes 2.000, and 7/3 is stored as
                            ' 2.333.
                            datarow("US_Sum") = Math.Round(mi_plus_nm_sum, 2)
                            datarow("US_Nrated") = mi_plus_nm_nrated
                            datarow("US_Mean") = Math.Round(mi_mean, 3)
                            datarow("OS_Sum") = Math.Round(f_plus_nm_sum, 2)
                            datarow("OS_Nrated") = f_plus_nm_nrated
                            datarow("OS_Mean") = Math.Round(f_mean, 3)
                            datarow("PT_Sum") = Math.Round(allsum, 2)
                            datarow("PT_Nrated") = all_Nrated
                            datarow("PT_Mean") = Math.Round(all_mean, 3)
                            ' The new row is added only after every field is set, so the table
                            ' never holds a partly filled result row.
                            If sampleeventDataTableTableAdapter.MethodAttributeDataTable.Rows.Count = 0 Then
                                sampleeventDataTableTableAdapter.MethodAttributeDataTable.Rows.Add(datarow)
                            End If
                        End If

                        ' This save runs for every event where Method102 had a row, even if
                        ' Method107 had no sample row and nothing was calculated.
                        If sampleeventDataTableTableAdapter IsNot Nothing Then sampleeventDataTableTableAdapter.updateDataTables(False, auditingEnabled, Nothing)
                    End If
                End If
            Next

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Delegates to the shared overload with this instance's database information.
    ''' </summary>
    Public Sub FillRegistrationUnitTable(ByRef RegistrationUnitDataTable As PELTALINDataSet.RegistrationUnitDataTable) Implements IDataInstance.FillRegistrationUnitTable
        Me.FillRegistrationUnitTable(RegistrationUnitDataTable, _databaseInformation)
    End Sub

    Public Shared Sub FillRegistrationUnitTable(ByRef RegistrationUnitDataTable As PELTALINDataSet.RegistrationUnitDataTable, ByVal DatabaseInformation As IDatabaseInfoObject)

        Try
            Using sqlceConnection As New SqlCeConnection(DatabaseInformation.ConnectionString)
                ' Clearing first keeps rows from an earlier fill from lingering or merging with
                ' the new ones. Fill opens and closes the unopened connection by itself.
                RegistrationUnitDataTable.Clear()
                Dim RegistrationUnitAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegistrationUnit, sqlceConnection)
                RegistrationUnitDataTable.BeginInit()
                RegistrationUnitAdapter.Fill(RegistrationUnitDataTable)
                RegistrationUnitDataTable.EndInit()
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Public Function GetPermissions() As Utilities.UserAccessLevel Implements IDataInstance.GetPermissions
        Return _databaseInformation.GetPermissions
    End Function

    ''' <summary>
    ''' Only the GUID is a parameter. The table and column names are formatted into the SQL text, so
    ''' they must be valid identifiers. COUNT skips NULLs, and any matching row makes the result
    ''' True.
    ''' </summary>
    Private Function IsGuidInTableColumn(ByVal guid As Guid, ByVal tableName As String, ByVal columnName As String) As Boolean
        Using sqlConnection As New SqlCeConnection(ConnectionString)
            sqlConnection.Open()
            Using sqlCommand As New SqlCeCommand(String.Format("Select count({0}) from {1} where {0} = @guid", columnName, tableName), sqlConnection)

                sqlCommand.Parameters.Add(New SqlCeParameter("@guid", guid))
                Dim result As Integer = sqlCommand.ExecuteScalar()
                Return (result > 0)

            End Using
        End Using

    End Function

    ''' <summary>
    ''' Replaces oldSpeciesGuid with newSpeciesGuid in every method and sample attribute field of the
    ''' given species data type, or of one method when methodGuid is set. Only attribute rows whose
    ''' sample row passes the filter, and sample rows that pass it, are changed.
    ''' </summary>
    Private Function ReplaceGuidInMethodTables(ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid, ByVal speciesTypeGUID As Guid, ByVal sampleEventFilter As String, ByVal filterGuid As Guid, Optional ByVal methodGuid As Nullable(Of Guid) = Nothing) As Integer
        ' Holds the running total of changed rows across all tables. It is returned as zero
        ' whenever the transaction is rolled back.
        Dim rowsReplace As Integer = 0
        Try

            Dim methodAttrView As New DataView(ProtocolDataInstance.DataSet.MethodAttribute)
            ' With methodGuid set, the view is narrowed from all method attributes of the species
            ' type to that method's attributes only.
            If methodGuid.HasValue Then
                methodAttrView.RowFilter = DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_DataType_GUIDColumn.ColumnName, speciesTypeGUID) &
                    " AND " & DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_Method_GUIDColumn.ColumnName, methodGuid.Value)
            Else
                methodAttrView.RowFilter = DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_DataType_GUIDColumn.ColumnName, speciesTypeGUID)
            End If

            Using sceConnection As New SqlCeConnection(ConnectionString)
                sceConnection.Open()

                ' One transaction covers every table. A failure rolls back all replacements, and
                ' the returned count is then zero.
                Using sceTransaction As SqlCeTransaction = sceConnection.BeginTransaction()
                    Try
                        For Each drv As DataRowView In methodAttrView
                            Dim methodAttributeRow As ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = drv.Row

                            ' sampleEventFilter is spliced in right after the sample table name
                            ' and right before "= @FilterGUID". It must therefore supply the WHERE
                            ' keyword and a column, so that the text reads as a complete
                            ' condition.
                            Dim updateSql As String = String.Format("UPDATE {0} SET {1} = @NewSpeciesGUID WHERE {1} = @OldSpeciesGUID AND {2} IN (Select {3} FROM {4} {5} = @FilterGUID)",
                                    ProtocolDataInstance.GetDataBaseAttributeTableName(methodAttributeRow.MethodRow),
                                    methodAttributeRow.MethodAtt_FieldName,
                                    AttributeSampleForeignKeyName,
                                    SampleDataPrimaryKeyName,
                                    ProtocolDataInstance.GetDataBaseSampleTableName(methodAttributeRow.MethodRow),
                                    sampleEventFilter)

                            Using sceCommand As New SqlCeCommand(updateSql, sceConnection, sceTransaction)
                                sceCommand.Parameters.Add(New SqlCeParameter("@NewSpeciesGUID", newSpeciesGuid))
                                sceCommand.Parameters.Add(New SqlCeParameter("@OldSpeciesGUID", oldSpeciesGuid))
                                sceCommand.Parameters.Add(New SqlCeParameter("@FilterGUID", filterGuid))

                                ' The count adds up the affected rows across all method and sample tables.
                                rowsReplace += sceCommand.ExecuteNonQuery
                            End Using


                        Next

                        ' Sample attributes of the same type hold the species in the sample table
                        ' itself, filtered the same way through its own rows.
                        Dim sampleAttrView As New DataView(ProtocolDataInstance.DataSet.SampleAttribute)
                        sampleAttrView.RowFilter = DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_DataType_GUIDColumn.ColumnName, speciesTypeGUID)
                        If methodGuid.HasValue Then
                            sampleAttrView.RowFilter &= " AND " & DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_Method_GUIDColumn.ColumnName, methodGuid.Value)
                        End If
                        ' Same filtering as the method loop, but the update targets the sample
                        ' table's own field and restricts keys through a subquery on that same
                        ' table.
                        For Each drv As DataRowView In sampleAttrView
                            Dim sampleAttributeRow As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = drv.Row
                            Dim sampleTableName As String = ProtocolDataInstance.GetDataBaseSampleTableName(sampleAttributeRow.MethodRow)
                            Dim updateSql As String = String.Format("UPDATE {0} SET {1} = @NewSpeciesGUID WHERE {1} = @OldSpeciesGUID AND {2} IN (Select {2} FROM {0} {3} = @FilterGUID)",
                                    sampleTableName,
                                    sampleAttributeRow.SampleAtt_FieldName,
                                    SampleDataPrimaryKeyName,
                                    sampleEventFilter)

                            Using sceCommand As New SqlCeCommand(updateSql, sceConnection, sceTransaction)
                                sceCommand.Parameters.Add(New SqlCeParameter("@NewSpeciesGUID", newSpeciesGuid))
                                sceCommand.Parameters.Add(New SqlCeParameter("@OldSpeciesGUID", oldSpeciesGuid))
                                sceCommand.Parameters.Add(New SqlCeParameter("@FilterGUID", filterGuid))
                                rowsReplace += sceCommand.ExecuteNonQuery
                            End Using
                        Next


                        ' Committed only after both loops succeed, so method and sample tables
                        ' change together.
                        sceTransaction.Commit(CommitMode.Immediate)
                    Catch ex As Exception
                        sceTransaction.Rollback()
                        rowsReplace = 0
                        ExceptionHandling.LogExceptionInFunction(ex, False)
                    End Try
                End Using

                sceConnection.Close()
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

        Return rowsReplace
    End Function

    Private Shared Sub SetAdapterRegUnit(ByVal da As SqlCeDataAdapter, ByVal RegistrationUnit As PELTALINDataSet.RegistrationUnitRow)
        Dim myguid As Guid = Guid.Empty
        If RegistrationUnit IsNot Nothing Then myguid = RegistrationUnit.RegistrationUnit_GUID
        SetAdapterGuidParameter(da, "@RegUnit", myguid)
    End Sub

    Private Shared Sub SetAdapterGuidParameter(ByVal da As SqlCeDataAdapter, ByVal parameter As String, ByVal myguid As Guid)

        ' Reusing a parameter by name lets the same adapter be refilled with new GUIDs without
        ' adding duplicate parameters. Prepare is only called the first time the parameter is
        ' added.
        If da.SelectCommand.Parameters.Contains(parameter) Then
            da.SelectCommand.Parameters(parameter).Value = myguid
        Else
            da.SelectCommand.Parameters.AddWithValue(parameter, myguid)
            da.SelectCommand.Prepare()
        End If

    End Sub

End Class
End Namespace
