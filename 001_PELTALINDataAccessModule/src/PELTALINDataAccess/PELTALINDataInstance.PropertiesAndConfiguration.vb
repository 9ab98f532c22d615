' Implements IDataInstance for a SQL Server database: it exposes the loaded PELTALINDataSet, a
' protocol data instance, connection details read from _sqlDatabaseInformation and fixed column
' names, and it runs fills, settings writes, stored procedures and usage checks against that
' database. ProtocolDataInstance and DataSet must be assigned before CalculateCbiSumFields or
' DoesMethodHaveData, because both read method rows from ProtocolDataInstance.DataSet and the
' former walks DataSet.SampleEvent. For each sample event, CalculateCbiSumFields takes one adapter
' per fixed method from the lazily built DataTableFactory, reads Sum and NRated from five of them,
' and writes combined totals and means into the sixth before saving it. Many members catch
' exceptions, log them and return a default such as Nothing, False, True or -1 instead of
' throwing.
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports System.Data.SqlClient
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace PELTALINDataAccess

    Partial Public Class PELTALINDataInstance
        Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance

#Region "Private variables"
#End Region

#Region "Public Properties"
        ''' <summary>
        ''' Holds the dataset whose SampleEvent rows drive CalculateCbiSumFields; the setter stores
        ''' whatever it is given, Nothing included, with no checks.
        ''' </summary>
        Public Property DataSet() As PELTALINDataSet Implements IDataInstance.DataSet
            Get
                ' If the getter catches an exception, it ends without a Return, so the caller
                ' receives Nothing; the getters below that wrap their body in Try/Catch follow the
                ' same pattern.
                Try
                    Return _dataset
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As PELTALINDataSet)
                Try
                    _dataset = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property

        Public ReadOnly Property DataInstanceType() As String Implements IDataInstance.DataInstanceType
            Get
                Try
                    ' A fixed tag naming the kind of backend this implementation of IDataInstance
                    ' talks to.
                    Return "SQLServer"
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Supplies the PMDataSet whose Method rows are looked up by GUID in CalculateCbiSumFields
        ''' and DoesMethodHaveData. In CalculateCbiSumFields those lookups sit before its Try block,
        ''' so if this property is Nothing, the NullReferenceException reaches the caller instead of
        ''' being logged.
        ''' </summary>
        Public Property ProtocolDataInstance() As IPMDataInstance Implements IDataInstance.ProtocolDataInstance
            Get
                Try
                    Return _ProtocolDataInstance
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
            Set(ByVal value As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.IPMDataInstance)
                Try
                    _ProtocolDataInstance = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property

#Region "Connection Properties"
        ''' <summary>
        ''' The three connection properties read straight from _sqlDatabaseInformation; if that
        ''' object is Nothing, the access throws, the exception is logged and the property returns
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property DatabaseName() As String Implements IDataInstance.DatabaseName
            Get
                Try
                    Return _sqlDatabaseInformation.DatabaseName
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get

        End Property

        Public ReadOnly Property ServerInstanceName() As String Implements IDataInstance.ServerInstanceName
            Get
                Try
                    Return _sqlDatabaseInformation.ServerName
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property

        Public ReadOnly Property UserID() As String Implements IDataInstance.UserID
            Get
                Try
                    Return _sqlDatabaseInformation.UserID
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property

#End Region


        ''' <summary>
        ''' Creates a SqlTableAdaptorFactory on first read and returns that same instance on every
        ''' later read; CalculateCbiSumFields gets all of its per-method adapters from it.
        ''' </summary>
        Public ReadOnly Property DataTableFactory() As DataTableTableAdapterFactory Implements IDataInstance.DataTableFactory
            Get
                If _dataTableTableAdaptorFactory Is Nothing Then
                    _dataTableTableAdaptorFactory = New SqlTableAdaptorFactory
                End If
                Return _dataTableTableAdaptorFactory
            End Get
        End Property

        Public ReadOnly Property AttributeRowGuidField() As String Implements IDataInstance.AttributeRowGuidField
            Get
                ' These fixed column names must match the database schema; CalculateCbiSumFields
                ' uses SampleDataPrimaryKeyName and AttributeSampleForeignKeyName to link a newly
                ' created attribute row to its sample row.
                Return "AttributeRow_DataRow_GUID"
            End Get
        End Property

        Public ReadOnly Property AttributePrimaryKeyName() As String Implements IDataInstance.AttributePrimaryKeyName
            Get
                Return "AttributeData_DataRow_ID"
            End Get
        End Property
        Public ReadOnly Property AttributeSampleForeignKeyName() As String Implements IDataInstance.AttributeSampleForeignKeyName
            Get
                Return "AttributeData_SampleRow_ID"
            End Get
        End Property

        Public ReadOnly Property SampleDataPrimaryKeyName() As String Implements IDataInstance.SampleDataPrimaryKeyName
            Get
                Return "SampleData_SampleRow_ID"
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Used as the connection source by UpdateSetting, InitializeDatabaseProtocolStructure,
        ''' IsSpeciesGuidInUse and DoesMethodHaveData. If reading _sqlDatabaseInformation throws,
        ''' the exception is logged and the function returns Nothing, so those callers then fail
        ''' when they try to connect.
        ''' </summary>
        Public Function ConnectionString() As String Implements IDataInstance.ConnectionString
            Try
                Return _sqlDatabaseInformation.ConnectionString
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function


        Public Sub FillRegistrationUnitTable(ByRef RegistrationUnitDataTable As PELTALINDataSet.RegistrationUnitDataTable) Implements IDataInstance.FillRegistrationUnitTable
            ' Delegates to the shared overload, passing this instance's own database information.
            FillRegistrationUnitTable(RegistrationUnitDataTable, _sqlDatabaseInformation)
        End Sub

        ''' <summary>
        ''' Shared, so callers holding only an IDatabaseInfoObject can fill the table without
        ''' creating a data instance; any failure, including a bad connection string, is logged
        ''' rather than thrown.
        ''' </summary>
        Public Shared Sub FillRegistrationUnitTable(ByRef RegistrationUnitDataTable As PELTALINDataSet.RegistrationUnitDataTable, _
                                        DatabaseInformation As IDatabaseInfoObject)

            Try
                Dim RegistrationUnitTableAdapter As New PELTALINDataSetTableAdapters.RegistrationUnitTableAdapter

                ' The connection is opened before Fill, so the adapter works on this open
                ' connection, and the Using block disposes of it when the block ends.
                Using dbConnection As New SqlClient.SqlConnection(DatabaseInformation.ConnectionString)
                    RegistrationUnitTableAdapter.Connection = dbConnection
                    ' BeginInit and EndInit bracket the load so the table is filled as a single
                    ' initialisation rather than row by row.
                    RegistrationUnitDataTable.BeginInit()
                    dbConnection.Open()
                    RegistrationUnitTableAdapter.Fill(RegistrationUnitDataTable, Nothing)
                    RegistrationUnitDataTable.EndInit()
                End Using
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' For each sample event, loads up to six method-specific adapters, combines Sum and NRated
        ''' from five of them into three totals (US, OS, PT), each with a count and a mean, and
        ''' saves those totals into the sixth. Events are skipped unless the linked method exists
        ''' and the aroma adapter has data.
        ''' </summary>
        Public Sub CalculateCbiSumFields(Optional ByVal auditingEnabled As Boolean = False) Implements IDataInstance.CalculateCbiSumFields
            ' The adapters are declared outside the loop. Because the method rows are found once,
            ' each adapter variable is either reassigned on every event or stays Nothing for the
            ' whole run.
            Dim SampleAromaDataTable As DataTableTableAdapter = Nothing
            Dim SampleFlavorDataTable As DataTableTableAdapter = Nothing
            Dim SampleAromaASTMDataTable As DataTableTableAdapter = Nothing
            Dim SampleOtherOdorsDataTable As DataTableTableAdapter = Nothing
            Dim SampleOriginalComplexityDataTable As DataTableTableAdapter = Nothing
            Dim SampleComplexityLinkedDataTable As DataTableTableAdapter

            ' Six method rows are found by fixed GUIDs; a GUID that is missing from the protocol
            ' dataset yields Nothing, and that method is then left out of the calculation.
            Dim Method3BAttMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow = _
                ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("d5a6e0fb-e2bf-4227-99f2-b90c34b27af3"))
            Dim Method3BFlavAttMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow = _
                ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("7817ce6d-5d54-42b6-ba36-aa15561d34d4"))
            Dim Method3AASTMAttMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow = _
                ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("12a0b964-b2c4-4a35-95b3-9246a16b4cfa"))
            Dim Method4AttMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow = _
                ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("389a6356-5149-4295-8f08-33d42bf878ca"))
            Dim Method5OrgAttMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow = _
                ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("dbbb2b8b-b74d-4db3-af45-d78a3487f392"))
            Dim Method5AttMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow = _
                ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("10234887-951c-4a78-bfab-5d5969594a62"))


            ' Declared once and reset for each qualifying event at the start of the computation.
            ' Counts are Int16, so a single NRated above 32767 or a combined count past that limit
            ' raises an OverflowException, which is caught and logged at the outer Catch.
            Dim Aroma_Sum As Decimal = 0
            Dim Aroma_Nrated As Int16 = 0
            Dim Flavor_Sum As Decimal = 0
            Dim Flavor_Nrated As Int16 = 0
            Dim AromaASTM_Sum As Decimal = 0
            Dim AromaASTM_Nrated As Int16 = 0
            Dim OtherOdors_Sum As Decimal = 0
            Dim OtherOdors_Nrated As Int16 = 0
            Dim OriginalComplexity_Sum As Decimal = 0
            Dim OriginalComplexity_Nrated As Int16 = 0
            Dim US_Sum As Decimal = 0
            Dim US_Nrated As Int16 = 0
            Dim US_Mean As Decimal = 0
            Dim OS_Sum As Decimal = 0
            Dim OS_Nrated As Int16 = 0
            Dim OS_Mean As Decimal = 0
            Dim PT_Sum As Decimal = 0
            Dim PT_Nrated As Int16 = 0
            Dim PT_Mean As Decimal = 0

            Try
                ' One exception anywhere in an event ends the whole loop: it is logged once,
                ' events already saved stay saved, and later events are not processed.
                For Each SampleEventDataRow As PELTALINDataSet.SampleEventRow In DataSet.SampleEvent.Rows

                    If Method3BAttMethodRow IsNot Nothing Then
                        SampleAromaDataTable = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, _
                                                                Method3BAttMethodRow, _
                                                                SampleEventDataRow, _
                                                                Me)
                    End If

                    If Method3BFlavAttMethodRow IsNot Nothing Then
                        SampleFlavorDataTable = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, _
                                                                Method3BFlavAttMethodRow, _
                                                                SampleEventDataRow, _
                                                                Me)
                    End If

                    If Method3AASTMAttMethodRow IsNot Nothing Then
                        SampleAromaASTMDataTable = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, _
                                                                Method3AASTMAttMethodRow, _
                                                                SampleEventDataRow, _
                                                                Me)
                    End If

                    If Method4AttMethodRow IsNot Nothing Then
                        SampleOtherOdorsDataTable = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, _
                                                                Method4AttMethodRow, _
                                                                SampleEventDataRow, _
                                                                Me)
                    End If

                    If Method5OrgAttMethodRow IsNot Nothing Then
                        SampleOriginalComplexityDataTable = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, _
                                                                Method5OrgAttMethodRow, _
                                                                SampleEventDataRow, _
                                                                Me)
                    End If

                    ' All combining and saving depends on this linked method being present;
                    ' without it the loop only creates adapters and writes nothing.
                    If Method5AttMethodRow IsNot Nothing Then
                        SampleComplexityLinkedDataTable = DataTableFactory.GetDataTableTableAdapter(ProtocolDataInstance, _
                                                                Method5AttMethodRow, _
                                                                SampleEventDataRow, _
                                                                Me)

                        ' Registers the other five adapters with the linked one, keyed by the same
                        ' method GUIDs looked up above; an adapter for a method that was not found
                        ' is passed as Nothing.
                        SampleComplexityLinkedDataTable.AddRelatedDataTableTableAdapter(New Guid("D5A6E0FB-E2BF-4227-99F2-B90C34B27AF3"), SampleAromaDataTable)
                        SampleComplexityLinkedDataTable.AddRelatedDataTableTableAdapter(New Guid("7817CE6D-5D54-42B6-BA36-AA15561D34D4"), SampleFlavorDataTable)
                        SampleComplexityLinkedDataTable.AddRelatedDataTableTableAdapter(New Guid("12A0B964-B2C4-4A35-95B3-9246A16B4CFA"), SampleAromaASTMDataTable)
                        SampleComplexityLinkedDataTable.AddRelatedDataTableTableAdapter(New Guid("389A6356-5149-4295-8F08-33D42BF878CA"), SampleOtherOdorsDataTable)
                        SampleComplexityLinkedDataTable.AddRelatedDataTableTableAdapter(New Guid("DBBB2B8B-B74D-4DB3-AF45-D78A3487F392"), SampleOriginalComplexityDataTable)

                        ' Aroma data is required for an event to be processed; the other four
                        ' sources are optional and contribute zero when absent or empty.
                        If SampleAromaDataTable IsNot Nothing AndAlso SampleAromaDataTable.MethodAttributeDataTable.Rows.Count > 0 Then
                            ' The new totals are computed only when the linked adapter has a
                            ' sample attribute row; otherwise the save at the end of this block
                            ' still runs, but with nothing recalculated.
                            If SampleComplexityLinkedDataTable.SampleAttributeDataTable.Rows.Count > 0 Then

                                ' Reset here so that a source with no data for this event
                                ' contributes zero instead of the previous event's values.
                                Aroma_Sum = 0
                                Aroma_Nrated = 0
                                Flavor_Sum = 0
                                Flavor_Nrated = 0
                                AromaASTM_Sum = 0
                                AromaASTM_Nrated = 0
                                OtherOdors_Sum = 0
                                OtherOdors_Nrated = 0
                                OriginalComplexity_Sum = 0
                                OriginalComplexity_Nrated = 0

                                'Get the required data from each related table and set sum and nrated values
                                If SampleAromaDataTable.MethodAttributeDataTable.Rows.Count > 0 Then
                                    ' Only the first row's Sum and NRated columns are read. A
                                    ' DBNull in either column makes Convert throw
                                    ' InvalidCastException, which ends the loop through the outer
                                    ' Catch.
                                    Aroma_Sum = Convert.ToDecimal(SampleAromaDataTable.MethodAttributeDataTable(0).Item("Sum"))
                                    Aroma_Nrated = Convert.ToInt16(SampleAromaDataTable.MethodAttributeDataTable(0).Item("NRated"))
                                End If

                                If SampleFlavorDataTable IsNot Nothing AndAlso SampleFlavorDataTable.MethodAttributeDataTable.Rows.Count > 0 Then
                                    Flavor_Sum = Convert.ToDecimal(SampleFlavorDataTable.MethodAttributeDataTable(0).Item("Sum"))
                                    Flavor_Nrated = Convert.ToInt16(SampleFlavorDataTable.MethodAttributeDataTable(0).Item("NRated"))
                                End If

                                If SampleAromaASTMDataTable IsNot Nothing AndAlso SampleAromaASTMDataTable.MethodAttributeDataTable.Rows.Count > 0 Then
                                    AromaASTM_Sum = Convert.ToDecimal(SampleAromaASTMDataTable.MethodAttributeDataTable(0).Item("Sum"))
                                    AromaASTM_Nrated = Convert.ToInt16(SampleAromaASTMDataTable.MethodAttributeDataTable(0).Item("NRated"))
                                End If

                                If SampleOtherOdorsDataTable IsNot Nothing AndAlso SampleOtherOdorsDataTable.MethodAttributeDataTable.Rows.Count > 0 Then
                                    OtherOdors_Sum = Convert.ToDecimal(SampleOtherOdorsDataTable.MethodAttributeDataTable(0).Item("Sum"))
                                    OtherOdors_Nrated = Convert.ToInt16(SampleOtherOdorsDataTable.MethodAttributeDataTable(0).Item("NRated"))
                                End If

                                If SampleOriginalComplexityDataTable IsNot Nothing AndAlso SampleOriginalComplexityDataTable.MethodAttributeDataTable.Rows.Count > 0 Then
                                    OriginalComplexity_Sum = Convert.ToDecimal(SampleOriginalComplexityDataTable.MethodAttributeDataTable(0).Item("Sum"))
                                    OriginalComplexity_Nrated = Convert.ToInt16(SampleOriginalComplexityDataTable.MethodAttributeDataTable(0).Item("NRated"))
                                End If

                                ' Worked example: Aroma 12.5/5, Flavor 10/4 and AromaASTM 0/0 give
                                ' US 22.5 over 9; OtherOdors 3/2 and OriginalComplexity 4.5/3 give
                                ' OS 7.5 over 5; PT is then 30 over 14.
                                US_Sum = Aroma_Sum + Flavor_Sum + AromaASTM_Sum
                                US_Nrated = Aroma_Nrated + Flavor_Nrated + AromaASTM_Nrated

                                OS_Sum = OtherOdors_Sum + OriginalComplexity_Sum
                                OS_Nrated = OtherOdors_Nrated + OriginalComplexity_Nrated

                                PT_Sum = US_Sum + OS_Sum
                                PT_Nrated = US_Nrated + OS_Nrated

                                ' Each mean is set only when its own count is above zero, so no
                                ' division is by zero; otherwise it is zero.
                                PT_Mean = 0
                                OS_Mean = 0
                                US_Mean = 0
                                If PT_Nrated > 0 Then
                                    ' The Decimal divided by Int16 gives a Decimal result; for the
                                    ' example above, 30/14 = 2.142857…, US 22.5/9 = 2.5 and OS
                                    ' 7.5/5 = 1.5.
                                    PT_Mean = PT_Sum / PT_Nrated
                                End If
                                If OS_Nrated > 0 Then OS_Mean = OS_Sum / OS_Nrated
                                If US_Nrated > 0 Then US_Mean = US_Sum / US_Nrated


                                Dim SampleComplexityDataRow As DataRow
                                ' The existing first row of the linked table is updated in place;
                                ' if the table is empty, a new row is built instead.
                                Dim methodAttributeRowCount As Integer = SampleComplexityLinkedDataTable.MethodAttributeDataTable.Rows.Count
                                If methodAttributeRowCount > 0 Then
                                    SampleComplexityDataRow = SampleComplexityLinkedDataTable.MethodAttributeDataTable.Rows(0)
                                Else
                                    ' The new row's foreign key is taken from the first sample
                                    ' attribute row's SampleData_SampleRow_ID; DirectCast needs
                                    ' that value to be a boxed Integer and throws otherwise.
                                    Dim SampleDataRowID As Integer = DirectCast(SampleComplexityLinkedDataTable.SampleAttributeDataTable(0).Item( _
                                                                                Me.SampleDataPrimaryKeyName), Integer)
                                    SampleComplexityDataRow = SampleComplexityLinkedDataTable.MethodAttributeDataTable.NewRow()
                                    SampleComplexityDataRow.Item(AttributeSampleForeignKeyName) = SampleDataRowID
                                End If
                                ' Sums are rounded to 2 decimals and means to 3. Math.Round on
                                ' Decimal rounds midpoints to even, so a mean of 2.1425 is stored
                                ' as 2.142; the example's 2.142857… becomes 2.143.
                                SampleComplexityDataRow.Item("US_Sum") = Math.Round(US_Sum, 2)
                                SampleComplexityDataRow.Item("US_Nrated") = US_Nrated
                                SampleComplexityDataRow.Item("US_Mean") = Math.Round(US_Mean, 3)
                                SampleComplexityDataRow.Item("OS_Sum") = Math.Round(OS_Sum, 2)
                                SampleComplexityDataRow.Item("OS_Nrated") = OS_Nrated
                                SampleComplexityDataRow.Item("OS_Mean") = Math.Round(OS_Mean, 3)
                                SampleComplexityDataRow.Item("PT_Sum") = Math.Round(PT_Sum, 2)
                                SampleComplexityDataRow.Item("PT_Nrated") = PT_Nrated
                                SampleComplexityDataRow.Item("PT_Mean") = Math.Round(PT_Mean, 3)

                                ' A new row is added only after every total column has been set;
                                ' an existing row has already been changed in place.
                                If methodAttributeRowCount = 0 Then SampleComplexityLinkedDataTable.MethodAttributeDataTable.Rows.Add(SampleComplexityDataRow)

                            End If

                            ' Saves the linked adapter's tables, passing the caller's auditing
                            ' flag through.
                            If Not SampleComplexityLinkedDataTable Is Nothing Then SampleComplexityLinkedDataTable.updateDataTables(False, auditingEnabled, Nothing)
                        End If
                    End If

                Next
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub


        ''' <summary>
        ''' Updates (or inserts) a setting in the Settings table. 
        ''' </summary>
        ''' <returns>false if insert or update failed</returns>
        Public Function UpdateSetting(ByVal key1 As String, ByVal key2 As String, ByVal key3 As String, ByVal val1 As String, ByVal val2 As String, ByVal val3 As String) As Boolean Implements IDataInstance.UpdateSetting
            ' Stays False unless both the existence check and the write finish without an
            ' exception.
            Dim success As Boolean = False

            Try
                Using cn As New SqlClient.SqlConnection(ConnectionString())
                    cn.Open()
                    Dim match As Boolean = False

                    ' Determine if the specific key1, key2, key3 set exists in database or not.
                    Using cmd As New SqlClient.SqlCommand()
                        With cmd
                            .Connection = cn
                            ' COALESCE replaces NULL with the same marker string on both sides, so
                            ' a Nothing key matches a NULL column; a plain equality test never
                            ' matches NULL. As a result, a key whose text is exactly that marker
                            ' also matches NULL.
                            .CommandText = _
                                "SELECT key1, key2, key3, val1, val2, val3 FROM Settings WHERE " & _
                                "COALESCE(@key1, '-9-9-9-9') = COALESCE(key1, '-9-9-9-9') AND " & _
                                "COALESCE(@key2, '-9-9-9-9') = COALESCE(key2, '-9-9-9-9') AND " & _
                                "COALESCE(@key3, '-9-9-9-9') = COALESCE(key3, '-9-9-9-9')"

                            ' Nothing is mapped to DBNull.Value because ADO.NET sends SQL NULL
                            ' only for DBNull; a parameter whose Value is Nothing is treated as
                            ' not supplied.
                            Dim pKey1 As SqlParameter = .Parameters.Add(New SqlParameter("@key1", SqlDbType.NVarChar))
                            pKey1.Value = If(key1 IsNot Nothing, key1, DBNull.Value)

                            Dim pKey2 As SqlParameter = .Parameters.Add(New SqlParameter("@key2", SqlDbType.NVarChar))
                            pKey2.Value = If(key2 IsNot Nothing, key2, DBNull.Value)

                            Dim pKey3 As SqlParameter = .Parameters.Add(New SqlParameter("@key3", SqlDbType.NVarChar))
                            pKey3.Value = If(key3 IsNot Nothing, key3, DBNull.Value)

                            ' Only whether any row matched matters here. The reader is closed
                            ' before the next command, since a connection cannot run a second
                            ' command while a reader is still open on it.
                            Dim result As SqlDataReader = .ExecuteReader()
                            match = result.HasRows
                            result.Close()
                        End With
                    End Using

                    ' Update or insert name/value combination
                    Using cmd As New SqlClient.SqlCommand()
                        With cmd
                            .Connection = cn
                            ' When the key set exists, every matching row gets the new values;
                            ' otherwise a single new row is inserted with all six values.
                            If match Then
                                .CommandText = _
                                    "UPDATE Settings SET val1 = @val1, val2 = @val2, val3 = @val3 WHERE " & _
                                    "COALESCE(@key1, '-9-9-9-9') = COALESCE(key1, '-9-9-9-9') AND " & _
                                    "COALESCE(@key2, '-9-9-9-9') = COALESCE(key2, '-9-9-9-9') AND " & _
                                    "COALESCE(@key3, '-9-9-9-9') = COALESCE(key3, '-9-9-9-9')"
                            Else
                                .CommandText = _
                                    "INSERT INTO Settings (key1, key2, key3, val1, val2, val3) VALUES (@key1, @key2, @key3, @val1, @val2, @val3)"
                            End If

                            ' The UPDATE and the INSERT both use all six parameters, so the same
                            ' parameter set serves either statement.
                            Dim pKey1 As SqlParameter = .Parameters.Add(New SqlParameter("@key1", SqlDbType.NVarChar))
                            pKey1.Value = If(key1 IsNot Nothing, key1, DBNull.Value)

                            Dim pKey2 As SqlParameter = .Parameters.Add(New SqlParameter("@key2", SqlDbType.NVarChar))
                            pKey2.Value = If(key2 IsNot Nothing, key2, DBNull.Value)

                            Dim pKey3 As SqlParameter = .Parameters.Add(New SqlParameter("@key3", SqlDbType.NVarChar))
                            pKey3.Value = If(key3 IsNot Nothing, key3, DBNull.Value)

                            Dim pVal1 As SqlParameter = .Parameters.Add(New SqlParameter("@val1", SqlDbType.NVarChar))
                            pVal1.Value = If(val1 IsNot Nothing, val1, DBNull.Value)

                            Dim pVal2 As SqlParameter = .Parameters.Add(New SqlParameter("@val2", SqlDbType.NVarChar))
                            pVal2.Value = If(val2 IsNot Nothing, val2, DBNull.Value)

                            Dim pVal3 As SqlParameter = .Parameters.Add(New SqlParameter("@val3", SqlDbType.NVarChar))
                            pVal3.Value = If(val3 IsNot Nothing, val3, DBNull.Value)

                            .ExecuteNonQuery()
                        End With
                    End Using

                    cn.Close()
                End Using

                success = True
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try

            ' Returns False when any step threw, including opening the connection.
            Return success
        End Function

        Public Function InitializeDatabaseProtocolStructure(Optional ByVal checkModifications As Boolean = False) As Integer Implements IDataInstance.InitializeDatabaseProtocolStructure
            ' Runs the same procedure as the shared overload, against this instance's connection
            ' string.
            Return InitializeDatabaseProtocolStructure(ConnectionString())
        End Function

        ''' <summary>
        ''' Runs the stored procedure sp_CreateProcsAndViews and returns its scalar result as an
        ''' Integer, or -1 if any exception occurs. If the procedure returns no rows, ExecuteScalar
        ''' gives Nothing and CInt turns that into 0; a DBNull result makes CInt throw, which leads
        ''' to -1.
        ''' </summary>
        Public Shared Function InitializeDatabaseProtocolStructure(ByVal connectionString As String) As Integer
            Dim result As Integer = 0

            Try
                Using con As New SqlConnection(connectionString)
                con.Open()
                Using cmd As New SqlCommand("[sp_CreateProcsAndViews]", con)
                cmd.CommandType = Data.CommandType.StoredProcedure

                ' The timeout is in seconds, so 6000 allows 100 minutes, against the 30-second
                ' default.
                cmd.CommandTimeout = 6000 ' on a slower computer this process will take longer. over 30 seconds in test system
                result = CInt(cmd.ExecuteScalar())
                cmd.Dispose()
                con.Close()
                End Using
                End Using

                Return result
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
                Return -1
            End Try
        End Function

        Public Function IsSpeciesGuidInUse(ByVal speciesGuid As Guid, ByVal speciesTypeGuid As Guid) As Boolean Implements IDataInstance.IsSpeciesGuidInUse
            Try

                ' The GUID text from Guid.ToString is placed inside quotes as the procedure's
                ' argument; only the species GUID is sent.
                Dim result As Object = DatabaseTools.ExecuteSQLAgainstDatabaseGetResult("EXECUTE [spIsGUIDUsedInDataTables] '" & speciesGuid.ToString() & "'", Me.ConnectionString())
                ' Only a boxed Integer counts as an answer: a value above zero means in use, and
                ' zero or below means not in use.
                If TypeOf result Is Integer Then
                    If CType(result, Integer) > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    ' The exception is caught just below, so the function returns True (treated as
                    ' in use) instead of throwing.
                    Throw New Exception("Failure to determine the usage of the GUID in the data tables.")
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
                ' Any failure, including a result that is not an Integer, returns True, so callers
                ' get "in use" whenever usage cannot be determined.
                Return True
            End Try

        End Function

        Public Function DoesMethodHaveData(ByVal methodRow As PMDataSet.MethodRow) As Boolean Implements IDataInstance.DoesMethodHaveData
            Try
                ' Looks the method up again by its GUID in ProtocolDataInstance rather than using
                ' the passed row's own children. If it is not found, GetSampleAttributeRows is
                ' called on Nothing and the failure goes to the Catch below.
                Dim listOfSampleAttributesInMethod As New List(Of PMDataSet.SampleAttributeRow)(ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(methodRow.Method_GUID).GetSampleAttributeRows())

                For Each sampleAttributeRow As PMDataSet.SampleAttributeRow In listOfSampleAttributesInMethod
                    ' Counts SAMPLEDATA rows joined to the SampleRow whose SampleRow_DataRow_GUID
                    ' equals this attribute's GUID. The first attribute with a positive count
                    ' returns True at once.
                    Dim count As Object = DatabaseTools.ExecuteSQLAgainstDatabaseGetResult("SELECT count(*) FROM SAMPLEDATA sa JOIN SampleRow sr ON sa.SampleData_SampleRow_ID = sr.SampleRow_ID WHERE sr.SampleRow_DataRow_GUID = '" & sampleAttributeRow.SampleAtt_GUID.ToString() & "'", Me.ConnectionString())
                    If TypeOf count Is Integer Then
                        If CType(count, Integer) > 0 Then
                            Return True
                        End If
                    End If
                Next sampleAttributeRow

            Catch ex As Exception
                LogWarning(ex)
                ' The original exception is passed only to LogWarning; the caller receives a new
                ' Exception that carries just this message.
                Throw New Exception("Failure to determine the usage of the Sample Attribute in the data tables.")
            End Try
            ' Reached when no attribute has any rows, including a method that has no sample
            ' attributes at all.
            Return False
        End Function
    End Class
End Namespace
