' Exposes the SQL-backed data instance's dataset, protocol link, connection details and fixed
' column names, and holds the database routines that use them. Connection details all come from
' _sqlDatabaseInformation, which must be set before ConnectionString, DatabaseName or the fill and
' settings routines are used. CalculateCbiSumFields reads the protocol's Method table through
' ProtocolDataInstance and the SampleEvent rows of DataSet, so both must be loaded first, and it
' gets its adapters from the lazily built DataTableFactory. UpdateSetting opens its own
' connection, while the schema helpers need an open connection from the caller. Many members catch
' exceptions, log them and return a default instead of rethrowing.
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSetTableAdapters
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.AuditDataSetTableAdapters
Imports System.Data.SqlClient

Namespace PELTALINDataAccess

    Partial Public Class FFIMTDataInstance
        Implements IDataInstance

#Region " Private Components "

#End Region

#Region " Public Properties "

        ''' <summary>
        ''' Holds the dataset in _dataset; its SampleEvent rows are the ones CalculateCbiSumFields
        ''' walks.
        ''' </summary>
        Public Property DataSet() As PELTALINDataSet Implements IDataInstance.DataSet
            Get

                Try
                    Return _dataset
                Catch e As Exception
                    LogExceptionInFunction(e, False)
                End Try
            End Get

            Set(ByVal value As PELTALINDataSet)

                Try
                    _dataset = value
                Catch e As Exception
                    LogExceptionInFunction(e, False)
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Returns the fixed tag "SQLMT" whatever the instance's state.
        ''' </summary>
        Public ReadOnly Property DataInstanceType() As String Implements IDataInstance.DataInstanceType
            Get

                Try
                    Return "SQLMT"
                Catch e As Exception
                    LogExceptionInFunction(e, False)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Holds the protocol manager instance whose DataSet.Method table CalculateCbiSumFields
        ''' searches and which is handed to every adapter the factory builds.
        ''' </summary>
        Public Property ProtocolDataInstance() As IPMDataInstance Implements IDataInstance.ProtocolDataInstance
            Get

                Try
                    Return _ProtocolDataInstance
                Catch e As Exception
                    LogExceptionInFunction(e, False)
                End Try
            End Get
            Set(ByVal value As IPMDataInstance)

                Try
                    _ProtocolDataInstance = value
                Catch e As Exception
                    LogExceptionInFunction(e, False)
                End Try
            End Set
        End Property

        ''' <summary>
        ''' If _sqlDatabaseInformation is Nothing, the NullReferenceException is caught and logged
        ''' and the property returns Nothing, because a Get that leaves its Catch without a Return
        ''' yields the type's default.
        ''' </summary>
        Public ReadOnly Property DatabaseName() As String Implements IDataInstance.DatabaseName
            Get

                Try
                    Return _sqlDatabaseInformation.DatabaseName
                Catch e As Exception
                    LogExceptionInFunction(e, False)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Same behaviour as DatabaseName: a missing information object gives a logged error and
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property ServerInstanceName() As String Implements IDataInstance.ServerInstanceName
            Get

                Try
                    Return _sqlDatabaseInformation.ServerName
                Catch e As Exception
                    LogExceptionInFunction(e, False)
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Same behaviour as DatabaseName: a missing information object gives a logged error and
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property UserID() As String Implements IDataInstance.UserID
            Get

                Try
                    Return _sqlDatabaseInformation.UserID
                Catch e As Exception
                    LogExceptionInFunction(e, False)
                End Try
            End Get
        End Property

#End Region

#Region " Custom Method Fields "

        ''' <summary>
        ''' Builds a SqlMtTableAdaptorFactory on first use and caches it in
        ''' _dataTableTableAdaptorFactory, so later calls, including every loop pass in
        ''' CalculateCbiSumFields, reuse the same factory.
        ''' </summary>
        Public ReadOnly Property DataTableFactory() As DataTableTableAdapterFactory Implements IDataInstance.DataTableFactory
            Get
                If _dataTableTableAdaptorFactory Is Nothing Then _dataTableTableAdaptorFactory = New SqlMtTableAdaptorFactory
                Return _dataTableTableAdaptorFactory
            End Get
        End Property

        ''' <summary>
        ''' Returns the same column name as AttributePrimaryKeyName, so the attribute row's GUID
        ''' column serves as both its row identifier and its primary key.
        ''' </summary>
        Public ReadOnly Property AttributeRowGuidField() As String Implements IDataInstance.AttributeRowGuidField
            Get
                Return "AttributeData_DataRow_GUID"
            End Get
        End Property

        Public ReadOnly Property AttributePrimaryKeyName() As String Implements IDataInstance.AttributePrimaryKeyName
            Get
                Return "AttributeData_DataRow_GUID"
            End Get
        End Property

        ''' <summary>
        ''' CalculateCbiSumFields fills this column of a newly created attribute row with the value
        ''' of SampleDataPrimaryKeyName from the sample attribute row, linking child to parent.
        ''' </summary>
        Public ReadOnly Property AttributeSampleForeignKeyName() As String Implements IDataInstance.AttributeSampleForeignKeyName
            Get
                Return "AttributeData_SampleRow_GUID"
            End Get
        End Property

        Public ReadOnly Property SampleDataPrimaryKeyName() As String Implements IDataInstance.SampleDataPrimaryKeyName
            Get
                Return "SampleData_SampleRow_GUID"
            End Get
        End Property

#End Region

#Region " Database Configuration Functions "

        ''' <summary>
        ''' Supplies the connection string used by UpdateSetting and
        ''' InitializeDatabaseProtocolStructure; on failure it logs and returns Nothing, which is
        ''' then what those callers would pass on.
        ''' </summary>
        Public Function ConnectionString() As String Implements IDataInstance.ConnectionString

            Try
                Return _sqlDatabaseInformation.ConnectionString
            Catch e As Exception
                LogExceptionInFunction(e, False)
            End Try
        End Function

#Region " Fill Table Functions "

        ''' <summary>
        ''' Fills the RegistrationUnit table with data from the database.
        ''' </summary>
        ''' <param name="RegistrationUnitDataTable">The registration unit data table.</param>
        Public Overloads Sub FillRegistrationUnitTable(ByRef RegistrationUnitDataTable As PELTALINDataSet.RegistrationUnitDataTable) Implements IDataInstance.FillRegistrationUnitTable
            ' Forwards this instance's database information to the shared overload, which can also
            ' be called without an instance.
            FillRegistrationUnitTable(RegistrationUnitDataTable, _sqlDatabaseInformation)
        End Sub

        ''' <summary>
        ''' Fills the RegistrationUnit table with data from the database.
        ''' </summary>
        ''' <param name="RegistrationUnitDataTable">The registration unit data table.</param>
        Public Overloads Shared Sub FillRegistrationUnitTable(ByRef RegistrationUnitDataTable As PELTALINDataSet.RegistrationUnitDataTable, DatabaseInformation As IDatabaseInfoObject)

            Try
                Dim registrationAdapter As New PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSetTableAdapters.RegistrationUnitTableAdapter

                Using sqlconn As New SqlConnection(DatabaseInformation.ConnectionString)

                    ' Replacing the adapter's connection makes the fill read from the database
                    ' described by DatabaseInformation instead of the adapter's own default.
                    registrationAdapter.Connection = sqlconn
                    ' BeginInit and EndInit bracket the load; if Open or Fill throws, EndInit is
                    ' skipped and the error is only logged, leaving the table with whatever rows
                    ' had arrived.
                    RegistrationUnitDataTable.BeginInit()
                    ' Opened explicitly so the connection stays open across Fill; the Using block
                    ' disposes it at the end even when an exception is thrown.
                    sqlconn.Open()
                    registrationAdapter.Fill(RegistrationUnitDataTable, Nothing)
                    RegistrationUnitDataTable.EndInit()

                End Using
            Catch ex As Exception
                LogExceptionInFunction(ex, False)


            End Try

        End Sub


        ''' <summary>
        ''' For each SampleEvent row, reads the first row of five per-method attribute tables, each
        ''' with a Sum and an NRated count, combines them into US, OS and PT sums, counts and means,
        ''' writes these into one attribute row of the summary method and saves through that
        ''' method's adapter.
        ''' </summary>
        Public Sub CalculateCbiSumFields(Optional ByVal auditingEnabled As Boolean = False) Implements IDataInstance.CalculateCbiSumFields

            Dim employeeTA As DataTableTableAdapter
            Dim labTechTA As DataTableTableAdapter
            Dim graduatedTA As DataTableTableAdapter
            Dim ftTraineeTA As DataTableTableAdapter
            Dim undergradTA As DataTableTableAdapter
            Dim sampleEventAttrTA As DataTableTableAdapter

            ' The method rows are looked up once, before the loop; FindByMethod_GUID gives Nothing
            ' for a GUID not in the protocol, and each adapter below is requested only when its
            ' method was found.
            Dim cbiEmplMethod = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("d5a6e0fb-e2bf-4227-99f2-b90c34b27af3"))
            Dim cbiLabTechMethod = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("7817ce6d-5d54-42b6-ba36-aa15561d34d4"))
            Dim cbiGradMethod = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("12a0b964-b2c4-4a35-95b3-9246a16b4cfa"))
            Dim cbiFtTrainMethod = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("389a6356-5149-4295-8f08-33d42bf878ca"))
            Dim cbiUnderGradMethod = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("dbbb2b8b-b74d-4db3-af45-d78a3487f392"))
            Dim cbiSumMethod = ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("10234887-951c-4a78-bfab-5d5969594a62"))

            Dim emplUSSum As Decimal = 0
            Dim emplUSNum As Int16 = 0
            Dim emplOSSum As Decimal = 0
            Dim emplOSNum As Int16 = 0
            Dim fttUSSum As Decimal = 0
            Dim fttUSNum As Int16 = 0
            Dim ugrUSSum As Decimal = 0
            Dim ugrUSNum As Int16 = 0
            Dim ugrOSSum As Decimal = 0
            Dim ugrOSNum As Int16 = 0
            Dim USSumOfAll As Decimal
            Dim USNumOfAll As Int16
            Dim OSSumOfAll As Decimal
            Dim OSNumOfAll As Int16
            Dim ptSum As Decimal
            Dim ptNum As Int16
            Dim cpMeans As Decimal
            Dim ospMeans As Decimal
            Dim uspMeans As Decimal

            Try
                ' Each sample event gets fresh adapters from the factory, built from the protocol
                ' instance, the method, the sample event row and this instance.
                For Each sampleEventRow As PELTALINDataSet.SampleEventRow In DataSet.SampleEvent.Rows

                    'add adapters
                    If Not cbiEmplMethod Is Nothing Then
                        employeeTA = DataTableFactory.GetDataTableTableAdapter(Me.ProtocolDataInstance, cbiEmplMethod, sampleEventRow, Me)
                    End If
                    If Not cbiLabTechMethod Is Nothing Then
                        labTechTA = DataTableFactory.GetDataTableTableAdapter(Me.ProtocolDataInstance, cbiLabTechMethod, sampleEventRow, Me)
                    End If
                    If Not cbiGradMethod Is Nothing Then
                        graduatedTA = DataTableFactory.GetDataTableTableAdapter(Me.ProtocolDataInstance, cbiGradMethod, sampleEventRow, Me)
                    End If
                    If Not cbiFtTrainMethod Is Nothing Then
                        ftTraineeTA = DataTableFactory.GetDataTableTableAdapter(Me.ProtocolDataInstance, cbiFtTrainMethod, sampleEventRow, Me)
                    End If
                    If Not cbiUnderGradMethod Is Nothing Then
                        undergradTA = DataTableFactory.GetDataTableTableAdapter(Me.ProtocolDataInstance, cbiUnderGradMethod, sampleEventRow, Me)
                    End If

                    ' When the summary method is absent from the protocol, nothing is computed or
                    ' saved for any sample event.
                    If Not cbiSumMethod Is Nothing Then
                        sampleEventAttrTA = DataTableFactory.GetDataTableTableAdapter(Me.ProtocolDataInstance, cbiSumMethod, sampleEventRow, Me)
                        ' Registers each detail adapter on the summary adapter under the same
                        ' method GUIDs looked up above; GUID parsing ignores letter case, so these
                        ' values are equal to those.
                        sampleEventAttrTA.AddRelatedDataTableTableAdapter(New Guid("D5A6E0FB-E2BF-4227-99F2-B90C34B27AF3"), employeeTA)  'Employee
                        sampleEventAttrTA.AddRelatedDataTableTableAdapter(New Guid("7817CE6D-5D54-42B6-BA36-AA15561D34D4"), labTechTA)    'Lab Tech
                        sampleEventAttrTA.AddRelatedDataTableTableAdapter(New Guid("12A0B964-B2C4-4A35-95B3-9246A16B4CFA"), graduatedTA)  'Graduated
                        sampleEventAttrTA.AddRelatedDataTableTableAdapter(New Guid("389A6356-5149-4295-8F08-33D42BF878CA"), ftTraineeTA)   'FT Trainee
                        sampleEventAttrTA.AddRelatedDataTableTableAdapter(New Guid("DBBB2B8B-B74D-4DB3-AF45-D78A3487F392"), undergradTA)   'Undergrad


                        'get sums
                        emplUSSum = 0 : emplUSNum = 0 : emplOSSum = 0 : emplOSNum = 0 : fttUSSum = 0 : fttUSNum = 0
                        ' Together with the line above, resets every partial sum and count for
                        ' each sample event so that values from the previous event cannot carry
                        ' into this one.
                        ugrUSSum = 0 : ugrUSNum = 0 : ugrOSSum = 0 : ugrOSNum = 0

                        ' The null-conditional makes the test Nothing when the employee adapter is
                        ' Nothing, and If treats that as False, so both the calculation and the
                        ' save are skipped for this event.
                        If employeeTA?.MethodAttributeDataTable.Rows.Count > 0 Then

                            ' A sample attribute row is required because its primary key becomes
                            ' the parent key of a newly created summary row.
                            If sampleEventAttrTA.SampleAttributeDataTable.Rows.Count > 0 Then

                                If employeeTA?.MethodAttributeDataTable.Rows.Count > 0 Then
                                    ' Only the first row of each table is read. A DBNull Sum or
                                    ' NRated makes Convert throw InvalidCastException, and an
                                    ' NRated above 32767 makes ToInt16 throw OverflowException;
                                    ' the outer Catch then ends the loop.
                                    emplUSSum = Convert.ToDecimal(employeeTA.MethodAttributeDataTable.ElementAtOrDefault(0).Item("Sum"))
                                    emplUSNum = Convert.ToInt16(employeeTA.MethodAttributeDataTable.ElementAtOrDefault(0).Item("NRated"))
                                End If
                                ' Each of the remaining tables is optional: if its adapter is
                                ' Nothing or its table is empty, its sum and count stay at zero.
                                If labTechTA?.MethodAttributeDataTable.Rows.Count > 0 Then
                                    emplOSSum = Convert.ToDecimal(labTechTA.MethodAttributeDataTable.ElementAtOrDefault(0).Item("Sum"))
                                    emplOSNum = Convert.ToInt16(labTechTA.MethodAttributeDataTable.ElementAtOrDefault(0).Item("NRated"))
                                End If

                                If graduatedTA?.MethodAttributeDataTable.Rows.Count > 0 Then
                                    fttUSSum = Convert.ToDecimal(graduatedTA.MethodAttributeDataTable.ElementAtOrDefault(0).Item("Sum"))
                                    fttUSNum = Convert.ToInt16(graduatedTA.MethodAttributeDataTable.ElementAtOrDefault(0).Item("NRated"))
                                End If
                                If ftTraineeTA?.MethodAttributeDataTable.Rows.Count > 0 Then
                                    ugrUSSum = Convert.ToDecimal(ftTraineeTA.MethodAttributeDataTable.ElementAtOrDefault(0).Item("Sum"))
                                    ugrUSNum = Convert.ToInt16(ftTraineeTA.MethodAttributeDataTable.ElementAtOrDefault(0).Item("NRated"))
                                End If
                                If undergradTA?.MethodAttributeDataTable.Rows.Count > 0 Then
                                    ugrOSSum = Convert.ToDecimal(undergradTA.MethodAttributeDataTable.ElementAtOrDefault(0).Item("Sum"))
                                    ugrOSNum = Convert.ToInt16(undergradTA.MethodAttributeDataTable.ElementAtOrDefault(0).Item("NRated"))
                                End If

                                ' The US totals add the values from the employee, lab tech and
                                ' graduated adapters, the OS totals add the FT trainee and
                                ' undergrad adapters, and PT combines both groups.
                                USSumOfAll = emplUSSum + emplOSSum + fttUSSum
                                USNumOfAll = emplUSNum + emplOSNum + fttUSNum
                                OSSumOfAll = ugrUSSum + ugrOSSum
                                OSNumOfAll = ugrUSNum + ugrOSNum

                                ptSum = USSumOfAll + OSSumOfAll
                                ptNum = USNumOfAll + OSNumOfAll

                                ' All three means are computed only when every count is above
                                ' zero, and otherwise all three are stored as 0. Example: US sums
                                ' 10, 8 and 6 with counts 3, 2 and 2, and OS sums 5 and 4 with
                                ' counts 1 and 2, give US 24/7, OS 9/3 = 3 and PT 33/10 = 3.3.
                                If ptNum > 0 And OSNumOfAll > 0 And USNumOfAll > 0 Then
                                    cpMeans = ptSum / ptNum
                                    ospMeans = OSSumOfAll / OSNumOfAll
                                    uspMeans = USSumOfAll / USNumOfAll
                                Else
                                    cpMeans = 0 : ospMeans = 0 : uspMeans = 0
                                End If

                                Dim attributeRow As DataRow

                                ' With no summary attribute row yet, a new one is built and linked
                                ' to the first sample attribute row's key; otherwise the first
                                ' existing row is overwritten in place.
                                If sampleEventAttrTA.MethodAttributeDataTable.Rows.Count < 1 Then

                                    Dim parentID As Guid = sampleEventAttrTA.SampleAttributeDataTable.ElementAtOrDefault(0).Item(SampleDataPrimaryKeyName)
                                    attributeRow = sampleEventAttrTA.MethodAttributeDataTable.NewRow
                                    attributeRow.Item(AttributeSampleForeignKeyName) = parentID

                                Else

                                    attributeRow = sampleEventAttrTA.MethodAttributeDataTable.Rows(0)

                                End If

                                ' Math.Round on a Decimal uses banker's rounding by default, so
                                ' 2.345 is stored as 2.34 and 2.355 as 2.36; sums keep two
                                ' decimals and means keep three, so 24/7 becomes 3.429.
                                attributeRow.Item("US_Sum") = Math.Round(USSumOfAll, 2)
                                attributeRow.Item("US_Nrated") = USNumOfAll
                                attributeRow.Item("US_Mean") = Math.Round(uspMeans, 3)
                                attributeRow.Item("OS_Sum") = Math.Round(OSSumOfAll, 2)
                                attributeRow.Item("OS_Nrated") = OSNumOfAll
                                attributeRow.Item("OS_Mean") = Math.Round(ospMeans, 3)
                                attributeRow.Item("PT_Sum") = Math.Round(ptSum, 2)
                                attributeRow.Item("PT_Nrated") = ptNum
                                attributeRow.Item("PT_Mean") = Math.Round(cpMeans, 3)

                                ' The new row is added only after all its columns are set. An
                                ' existing row already belongs to the table, and adding it a
                                ' second time would throw.
                                If sampleEventAttrTA.MethodAttributeDataTable.Rows.Count = 0 Then
                                    sampleEventAttrTA.MethodAttributeDataTable.Rows.Add(attributeRow)
                                End If

                            End If
                            ' The save runs whenever the employee adapter had rows, even if no
                            ' sample attribute row existed and nothing changed; auditingEnabled is
                            ' passed through unchanged.
                            sampleEventAttrTA?.updateDataTables(False, auditingEnabled, Nothing)

                        End If
                    End If

                Next sampleEventRow


            Catch ex As Exception
                ' A failure is logged and ends the loop, so sample events after the failing one
                ' are not processed, while saves already made for earlier events remain.
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#Region " Setting Table Routines "

        ''' <summary>
        ''' Upserts a Settings row identified by three keys: a SELECT decides whether an UPDATE or
        ''' an INSERT follows, and both run on one connection. The result is True only when both
        ''' commands complete; any exception is logged and False is returned.
        ''' </summary>
        Public Function UpdateSetting(key1 As String, key2 As String, key3 As String, val1 As String, val2 As String, val3 As String) As Boolean Implements IDataInstance.UpdateSetting
            Dim status As Boolean = False

            Try
                Using connection As New SqlConnection(Me.ConnectionString)

                    connection.Open()

                    Dim keyExists As Boolean = False

                    Using command = New SqlCommand
                        With command
                            .Connection = connection
                            ' COALESCE puts the same placeholder in place of NULL on both sides,
                            ' so a Nothing key matches a NULL column, which a plain equality test
                            ' never does.
                            .CommandText = "SELECT key1, key2, key3, val1, val2, val3 FROM Settings WHERE COALESCE(@key1, '-9-9-9-9') = COALESCE(key1, '-9-9-9-9') AND COALESCE(@key2, '-9-9-9-9') = COALESCE(key2, '-9-9-9-9') AND COALESCE(@key3, '-9-9-9-9') = COALESCE(key3, '-9-9-9-9')"

                            ' Nothing arguments are sent as DBNull.Value because a SqlParameter
                            ' whose Value is Nothing is treated as not supplied rather than as SQL
                            ' NULL.
                            .Parameters.Add(New SqlParameter("@key1", SqlDbType.NVarChar)).Value = If(key1 IsNot Nothing, key1, DBNull.Value)
                            .Parameters.Add(New SqlParameter("@key2", SqlDbType.NVarChar)).Value = If(key2 IsNot Nothing, key2, DBNull.Value)
                            .Parameters.Add(New SqlParameter("@key3", SqlDbType.NVarChar)).Value = If(key3 IsNot Nothing, key3, DBNull.Value)

                            Dim reader = .ExecuteReader()

                            ' Only the presence of a matching row matters, so HasRows is checked
                            ' and no row is read.
                            keyExists = reader.HasRows

                            ' The reader has to be closed before the second command runs, because
                            ' a connection without multiple active result sets allows only one
                            ' open reader at a time.
                            reader.Close()

                        End With
                    End Using

                    Using command = New SqlCommand
                        With command
                            .Connection = connection

                            ' The UPDATE uses the same key matching as the SELECT, so every row
                            ' with these keys gets the new values.
                            If keyExists Then
                                .CommandText = "UPDATE Settings SET val1 = @val1, val2 = @val2, val3 = @val3 WHERE COALESCE(@key1, '-9-9-9-9') = COALESCE(key1, '-9-9-9-9') AND COALESCE(@key2, '-9-9-9-9') = COALESCE(key2, '-9-9-9-9') AND COALESCE(@key3, '-9-9-9-9') = COALESCE(key3, '-9-9-9-9')"
                            Else
                                .CommandText = "INSERT INTO Settings (key1, key2, key3, val1, val2, val3) VALUES (@key1, @key2, @key3, @val1, @val2, @val3)"
                            End If

                            .Parameters.Add(New SqlParameter("@key1", SqlDbType.NVarChar)).Value = If(key1 IsNot Nothing, key1, DBNull.Value)
                            .Parameters.Add(New SqlParameter("@key2", SqlDbType.NVarChar)).Value = If(key2 IsNot Nothing, key2, DBNull.Value)
                            .Parameters.Add(New SqlParameter("@key3", SqlDbType.NVarChar)).Value = If(key3 IsNot Nothing, key3, DBNull.Value)

                            .Parameters.Add(New SqlParameter("@val1", SqlDbType.NVarChar)).Value = If(val1 IsNot Nothing, val1, DBNull.Value)
                            .Parameters.Add(New SqlParameter("@val2", SqlDbType.NVarChar)).Value = If(val2 IsNot Nothing, val2, DBNull.Value)
                            .Parameters.Add(New SqlParameter("@val3", SqlDbType.NVarChar)).Value = If(val3 IsNot Nothing, val3, DBNull.Value)

                            .ExecuteNonQuery()

                        End With
                    End Using

                    connection.Close()

                End Using

                ' Reached only after both commands succeed; an exception in either one skips it
                ' and leaves status False.
                status = True
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try

            Return status
        End Function


#End Region

#Region " General Database Routines "

        ''' <summary>
        ''' Looks up the name in INFORMATION_SCHEMA.TABLES by table name only, so a table of that
        ''' name in any schema counts. ExecuteScalar returns Nothing when no row comes back, which
        ''' gives False. Bad arguments and a connection that is not open throw instead of being
        ''' logged, and the query may run for up to 600 seconds.
        ''' </summary>
        Private Shared Function TableExists(connection As SqlConnection, tableName As String) As Boolean
            If String.IsNullOrEmpty(tableName) Then Throw New ArgumentException("Invalid table name")
            If connection Is Nothing Then Throw New ArgumentNullException("connection")
            If Not connection.State = ConnectionState.Open Then Throw New InvalidOperationException("TableExists requires an open and available Connection.  The connection's current state is " & connection.State.ToString())

            Using command As SqlCommand = connection.CreateCommand
                command.CommandType = CommandType.Text
                command.CommandText = "SELECT 1 FROM Information_Schema.Tables WHERE TABLE_NAME = @tableName"
                command.Parameters.AddWithValue("tableName", tableName)
                command.CommandTimeout = 600

                Dim result As Object = command.ExecuteScalar()
                Return Not result Is Nothing

            End Using

        End Function

        ''' <summary>
        ''' Checks INFORMATION_SCHEMA.COLUMNS for the table and column pair in the same way as
        ''' TableExists, with the same preconditions, and uses the default command timeout.
        ''' </summary>
        Private Shared Function ColumnExists(ByRef connection As SqlConnection, tableName As String, columnName As String) As Boolean
            If String.IsNullOrEmpty(tableName) Then Throw New ArgumentException("Invalid table name")
            If String.IsNullOrEmpty(columnName) Then Throw New ArgumentException("Invalid column name")
            If connection Is Nothing Then Throw New ArgumentNullException("connection")
            If Not connection.State = ConnectionState.Open Then Throw New InvalidOperationException("ColumnExists requires an open and available Connection.  The connection's current state is " & connection.State.ToString())

            Using command As SqlCommand = connection.CreateCommand
                command.CommandType = CommandType.Text
                command.CommandText = "SELECT 1 FROM Information_Schema.Columns WHERE TABLE_NAME = @tableName AND COLUMN_NAME = @columnName"
                command.Parameters.AddWithValue("tableName", tableName)
                command.Parameters.AddWithValue("columnName", columnName)

                Dim result As Object = command.ExecuteScalar()
                Return Not result Is Nothing

            End Using

        End Function

        ''' <summary>
        ''' True only when the column holds characters and its current maximum length is shorter
        ''' than columnLength. Non-character columns have a NULL length and max types report -1, so
        ''' both fail the &gt; 0 test. Example: nvarchar(50) with columnLength 100 gives True, with
        ''' 50 gives False, and nvarchar(max) gives False.
        ''' </summary>
        Private Shared Function CharColumnLengthIncreasing(ByRef connection As SqlConnection, tableName As String, columnName As String, columnLength As Integer) As Boolean
            If String.IsNullOrEmpty(tableName) Then Throw New ArgumentException("Invalid table name")
            If String.IsNullOrEmpty(columnName) Then Throw New ArgumentException("Invalid column name")
            If connection Is Nothing Then Throw New ArgumentNullException("connection")
            If Not connection.State = ConnectionState.Open Then Throw New InvalidOperationException("CharColumnLengthIncreasing requires an open and available Connection.  The connection's current state is " & connection.State.ToString())

            Using command As SqlCommand = connection.CreateCommand
                command.CommandType = CommandType.Text
                command.CommandText = "SELECT 1 FROM Information_Schema.Columns WHERE TABLE_NAME = @tableName AND COLUMN_NAME = @columnName AND CHARACTER_MAXIMUM_LENGTH > 0 AND CHARACTER_MAXIMUM_LENGTH < @columnLength"
                command.Parameters.AddWithValue("tableName", tableName)
                command.Parameters.AddWithValue("columnName", columnName)
                command.Parameters.AddWithValue("columnLength", columnLength)

                Dim result As Object = command.ExecuteScalar()
                Return Not result Is Nothing

            End Using

        End Function

#End Region

#Region " Protocol Manager Methods "

        ''' <summary>
        ''' Passes the stored connection string, the _ProtocolDataInstance field and the flag to the
        ''' overload that takes all three, and returns that overload's Integer result.
        ''' </summary>
        Public Function InitializeDatabaseProtocolStructure(Optional checkModifications As Boolean = False) As Integer Implements IDataInstance.InitializeDatabaseProtocolStructure

            Dim connString As String = _sqlDatabaseInformation.ConnectionString
            Return InitializeDatabaseProtocolStructure(connString, _ProtocolDataInstance, checkModifications)

        End Function

#End Region

#End Region

    End Class

End Namespace
