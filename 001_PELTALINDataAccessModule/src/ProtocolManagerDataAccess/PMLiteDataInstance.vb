' Loads tables of methods, attributes, protocols, projects, organizations, references and lookups
' from a SQL Server Compact database into one typed PMDataSet, and writes edits to them back. The
' constructor fills 25 tables through adapters built by SqlCeDataAdapters on one open connection.
' Callers then edit rows through DataSet and call UpdateEntireDataset, UpdateMethod or
' UpdateProtocol. Each of these opens its own connection and sends deletions first, inside one
' SqlCeTransaction, and accepts the dataset changes only after the commit. The name and type
' helpers turn method and attribute rows into table names and column type strings. Most members
' log failures through ExceptionHandling and return Nothing or False instead of throwing.
Imports System.Reflection
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule

Namespace ProtocolManagerDataAccess
    ''' <summary>
    ''' Holds one in-memory copy of the database. All reads and writes go through the single
    ''' _dataset, so an edit is only persisted when one of the update methods sends the table it
    ''' belongs to.
    ''' </summary>
    Public Class PMLiteDataInstance
        Implements IPMDataInstance

        ''' <summary>
        ''' Source of the connection string. FillDataset, every update method and ConnectionString
        ''' read it, and each opens a new connection from it instead of keeping one open.
        ''' </summary>
        Protected _sqlDatabaseInformation As IDatabaseInfoObject

        ''' <summary>
        ''' Shared by every member. The constructor creates and fills it, the DataSet setter can
        ''' replace it, and the update methods send its pending row changes to the database.
        ''' </summary>
        Protected _dataset As PMDataSet

        ''' <summary>
        ''' If FillDataset fails it logs the error itself and does not rethrow. The instance is
        ''' still built then, with whatever tables were filled before the failure, so callers cannot
        ''' tell a partial load from the result of the constructor.
        ''' </summary>
        Public Sub New(ByVal SqlDatabaseInformation As IDatabaseInfoObject)
            Try
                _sqlDatabaseInformation = SqlDatabaseInformation

                _dataset = New PMDataSet

                ' Must come after _dataset is created, because every Fill below writes into its
                ' tables.
                FillDataset()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Builds one adapter per table and fills the table from it, all on a single connection
        ''' that the Using block closes. The tables are filled one after another. If one Fill
        ''' throws, the tables before it keep their rows, the rest stay empty, and the error is only
        ''' logged.
        ''' </summary>
        Private Sub FillDataset()
            Try
                ' The connection is opened before any adapter fills, so each Fill reuses it
                ' instead of opening and closing its own.
                Using myConnection As New SqlCeConnection(_sqlDatabaseInformation.ConnectionString)
                    ' Open SQLConnection.
                    myConnection.Open()

                    Dim contactAdapter As SqlCeDataAdapter
                    ' Every adapter comes from the same factory, keyed by its AdapterType and
                    ' bound to this connection. The command text for each table lives in
                    ' SqlCeDataAdapters, not here.
                    contactAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_Contact, myConnection)

                    Dim dlAdapter As SqlCeDataAdapter
                    dlAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_DataLevel, myConnection)

                    Dim dtAdapter As SqlCeDataAdapter
                    dtAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_DataType, myConnection)

                    Dim sAdapter As SqlCeDataAdapter
                    sAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_Shape, myConnection)

                    Dim unitAdapter As SqlCeDataAdapter
                    unitAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_Unit, myConnection)

                    Dim methodAdapter As SqlCeDataAdapter
                    methodAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Method, myConnection)

                    Dim methodAttributeAdapter As SqlCeDataAdapter
                    methodAttributeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodAttribute, myConnection)

                    Dim methodAttributeCodeAdapter As SqlCeDataAdapter
                    methodAttributeCodeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodAttributeCode, myConnection)

                    Dim methodVersionAdapter As SqlCeDataAdapter
                    methodVersionAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodVersion, myConnection)

                    Dim mmMethodRefAdapter As SqlCeDataAdapter
                    mmMethodRefAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Method_Reference, myConnection)

                    Dim mmOrgMethodAdapter As SqlCeDataAdapter
                    mmOrgMethodAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Organization_Method, myConnection)

                    Dim mmProjectProtocolAdapter As SqlCeDataAdapter
                    mmProjectProtocolAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Project_Protocol, myConnection)

                    Dim mmProtocolMethodAdapter As SqlCeDataAdapter
                    mmProtocolMethodAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Protocol_Method, myConnection)

                    Dim orgDetlAdapter As SqlCeDataAdapter
                    orgDetlAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Organization, myConnection)

                    Dim orgGroupAdapter As SqlCeDataAdapter
                    orgGroupAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.OrganizationGroup, myConnection)

                    Dim programAdapter As SqlCeDataAdapter
                    programAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Program, myConnection)

                    Dim projectAdapter As SqlCeDataAdapter
                    projectAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Project, myConnection)

                    Dim protocolAdapter As SqlCeDataAdapter
                    protocolAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Protocol, myConnection)

                    Dim protocolVersionAdapter As SqlCeDataAdapter
                    protocolVersionAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProtocolVersion, myConnection)

                    Dim refBookAdapter As SqlCeDataAdapter
                    refBookAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_Book, myConnection)

                    Dim refJournalAdapter As SqlCeDataAdapter
                    refJournalAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_Journal, myConnection)

                    Dim refWebAdapter As SqlCeDataAdapter
                    refWebAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_WebSite, myConnection)

                    Dim sampleAttributeAdapter As SqlCeDataAdapter
                    sampleAttributeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleAttribute, myConnection)

                    Dim sampleAttributeCodeAdapter As SqlCeDataAdapter
                    sampleAttributeCodeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleAttributeCode, myConnection)

                    Dim schemaAdapter As SqlCeDataAdapter
                    schemaAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Schema_Version, myConnection)

                    ' Each table is filled by the adapter of the same AdapterType. Adding a table
                    ' to PMDataSet means adding both a CreateDataAdapter call above and a Fill
                    ' here, and also the matching Update calls in the update methods.
                    contactAdapter.Fill(_dataset.LU_Contact)
                    dlAdapter.Fill(_dataset.LU_DataLevel)
                    dtAdapter.Fill(_dataset.LU_DataType)
                    sAdapter.Fill(_dataset.LU_Shape)
                    unitAdapter.Fill(_dataset.LU_Unit)
                    methodAdapter.Fill(_dataset.Method)
                    methodAttributeAdapter.Fill(_dataset.MethodAttribute)
                    methodAttributeCodeAdapter.Fill(_dataset.MethodAttributeCode)
                    methodVersionAdapter.Fill(_dataset.MethodVersion)
                    mmMethodRefAdapter.Fill(_dataset.MM_Method_Reference)
                    mmOrgMethodAdapter.Fill(_dataset.MM_Organization_Method)
                    mmProjectProtocolAdapter.Fill(_dataset.MM_Project_Protocol)
                    mmProtocolMethodAdapter.Fill(_dataset.MM_Protocol_Method)
                    orgDetlAdapter.Fill(_dataset.Organization)
                    orgGroupAdapter.Fill(_dataset.OrganizationGroup)
                    programAdapter.Fill(_dataset.Program)
                    projectAdapter.Fill(_dataset.Project)
                    protocolAdapter.Fill(_dataset.Protocol)
                    protocolVersionAdapter.Fill(_dataset.ProtocolVersion)
                    refBookAdapter.Fill(_dataset.Reference_Book)
                    refJournalAdapter.Fill(_dataset.Reference_Journal)
                    refWebAdapter.Fill(_dataset.Reference_WebSite)
                    sampleAttributeAdapter.Fill(_dataset.SampleAttribute)
                    sampleAttributeCodeAdapter.Fill(_dataset.SampleAttributeCode)
                    schemaAdapter.Fill(_dataset.Schema_Version)

                End Using

            Catch ex As Exception
                ' Swallowed after logging, so the constructor carries on with a partly filled
                ' dataset rather than failing.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Setting this replaces the dataset that all update methods read from. UpdateMethod reads
        ''' through this property, and the other methods read the field directly, so both see the
        ''' same object.
        ''' </summary>
        Public Property DataSet() As PMDataSet Implements IPMDataInstance.DataSet
            Get
                Try
                    Return _dataset
                Catch ex As Exception
                    ExceptionHandling.LogExceptionInFunction(ex, False)
                End Try
                Return Nothing
            End Get
            Set(value As PMDataSet)
                Try
                    _dataset = value
                Catch ex As Exception
                    ExceptionHandling.LogExceptionInFunction(ex, False)
                End Try
            End Set
        End Property

        ''' <summary>
        ''' Read from the database information object on each call. A failure there is logged and
        ''' Nothing is returned.
        ''' </summary>
        Public ReadOnly Property ConnectionString As String Implements IPMDataInstance.ConnectionString
            Get
                Try
                    Return _sqlDatabaseInformation.ConnectionString
                Catch ex As Exception
                    ExceptionHandling.LogExceptionInFunction(ex, False)
                End Try
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Derives a table name from the method name by replacing dashes with underscores, removing
        ''' spaces, replacing "(" with "_", removing ")" and appending "_Sample". Example: "pH
        ''' (Field)-Test" becomes "pH (Field)_Test", then "pH(Field)_Test", then "pH_Field)_Test",
        ''' then "pH_Field_Test", giving "pH_Field_Test_Sample". If reading the name throws, Nothing
        ''' is returned after logging.
        ''' </summary>
        Public Function GetDataBaseSampleTableName(ByVal methodRow As PMDataSet.MethodRow) As String Implements IPMDataInstance.GetDataBaseSampleTableName
            Dim returnStr As String = Nothing
            Try
                ' The replacements run in this order, so a space before "(" is removed before "("
                ' turns into "_", giving one underscore rather than two.
                returnStr = methodRow.Method_Name.Replace("-", "_").Replace(" ", "").Replace("(", "_").Replace(")", "") & "_Sample"
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return returnStr
        End Function

        ''' <summary>
        ''' Same name transform as GetDataBaseSampleTableName with "_Attribute" appended. Example:
        ''' "Grab Sample" gives "GrabSample_Attribute". Both methods must keep the same transform,
        ''' or the two table names for one method drift apart.
        ''' </summary>
        Public Function GetDataBaseAttributeTableName(ByVal methodRow As PMDataSet.MethodRow) As String Implements IPMDataInstance.GetDataBaseAttributeTableName
            Dim returnStr As String = Nothing
            Try
                returnStr = methodRow.Method_Name.Replace("-", "_").Replace(" ", "").Replace("(", "_").Replace(")", "") & "_Attribute"
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return returnStr
        End Function

        ''' <summary>
        ''' Passes the stored value length only when the column is not null. Otherwise the optional
        ''' length of 0 applies, which only matters for the case that builds an NVARCHAR with a
        ''' length. An unsupported data type GUID throws out of this method, because there is no
        ''' handler here.
        ''' </summary>
        Public Function GetDatabaseMethodAttributeDefinition(ByVal methodRow As PMDataSet.MethodAttributeRow) As String Implements IPMDataInstance.GetDatabaseMethodAttributeDefinition
            If Not methodRow.IsMethodAtt_Value_LengthNull Then
                Return GetDatabaseFieldDefinition(methodRow.MethodAtt_DataType_GUID, methodRow.MethodAtt_Value_Length)
            Else
                Return GetDatabaseFieldDefinition(methodRow.MethodAtt_DataType_GUID)
            End If
        End Function

        ''' <summary>
        ''' Mirrors GetDatabaseMethodAttributeDefinition for sample attribute rows: a non-null
        ''' length is passed on, and a null length falls back to the default of 0. Unsupported type
        ''' GUIDs throw to the caller.
        ''' </summary>
        Public Function GetDatabaseSampleAttributeDefinition(ByVal sampleRow As PMDataSet.SampleAttributeRow) As String Implements IPMDataInstance.GetDatabaseSampleAttributeDefinition
            If Not sampleRow.IsSampleAtt_Value_LengthNull Then
                Return GetDatabaseFieldDefinition(sampleRow.SampleAtt_DataType_GUID, sampleRow.SampleAtt_Value_Length)
            Else
                Return GetDatabaseFieldDefinition(sampleRow.SampleAtt_DataType_GUID)
            End If
        End Function

        ''' <summary>
        ''' Maps a data type GUID to a bracketed SQL column type string. Guid values are compared by
        ''' value, so the upper- and lower-case hex in the literals makes no difference. Two GUIDs
        ''' give [UNIQUEIDENTIFIER], and two can give [NVARCHAR](4000). Any GUID not listed throws,
        ''' so a new data type needs a case here before attributes of that type can be defined.
        ''' </summary>
        Private Function GetDatabaseFieldDefinition(ByVal guid As Guid, Optional ByVal length As Integer = 0) As String
            Dim returnStr As String = ""
            ' Each case builds a new Guid from its literal when it is evaluated. A malformed
            ' literal would throw FormatException at run time, not at compile time.
            Select Case guid
                Case New Guid("5a0dc27b-59d1-4488-9d34-04d52c158c9a")
                    returnStr = "[UNIQUEIDENTIFIER]"
                Case New Guid("80859F74-8B8D-4D47-9110-BF154E06F5F1")
                    returnStr = "[UNIQUEIDENTIFIER]"
                Case New Guid("429a3dd5-ffc9-48a9-9598-0a6abbc37e1c")
                    returnStr = "[BIT]"
                Case New Guid("be1d33d1-3df7-42e3-9bba-54d0e7d92ca8")
                    returnStr = "[BIGINT]"
                Case New Guid("D3BFEB32-F487-4912-A02C-700AFE579F45")
                    returnStr = "[DATETIME]"
                Case New Guid("6D218207-F099-4061-B051-6E30108F0E70")
                    returnStr = "[INTEGER]"
                Case New Guid("575c7c4c-a734-4fb7-bc5b-84344741b9f2")
                    ' Only this case uses length. Example: 50 gives "[NVARCHAR](50)", while 0 (a
                    ' null length from the callers) or any negative value gives
                    ' "[NVARCHAR](4000)".
                    If length > 0 Then
                        returnStr = String.Format("[NVARCHAR]({0})", length)
                    Else
                        returnStr = "[NVARCHAR](4000)"
                    End If
                Case New Guid("8afa371f-6e79-44e2-aa53-a07d8c4e4bc9")
                    returnStr = "[FLOAT]"
                ' Returns "[NVARCHAR](4000)" whatever length is passed, unlike the case above.
                Case New Guid("c9bfcc8a-a245-433d-9476-dc1a67843197")
                    returnStr = "[NVARCHAR](4000)"
                Case Else
                    ' Callers do not catch this, so it reaches whoever asked for the column
                    ' definition.
                    Throw New Exception("This Attribute Type is not supported")
            End Select
            Return returnStr

        End Function

        ''' <summary>
        ''' Sends every pending change in all 25 tables in one transaction. Deletions from tables
        ''' that hold a method ID go first, then each table in parent-to-child order. Returns False
        ''' without touching the database when nothing has changed, so False means either "nothing
        ''' to save" or "failed".
        ''' </summary>
        Public Function UpdateEntireDataset() As Boolean Implements IPMDataInstance.UpdateEntireDataset
            ' HasChanges covers added, modified and deleted rows in any table of the dataset.
            If _dataset.HasChanges Then
                Try
                    ' A new connection for this save. The adapters below are bound to it before it
                    ' is opened.
                    Using myConnection As New SqlCeConnection(_sqlDatabaseInformation.ConnectionString)
                        'Obviously there is a need for data adapters

                        'This version uses the SQLCeDataAdapters class to create the
                        'data adapters instead of doing it manually
                        'First create all of the SqlCeDataAdapters that will be needed
                        Dim schemaAdapter As SqlCeDataAdapter
                        ' Built in the order the tables are later written, using the same factory
                        ' as FillDataset so the insert, update and delete commands match the
                        ' loaded columns.
                        schemaAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Schema_Version, myConnection)
                        Dim contactAdapter As SqlCeDataAdapter
                        contactAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_Contact, myConnection)
                        Dim datalevelAdapter As SqlCeDataAdapter
                        datalevelAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_DataLevel, myConnection)
                        Dim dataTypeAdapter As SqlCeDataAdapter
                        dataTypeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_DataType, myConnection)
                        Dim shapeAdapter As SqlCeDataAdapter
                        shapeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_Shape, myConnection)
                        Dim unitAdapter As SqlCeDataAdapter
                        unitAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_Unit, myConnection)
                        Dim programAdapter As SqlCeDataAdapter
                        programAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Program, myConnection)
                        Dim projectAdapter As SqlCeDataAdapter
                        projectAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Project, myConnection)
                        Dim protocolAdapter As SqlCeDataAdapter
                        protocolAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Protocol, myConnection)
                        Dim methodAdapter As SqlCeDataAdapter
                        methodAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Method, myConnection)
                        Dim methodAttributeAdapter As SqlCeDataAdapter
                        methodAttributeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodAttribute, myConnection)
                        Dim methodAttributeCodeAdapter As SqlCeDataAdapter
                        methodAttributeCodeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodAttributeCode, myConnection)
                        Dim sampleAttributeAdapter As SqlCeDataAdapter
                        sampleAttributeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleAttribute, myConnection)
                        Dim sampleAttributeCodeAdapter As SqlCeDataAdapter
                        sampleAttributeCodeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleAttributeCode, myConnection)
                        Dim orgGroupAdapter As SqlCeDataAdapter
                        orgGroupAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.OrganizationGroup, myConnection)
                        Dim orgAdapter As SqlCeDataAdapter
                        orgAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Organization, myConnection)
                        Dim refBookAdapter As SqlCeDataAdapter
                        refBookAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_Book, myConnection)
                        Dim refJournalAdapter As SqlCeDataAdapter
                        refJournalAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_Journal, myConnection)
                        Dim refWebAdapter As SqlCeDataAdapter
                        refWebAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_WebSite, myConnection)
                        Dim methodVersionAdapter As SqlCeDataAdapter
                        methodVersionAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodVersion, myConnection)
                        Dim protocolVersionAdapter As SqlCeDataAdapter
                        protocolVersionAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProtocolVersion, myConnection)
                        Dim mmMethodRefAdapter As SqlCeDataAdapter
                        mmMethodRefAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Method_Reference, myConnection)
                        Dim mmOrgMethodAdapter As SqlCeDataAdapter
                        mmOrgMethodAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Organization_Method, myConnection)
                        Dim mmProjectProtocolAdapter As SqlCeDataAdapter
                        mmProjectProtocolAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Project_Protocol, myConnection)
                        Dim mmProtocolMethodAdapter As SqlCeDataAdapter
                        mmProtocolMethodAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Protocol_Method, myConnection)

                        ' Open SQLConnection.
                        myConnection.Open()
                        ' Each adapter is handed this transaction before any Update runs, so the
                        ' Commit or Rollback below covers the writes made through them. An adapter
                        ' created without a SetAdapterTransactions call here would not be covered
                        ' by it.
                        Using myTransaction As SqlCeTransaction = myConnection.BeginTransaction
                            SqlCeTools.SetAdapterTransactions(schemaAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(contactAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(datalevelAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(dataTypeAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(shapeAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(unitAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(programAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(projectAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(protocolAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(methodAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(methodAttributeAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(methodAttributeCodeAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(sampleAttributeAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(sampleAttributeCodeAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(orgGroupAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(orgAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(refBookAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(refJournalAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(refWebAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(methodVersionAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(protocolVersionAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(mmMethodRefAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(mmOrgMethodAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(mmProjectProtocolAdapter, myTransaction)
                            SqlCeTools.SetAdapterTransactions(mmProtocolMethodAdapter, myTransaction)

                            ' Make the updates.
                            Try
                                ' Deleted rows of the tables that hold a method ID go first, codes
                                ' before their attributes, so no method is deleted while rows still
                                ' refer to it.
                                mmMethodRefAdapter.Update(_dataset.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                ' Each Update on an array of deleted rows accepts those rows once
                                ' they are sent, which removes them from the table. The full-table
                                ' Update calls below therefore do not send these deletes a second
                                ' time.
                                methodVersionAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                mmOrgMethodAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                mmProtocolMethodAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                sampleAttributeCodeAdapter.Update(_dataset.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                sampleAttributeAdapter.Update(_dataset.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                methodAttributeCodeAdapter.Update(_dataset.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                methodAttributeAdapter.Update(_dataset.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                ' The remaining changes are written parents first. Schema version
                                ' and lookups go first, then program, project, protocol and method,
                                ' then the method children and link tables. Each Update sends the
                                ' remaining inserts, updates and deletes for its table in one call.
                                schemaAdapter.Update(_dataset.Schema_Version)
                                contactAdapter.Update(_dataset.LU_Contact)
                                datalevelAdapter.Update(_dataset.LU_DataLevel)
                                dataTypeAdapter.Update(_dataset.LU_DataType)
                                shapeAdapter.Update(_dataset.LU_Shape)
                                unitAdapter.Update(_dataset.LU_Unit)
                                programAdapter.Update(_dataset.Program)
                                projectAdapter.Update(_dataset.Project)
                                protocolAdapter.Update(_dataset.Protocol)
                                ' Method rows are written before any table that stores a method
                                ' ID, so new methods exist in the database before their children
                                ' are sent.
                                methodAdapter.Update(_dataset.Method)

                                ' Compares the running application's assembly name with
                                ' "ProtocolManager". For any other application, method and
                                ' attribute IDs are read back from the database and copied into
                                ' the child rows before those rows are sent. Inside
                                ' ProtocolManager the child rows are sent with the IDs they
                                ' already hold.
                                If Not My.Application.Info.AssemblyName.Equals("ProtocolManager") Then
                                    ' Reloads the method rows after their Update, so each row
                                    ' carries the Method_ID stored in the database for its
                                    ' Method_GUID.
                                    methodAdapter.Fill(_dataset.Method)

                                    'Add new ID's to the other tables
                                    For Each methodRow As PMDataSet.MethodRow In _dataset.Method
                                        For Each methodAttRow As PMDataSet.MethodAttributeRow In _dataset.MethodAttribute
                                            If methodAttRow.MethodAtt_Method_GUID = methodRow.Method_GUID Then
                                                methodAttRow.MethodAtt_Method_ID = methodRow.Method_ID
                                            End If
                                        Next
                                        For Each sampleAttRow As PMDataSet.SampleAttributeRow In _dataset.SampleAttribute
                                            If sampleAttRow.SampleAtt_Method_GUID = methodRow.Method_GUID Then
                                                sampleAttRow.SampleAtt_Method_ID = methodRow.Method_ID
                                            End If
                                        Next
                                        For Each methodRefRow As PMDataSet.MM_Method_ReferenceRow In _dataset.MM_Method_Reference
                                            If methodRefRow.MM_Method_GUID = methodRow.Method_GUID Then
                                                methodRefRow.MM_Method_ID = methodRow.Method_ID
                                            End If
                                        Next
                                        For Each mmProtocolMethodRow As PMDataSet.MM_Protocol_MethodRow In _dataset.MM_Protocol_Method
                                            If mmProtocolMethodRow.MM_Method_GUID = methodRow.Method_GUID Then
                                                mmProtocolMethodRow.MM_Method_ID = methodRow.Method_ID
                                            End If
                                        Next
                                        For Each mmOrgMethodRow As PMDataSet.MM_Organization_MethodRow In _dataset.MM_Organization_Method
                                            If mmOrgMethodRow.MM_Method_GUID = methodRow.Method_GUID Then
                                                mmOrgMethodRow.MM_Method_ID = methodRow.Method_ID
                                            End If
                                        Next
                                        ' Method versions get their method ID here, before
                                        ' methodVersionAdapter.Update runs further down.
                                        For Each methodVersionRow As PMDataSet.MethodVersionRow In _dataset.MethodVersion
                                            If methodVersionRow.MethodVersion_Method_GUID = methodRow.Method_GUID Then
                                                methodVersionRow.MethodVersion_Method_ID = methodRow.Method_ID
                                            End If
                                        Next
                                    Next

                                    ' Attributes must be written before their codes. The Fill that
                                    ' follows reloads the attribute rows so MethodAtt_ID holds the
                                    ' database value used to link the codes.
                                    methodAttributeAdapter.Update(_dataset.MethodAttribute)
                                    methodAttributeAdapter.Fill(_dataset.MethodAttribute)
                                    ' Matches each code row to its attribute by GUID and copies
                                    ' the reloaded MethodAtt_ID into it. Code rows with no
                                    ' matching attribute GUID keep the ID they had.
                                    For Each methodAttributeRow As PMDataSet.MethodAttributeRow In _dataset.MethodAttribute
                                        For Each methodAttributeCodeRow As PMDataSet.MethodAttributeCodeRow In _dataset.MethodAttributeCode
                                            If methodAttributeRow.MethodAtt_GUID = methodAttributeCodeRow.MethodAttributeCode_MethodAttribute_GUID Then
                                                methodAttributeCodeRow.MethodAttributeCode_MethodAttribute_ID = methodAttributeRow.MethodAtt_ID
                                            End If
                                        Next
                                    Next
                                    ' Sent only after every code row has its attribute ID set by
                                    ' the loop above.
                                    methodAttributeCodeAdapter.Update(_dataset.MethodAttributeCode)
                                    ' Same write, reload and link sequence as for method
                                    ' attributes, so the sample attribute codes sent below carry
                                    ' the database SampleAtt_ID.
                                    sampleAttributeAdapter.Update(_dataset.SampleAttribute)
                                    sampleAttributeAdapter.Fill(_dataset.SampleAttribute)
                                    ' Links code rows to sample attributes by GUID, as the method
                                    ' attribute loop above does.
                                    For Each sampleAttributeRow As PMDataSet.SampleAttributeRow In _dataset.SampleAttribute
                                        For Each sampleAttributeCodeRow As PMDataSet.SampleAttributeCodeRow In _dataset.SampleAttributeCode
                                            If sampleAttributeRow.SampleAtt_GUID = sampleAttributeCodeRow.SampleAttributeCode_SampleAttribute_GUID Then
                                                sampleAttributeCodeRow.SampleAttributeCode_SampleAttribute_ID = sampleAttributeRow.SampleAtt_ID
                                            End If
                                        Next
                                    Next
                                Else
                                    ' Same write order as the other branch, attributes before
                                    ' codes, but with no reload and no ID copy.
                                    methodAttributeAdapter.Update(_dataset.MethodAttribute)
                                    methodAttributeCodeAdapter.Update(_dataset.MethodAttributeCode)
                                    sampleAttributeAdapter.Update(_dataset.SampleAttribute)
                                End If

                                ' Sent after the branch in both cases, so sample attribute codes
                                ' always follow their attributes.
                                sampleAttributeCodeAdapter.Update(_dataset.SampleAttributeCode)
                                orgGroupAdapter.Update(_dataset.OrganizationGroup)
                                orgAdapter.Update(_dataset.Organization)
                                refBookAdapter.Update(_dataset.Reference_Book)
                                refJournalAdapter.Update(_dataset.Reference_Journal)
                                refWebAdapter.Update(_dataset.Reference_WebSite)
                                ' Version and link tables come last, after methods, protocols,
                                ' projects, organizations and references, so the rows they refer
                                ' to already exist when their inserts run.
                                methodVersionAdapter.Update(_dataset.MethodVersion)
                                protocolVersionAdapter.Update(_dataset.ProtocolVersion)
                                mmMethodRefAdapter.Update(_dataset.MM_Method_Reference)
                                mmOrgMethodAdapter.Update(_dataset.MM_Organization_Method)
                                mmProjectProtocolAdapter.Update(_dataset.MM_Project_Protocol)
                                mmProtocolMethodAdapter.Update(_dataset.MM_Protocol_Method)

                                ' Commit the transaction.
                                myTransaction.Commit()
                                ' Accepted only after a successful commit. If Commit throws, the
                                ' dataset keeps its pending changes for the rows not yet accepted
                                ' by their Update call.
                                _dataset.AcceptChanges()
                            Catch ex As Exception
                                ' Rollback the transaction. 
                                myTransaction.Rollback()
                                ' Any exception from the updates, the refills or the commit ends
                                ' here. The transaction is rolled back and False is returned, but
                                ' rows already accepted by their Update call stay accepted in the
                                ' dataset.
                                ExceptionHandling.LogExceptionInFunction(ex, False)
                                Return False
                            End Try
                        End Using
                    End Using
                    ' True is returned once the transaction has committed. A failure inside the
                    ' transaction is rolled back and logged by the inner handler, which returns False.
                    Return True
                Catch ex As Exception
                    ExceptionHandling.LogExceptionInFunction(ex, False)
                End Try
            End If
            ' Reached when there were no changes or when an error outside the transaction was
            ' logged.
            Return False
        End Function


        ''' <summary>
        ''' Sends only the method-related tables: methods, their attributes and codes, sample
        ''' attributes and codes, versions, and the method reference, organization and protocol link
        ''' tables. Changes are sent in three passes, deletions, then modifications, then additions.
        ''' Other tables keep their pending changes. No IDs are read back, so added child rows must
        ''' already hold the right parent IDs.
        ''' </summary>
        Public Function UpdateMethod() As Boolean Implements IPMDataInstance.UpdateMethod
            Try
                Using myConnection As New SqlCeConnection(_sqlDatabaseInformation.ConnectionString)
                    'Obviously there is a need for data adapters

                    'This version uses the SQLCeDataAdapters class to create the
                    'data adapters instead of doing it manually
                    'First create all of the SqlCeDataAdapters that will be needed

                    Dim methodAdapter As SqlCeDataAdapter
                    methodAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Method, myConnection)
                    Dim mmMethodRefAdapter As SqlCeDataAdapter
                    mmMethodRefAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Method_Reference, myConnection)
                    Dim mmOrgMethodAdapter As SqlCeDataAdapter
                    mmOrgMethodAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Organization_Method, myConnection)
                    Dim mmProtocolMethodAdapter As SqlCeDataAdapter
                    mmProtocolMethodAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Protocol_Method, myConnection)
                    Dim sampleAttributeAdapter As SqlCeDataAdapter
                    sampleAttributeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleAttribute, myConnection)
                    Dim sampleAttributeCodeAdapter As SqlCeDataAdapter
                    sampleAttributeCodeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleAttributeCode, myConnection)
                    Dim methodAttributeAdapter As SqlCeDataAdapter
                    methodAttributeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodAttribute, myConnection)
                    Dim methodAttributeCodeAdapter As SqlCeDataAdapter
                    methodAttributeCodeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodAttributeCode, myConnection)
                    Dim methodVersionAdapter As SqlCeDataAdapter
                    methodVersionAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodVersion, myConnection)
                    ' Open SQLConnection.
                    myConnection.Open()

                    'assign transactions for the transaction

                    Using myTransaction As SqlCeTransaction = myConnection.BeginTransaction
                        ' Binds each of the nine adapters to the transaction. The tables written
                        ' below are the same nine that are accepted after the commit.
                        SqlCeTools.SetAdapterTransactions(methodAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(mmMethodRefAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(mmOrgMethodAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(mmProtocolMethodAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(sampleAttributeAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(sampleAttributeCodeAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(methodAttributeAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(methodAttributeCodeAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(methodVersionAdapter, myTransaction)
                        Try
                            'Deleted (order is important)
                            'Delete From Method_Ref, samples, attributes
                            mmMethodRefAdapter.Update(DataSet.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            mmMethodRefAdapter.Update(DataSet.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            methodVersionAdapter.Update(DataSet.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            mmOrgMethodAdapter.Update(DataSet.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            mmProtocolMethodAdapter.Update(DataSet.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            sampleAttributeCodeAdapter.Update(DataSet.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            sampleAttributeAdapter.Update(DataSet.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            methodAttributeCodeAdapter.Update(DataSet.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            methodAttributeAdapter.Update(DataSet.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' The method rows are deleted last, after every table that refers to a
                            ' method has sent its deletions.
                            methodAdapter.Update(DataSet.Method.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            ' Modified rows are sent next. The method row is first, so changed
                            ' method data is in place before the child tables that refer to it.
                            methodAdapter.Update(DataSet.Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            sampleAttributeAdapter.Update(DataSet.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            sampleAttributeCodeAdapter.Update(DataSet.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            methodAttributeAdapter.Update(DataSet.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            methodAttributeCodeAdapter.Update(DataSet.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            mmMethodRefAdapter.Update(DataSet.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            methodVersionAdapter.Update(DataSet.MethodVersion.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            mmOrgMethodAdapter.Update(DataSet.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            mmProtocolMethodAdapter.Update(DataSet.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            'Added (order is important)
                            methodAdapter.Update(DataSet.Method.Select(Nothing, Nothing, DataViewRowState.Added))
                            ' New method rows were sent just above, so new child rows that point
                            ' at them find their parent. Attributes are sent before their codes,
                            ' as in the deletion pass.
                            sampleAttributeAdapter.Update(DataSet.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.Added))
                            sampleAttributeCodeAdapter.Update(DataSet.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.Added))
                            methodAttributeAdapter.Update(DataSet.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.Added))
                            methodAttributeCodeAdapter.Update(DataSet.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.Added))
                            ' Link and version rows are added last, after the method and attribute
                            ' inserts.
                            mmMethodRefAdapter.Update(DataSet.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.Added))
                            methodVersionAdapter.Update(DataSet.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Added))
                            mmOrgMethodAdapter.Update(DataSet.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Added))
                            mmProtocolMethodAdapter.Update(DataSet.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Added))

                            ' Commit the transaction.
                            myTransaction.Commit()
                            ' Only these nine tables are accepted after the commit, so changes to
                            ' any other table remain pending for a later UpdateEntireDataset or
                            ' UpdateProtocol.
                            DataSet.Method.AcceptChanges()
                            DataSet.MM_Method_Reference.AcceptChanges()
                            DataSet.MethodVersion.AcceptChanges()
                            DataSet.MM_Organization_Method.AcceptChanges()
                            DataSet.MM_Protocol_Method.AcceptChanges()
                            DataSet.SampleAttribute.AcceptChanges()
                            DataSet.SampleAttributeCode.AcceptChanges()
                            DataSet.MethodAttribute.AcceptChanges()
                            DataSet.MethodAttributeCode.AcceptChanges()
                        Catch ex As Exception
                            ' Rollback the transaction. 
                            myTransaction.Rollback()
                            ' Rows already accepted by their Update call stay accepted after this
                            ' rollback.
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using
                ' As in UpdateEntireDataset, a failure inside the transaction is rolled back,
                ' logged and returns False. Unlike that method there is no HasChanges
                ' check, so the connection and transaction are opened even when nothing is
                ' pending.
                Return True
            Catch ex As Exception
                ' Catches failures outside the transaction, such as opening the connection, and
                ' returns False.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return False
        End Function

        ''' <summary>
        ''' Sends changes for the contact lookup, protocols, protocol versions and the
        ''' project-protocol and protocol-method link tables, in three passes: deletions, then
        ''' modifications, then additions. Other tables are left pending. No IDs are read back, so
        ''' added link rows must already hold their parent IDs.
        ''' </summary>
        Public Function UpdateProtocol() As Boolean Implements IPMDataInstance.UpdateProtocol
            Try
                Using myConnection As New SqlCeConnection(_sqlDatabaseInformation.ConnectionString)
                    'Obviously there is a need for data adapters

                    'This version uses the SQLCeDataAdapters class to create the
                    'data adapters instead of doing it manually
                    'First create all of the SqlCeDataAdapters that will be needed
                    Dim contactAdapter As SqlCeDataAdapter
                    contactAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_Contact, myConnection)
                    Dim protocolAdapter As SqlCeDataAdapter
                    protocolAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Protocol, myConnection)
                    Dim mmProtocolMethodAdapter As SqlCeDataAdapter
                    mmProtocolMethodAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Protocol_Method, myConnection)
                    Dim mmProjProtocolAdapter As SqlCeDataAdapter
                    mmProjProtocolAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Project_Protocol, myConnection)
                    Dim protoVersionAdapter As SqlCeDataAdapter
                    protoVersionAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProtocolVersion, myConnection)

                    ' Open SQLConnection.
                    myConnection.Open()
                    Using myTransaction As SqlCeTransaction = myConnection.BeginTransaction
                        SqlCeTools.SetAdapterTransactions(contactAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(protocolAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(mmProtocolMethodAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(mmProjProtocolAdapter, myTransaction)
                        SqlCeTools.SetAdapterTransactions(protoVersionAdapter, myTransaction)

                        Try
                            'deleted items
                            protoVersionAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' Deletions run from the link and version tables toward protocols and
                            ' contacts, so rows that refer to a protocol are removed before the
                            ' protocol.
                            mmProtocolMethodAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            mmProjProtocolAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            protocolAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' Contacts are deleted last, after the protocol deletions above.
                            contactAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            'modified items
                            contactAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ' Modifications run parents first: contact, protocol, then the link
                            ' tables, then versions.
                            protocolAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            mmProjProtocolAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            mmProtocolMethodAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            protoVersionAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))


                            'added items
                            contactAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Added))
                            ' Added protocols are inserted after added contacts and before the
                            ' link and version rows that may point at them.
                            protocolAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            mmProjProtocolAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            mmProtocolMethodAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Added))
                            protoVersionAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.Added))
                            ' Commit the transaction.
                            myTransaction.Commit()
                            ' Each of the five written tables is accepted only after the commit
                            ' succeeds.
                            _dataset.LU_Contact.AcceptChanges()
                            _dataset.Protocol.AcceptChanges()
                            _dataset.MM_Project_Protocol.AcceptChanges()
                            _dataset.MM_Protocol_Method.AcceptChanges()
                            _dataset.ProtocolVersion.AcceptChanges()
                        Catch ex As Exception
                            ' Rollback the transaction. 
                            myTransaction.Rollback()
                            ' Rolls back every write in this method. The transaction covers only
                            ' the five adapters bound above.
                            ExceptionHandling.LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using
                ' A rolled-back failure is logged inside and returns False, as does an error
                ' outside the transaction.
                Return True
            Catch ex As Exception
                ' Reached on failures before the transaction starts, for example when the
                ' connection cannot be opened.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return False
        End Function

        ''' <summary>
        ''' Ignores this instance's state and returns a fresh instance for the given database. It
        ''' goes through the constructor, so it loads all 25 tables at once and logs load failures
        ''' instead of throwing.
        ''' </summary>
        Public Function CreateNew(ByVal myDatabaseInfoObject As IDatabaseInfoObject) As IPMDataInstance Implements IPMDataInstance.CreateNew
            Return New PMLiteDataInstance(myDatabaseInfoObject)
        End Function
    End Class
End Namespace
