' Creates, reads and changes data in a SQL Server Compact database. It upserts rows in the
' Settings table and builds or extends one attribute table and one sample table for each method in
' the protocol dataset held by _ProtocolDataInstance. It checks whether a species GUID is stored
' in any species-typed column, and passes scoped species GUID replacement to
' ReplaceGuidInMethodTables. It also copies a previous sample event's data into a new sample event
' inside one transaction. The methods that touch the database open their own SqlCeConnection from
' ConnectionString. UpdateSetting and InitializeDatabaseProtocolStructure log failures and return
' a failure value, while IsSpeciesGuidInUse and CopyPreviousSampleEventData log and then throw.
Imports System.Text
Imports PELTALIN.Utilities
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports System.Data.SqlServerCe

Namespace PELTALINDataAccess

    Partial Public Class PELTALINLiteDataInstance
        Implements IDataInstance

#Region " Class Fields "

#End Region

#Region " Setting Management Methods "

        ''' <summary>
        ''' Updates the specified setting row in Settings.
        ''' </summary>
        ''' <param name="key1">Primary key's first key value (restricted at 75 characters).</param>
        ''' <param name="key2">Primary key's second key value (restricted at 50 characters).</param>
        ''' <param name="key3">Primary key's third key value (restricted at 50 characters).</param>
        ''' <param name="val1">Setting's value (restricted at 50 characters).</param>
        ''' <param name="val2">Setting's value (restricted at 50 characters).</param>
        ''' <param name="val3">Setting's value (restricted at 50 characters).</param>
        ''' <returns>Return value indicates success in inserting/updating a setting (True=Success, False=Failure), may be trapped for during operational execution.</returns>
        Public Function UpdateSetting(ByVal key1 As String, ByVal key2 As String, ByVal key3 As String, ByVal val1 As String, ByVal val2 As String, ByVal val3 As String) As Boolean Implements IDataInstance.UpdateSetting
            ' Stays False unless every statement in the Try finishes; any exception skips the
            ' assignment below and the caller gets False.
            Dim success As Boolean = False
            ' Used only to count the rows that match the three keys before choosing between UPDATE
            ' and INSERT.
            Dim updateRow As DataTable = Nothing

            Try

                ' The lookup and the write share this one connection, and no transaction wraps
                ' them.
                Using connection As New SqlCeConnection(Me.ConnectionString)
                    connection.Open()

                    ' True when at least one row already has this key triple; it selects UPDATE,
                    ' otherwise INSERT.
                    Dim existing As Boolean = False
                    Using command As New SqlCeCommand()
                        With command
                            .Connection = connection
                            ' The COALESCE sentinel on both sides lets a NULL key match a NULL
                            ' column, because NULL = NULL is not true in SQL. For example, with
                            ' key2 = Nothing both sides become '-9-9-9-9' for a stored row whose
                            ' key2 is NULL, so that row matches.
                            .CommandText = "SELECT key1, key2, key3, val1, val2, val3 FROM Settings " & _
                            "WHERE COALESCE(@key1, '-9-9-9-9') = COALESCE(key1, '-9-9-9-9') " & _
                                "AND COALESCE(@key2, '-9-9-9-9') = COALESCE(key2, '-9-9-9-9') " & _
                                "AND COALESCE(@key3, '-9-9-9-9') = COALESCE(key3, '-9-9-9-9')"
                            ' Nothing is mapped to DBNull.Value so the key goes to the server as
                            ' SQL NULL, which the sentinel above then matches.
                            .Parameters.Add(New SqlCeParameter("@key1", SqlDbType.NVarChar)).Value = If(key1 IsNot Nothing, key1, DBNull.Value)
                            .Parameters.Add(New SqlCeParameter("@key2", SqlDbType.NVarChar)).Value = If(key2 IsNot Nothing, key2, DBNull.Value)
                            .Parameters.Add(New SqlCeParameter("@key3", SqlDbType.NVarChar)).Value = If(key3 IsNot Nothing, key3, DBNull.Value)

                            ' The reader is loaded into a DataTable only so its rows can be
                            ' counted. Two or more matches still just mean "existing", and the
                            ' UPDATE below then changes all of them.
                            Dim results As SqlCeDataReader = .ExecuteReader()
                            updateRow = New DataTable()
                            updateRow.Load(results)
                            If updateRow.Rows.Count > 0 Then
                                existing = True
                            End If
                            ' Closes the reader before the second command runs on the same
                            ' connection.
                            results.Close()
                        End With
                    End Using

                    'Update the existing row or insert a new one.
                    Using command As New SqlCeCommand()
                        With command
                            .Connection = connection
                            ' The UPDATE repeats the lookup's WHERE clause, so it changes exactly
                            ' the rows that were counted.
                            If existing Then
                                .CommandText = "UPDATE Settings SET val1 = @val1, val2 = @val2, val3 = @val3 " & _
                                "WHERE COALESCE(@key1, '-9-9-9-9') = COALESCE(key1, '-9-9-9-9') " & _
                                "AND COALESCE(@key2, '-9-9-9-9') = COALESCE(key2, '-9-9-9-9') " & _
                                "AND COALESCE(@key3, '-9-9-9-9') = COALESCE(key3, '-9-9-9-9')"
                            Else
                                ' The key columns are inserted as given, including NULL, so a
                                ' later call with the same Nothing keys finds this row through the
                                ' sentinel match.
                                .CommandText = "INSERT INTO Settings (key1, key2, key3, val1, val2, val3) VALUES (@key1, @key2, @key3, @val1, @val2, @val3)"
                            End If

                            ' Each SqlCeCommand has its own parameter collection, so the keys are
                            ' bound again. Both the UPDATE and the INSERT text use all six
                            ' parameters.
                            .Parameters.Add(New SqlCeParameter("@key1", SqlDbType.NVarChar)).Value = If(key1 IsNot Nothing, key1, DBNull.Value)
                            .Parameters.Add(New SqlCeParameter("@key2", SqlDbType.NVarChar)).Value = If(key2 IsNot Nothing, key2, DBNull.Value)
                            .Parameters.Add(New SqlCeParameter("@key3", SqlDbType.NVarChar)).Value = If(key3 IsNot Nothing, key3, DBNull.Value)

                            ' A value of Nothing is stored as NULL in the column and does not keep
                            ' the old value.
                            .Parameters.Add(New SqlCeParameter("@val1", SqlDbType.NVarChar)).Value = If(val1 IsNot Nothing, val1, DBNull.Value)
                            .Parameters.Add(New SqlCeParameter("@val2", SqlDbType.NVarChar)).Value = If(val2 IsNot Nothing, val2, DBNull.Value)
                            .Parameters.Add(New SqlCeParameter("@val3", SqlDbType.NVarChar)).Value = If(val3 IsNot Nothing, val3, DBNull.Value)

                            ' The affected row count is ignored; success rests only on no
                            ' exception being thrown.
                            .ExecuteNonQuery()
                        End With
                    End Using

                    connection.Close()
                End Using

                'Setting was successfully updated.
                success = True
            Catch ex As Exception
                ' The exception is logged and not rethrown, so the caller's only sign of failure
                ' is the False return value.
                LogExceptionInHandler(ex, False)
            End Try

            Return success
        End Function

        '--------------------------------------------------------
        '   Name: InitializeDatabaseProtocolStructure
        '   Abstract: Creates protocol structure inside database.
        '--------------------------------------------------------
        Public Function InitializeDatabaseProtocolStructure(Optional ByVal checkModifications As Boolean = False) As Int32 Implements IDataInstance.InitializeDatabaseProtocolStructure
            '-------------------------------------------------------------------------------------------
            ' Create database structure based on Method.
            '-------------------------------------------------------------------------------------------
            Dim SQLStr As System.Text.StringBuilder    ' Used to building command strings.
            ' Return code: it stays 0 when every method is processed and is set to -1 when an
            ' exception escapes. DDL that already ran before a failure stays in the database
            ' because no transaction is used.
            Dim DForm As Int32 = 0                          ' Database Form.
            Dim TableName As String                  ' Table being created.
            ' Name of the per-method sample table. TableName holds the per-method attribute table.
            Dim EventTableName As String                  ' Table being created.
            Dim EntryName As String               ' Holds individual field names for the create commands.
            Dim MethodRow As PMDataSet.MethodRow
            Dim MethodAttributeRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow

            Dim viewAttributes As DataView
            Dim viewAttributesEvent As DataView
            Dim rowviewAttributes As DataRowView
            Dim rowviewAttributesEvent As DataRowView
            Dim SMARow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow

            Try
                Using connection As New SqlCeConnection(ConnectionString)
                    connection.Open()

                    ' One command is reused for every DDL and UPDATE statement by reassigning
                    ' CommandText before each execution.
                    Using command As New SqlCeCommand()
                        command.Connection = connection
                        'Insert Collection Events
                        For Each MethodRow In Me._ProtocolDataInstance.DataSet.Method.Rows
                            ' Only the attribute table's existence is tested. When it is missing,
                            ' both tables are created; when it exists, both are extended column by
                            ' column.
                            TableName = _ProtocolDataInstance.GetDataBaseAttributeTableName(MethodRow)


                            ' TableExists, ColumnExists and CharColumnLengthIncreasing are called
                            ' on the open connection and query its schema before any change is
                            ' made.
                            If Not connection.TableExists(TableName) Then

                                'Create the Method Attributes table
                                'NOTE: The primary key is created as a non-clustered index so that index fragmentation will not
                                ' occur under these conditions.
                                SQLStr = New StringBuilder(String.Format("CREATE TABLE [{0}] ({1} uniqueidentifier NOT NULL, {2} uniqueidentifier NOT NULL",
                                        TableName, AttributePrimaryKeyName, AttributeSampleForeignKeyName))

                                ' Columns are appended in ascending MethodAtt_Order, so table
                                ' column order follows attribute order. For example, "Height" with
                                ' order 1 and "Cover" with order 2 give: primary key, sample
                                ' foreign key, [Height] def, [Cover] def,
                                ' AttributeData_Original_GUID.
                                viewAttributes = New DataView(Me._ProtocolDataInstance.DataSet.MethodAttribute)
                                ' Limits the view to attributes whose method GUID equals this
                                ' method row's GUID.
                                viewAttributes.RowFilter = DataViewTools.GetFilterStringByGuid(Me._ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_Method_GUIDColumn.ColumnName, MethodRow.Method_GUID)
                                viewAttributes.Sort = Me._ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_OrderColumn.ColumnName + " ASC"
                                For Each rowviewAttributes In viewAttributes
                                    MethodAttributeRow = rowviewAttributes.Row

                                    ' Square brackets let field names with spaces or reserved
                                    ' words serve as column identifiers. The column type text
                                    ' comes from GetDatabaseMethodAttributeDefinition.
                                    EntryName = "[" & MethodAttributeRow.MethodAtt_FieldName & "]"
                                    SQLStr.Append(", " & EntryName & " " & _ProtocolDataInstance.GetDatabaseMethodAttributeDefinition(MethodAttributeRow))
                                Next
                                ' Adds the trailing nullable original-GUID column and closes the
                                ' column list.
                                SQLStr.Append(", AttributeData_Original_GUID uniqueidentifier NULL)")
                                command.CommandText = SQLStr.ToString()
                                'Write it to the database
                                command.ExecuteNonQuery()

                                ' Create the sample event table
                                '-------------------------------------
                                EventTableName = _ProtocolDataInstance.GetDataBaseSampleTableName(MethodRow)
                                ' The sample table's key column defaults to newid() and is marked
                                ' ROWGUIDCOL. SampleData_SampleEvent_GUID links each row to its
                                ' sample event.
                                SQLStr = New System.Text.StringBuilder(String.Format("CREATE TABLE [{0}] ([{1}] uniqueidentifier NOT NULL DEFAULT (newid()) ROWGUIDCOL, [SampleData_SampleEvent_GUID] [UNIQUEIDENTIFIER]",
                                        EventTableName, SampleDataPrimaryKeyName))
                                ' The viewAttributes variable is reused here for this method's
                                ' sample attributes, again sorted by their order column.
                                viewAttributes = New DataView(_ProtocolDataInstance.DataSet.SampleAttribute)
                                viewAttributes.RowFilter = DataViewTools.GetFilterStringByGuid(_ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_Method_GUIDColumn.ColumnName, MethodRow.Method_GUID)
                                viewAttributes.Sort = Me._ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_OrderColumn.ColumnName + " ASC"
                                For Each rowviewAttributesEvent In viewAttributes
                                    SMARow = rowviewAttributesEvent.Row
                                    EntryName = "[" & SMARow.SampleAtt_FieldName & "]"
                                    SQLStr.Append(", " & EntryName & " " & Me._ProtocolDataInstance.GetDatabaseSampleAttributeDefinition(SMARow))
                                Next
                                ' Closes the sample table's column list with its nullable
                                ' original-GUID column.
                                SQLStr.Append(", [SampleData_Original_GUID] uniqueidentifier NULL)")
                                command.CommandText = SQLStr.ToString
                                command.ExecuteNonQuery()


                                'Add a primary key to the tables
                                command.CommandText = String.Format("ALTER TABLE [{0}] ADD CONSTRAINT [PK_{0}] PRIMARY KEY ([{1}])", TableName, AttributePrimaryKeyName)
                                ' Primary keys are added after creation through ALTER TABLE and
                                ' are named PK_<table>.
                                command.ExecuteNonQuery()
                                command.CommandText = String.Format("ALTER TABLE [{0}] ADD CONSTRAINT [PK_{0}] PRIMARY KEY ([{1}])", EventTableName, SampleDataPrimaryKeyName)
                                command.ExecuteNonQuery()

                                'Add a relationship for the foreign key.
                                command.CommandText = String.Format("ALTER TABLE [{0}] ADD CONSTRAINT [{0}_SampleEvent_FK] FOREIGN KEY ([SampleData_SampleEvent_GUID]) REFERENCES [SampleEvent] ([SampleEvent_GUID]) ON DELETE NO ACTION ON UPDATE NO ACTION", EventTableName)
                                ' The SampleEvent table must already exist for this constraint to
                                ' be created. With NO ACTION, deleting a sample event that still
                                ' has rows in this table fails.
                                command.ExecuteNonQuery()
                            Else
                                'When only creating collection events or creating macro plot events, we can't assume that the entire tables were created
                                'There might be changes to the method or sample attributes that need to be added in the future.

                                viewAttributes = New DataView(Me._ProtocolDataInstance.DataSet.MethodAttribute)
                                ' This branch only adds columns that are missing and, when asked,
                                ' widens existing ones. Columns that no longer match an attribute
                                ' are never dropped.
                                viewAttributes.RowFilter = DataViewTools.GetFilterStringByGuid(Me._ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_Method_GUIDColumn.ColumnName, MethodRow.Method_GUID)
                                viewAttributes.Sort = Me._ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_OrderColumn.ColumnName + " ASC"
                                For Each rowviewAttributes In viewAttributes
                                    Dim dbAttributeRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = rowviewAttributes.Row
                                    Dim fieldName As String = dbAttributeRow.MethodAtt_FieldName

                                    ' Adds the attribute's column with the same definition text
                                    ' that table creation uses.
                                    If Not connection.ColumnExists(TableName, fieldName) Then
                                        command.CommandText = String.Format("ALTER TABLE [{0}] ADD [{1}] {2}", TableName, fieldName, _ProtocolDataInstance.GetDatabaseMethodAttributeDefinition(dbAttributeRow))
                                        command.ExecuteNonQuery()

                                        'Also set the default value if there is one.  Not able to set a default value in SQLCE after the fact (like SQL).
                                        Try
                                            ' Existing rows are filled with the default through a
                                            ' one-off UPDATE. Quotes are doubled so the text forms
                                            ' a valid literal: O'Brien becomes 'O''Brien'. A
                                            ' failure here is only logged, and the new column
                                            ' stays in place.
                                            If Not dbAttributeRow.IsMethodAtt_Value_DefaultNull Then
                                                command.CommandText = String.Format("UPDATE [{0}] SET [{1}] = '{2}'", TableName, fieldName, dbAttributeRow.MethodAtt_Value_Default.ToString.Replace("'", "''"))
                                                command.ExecuteNonQuery()
                                            End If
                                        Catch ex As SqlCeException
                                            LogSilentExceptionInFunction(ex, False)
                                        End Try
                                    Else
                                        ' Existing columns are examined only when
                                        ' checkModifications is True; otherwise they are left
                                        ' untouched.
                                        If checkModifications Then
                                            Dim columnLength As Integer
                                            If dbAttributeRow.IsMethodAtt_Value_LengthNull() Then
                                                ' An attribute with no stored length is compared as
                                                ' 4000, the largest nvarchar size SQL Server Compact
                                                ' allows.
                                                columnLength = 4000
                                            Else
                                                columnLength = dbAttributeRow.MethodAtt_Value_Length
                                            End If

                                            ' ALTER COLUMN runs only when
                                            ' CharColumnLengthIncreasing returns True for this
                                            ' length; otherwise the column keeps its current
                                            ' definition.
                                            If command.Connection.CharColumnLengthIncreasing(TableName, fieldName, columnLength) Then
                                                command.CommandText = String.Format("ALTER TABLE [{0}] ALTER COLUMN [{1}] {2}", TableName, fieldName, _ProtocolDataInstance.GetDatabaseMethodAttributeDefinition(dbAttributeRow))
                                                command.ExecuteNonQuery()
                                            End If

                                        End If

                                    End If

                                Next


                                ' The sample table name is derived from the same method row, so
                                ' the sample table is extended alongside the attribute table.
                                EventTableName = _ProtocolDataInstance.GetDataBaseSampleTableName(MethodRow)

                                ' Selects this method's sample attributes in order. Each one is
                                ' then added, back-filled or widened exactly as the method
                                ' attributes are above.
                                viewAttributesEvent = New DataView(_ProtocolDataInstance.DataSet.SampleAttribute)
                                viewAttributesEvent.RowFilter = DataViewTools.GetFilterStringByGuid(_ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_Method_GUIDColumn.ColumnName, MethodRow.Method_GUID)
                                viewAttributesEvent.Sort = Me._ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_OrderColumn.ColumnName + " ASC"
                                For Each rowviewAttributesEvent In viewAttributesEvent
                                    Dim sampleAttributeRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = rowviewAttributesEvent.Row
                                    Dim fieldName As String = sampleAttributeRow.SampleAtt_FieldName
                                    ' A missing column is added using
                                    ' GetDatabaseSampleAttributeDefinition.
                                    If Not connection.ColumnExists(EventTableName, fieldName) Then
                                        command.CommandText = String.Format("ALTER TABLE [{0}] ADD [{1}] {2}", EventTableName, fieldName, Me._ProtocolDataInstance.GetDatabaseSampleAttributeDefinition(sampleAttributeRow))
                                        command.ExecuteNonQuery()

                                        'Also set the default value if there is one.  Not able to set a default value in SQLCE after the fact (like SQL).
                                        Try
                                            ' Back-fills existing sample rows with the
                                            ' quote-escaped default. A SqlCeException here is only
                                            ' logged.
                                            If Not sampleAttributeRow.IsSampleAtt_Value_DefaultNull Then
                                                command.CommandText = String.Format("UPDATE [{0}] SET [{1}] = '{2}'", EventTableName, fieldName, sampleAttributeRow.SampleAtt_Value_Default.ToString.Replace("'", "''"))
                                                command.ExecuteNonQuery()
                                            End If
                                        Catch ex As SqlCeException
                                            LogSilentExceptionInFunction(ex, False)
                                        End Try
                                    Else
                                        If checkModifications Then
                                            Dim columnLength As Integer
                                            ' With no length on the sample attribute, the column
                                            ' is compared as 4000 characters.
                                            If sampleAttributeRow.IsSampleAtt_Value_LengthNull() Then
                                                'length wasn't found in the attribute table.
                                                columnLength = 4000
                                            Else
                                                columnLength = sampleAttributeRow.SampleAtt_Value_Length
                                            End If

                                            ' The sample column is altered only when the check
                                            ' reports an increase.
                                            If command.Connection.CharColumnLengthIncreasing(EventTableName, fieldName, columnLength) Then
                                                command.CommandText = String.Format("ALTER TABLE [{0}] ALTER COLUMN [{1}] {2}", EventTableName, fieldName, _ProtocolDataInstance.GetDatabaseSampleAttributeDefinition(sampleAttributeRow))
                                                command.ExecuteNonQuery()
                                            End If

                                        End If

                                    End If
                                Next

                            End If
                        Next
                    End Using
                    connection.Close()
                End Using


            Catch ex As Exception
                ' Possible errors include IO errors associated with SQL errors.
                DForm = -1
                ' An exception stops processing of the remaining method rows; tables and columns
                ' changed earlier stay as they are.
                LogExceptionInHandler(ex, False)
            End Try
            ' The caller receives 0 or -1.
            Return DForm
        End Function

#End Region

#Region "Unit Systems Methods"

        '-------------------------------------------------------------------
        '   Name: IsSpeciesGuidInUse
        '   Abstract: Checks the database for usage of the specified Species GUID.
        '-------------------------------------------------------------------
        Public Function IsSpeciesGuidInUse(ByVal speciesGUID As Guid, ByVal speciesTypeGUID As Guid) As Boolean Implements IDataInstance.IsSpeciesGuidInUse

            '-----------------------------------------------------------------------
            '   1. Find the method attributes and sample attributes of this species type.
            '   2. Query each attribute's table for the usage of the species GUID
            '           - Exit check if any data is found
            '           - No data found. Return false.
            '-----------------------------------------------------------------------

            Try

                ' Method attributes whose data type GUID equals speciesTypeGUID are the columns
                ' that can hold a species GUID.
                Dim currentView As DataView = New DataView(ProtocolDataInstance.DataSet.MethodAttribute)
                currentView.RowFilter = DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_DataType_GUIDColumn.ColumnName, speciesTypeGUID)

                'Find all the species attributes.
                For Each currentRowView As DataRowView In currentView

                    ' Each view row is cast back to its typed row to reach the field name and the
                    ' parent MethodRow.
                    Dim currentAttribute As PMDataSet.MethodAttributeRow = DirectCast(currentRowView.Row, PMDataSet.MethodAttributeRow)
                    Dim attributeName As String = currentAttribute.MethodAtt_FieldName
                    ' The attribute's table name is derived from its parent method row, which
                    ' matches the attribute table built in InitializeDatabaseProtocolStructure.
                    Dim tableName As String = ProtocolDataInstance.GetDataBaseAttributeTableName(currentAttribute.MethodRow)

                    'See if the Species GUID is in use.
                    If Me.IsGuidInTableColumn(speciesGUID, tableName, attributeName) Then Return True

                Next

                ' Sample attributes of the species type are then checked in the per-method sample
                ' tables.
                currentView = New DataView(Me.ProtocolDataInstance.DataSet.SampleAttribute)
                currentView.RowFilter = DataViewTools.GetFilterStringByGuid(ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_DataType_GUIDColumn.ColumnName, speciesTypeGUID)

                'Find all the species attributes.
                For Each currentRowView As DataRowView In currentView

                    Dim currentAttribute As PMDataSet.SampleAttributeRow = DirectCast(currentRowView.Row, PMDataSet.SampleAttributeRow)
                    Dim attributeName As String = currentAttribute.SampleAtt_FieldName
                    ' A sample attribute's column is looked up in its method's sample table rather
                    ' than the attribute table.
                    Dim tableName As String = ProtocolDataInstance.GetDataBaseSampleTableName(currentAttribute.MethodRow)

                    'See if the Species GUID is in use.
                    If Me.IsGuidInTableColumn(speciesGUID, tableName, attributeName) Then Return True

                Next

            Catch ex As Exception
                ' The failure is logged, and the caller gets a new Exception that carries only
                ' this message.
                LogExceptionInFunction(ex, "Failure to determine the usage of the GUID in the data tables.", "Failure to determine the usage of the GUID in the data tables.", False)
                Throw New Exception("Failure to determine the usage of the GUID in the data tables.")
            End Try

            ' Reached when no species-typed column in either set of tables holds the GUID,
            ' including when no attribute has this data type.
            Return False

        End Function

#End Region

#Region "Method Data Validation"

        ''' <summary>
        ''' Counts the rows in the method's sample table and reports whether there is at least one.
        ''' No Try is used, so a missing table or a failed connection throws to the caller.
        ''' </summary>
        Public Function DoesMethodHaveData(ByVal methodRow As PMDataSet.MethodRow) As Boolean Implements IDataInstance.DoesMethodHaveData
            ' Find this record in the database.

            Dim sampleTableName As String = Me.ProtocolDataInstance.GetDataBaseSampleTableName(methodRow)
            ' Open an individual table.
            Using connection As New SqlCeConnection(Me.ConnectionString)
                connection.Open()

                ' Counting the non-null primary key column counts every row in the sample table.
                Using command As New SqlCeCommand(String.Format("Select count({0}) from {1}", SampleDataPrimaryKeyName, sampleTableName), connection)
                    ' ExecuteScalar returns the single count value, which is converted to Int32.
                    Dim sampleEventCount As Int32 = CInt(command.ExecuteScalar())
                    ' Returning from inside the Using blocks still disposes the command and the
                    ' connection.
                    Return (sampleEventCount > 0)
                End Using

            End Using
        End Function

#End Region

#Region "Utility Methods"


        ''' <summary>
        ''' Scopes the replacement to a project unit. Sample rows are joined through SampleEvent and
        ''' MacroPlot to the project-unit link table. The string stops at the compared column, with
        ''' no operator or value, and projectUnitGuid is passed alongside it as the scope value.
        ''' </summary>
        Public Function ReplaceGuidInMethodAndProjectUnit(ByVal methodGuid As Guid, ByVal projectUnitGuid As Guid, ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid, ByVal speciesTypeGUID As Guid) As Integer Implements IDataInstance.ReplaceGuidInMethodAndProjectUnit
            'Filter by project unit through the macro plot association.
            Dim initialJoin As String =
            "JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID " & _
                "JOIN Macroplot ON MacroPlot_GUID = SampleEvent_Plot_GUID " & _
                    "JOIN MM_ProjectUnit_MacroPlot ON MacroPlot_GUID = MM_MacroPlot_GUID " & _
    "WHERE MM_ProjectUnit_GUID "

            ' The arguments are passed in the helper's order: old GUID, new GUID, type GUID, join
            ' text, scope GUID, method GUID. The helper's Integer result is returned unchanged.
            Return ReplaceGuidInMethodTables(oldSpeciesGuid,
                                                     newSpeciesGuid,
                                                     speciesTypeGUID,
                                                     initialJoin,
                                                     projectUnitGuid,
                                                     methodGuid)
        End Function

        Public Function ReplaceGuidInMethodAndMacroPlot(ByVal methodGuid As Guid, ByVal macroPlotGuid As Guid, _
                    ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid, ByVal speciesTypeGUID As Guid) As Integer Implements IDataInstance.ReplaceGuidInMethodAndMacroPlot
            ' A macro plot scope needs only the SampleEvent join, because SampleEvent_Plot_GUID
            ' already holds the plot GUID.
            Dim initialJoin As String = "JOIN SampleEvent ON SampleEvent_GUID = SampleData_SampleEvent_GUID " & _
                "WHERE SampleEvent_Plot_GUID "

            ' Same helper call as the project unit version, with macroPlotGuid as the scope value.
            Return ReplaceGuidInMethodTables(oldSpeciesGuid,
                                                     newSpeciesGuid,
                                                     speciesTypeGUID,
                                                     initialJoin,
                                                     macroPlotGuid,
                                                     methodGuid)
        End Function

        Public Function ReplaceGuidInMethodAndSampleEvent(ByVal methodGuid As Guid, ByVal sampleEventGuid As Guid, _
                                                                  ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid, ByVal speciesTypeGUID As Guid) As Integer Implements IDataInstance.ReplaceGuidInMethodAndSampleEvent
            ' A sample event scope needs no join, because the sample row's own sample event column
            ' is compared directly.
            Dim initialJoin As String = "WHERE SampleData_SampleEvent_GUID "

            ' Same helper call, with sampleEventGuid as the scope value.
            Return ReplaceGuidInMethodTables(oldSpeciesGuid,
                                                     newSpeciesGuid,
                                                     speciesTypeGUID,
                                                     initialJoin,
                                                     sampleEventGuid,
                                                     methodGuid)
        End Function


        ''' <summary>
        ''' Copies every method's sample rows from oldRow's sample event into newSampleEventRow's,
        ''' plus the protocol associations, all under one transaction. The copies get new GUIDs and
        ''' blanked team fields. Method attribute rows are copied only for the two methods named
        ''' below.
        ''' </summary>
        Public Sub CopyPreviousSampleEventData(ByVal oldRow As PELTALINDataSet.SampleEventRow,
                                                   ByVal newSampleEventRow As PELTALINDataSet.SampleEventRow,
                                                   Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As DateTime? = Nothing) Implements IDataInstance.CopyPreviousSampleEventData
            ' All reads of the transaction's saves and the association update go through this one
            ' connection.
            Using connection As New SqlCeConnection(Me.ConnectionString)
                connection.Open()

                ' One transaction spans every method's save and the association update, so these
                ' writes commit or roll back together.
                Using transaction As SqlCeTransaction = connection.BeginTransaction

                    Try

                        ' The view is unfiltered, so every method in the protocol dataset is
                        ' considered.
                        Dim methodView As New DataView(Me.ProtocolDataInstance.DataSet.Method)

                        For Each methodRowView As DataRowView In methodView
                            Dim methodRow As PMDataSet.MethodRow = DirectCast(methodRowView.Row, PMDataSet.MethodRow)

                            Dim oldData As DataTableTableAdapter
                            ' The factory builds the adapter for this method and the old sample
                            ' event; its SampleAttributeDataTable decides whether the method is
                            ' copied.
                            oldData = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, methodRow, oldRow, Me)


                            'Only copy data from the previous sample event if it exists.
                            If oldData.SampleAttributeDataTable.Rows.Count > 0 Then

                                ' The target adapter for the new sample event; the copied rows are
                                ' merged into its tables and saved from it.
                                Dim newData As DataTableTableAdapter = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, methodRow, newSampleEventRow, Me)

                                ' ToTable makes a separate copy, so the key changes below do not
                                ' alter oldData's rows.
                                Dim newDataTable As DataTable = New DataView(oldData.SampleAttributeDataTable).ToTable 'DataView copies the entire table

                                'Assign new GUIDs to each row so that they are stored in the DB as new records.
                                'Change the foreign key GUID in case they were copied from a different sample event.
                                Dim newGuid As Guid
                                ' Maps each old sample primary key to its new GUID so that copied
                                ' attribute rows can be pointed at their copied parent rows.
                                Dim rowMap As New Dictionary(Of Guid, Guid)
                                For Each row As DataRow In newDataTable.Rows
                                    newGuid = System.Guid.NewGuid
                                    ' Primary keys are unique within the table, so Add does not
                                    ' meet a duplicate here.
                                    rowMap.Add(CType(row(Me.SampleDataPrimaryKeyName), Guid), newGuid)
                                    row(Me.SampleDataPrimaryKeyName) = newGuid
                                    ' The copy becomes its own original, as its original-GUID
                                    ' column holds the new GUID too.
                                    row("SampleData_Original_GUID") = newGuid
                                    row("SampleData_SampleEvent_GUID") = newSampleEventRow.SampleEvent_GUID
                                    ' Person and team columns are cleared when the table has them,
                                    ' so the copy does not carry who collected or entered the old
                                    ' data.
                                    If newDataTable.Columns.Contains("FieldTeam") Then
                                        row("FieldTeam") = ""
                                    End If
                                    If newDataTable.Columns.Contains("EntryTeam") Then
                                        row("EntryTeam") = ""
                                    End If
                                    If newDataTable.Columns.Contains("CollectedBy") Then
                                        row("CollectedBy") = ""
                                    End If
                                    If newDataTable.Columns.Contains("EnteredVerifBy") Then
                                        row("EnteredVerifBy") = ""
                                    End If

                                Next

                                ' Only for these two method GUIDs are method attribute rows
                                ' copied; every other method copies sample rows only.
                                If (methodRow.Method_GUID = New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea") Or methodRow.Method_GUID = New Guid("393A5918-21AB-4380-8150-3259F777409C")) Then 'observations only
                                    'need to handle the method attributes table for species data
                                    Dim newAttributeTable As DataTable = New DataView(oldData.MethodAttributeDataTable).ToTable()

                                    For Each maRow As DataRow In newAttributeTable.Rows
                                        ' Each attribute row gets a fresh key and original GUID,
                                        ' in the same way as the sample rows.
                                        Dim newMAGuid As Guid = System.Guid.NewGuid
                                        maRow.Item(Me.AttributePrimaryKeyName) = newMAGuid
                                        maRow.Item("AttributeData_Original_GUID") = newMAGuid
                                        If newAttributeTable.Columns.Contains("IsVerified") Then
                                            ' Copied attribute rows start as unverified.
                                            maRow.Item("IsVerified") = 0
                                        End If
                                        ' Repoints the row to its copied parent through rowMap. A
                                        ' foreign key that is not among the copied sample rows
                                        ' throws KeyNotFoundException, which rolls back the whole
                                        ' copy.
                                        maRow.Item(Me.AttributeSampleForeignKeyName) = rowMap(CType(maRow.Item(Me.AttributeSampleForeignKeyName), Guid))
                                    Next

                                    ' Adds the prepared attribute rows to the new event's
                                    ' attribute table so the save below writes them.
                                    newData.MethodAttributeDataTable.Merge(newAttributeTable)
                                End If

                                ' Old Sample Attribute Data
                                newData.SampleAttributeDataTable.Merge(newDataTable)

                                ' Save the data within this transaction, so a later failure
                                ' rolls back the rows copied for every method.
                                DirectCast(newData, DbDataTableTableAdapter).SaveDataTables(connection, transaction, auditingEnabled, Nothing)
                            End If

                        Next

                        'Now handle the MM_Protocols association
                        Dim mmProtocolAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_SampleEvent_Protocol, connection)
                        ' Enlists the adapter's commands in the same transaction as the method
                        ' data saves.
                        SqlCeTools.SetAdapterTransactions(mmProtocolAdapter, transaction)

                        ' Association rows are taken from the in-memory _dataset, filtered to the
                        ' old sample event; only rows already loaded there are copied.
                        Dim mmProtocolView As New DataView(Me._dataset.MM_SampleEvent_Protocol)
                        mmProtocolView.RowFilter = DataViewTools.GetFilterStringByGuid(Me._dataset.MM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn.ColumnName, oldRow.SampleEvent_GUID)

                        ' ToTable again gives a separate copy, so the old event's association rows
                        ' keep their sample event GUID.
                        Dim newAssociations As DataTable = mmProtocolView.ToTable 'DataView copies the entire table
                        For Each associationRow As DataRow In newAssociations.Rows
                            ' Each copied association is re-keyed to the new sample event.
                            associationRow("MM_SampleEvent_GUID") = newSampleEventRow.SampleEvent_GUID
                        Next

                        ' The copied rows are merged into the shared _dataset table itself. Update
                        ' then writes every pending change in that table, not only these rows.
                        Me._dataset.MM_SampleEvent_Protocol.Merge(newAssociations)
                        mmProtocolAdapter.Update(Me._dataset.MM_SampleEvent_Protocol)

                        ' CommitMode.Immediate writes the committed changes to the database file
                        ' at commit time instead of deferring the flush.
                        transaction.Commit(CommitMode.Immediate)
                    Catch ex As Exception
                        ' Any failure rolls back, is logged and is rethrown, so the caller
                        ' learns that nothing was copied.
                        transaction.Rollback()
                        LogExceptionInFunction(ex, False)
                        ' Throw without an argument rethrows the original exception with its stack
                        ' trace.
                        Throw

                    End Try

                End Using

                connection.Close()

            End Using
        End Sub


#End Region

    End Class

End Namespace
