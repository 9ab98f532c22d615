' Builds and evolves the per-method attribute and sample data tables in SQL Server from a protocol
' description, and finds, counts or rewrites species GUIDs stored in those tables. The shared
' InitializeDatabaseProtocolStructure walks every method row of the supplied protocol data set. It
' creates a method's two tables when its attribute table is missing, and otherwise adds absent
' columns or alters existing text columns. The instance methods read the protocol through
' ProtocolDataInstance and open their own connections with ConnectionString(). The four public
' replacement methods differ only in the SQL join-and-WHERE fragment and scope GUID they pass to
' ReplaceGuidInMethodTables, which completes the fragment with "= @FilterGUID" and runs all
' updates of one call inside a single transaction.
Imports System.Data.SqlClient
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule
Imports PELTALIN.ErrorModule.ExceptionHandling

Imports System.Text
Imports PELTALIN.Utilities
Imports System.DirectoryServices.AccountManagement

Namespace PELTALINDataAccess
    Partial Public Class FFIMTDataInstance
        Implements IDataInstance

#Region "Methods"
#Region "Public Methods"

#Region "Database Call"

#Region "InitializeDatabaseProtocolStructure"
        ''' <summary>
        ''' Creates the tables and sets of PELTALIN_MT data in the database specified in the connection string.
        ''' </summary>
        ''' <param name="connectionString">The connection string to connect to the database.</param>
        ''' <param name="pmDataInstance">ProtocolManagerDataAccess.PMDataInstance that holds the description of the Protocol.</param><param name="checkModifications">Whether to check of changes to already existing tables and alter the table to accomodate the changes.</param>
        ''' <returns>0 for successful completion or -1 for an error</returns>
        Public Shared Function InitializeDatabaseProtocolStructure(ByRef connectionString As String, ByRef pmDataInstance As IPMDataInstance, Optional ByVal checkModifications As Boolean = False) As Integer

            ' Stays 0 unless an exception escapes the loop below; then the call reports -1 after
            ' logging, and methods after the failing one are not processed.
            Dim sqlError As Integer = 0

            Try
                ' One connection and one command are reused for every DDL statement, and none of
                ' them run in a transaction, so tables or columns created before a failure remain
                ' in the database.
                Using connection As SqlConnection = New SqlConnection(connectionString)
                    connection.Open()

                    Using command As SqlCommand = New SqlCommand()
                        command.Connection = connection

                        ' Each method row in the protocol maps to one attribute table and one
                        ' sample table, whose names come from the protocol instance.
                        For Each methodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow In pmDataInstance.DataSet.Method.Rows
                            Dim attributeTableName As String = pmDataInstance.GetDataBaseAttributeTableName(methodRow)

                            ' Only the attribute table's existence decides the branch; when it
                            ' exists, the method's sample table is assumed to exist as well and is
                            ' only altered.
                            If Not TableExists(connection, attributeTableName) Then
                                ' if the table does not exists create the table
                                Dim sqlBuilder As StringBuilder = New StringBuilder(String.Format("CREATE TABLE [{0}] ({1} uniqueidentifier NOT NULL, {2} uniqueidentifier NOT NULL", _
                                                                                               attributeTableName, _
                                                                                               "AttributeData_DataRow_GUID", _
                                                                                               "AttributeData_SampleRow_GUID"))

                                ' Attribute columns follow the method's attribute rows sorted
                                ' ascending by their order column, so physical column order
                                ' matches protocol order; for example, rows with order values 2,
                                ' 1, 3 produce columns in the order 1, 2, 3.
                                Dim rows As DataView = New DataView(pmDataInstance.DataSet.MethodAttribute)
                                ' GetFilterStringByGuid builds a RowFilter expression that matches
                                ' the method GUID column against this method, restricting the view
                                ' to this method's attributes.
                                rows.RowFilter = DataViewTools.GetFilterStringByGuid(pmDataInstance.DataSet.MethodAttribute.MethodAtt_Method_GUIDColumn.ColumnName, methodRow.Method_GUID)
                                rows.Sort = pmDataInstance.DataSet.MethodAttribute.MethodAtt_OrderColumn.ColumnName & " ASC"
                                Dim rowItem As DataRowView
                                Dim methodAttributeRow As PMDataSet.MethodAttributeRow
                                For Each rowItem In rows
                                    methodAttributeRow = rowItem.Row
                                    ' Each field is appended as ", [FieldName] definition", with
                                    ' the SQL type text from GetDatabaseMethodAttributeDefinition;
                                    ' the opening text already holds the two key columns, so every
                                    ' append starts with a comma.
                                    sqlBuilder.Append(String.Format(", [{0}] {1}", methodAttributeRow.MethodAtt_FieldName, pmDataInstance.GetDatabaseMethodAttributeDefinition(methodAttributeRow)))
                                Next

                                ' Fixed trailing columns follow the protocol fields: an optional
                                ' original GUID, then the created/modified audit columns, whose
                                ' closing parenthesis ends the CREATE TABLE statement.
                                sqlBuilder.Append(", AttributeData_Original_GUID uniqueidentifier NULL")

                                sqlBuilder.Append(", AttributeData_CreatedBy NVARCHAR(512) NULL, AttributeData_CreatedDate DATETIME2 NULL, AttributeData_ModifiedBy NVARCHAR(512) NULL, AttributeData_ModifiedDate DATETIME2 NULL)")

                                ' The attribute table is created before the sample table, and
                                ' neither has keys yet; the keys are added only after both tables
                                ' exist.
                                command.CommandText = sqlBuilder.ToString()
                                command.ExecuteNonQuery()

                                ' The sample table gets its own row GUID, which defaults to
                                ' newid(), and a sample event link column ahead of its protocol
                                ' fields.
                                Dim dataSampleTableName As String = pmDataInstance.GetDataBaseSampleTableName(methodRow)

                                ' create the sample table
                                sqlBuilder = New StringBuilder(String.Format("CREATE TABLE [{0}] ([{1}] uniqueidentifier NOT NULL DEFAULT (newid()) ROWGUIDCOL, [SampleData_SampleEvent_GUID] [UNIQUEIDENTIFIER]", _
                                                                             dataSampleTableName, "SampleData_SampleRow_GUID"))

                                ' Same filtering and ordering as for the attribute columns, but
                                ' over the SampleAttribute rows of this method.
                                Dim sampleRows As DataView = New DataView(pmDataInstance.DataSet.SampleAttribute)
                                sampleRows.RowFilter = DataViewTools.GetFilterStringByGuid(pmDataInstance.DataSet.SampleAttribute.SampleAtt_Method_GUIDColumn.ColumnName, methodRow.Method_GUID)
                                sampleRows.Sort = pmDataInstance.DataSet.SampleAttribute.SampleAtt_OrderColumn.ColumnName & " ASC"
                                Dim sampleRowItem As DataRowView
                                Dim sampleAttributeRow As PMDataSet.SampleAttributeRow
                                For Each sampleRowItem In sampleRows
                                    sampleAttributeRow = sampleRowItem.Row
                                    sqlBuilder.Append(String.Format(", [{0}] {1}", sampleAttributeRow.SampleAtt_FieldName, pmDataInstance.GetDatabaseSampleAttributeDefinition(sampleAttributeRow)))
                                Next

                                ' The sample table ends with the same kind of fixed trailing
                                ' columns as the attribute table, using the SampleData prefix.
                                sqlBuilder.Append(", [SampleData_Original_GUID] uniqueidentifier NULL")

                                sqlBuilder.Append(", SampleData_CreatedBy NVARCHAR(512) NULL, SampleData_CreatedDate DATETIME2 NULL, SampleData_ModifiedBy NVARCHAR(512) NULL, SampleData_ModifiedDate DATETIME2 NULL)")

                                command.CommandText = sqlBuilder.ToString()
                                command.ExecuteNonQuery()
                                ' Primary keys are added by separate ALTER TABLE statements named
                                ' PK_ plus the table name, on the attribute data row GUID and on
                                ' the sample row GUID.
                                command.CommandText = String.Format("ALTER TABLE [{0}] ADD CONSTRAINT [PK_{0}] PRIMARY KEY ([{1}])", _
                                                                          attributeTableName, "AttributeData_DataRow_GUID")
                                command.ExecuteNonQuery()

                                command.CommandText = String.Format("ALTER TABLE [{0}] ADD CONSTRAINT [PK_{0}] PRIMARY KEY ([{1}])", _
                                                                          dataSampleTableName, "SampleData_SampleRow_GUID")
                                command.ExecuteNonQuery()

                                ' Links each sample row to the SampleEvent table, so that table
                                ' must already exist; with NO ACTION, deleting or changing a
                                ' referenced sample event fails while sample rows point to it.
                                command.CommandText = String.Format("ALTER TABLE [{0}] ADD CONSTRAINT [{0}_SampleEvent_FK] FOREIGN KEY " & _
                                                              "([SampleData_SampleEvent_GUID]) REFERENCES [SampleEvent] ([SampleEvent_GUID]) " & _
                                                              "ON DELETE NO ACTION ON UPDATE NO ACTION", dataSampleTableName)
                                command.ExecuteNonQuery()

                            Else
                                ' On the existing-table path, each protocol attribute is compared
                                ' with the live table, so new fields are added without recreating
                                ' the table or losing its rows.
                                Dim rows As DataView = New DataView(pmDataInstance.DataSet.MethodAttribute)
                                rows.RowFilter = DataViewTools.GetFilterStringByGuid(pmDataInstance.DataSet.MethodAttribute.MethodAtt_Method_GUIDColumn.ColumnName, methodRow.Method_GUID)
                                rows.Sort = pmDataInstance.DataSet.MethodAttribute.MethodAtt_OrderColumn.ColumnName & " ASC"

                                For Each rowItem As DataRowView In rows
                                    Dim methodAttributeRow As PMDataSet.MethodAttributeRow = rowItem.Row
                                    Dim fieldName As String = methodAttributeRow.MethodAtt_FieldName
                                    ' A missing column is added with its full definition; a column
                                    ' that already exists is only touched when checkModifications
                                    ' is True.
                                    If Not ColumnExists(connection, attributeTableName, fieldName) Then
                                        command.CommandText = String.Format("ALTER TABLE [{0}] ADD [{1}] {2}", attributeTableName, fieldName, pmDataInstance.GetDatabaseMethodAttributeDefinition(methodAttributeRow))
                                        command.ExecuteNonQuery()
                                        ' A SqlException from the default-value fill is logged
                                        ' silently and the loop continues; the newly added column
                                        ' stays in place without values filled in.
                                        Try
                                            ' When the attribute has a default, every existing row
                                            ' receives it as a quoted literal, with single quotes
                                            ' doubled, so O'Neil is written as 'O''Neil'.
                                            If Not methodAttributeRow.IsMethodAtt_Value_DefaultNull Then
                                                command.CommandText = String.Format("UPDATE [{0}] SET [{1}] = '{2}'", attributeTableName, fieldName, methodAttributeRow.MethodAtt_Value_Default.ToString.Replace("'", "''"))
                                                command.ExecuteNonQuery()
                                            End If
                                        Catch ex As SqlException
                                            LogSilentExceptionInFunction(ex, False)
                                        End Try
                                    ElseIf checkModifications Then
                                        ' The protocol length is compared with the live column; a
                                        ' null length counts as 4000, the same figure the sample
                                        ' loop uses.
                                        Dim attributeLength As Integer
                                        If methodAttributeRow.IsMethodAtt_Value_LengthNull Then
                                            attributeLength = 4000
                                        Else
                                            attributeLength = methodAttributeRow.MethodAtt_Value_Length
                                        End If
                                        ' The column is redefined from the protocol definition
                                        ' only when CharColumnLengthIncreasing returns True for
                                        ' this table, field and length.
                                        If CharColumnLengthIncreasing(connection, attributeTableName, fieldName, attributeLength) Then
                                            command.CommandText = String.Format("ALTER TABLE [{0}] ALTER COLUMN [{1}] {2}", attributeTableName, fieldName, pmDataInstance.GetDatabaseMethodAttributeDefinition(methodAttributeRow))
                                            command.ExecuteNonQuery()
                                        End If
                                    End If
                                Next
                                ' Audit columns are added one by one when missing, so older tables
                                ' catch up; audit columns that already exist are left unchanged.
                                If Not ColumnExists(connection, attributeTableName, "AttributeData_CreatedBy") Then
                                    command.CommandText = String.Format("ALTER TABLE [{0}] ADD AttributeData_CreatedBy NVARCHAR(512) NULL", attributeTableName)
                                    command.ExecuteNonQuery()
                                End If
                                If Not ColumnExists(connection, attributeTableName, "AttributeData_CreatedDate") Then
                                    command.CommandText = String.Format("ALTER TABLE [{0}] ADD AttributeData_CreatedDate DATETIME2 NULL", attributeTableName)
                                    command.ExecuteNonQuery()
                                End If
                                If Not ColumnExists(connection, attributeTableName, "AttributeData_ModifiedBy") Then
                                    command.CommandText = String.Format("ALTER TABLE [{0}] ADD AttributeData_ModifiedBy NVARCHAR(512) NULL", attributeTableName)
                                    command.ExecuteNonQuery()
                                End If
                                If Not ColumnExists(connection, attributeTableName, "AttributeData_ModifiedDate") Then
                                    command.CommandText = String.Format("ALTER TABLE [{0}] ADD AttributeData_ModifiedDate DATETIME2 NULL", attributeTableName)
                                    command.ExecuteNonQuery()
                                End If


                                ' The sample table goes through the same steps as the attribute
                                ' table: add missing fields with defaults, optionally alter
                                ' existing ones, then add missing audit columns.
                                Dim dataSampleTableName As String = pmDataInstance.GetDataBaseSampleTableName(methodRow)
                                Dim sampleRows As DataView = New DataView(pmDataInstance.DataSet.SampleAttribute)
                                sampleRows.RowFilter = DataViewTools.GetFilterStringByGuid(pmDataInstance.DataSet.SampleAttribute.SampleAtt_Method_GUIDColumn.ColumnName, methodRow.Method_GUID)
                                sampleRows.Sort = pmDataInstance.DataSet.SampleAttribute.SampleAtt_OrderColumn.ColumnName & " ASC"

                                For Each sampleRowItem As DataRowView In sampleRows
                                    Dim sampleAttributeRow As PMDataSet.SampleAttributeRow = sampleRowItem.Row
                                    Dim fieldName As String = sampleAttributeRow.SampleAtt_FieldName
                                    If Not ColumnExists(connection, dataSampleTableName, fieldName) Then
                                        command.CommandText = String.Format("ALTER TABLE [{0}] ADD [{1}] {2}", dataSampleTableName, fieldName, pmDataInstance.GetDatabaseSampleAttributeDefinition(sampleAttributeRow))
                                        command.ExecuteNonQuery()
                                        Try
                                            ' Same default fill as for attribute columns, with
                                            ' single quotes doubled, and a SqlException is logged
                                            ' without stopping the loop.
                                            If Not sampleAttributeRow.IsSampleAtt_Value_DefaultNull Then
                                                command.CommandText = String.Format("UPDATE [{0}] SET [{1}] = '{2}'", dataSampleTableName, fieldName, sampleAttributeRow.SampleAtt_Value_Default.ToString.Replace("'", "''"))
                                                command.ExecuteNonQuery()
                                            End If
                                        Catch ex As SqlException
                                            LogSilentExceptionInFunction(ex, False)
                                        End Try
                                    ElseIf checkModifications Then
                                        Dim attributeLength As Integer
                                        If sampleAttributeRow.IsSampleAtt_Value_LengthNull Then
                                            attributeLength = 4000
                                        Else
                                            attributeLength = sampleAttributeRow.SampleAtt_Value_Length
                                        End If
                                        ' Altered only under the same CharColumnLengthIncreasing
                                        ' check, using 4000 when the protocol length is null.
                                        If CharColumnLengthIncreasing(connection, dataSampleTableName, fieldName, attributeLength) Then
                                            command.CommandText = String.Format("ALTER TABLE [{0}] ALTER COLUMN [{1}] {2}", dataSampleTableName, fieldName, pmDataInstance.GetDatabaseSampleAttributeDefinition(sampleAttributeRow))
                                            command.ExecuteNonQuery()
                                        End If
                                    End If
                                Next
                                If Not ColumnExists(connection, dataSampleTableName, "SampleData_CreatedBy") Then
                                    command.CommandText = String.Format("ALTER TABLE [{0}] ADD SampleData_CreatedBy NVARCHAR(512) NULL", dataSampleTableName)
                                    command.ExecuteNonQuery()
                                End If
                                If Not ColumnExists(connection, dataSampleTableName, "SampleData_CreatedDate") Then
                                    command.CommandText = String.Format("ALTER TABLE [{0}] ADD SampleData_CreatedDate DATETIME2 NULL", dataSampleTableName)
                                    command.ExecuteNonQuery()
                                End If
                                If Not ColumnExists(connection, dataSampleTableName, "SampleData_ModifiedBy") Then
                                    command.CommandText = String.Format("ALTER TABLE [{0}] ADD SampleData_ModifiedBy NVARCHAR(512) NULL", dataSampleTableName)
                                    command.ExecuteNonQuery()
                                End If
                                If Not ColumnExists(connection, dataSampleTableName, "SampleData_ModifiedDate") Then
                                    command.CommandText = String.Format("ALTER TABLE [{0}] ADD SampleData_ModifiedDate DATETIME2 NULL", dataSampleTableName)
                                    command.ExecuteNonQuery()
                                End If
                            End If

                        Next
                    End Using


                    connection.Close()

                End Using

            Catch Ex As Exception
                ' Any exception, including a failure in a single DDL statement, ends processing of
                ' all remaining methods; the caller gets only -1, and the cause is in the log.
                sqlError = -1
                LogExceptionInFunction(Ex, False)
            End Try

            ' A return of 0 means every method row was processed without an exception escaping.
            Return sqlError

        End Function
#End Region

#Region "IsAGUIDInUse"
        ''' <summary>
        ''' Counts rows whose named column equals the GUID; the GUID is sent as a parameter, while
        ''' the table and column names are formatted into the text from protocol data.
        ''' </summary>
        Private Function IsGuidInTableColumn(guid As Guid, tableName As String, columnName As String) As Boolean
            Using connection As New SqlConnection(ConnectionString())
                connection.Open()

                Using command As New SqlCommand(String.Format("Select count({0}) from {1} where {0} = @guid", columnName, tableName), connection)

                    command.Parameters.Add(New SqlParameter("@guid", guid))
                    ' ExecuteScalar returns the COUNT value, converted here to Integer; a count of
                    ' 0 yields False.
                    Dim result As Integer = command.ExecuteScalar()

                    Return (result > 0)

                End Using
            End Using
        End Function

        ''' <summary>
        ''' Checks to see if the sample attribute or method attribute being replaced is currently being used in data.
        ''' </summary>
        ''' <param name="speciesGUID">The species being replaced.</param>
        ''' <param name="speciesTypeGUID">The attribute being replaced.</param>
        Public Function IsSpeciesGuidInUse(speciesGUID As Guid, speciesTypeGUID As Guid) As Boolean Implements IDataInstance.IsSpeciesGuidInUse
            ' Checks method attribute tables first and sample tables second, returning True at the
            ' first table column that holds the GUID, so later tables are not queried after a
            ' match.
            Dim attributes As DataView
            Dim attributeRow As DataRowView
            Dim methodAttributeRow As PMDataSet.MethodAttributeRow
            Dim columnName As String
            Dim tableName As String

            Try
                attributes = New DataView(ProtocolDataInstance.DataSet.MethodAttribute)
                ' Only attributes whose data type GUID equals speciesTypeGUID are inspected,
                ' across every method in the protocol.
                attributes.RowFilter = DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_DataType_GUIDColumn.ColumnName, speciesTypeGUID)
                For Each attributeRow In attributes
                    methodAttributeRow = attributeRow.Row

                    columnName = methodAttributeRow.MethodAtt_FieldName

                    ' The attribute row's parent MethodRow selects the physical attribute table,
                    ' and its field name is the column searched.
                    tableName = ProtocolDataInstance.GetDataBaseAttributeTableName(methodAttributeRow.MethodRow)

                    ' Each check opens a separate connection through IsGuidInTableColumn, so the
                    ' number of queries grows with the number of matching attributes.
                    If IsGuidInTableColumn(speciesGUID, tableName, columnName) Then
                        Return True
                    End If
                Next


                Dim sampleAttributes As DataView

                ' Sample attributes of the same data type are searched in the sample table of
                ' their own method.
                sampleAttributes = New DataView(ProtocolDataInstance.DataSet.SampleAttribute)
                sampleAttributes.RowFilter = DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_DataType_GUIDColumn.ColumnName, speciesTypeGUID)
                For Each sampleAttributeItem As DataRowView In sampleAttributes
                    Dim SampleAttributeRow As PMDataSet.SampleAttributeRow = sampleAttributeItem.Row

                    Dim sampleTableName As String = ProtocolDataInstance.GetDataBaseSampleTableName(SampleAttributeRow.MethodRow)

                    If IsGuidInTableColumn(speciesGUID, sampleTableName, SampleAttributeRow.SampleAtt_FieldName) Then
                        Return True
                    End If
                Next

            Catch ex As Exception
                LogExceptionInFunction(ex, "Failure to determine the usage of the GUID in the data tables.", "Failure to determine the usage of the GUID in the data tables.", False)
                ' Any failure, including one raised inside IsGuidInTableColumn, is logged and
                ' replaced by a new Exception that carries only this message, so callers cannot
                ' tell causes apart by exception type.
                Throw New Exception("Failure to determine the usage of the GUID in the data tables.")
            End Try
            ' Reached only when no matching column holds the GUID, which includes the case where
            ' no attribute has the given data type.
            Return False
        End Function
#End Region

#Region "DoesMethodHaveData"
        ''' <summary>
        ''' Reports whether the method's sample table holds at least one row by counting its sample
        ''' primary key column; exceptions such as a missing table propagate to the caller.
        ''' </summary>
        Public Function DoesMethodHaveData(methodRow As PMDataSet.MethodRow) As Boolean Implements IDataInstance.DoesMethodHaveData
            Dim tableName As String = ProtocolDataInstance.GetDataBaseSampleTableName(methodRow)

            Using connection As New SqlConnection(ConnectionString())
                connection.Open()

                Using command As New SqlCommand(String.Format("Select count({0}) from {1}", SampleDataPrimaryKeyName, tableName), connection)
                    Dim result As Integer = command.ExecuteScalar()
                    Return (result > 0)
                End Using
            End Using
        End Function
#End Region

#Region "Replace Species"


        ''' <summary>
        ''' Returns the number of rows updated. If an exception is caught, the transaction is
        ''' rolled back and no rows are counted.
        ''' </summary>
        Private Function ReplaceGuidInMethodTables(oldSpeciesGuid As Guid, newSpeciesGuid As Guid, speciesTypeGUID As Guid,
                                                   sampleEventFilter As String, filterGuid As Guid, Optional methodGuid As Guid? = Nothing) As Integer
            ' Sums the row counts of every UPDATE in the transaction; it is reset to 0 on rollback
            ' and stays 0 if the connection cannot be opened.
            Dim tablesChanged As Integer = 0
            Try
                Dim attributes As DataView = New DataView(ProtocolDataInstance.DataSet.MethodAttribute)

                ' With a method GUID, the filter adds an AND clause restricting rows to that
                ' method; without one, every method with attributes of this data type is updated.
                If methodGuid.HasValue Then
                    attributes.RowFilter = DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_DataType_GUIDColumn.ColumnName, speciesTypeGUID) & " AND " &
                        DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_Method_GUIDColumn.ColumnName, methodGuid.Value)
                Else
                    attributes.RowFilter = DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_DataType_GUIDColumn.ColumnName, speciesTypeGUID)
                End If

                Using connection As New SqlConnection(ConnectionString())
                    connection.Open()

                    ' All updates of one call share this transaction, so either every matching
                    ' table changes or none does.
                    Using sqlTransaction As SqlTransaction = connection.BeginTransaction("ReplaceGuidInMethodTables")
                        Try
                            For Each attItem As DataRowView In attributes
                                Dim methodAttributeRow As PMDataSet.MethodAttributeRow = attItem.Row

                                ' Only attribute rows whose sample foreign key points at a sample
                                ' row selected by the filter are updated. With the sample event
                                ' filter "WHERE SampleData_SampleEvent_GUID ", the subquery
                                ' becomes "Select <sample key> FROM <sample table> WHERE
                                ' SampleData_SampleEvent_GUID = @FilterGUID", so only rows of that
                                ' one sample event change.
                                Dim attCommand As String = String.Format("UPDATE {0} SET {1} = @NewSpeciesGUID WHERE {1} = @OldSpeciesGUID AND {2} IN (Select {3} FROM {4} {5} = @FilterGUID)",
                                                                ProtocolDataInstance.GetDataBaseAttributeTableName(methodAttributeRow.MethodRow), methodAttributeRow.MethodAtt_FieldName, AttributeSampleForeignKeyName, SampleDataPrimaryKeyName,
                                                                ProtocolDataInstance.GetDataBaseSampleTableName(methodAttributeRow.MethodRow), sampleEventFilter)


                                Using attSqlCommand As New SqlCommand(attCommand, connection, sqlTransaction)
                                    attSqlCommand.Parameters.Add(New SqlParameter("@NewSpeciesGUID", newSpeciesGuid))
                                    attSqlCommand.Parameters.Add(New SqlParameter("@OldSpeciesGUID", oldSpeciesGuid))
                                    attSqlCommand.Parameters.Add(New SqlParameter("@FilterGUID", filterGuid))

                                    ' This adds up rows updated across all matching attribute
                                    ' and sample tables, not the number of tables, despite the
                                    ' variable name.
                                    tablesChanged += attSqlCommand.ExecuteNonQuery()
                                End Using
                            Next

                            ' Sample attributes of the same type hold the species in the sample
                            ' table itself, filtered the same way through its own rows.
                            Dim sampleAttributes As DataView = New DataView(ProtocolDataInstance.DataSet.SampleAttribute)
                            ' Built as a base filter and then extended with the method clause,
                            ' which gives the same result as the attribute filter above.
                            sampleAttributes.RowFilter = DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_DataType_GUIDColumn.ColumnName, speciesTypeGUID)
                            If methodGuid.HasValue Then
                                sampleAttributes.RowFilter &= " AND " & DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_Method_GUIDColumn.ColumnName, methodGuid.Value)
                            End If
                            For Each sampleAttItem As DataRowView In sampleAttributes
                                Dim sampleAttributeRow As PMDataSet.SampleAttributeRow = sampleAttItem.Row
                                Dim sampleTableName As String = ProtocolDataInstance.GetDataBaseSampleTableName(sampleAttributeRow.MethodRow)
                                ' The sample table filters its own primary key through a subquery
                                ' on the same table, so the filter fragment may only name columns
                                ' reachable from the sample table through its joins.
                                Dim sampleCommand As String = String.Format("UPDATE {0} SET {1} = @NewSpeciesGUID WHERE {1} = @OldSpeciesGUID AND {2} IN (Select {2} FROM {0} {3} = @FilterGUID)",
                                                                sampleTableName, sampleAttributeRow.SampleAtt_FieldName, SampleDataPrimaryKeyName, sampleEventFilter)

                                Using sampleSqlCommand As New SqlCommand(sampleCommand, connection, sqlTransaction)
                                    sampleSqlCommand.Parameters.Add(New SqlParameter("@NewSpeciesGUID", newSpeciesGuid))
                                    sampleSqlCommand.Parameters.Add(New SqlParameter("@OldSpeciesGUID", oldSpeciesGuid))
                                    sampleSqlCommand.Parameters.Add(New SqlParameter("@FilterGUID", filterGuid))
                                    tablesChanged += sampleSqlCommand.ExecuteNonQuery()
                                End Using
                            Next

                            ' Commit only after every matching attribute and sample table has been updated.
                            ' Any failure rolls back all updates made in this call and is logged,
                            ' not rethrown.
                            sqlTransaction.Commit()
                        Catch sqlCommandEx As Exception
                            ' On any failure, all updates of this call are undone and the result
                            ' becomes 0; the exception is logged and not rethrown, so a return of
                            ' 0 covers both no matches and failure.
                            sqlTransaction.Rollback()
                            tablesChanged = 0

                            LogExceptionInFunction(sqlCommandEx, False)
                        End Try
                    End Using
                    connection.Close()
                End Using

            Catch ex As Exception
                ' Catches failures outside the transaction, such as opening the connection; the
                ' result stays 0.
                LogExceptionInFunction(ex, False)
            End Try


            Return tablesChanged
        End Function

        ''' <summary>
        ''' Replaces all instances of the specified species in the Attribute/Sample data tables with the given species.
        ''' </summary>
        ''' <param name="methodGuid">The GUID of the method that is being corrected.</param>
        ''' <param name="projectUnitGuid">The GUID of the project unit that is having data replaced.</param>
        ''' <param name="oldSpeciesGuid">The species being replaced.</param>
        ''' <param name="newSpeciesGuid">The species to replace the species with.</param>
        ''' <param name="speciesTypeGUID">The attribute being replaced.</param>
        ''' <returns>The number of rows that were changed.</returns>
        Public Function ReplaceGuidInMethodAndProjectUnit(methodGuid As Guid, projectUnitGuid As Guid, oldSpeciesGuid As Guid, newSpeciesGuid As Guid, speciesTypeGUID As Guid) As Integer Implements IDataInstance.ReplaceGuidInMethodAndProjectUnit
            ' Reaches sample rows through their sample event, its macroplot and the project-unit
            ' link table; the fragment ends at "MM_ProjectUnit_GUID ", so the "= @FilterGUID"
            ' added later compares against projectUnitGuid.
            Dim filter As String = "JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID JOIN Macroplot ON" &
                                                 " MacroPlot_GUID = SampleEvent_Plot_GUID JOIN MM_ProjectUnit_MacroPlot ON " &
                                                 "MacroPlot_GUID = MM_MacroPlot_GUID WHERE MM_ProjectUnit_GUID "

            ' Passing methodGuid limits the replacement to that method's attribute and sample
            ' tables.
            Return ReplaceGuidInMethodTables(oldSpeciesGuid, newSpeciesGuid, speciesTypeGUID, filter, projectUnitGuid, methodGuid)

        End Function

        ''' <summary>
        ''' Replaces all instances of the specified species in the Attribute/Sample data tables with the given species.
        ''' </summary>
        ''' <param name="methodGuid">The GUID of the method that is being corrected.</param>
        ''' <param name="macroPlotGuid">The GUID of the macroplot that is having data replaced.</param>
        ''' <param name="oldSpeciesGuid">The species being replaced.</param>
        ''' <param name="newSpeciesGuid">The species to replace the species with.</param>
        ''' <param name="speciesTypeGUID">The attribute being replaced.</param>
        ''' <returns>The number of rows that were changed.</returns>
        Public Function ReplaceGuidInMethodAndMacroPlot(methodGuid As Guid, macroPlotGuid As Guid, oldSpeciesGuid As Guid, newSpeciesGuid As Guid, speciesTypeGUID As Guid) As Integer Implements IDataInstance.ReplaceGuidInMethodAndMacroPlot
            ' The macroplot scope needs only the sample event join, matching SampleEvent_Plot_GUID
            ' against macroPlotGuid.
            Dim filter As String = "JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID WHERE SampleEvent_Plot_GUID "

            Return ReplaceGuidInMethodTables(oldSpeciesGuid, newSpeciesGuid, speciesTypeGUID, filter, macroPlotGuid, methodGuid)

        End Function


        ''' <summary>
        ''' Replaces all instances of the specified species in the Attribute/Sample data tables with the given species.
        ''' </summary>
        ''' <param name="methodGuid">The GUID of the method that is being corrected.</param>
        ''' <param name="sampleEventGuid">The GUID of the SampleEvent that is having data replaced.</param>
        ''' <param name="oldSpeciesGuid">The species being replaced.</param>
        ''' <param name="newSpeciesGuid">The species to replace the species with.</param>
        ''' <param name="speciesTypeGUID">The attribute being replaced.</param>
        ''' <returns>The number of rows that were changed.</returns>
        Public Function ReplaceGuidInMethodAndSampleEvent(methodGuid As Guid, sampleEventGuid As Guid, oldSpeciesGuid As Guid, newSpeciesGuid As Guid, speciesTypeGUID As Guid) As Integer Implements IDataInstance.ReplaceGuidInMethodAndSampleEvent

            ' No join is needed, because the sample table's own sample event column is compared
            ' with sampleEventGuid.
            Dim filter As String = "WHERE SampleData_SampleEvent_GUID "

            Return ReplaceGuidInMethodTables(oldSpeciesGuid, newSpeciesGuid, speciesTypeGUID, filter, sampleEventGuid, methodGuid)

        End Function

        ''' <summary>
        ''' Replaces all instances of the specified species in the Attribute/Sample data tables with the given species.
        ''' </summary>
        ''' <param name="oldSpeciesGuid">The species being replaced.</param>
        ''' <param name="newSpeciesGuid">The species to replace the species with.</param>
        ''' <param name="RegistrationUnit">The registration unit to replace the species in.</param>
        ''' <returns>The number of rows that were changed.</returns>
        Public Function GlobalSpeciesReplacement(oldSpeciesGuid As Guid, newSpeciesGuid As Guid, RegistrationUnit As Guid) As Integer Implements IDataInstance.GlobalSpeciesReplacement

            ' A fixed data-type GUID passed as speciesTypeGUID; since no method GUID is passed,
            ' attributes of that type in every method are replaced.
            Dim speciesTypeGUID As Guid = New Guid("80859f74-8b8d-4d47-9110-bf154e06f5f1")
            ' The first pass reaches sample rows through project units whose registration unit
            ' matches the given GUID.
            Dim filter As String = "JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID JOIN Macroplot ON" &
                                    " MacroPlot_GUID = SampleEvent_Plot_GUID JOIN MM_ProjectUnit_MacroPlot ON MacroPlot_GUID = " &
                                    "MM_MacroPlot_GUID JOIN ProjectUnit ON ProjectUnit_GUID = MM_ProjectUnit_GUID WHERE " &
                                    "ProjectUnit_RegistrationUnitGUID "
            Dim tablesChanged As Integer
            tablesChanged = ReplaceGuidInMethodTables(oldSpeciesGuid, newSpeciesGuid, speciesTypeGUID, filter, RegistrationUnit)

            ' The second pass matches macroplots by their own registration unit column and runs in
            ' a separate transaction, so a failure here does not undo the first pass.
            filter = "JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID JOIN Macroplot ON" &
                                    " MacroPlot_GUID = SampleEvent_Plot_GUID WHERE MacroPlot_RegistrationUnit_GUID "
            ' Rows already changed by the first pass no longer hold the old GUID, so a row
            ' reachable by both filters is updated and counted once. For example, if pass one
            ' changes 5 rows and pass two finds 2 more that still hold the old GUID, 7 is
            ' returned.
            tablesChanged += ReplaceGuidInMethodTables(oldSpeciesGuid, newSpeciesGuid, speciesTypeGUID, filter, RegistrationUnit)


            ' A failed pass adds 0, so the total can be partial without any exception reaching the
            ' caller.
            Return tablesChanged
        End Function
#End Region

#Region "_UpgradeData"

#End Region

#End Region

#End Region
#Region "Private Methods"

#End Region
#End Region

    End Class

End Namespace
