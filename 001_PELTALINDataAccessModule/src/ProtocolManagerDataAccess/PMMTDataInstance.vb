' Loads every table of a PMDataSet from one SQL Server database, keeps the dataset in memory for
' callers to edit, and writes the pending changes back. The constructor stores the connection
' details and fills all twenty-five tables at once through their table adapters. Each Update
' method opens a fresh connection, enlists the adapters for its set of tables in one transaction,
' and sends deleted, edited and added rows in a fixed table order. It clears change flags only
' after the commit. Helper functions derive per-method sample and attribute table names and the
' SQL column type for an attribute's data type. Most failures are caught, logged and turned into a
' False or Nothing result.
Imports System.Data.SqlClient
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSetTableAdapters
Namespace ProtocolManagerDataAccess

    ''' <summary>
    ''' Holds one PMDataSet for the life of the object, together with the details used to reach its
    ''' database. FillDataset is called only from the constructor, so reads afterwards come from the
    ''' in-memory tables; rows written to the database by anyone else appear only in a new instance.
    ''' The Update methods each cover a different group of tables and clear change flags only on the
    ''' tables they wrote. Changes in other tables stay pending for a later call.
    ''' </summary>
    Public Class PMMTDataInstance
        Implements IPMDataInstance

        ''' <summary>
        ''' Connection details shared by every method. Each Update builds a new SqlConnection from
        ''' its ConnectionString at call time, so replacing this public field redirects the next
        ''' call without refilling the dataset.
        ''' </summary>
        Public _sqlDatabaseInformation As PELTALIN.DataAccessModule.PELTALINDataAccess.IDatabaseInfoObject
        ''' <summary>
        ''' The in-memory tables that every Update method reads its pending changes from and whose
        ''' change flags it clears after a commit. Callers reach it through the DataSet property,
        ''' which can also replace it.
        ''' </summary>
        Protected _dataset As PMDataSet

        ''' <summary>
        ''' Stores the details before FillDataset runs, because FillDataset reads the connection
        ''' string from this field. FillDataset catches its own failures, so a bad connection still
        ''' yields an instance whose tables are empty or partly filled. The Catch here only sees
        ''' failures outside FillDataset, such as building the PMDataSet itself.
        ''' </summary>
        Sub New(ByVal SqlDatabaseInformation As PELTALIN.DataAccessModule.PELTALINDataAccess.IDatabaseInfoObject)

            Try
                _sqlDatabaseInformation = SqlDatabaseInformation
                _dataset = New PMDataSet
                FillDataset()
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try


        End Sub

        ''' <summary>
        ''' One adapter per table, all pointed at one shared connection that is opened once before
        ''' the fills. A table adapter opens and closes a closed connection around each Fill, so
        ''' opening it first keeps all twenty-five reads on a single open connection. The Using
        ''' block closes that connection when the fills end or one of them throws.
        ''' </summary>
        Private Sub FillDataset()

            Try
                Dim LU_ContactTableAdapter As New LU_ContactTableAdapter
                Dim LU_DataLevelTableAdapter As New LU_DataLevelTableAdapter
                Dim LU_DataTypeTableAdapter As New LU_DataTypeTableAdapter
                Dim LU_ShapeTableAdapter As New LU_ShapeTableAdapter
                Dim LU_UnitTableAdapter As New LU_UnitTableAdapter
                Dim MethodTableAdapter As New MethodTableAdapter
                Dim MethodAttributeTableAdapter As New MethodAttributeTableAdapter
                Dim MethodAttributeCodeTableAdapter As New MethodAttributeCodeTableAdapter
                Dim MethodVersionTableAdapter As New MethodVersionTableAdapter
                Dim MM_Method_ReferenceTableAdapter As New MM_Method_ReferenceTableAdapter
                Dim MM_Organization_MethodTableAdapter As New MM_Organization_MethodTableAdapter
                Dim MM_Project_ProtocolTableAdapter As New MM_Project_ProtocolTableAdapter
                Dim MM_Protocol_MethodTableAdapter As New MM_Protocol_MethodTableAdapter
                Dim OrganizationTableAdapter As New OrganizationTableAdapter
                Dim OrganizationGroupTableAdapter As New OrganizationGroupTableAdapter
                Dim ProgramTableAdapter As New ProgramTableAdapter
                Dim ProjectTableAdapter As New ProjectTableAdapter
                Dim ProtocolTableAdapter As New ProtocolTableAdapter
                Dim ProtocolVersionTableAdapter As New ProtocolVersionTableAdapter
                Dim Reference_BookTableAdapter As New Reference_BookTableAdapter
                Dim Reference_JournalTableAdapter As New Reference_JournalTableAdapter
                Dim Reference_WebSiteTableAdapter As New Reference_WebSiteTableAdapter
                Dim SampleAttributeTableAdapter As New SampleAttributeTableAdapter
                Dim SampleAttributeCodeTableAdapter As New SampleAttributeCodeTableAdapter
                Dim Schema_VersionTableAdapter As New Schema_VersionTableAdapter

                ' A Nothing information object or an unusable connection string throws here or at
                ' Open, inside the Try, so every fill is skipped and only the log records why.
                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)

                    ' Assigning the shared connection to each adapter sends every read to the
                    ' database described by _sqlDatabaseInformation, not to any connection the
                    ' adapter would set up on its own.
                    LU_ContactTableAdapter.Connection = myconnection
                    LU_DataLevelTableAdapter.Connection = myconnection
                    LU_DataTypeTableAdapter.Connection = myconnection
                    LU_ShapeTableAdapter.Connection = myconnection
                    LU_UnitTableAdapter.Connection = myconnection
                    MethodTableAdapter.Connection = myconnection
                    MethodAttributeTableAdapter.Connection = myconnection
                    MethodAttributeCodeTableAdapter.Connection = myconnection
                    MethodVersionTableAdapter.Connection = myconnection
                    MM_Method_ReferenceTableAdapter.Connection = myconnection
                    MM_Organization_MethodTableAdapter.Connection = myconnection
                    MM_Project_ProtocolTableAdapter.Connection = myconnection
                    MM_Protocol_MethodTableAdapter.Connection = myconnection
                    OrganizationTableAdapter.Connection = myconnection
                    OrganizationGroupTableAdapter.Connection = myconnection
                    ProgramTableAdapter.Connection = myconnection
                    ProjectTableAdapter.Connection = myconnection
                    ProtocolTableAdapter.Connection = myconnection
                    ProtocolVersionTableAdapter.Connection = myconnection
                    Reference_BookTableAdapter.Connection = myconnection
                    Reference_JournalTableAdapter.Connection = myconnection
                    Reference_WebSiteTableAdapter.Connection = myconnection
                    SampleAttributeTableAdapter.Connection = myconnection
                    SampleAttributeCodeTableAdapter.Connection = myconnection
                    Schema_VersionTableAdapter.Connection = myconnection

                    myconnection.Open()

                    ' The fills run one after another with no transaction. If one throws, the
                    ' tables filled before it keep their rows and the tables after it stay as they
                    ' were, empty when called from the constructor.
                    LU_ContactTableAdapter.Fill(_dataset.LU_Contact)
                    LU_DataLevelTableAdapter.Fill(_dataset.LU_DataLevel)
                    LU_DataTypeTableAdapter.Fill(_dataset.LU_DataType)
                    LU_ShapeTableAdapter.Fill(_dataset.LU_Shape)
                    LU_UnitTableAdapter.Fill(_dataset.LU_Unit)
                    MethodTableAdapter.Fill(_dataset.Method)
                    MethodAttributeTableAdapter.Fill(_dataset.MethodAttribute)
                    MethodAttributeCodeTableAdapter.Fill(_dataset.MethodAttributeCode)
                    MethodVersionTableAdapter.Fill(_dataset.MethodVersion)
                    MM_Method_ReferenceTableAdapter.Fill(_dataset.MM_Method_Reference)
                    MM_Organization_MethodTableAdapter.Fill(_dataset.MM_Organization_Method)
                    MM_Project_ProtocolTableAdapter.Fill(_dataset.MM_Project_Protocol)
                    MM_Protocol_MethodTableAdapter.Fill(_dataset.MM_Protocol_Method)
                    OrganizationTableAdapter.Fill(_dataset.Organization)
                    OrganizationGroupTableAdapter.Fill(_dataset.OrganizationGroup)
                    ProgramTableAdapter.Fill(_dataset.Program)
                    ProjectTableAdapter.Fill(_dataset.Project)
                    ProtocolTableAdapter.Fill(_dataset.Protocol)
                    ProtocolVersionTableAdapter.Fill(_dataset.ProtocolVersion)
                    Reference_BookTableAdapter.Fill(_dataset.Reference_Book)
                    Reference_JournalTableAdapter.Fill(_dataset.Reference_Journal)
                    Reference_WebSiteTableAdapter.Fill(_dataset.Reference_WebSite)
                    SampleAttributeTableAdapter.Fill(_dataset.SampleAttribute)
                    SampleAttributeCodeTableAdapter.Fill(_dataset.SampleAttributeCode)
                    Schema_VersionTableAdapter.Fill(_dataset.Schema_Version)


                End Using
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Hands out the same PMDataSet object the Update methods read, so edits made through it
        ''' are exactly what the next Update writes. Setting a different dataset makes later Updates
        ''' send that dataset's changes through this instance's connection details. The new value is
        ''' not checked.
        ''' </summary>
        Public Property DataSet() As PMDataSet Implements IPMDataInstance.DataSet
            Get
                Try
                    Return _dataset
                Catch ex As Exception

                    LogExceptionInFunction(ex, False)
                End Try

            End Get
            Set(ByVal value As PMDataSet)
                Try
                    _dataset = value
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try

            End Set
        End Property

        ''' <summary>
        ''' This property and the two after it pass values straight through from the information
        ''' object. If reading one throws, for example because the object is Nothing, the error is
        ''' logged and the getter ends without Return, so the caller receives Nothing.
        ''' </summary>
        Public ReadOnly Property DatabaseName() As String
            Get

                Try
                    Return _sqlDatabaseInformation.DatabaseName
                Catch ex As Exception

                    LogExceptionInFunction(ex, False)
                End Try

            End Get
        End Property

        Public ReadOnly Property ServerInstanceName() As String
            Get

                Try
                    Return _sqlDatabaseInformation.ServerName
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try

            End Get
        End Property

        Public ReadOnly Property UserID() As String
            Get

                Try
                    Return _sqlDatabaseInformation.UserID
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try

            End Get
        End Property

        ''' <summary>
        ''' The interface's view of the connection string, read live from the information object. It
        ''' is the same string every Update method uses to build its connection.
        ''' </summary>
        Public ReadOnly Property ConnectionString() As String Implements IPMDataInstance.ConnectionString
            Get

                Try
                    Return _sqlDatabaseInformation.ConnectionString

                Catch ex As Exception
                    LogExceptionInFunction(ex, False)

                End Try


            End Get
        End Property


        ''' <summary>
        ''' Builds the name of a method's sample table by cleaning Method_Name and adding "_Sample".
        ''' Example: "Water Quality (v2)-A" becomes "Water Quality (v2)_A", then
        ''' "WaterQuality(v2)_A", then "WaterQuality_v2)_A", then "WaterQuality_v2_A", and the
        ''' result is "WaterQuality_v2_A_Sample". Characters other than hyphen, space and
        ''' parentheses pass through unchanged.
        ''' </summary>
        Public Function GetDataBaseSampleTableName(ByVal methodRow As PMDataSet.MethodRow) As String Implements IPMDataInstance.GetDataBaseSampleTableName

            ' functvar stays Nothing if building the name throws, for instance when methodRow is
            ' Nothing, and that Nothing is what the caller receives after the error is logged.
            Dim functvar As String = Nothing
            Try
                functvar = methodRow.Method_Name.Replace("-", "_").Replace(" ", "").Replace("(", "_").Replace(")", "") _
                & "_Sample"
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try

            Return functvar

        End Function

        ''' <summary>
        ''' Uses the same cleaning as GetDataBaseSampleTableName with the suffix "_Attribute", so
        ''' for one method the two names differ only in their suffix. Example: "Fish Count" gives
        ''' "FishCount_Attribute". On failure the error is logged and Nothing is returned.
        ''' </summary>
        Public Function GetDataBaseAttributeTableName(ByVal methodRow As PMDataSet.MethodRow) As String Implements IPMDataInstance.GetDataBaseAttributeTableName

            Dim functvar As String = Nothing
            Try
                functvar = methodRow.Method_Name.Replace("-", "_").Replace(" ", "").Replace("(", "_").Replace(")", "") _
                & "_Attribute"

            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try

            Return functvar

        End Function

        ''' <summary>
        ''' Passes the stored length only when the column is not null, because a typed row throws
        ''' when a null column is read through its property. With no length, the helper's default of
        ''' 0 applies. Example: a string type with length 50 yields [NVARCHAR](50), and with a null
        ''' length [NVARCHAR](4000). There is no Try here, so the helper's exception for an unknown
        ''' type reaches the caller.
        ''' </summary>
        Public Function GetDatabaseMethodAttributeDefinition(ByVal methodRow As MethodAttributeRow) As String Implements IPMDataInstance.GetDatabaseMethodAttributeDefinition

            If Not methodRow.IsMethodAtt_Value_LengthNull Then
                Return Me.GetDatabaseFieldDefinition(methodRow.MethodAtt_DataType_GUID, methodRow.MethodAtt_Value_Length)

            Else
                Return Me.GetDatabaseFieldDefinition(methodRow.MethodAtt_DataType_GUID)
            End If

        End Function
        ''' <summary>
        ''' Same rule for sample attribute rows, reading the SampleAtt columns instead. An
        ''' unsupported data-type GUID also throws straight to the caller.
        ''' </summary>
        Public Function GetDatabaseSampleAttributeDefinition(ByVal sampleRow As SampleAttributeRow) As String Implements IPMDataInstance.GetDatabaseSampleAttributeDefinition

            If Not sampleRow.IsSampleAtt_Value_LengthNull Then
                Return Me.GetDatabaseFieldDefinition(sampleRow.SampleAtt_DataType_GUID, sampleRow.SampleAtt_Value_Length)
            Else
                Return Me.GetDatabaseFieldDefinition(sampleRow.SampleAtt_DataType_GUID)

            End If


        End Function

        ''' <summary>
        ''' Maps a data-type GUID to the bracketed SQL Server column type used when building
        ''' per-method tables. Select Case compares Guid values, so the upper-case and lower-case
        ''' literals below match the same way. Only the unbounded string case reads length. Every
        ''' other case ignores it.
        ''' </summary>
        Friend Shared Function GetDatabaseFieldDefinition(ByVal guid As Guid, Optional ByVal length As Integer = 0) As String




            Dim FieldDefinition As String = ""

            ' Any GUID not listed, including Guid.Empty, falls to Case Else and throws a plain
            ' Exception. Nothing in this function catches it.
            Select Case guid


                Case New Guid("5a0dc27b-59d1-4488-9d34-04d52c158c9a") 'GUID
                    FieldDefinition = "[UNIQUEIDENTIFIER]"
                Case New Guid("80859F74-8B8D-4D47-9110-BF154E06F5F1") 'LookupGuid
                    FieldDefinition = "[UNIQUEIDENTIFIER]"
                Case New Guid("429a3dd5-ffc9-48a9-9598-0a6abbc37e1c") 'Boolean
                    FieldDefinition = "[BIT]"
                Case New Guid("be1d33d1-3df7-42e3-9bba-54d0e7d92ca8") ' Date
                    ' The Date type gets a whole-number column. The DateTime Stamp type below gets
                    ' [DATETIME].
                    FieldDefinition = "[BIGINT]"
                Case New Guid("D3BFEB32-F487-4912-A02C-700AFE579F45") 'DateTime Stamp
                    FieldDefinition = "[DATETIME]"
                Case New Guid("6D218207-F099-4061-B051-6E30108F0E70") 'Int32
                    FieldDefinition = "[INTEGER]"

                Case New Guid("575c7c4c-a734-4fb7-bc5b-84344741b9f2") 'Unbounded String
                    ' A positive length is written into the type, so 255 gives [NVARCHAR](255). A
                    ' length of 0, the default when the caller has none, or a negative length
                    ' gives [NVARCHAR](4000).
                    If length > 0 Then
                        FieldDefinition = String.Format("[NVARCHAR]({0})", length)

                    Else
                        FieldDefinition = "[NVARCHAR](4000)"
                    End If


                Case New Guid("8afa371f-6e79-44e2-aa53-a07d8c4e4bc9")
                    FieldDefinition = "[FLOAT]"

                ' This type always gets [NVARCHAR](4000), even when a positive length is supplied.
                Case New Guid("c9bfcc8a-a245-433d-9476-dc1a67843197")
                    FieldDefinition = "[NVARCHAR](4000)"


                Case Else
                    Throw New Exception("This Attribute Type is not supported")


            End Select


            Return FieldDefinition


        End Function

        ''' <summary>
        ''' Returns a new PMDataInstance constructed from the supplied information object. Nothing
        ''' from this instance's dataset or connection is carried over to it.
        ''' </summary>
        Public Function CreateNew(ByVal myDatabaseInfoObject As PELTALIN.DataAccessModule.PELTALINDataAccess.IDatabaseInfoObject) As IPMDataInstance Implements IPMDataInstance.CreateNew
            Return New PMDataInstance(myDatabaseInfoObject)

        End Function


        ''' <summary>
        ''' Writes every pending change of all twenty-five tables in one transaction and returns
        ''' True after the commit. When the dataset has no changes, the If is skipped and the
        ''' function ends without Return, so the result is the Boolean default False and the
        ''' database is not touched. A failure inside the transaction rolls back and returns False.
        ''' A failure connecting is logged by the outer Catch and also ends as False.
        ''' </summary>
        Public Function UpdateEntireDataset() As Boolean Implements IPMDataInstance.UpdateEntireDataset
            ' HasChanges looks across every table, so one pending edit anywhere makes the whole
            ' write run; each adapter then sends only rows whose state is not unchanged.
            If _dataset.HasChanges Then
                ' The adapters are built before the Try that surrounds the connection, so an
                ' exception from an adapter constructor reaches the caller instead of the Catch
                ' below.
                Dim Schema_VersionTableAdapter As New PMDataSetTableAdapters.Schema_VersionTableAdapter
                Dim LU_ContactTableAdapter As New PMDataSetTableAdapters.LU_ContactTableAdapter
                Dim LU_DataLevelTableAdapter As New PMDataSetTableAdapters.LU_DataLevelTableAdapter
                Dim LU_DataTypeTableAdapter As New PMDataSetTableAdapters.LU_DataTypeTableAdapter
                Dim LU_ShapeTableAdapter As New PMDataSetTableAdapters.LU_ShapeTableAdapter
                Dim LU_UnitTableAdapter As New PMDataSetTableAdapters.LU_UnitTableAdapter
                Dim ProgramTableAdapter As New PMDataSetTableAdapters.ProgramTableAdapter
                Dim ProjectTableAdapter As New PMDataSetTableAdapters.ProjectTableAdapter
                Dim ProtocolTableAdapter As New PMDataSetTableAdapters.ProtocolTableAdapter
                Dim MethodTableAdapter As New PMDataSetTableAdapters.MethodTableAdapter
                Dim MethodAttributeTableAdapter As New PMDataSetTableAdapters.MethodAttributeTableAdapter
                Dim MethodAttributeCodeTableAdapter As New PMDataSetTableAdapters.MethodAttributeCodeTableAdapter
                Dim SampleAttributeTableAdapter As New PMDataSetTableAdapters.SampleAttributeTableAdapter
                Dim SampleAttributeCodeTableAdapter As New PMDataSetTableAdapters.SampleAttributeCodeTableAdapter
                Dim OrganizationGroupTableAdapter As New PMDataSetTableAdapters.OrganizationGroupTableAdapter
                Dim OrganizationTableAdapter As New PMDataSetTableAdapters.OrganizationTableAdapter
                Dim Reference_BookTableAdapter As New PMDataSetTableAdapters.Reference_BookTableAdapter
                Dim Reference_JournalTableAdapter As New PMDataSetTableAdapters.Reference_JournalTableAdapter
                Dim Reference_WebSiteTableAdapter As New PMDataSetTableAdapters.Reference_WebSiteTableAdapter
                Dim MethodVersionTableAdapter As New PMDataSetTableAdapters.MethodVersionTableAdapter
                Dim ProtocolVersionTableAdapter As New PMDataSetTableAdapters.ProtocolVersionTableAdapter

                Dim MM_Method_ReferenceTableAdapter As New PMDataSetTableAdapters.MM_Method_ReferenceTableAdapter
                Dim MM_Organization_MethodTableAdapter As New PMDataSetTableAdapters.MM_Organization_MethodTableAdapter
                Dim MM_Project_ProtocolTableAdapter As New PMDataSetTableAdapters.MM_Project_ProtocolTableAdapter
                Dim MM_Protocol_MethodTableAdapter As New PMDataSetTableAdapters.MM_Protocol_MethodTableAdapter


                Try

                    ' A new connection per call. The Using block disposes it even when the inner
                    ' Catch leaves early with Return False.
                    Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                        LU_ContactTableAdapter.Connection = myconnection
                        Schema_VersionTableAdapter.Connection = myconnection
                        LU_ContactTableAdapter.Connection = myconnection
                        LU_DataLevelTableAdapter.Connection = myconnection
                        LU_DataTypeTableAdapter.Connection = myconnection
                        LU_ShapeTableAdapter.Connection = myconnection
                        LU_UnitTableAdapter.Connection = myconnection
                        ProgramTableAdapter.Connection = myconnection
                        ProjectTableAdapter.Connection = myconnection
                        ProtocolTableAdapter.Connection = myconnection
                        MethodTableAdapter.Connection = myconnection
                        MethodAttributeTableAdapter.Connection = myconnection
                        MethodAttributeCodeTableAdapter.Connection = myconnection
                        SampleAttributeTableAdapter.Connection = myconnection
                        SampleAttributeCodeTableAdapter.Connection = myconnection
                        OrganizationGroupTableAdapter.Connection = myconnection
                        OrganizationTableAdapter.Connection = myconnection
                        Reference_BookTableAdapter.Connection = myconnection
                        Reference_JournalTableAdapter.Connection = myconnection
                        Reference_WebSiteTableAdapter.Connection = myconnection
                        MethodVersionTableAdapter.Connection = myconnection
                        ProtocolVersionTableAdapter.Connection = myconnection

                        MM_Method_ReferenceTableAdapter.Connection = myconnection
                        MM_Organization_MethodTableAdapter.Connection = myconnection
                        MM_Project_ProtocolTableAdapter.Connection = myconnection
                        MM_Protocol_MethodTableAdapter.Connection = myconnection

                        ' Open must come before BeginTransaction, which needs an open connection.
                        myconnection.Open()

                        ' Every adapter is handed the transaction before its first Update.
                        ' SqlClient rejects a command run on a connection that has a pending local
                        ' transaction unless the command carries that transaction. The name passed
                        ' to BeginTransaction only labels the transaction.
                        Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProtocol")

                            Schema_VersionTableAdapter.SetTransaction(mytransaction)
                            LU_ContactTableAdapter.SetTransaction(mytransaction)
                            LU_DataLevelTableAdapter.SetTransaction(mytransaction)
                            LU_DataTypeTableAdapter.SetTransaction(mytransaction)
                            LU_ShapeTableAdapter.SetTransaction(mytransaction)
                            LU_UnitTableAdapter.SetTransaction(mytransaction)
                            ProgramTableAdapter.SetTransaction(mytransaction)
                            ProjectTableAdapter.SetTransaction(mytransaction)
                            ProtocolTableAdapter.SetTransaction(mytransaction)
                            MethodTableAdapter.SetTransaction(mytransaction)
                            MethodAttributeTableAdapter.SetTransaction(mytransaction)
                            MethodAttributeCodeTableAdapter.SetTransaction(mytransaction)
                            SampleAttributeTableAdapter.SetTransaction(mytransaction)
                            SampleAttributeCodeTableAdapter.SetTransaction(mytransaction)
                            OrganizationGroupTableAdapter.SetTransaction(mytransaction)
                            OrganizationTableAdapter.SetTransaction(mytransaction)
                            Reference_BookTableAdapter.SetTransaction(mytransaction)
                            Reference_JournalTableAdapter.SetTransaction(mytransaction)
                            Reference_WebSiteTableAdapter.SetTransaction(mytransaction)
                            MethodVersionTableAdapter.SetTransaction(mytransaction)
                            ProtocolVersionTableAdapter.SetTransaction(mytransaction)
                            MM_Method_ReferenceTableAdapter.SetTransaction(mytransaction)
                            MM_Organization_MethodTableAdapter.SetTransaction(mytransaction)
                            MM_Project_ProtocolTableAdapter.SetTransaction(mytransaction)
                            MM_Protocol_MethodTableAdapter.SetTransaction(mytransaction)


                            Try

                                ' Deleted rows of the tables that hold a method ID go first, codes
                                ' before their attributes, so no method is deleted while rows still
                                ' refer to it. Deleted rows stay in the dataset until the commit,
                                ' so below the rows are read, and these tables written again,
                                ' through Select(), which leaves deleted rows out.
                                MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                SampleAttributeCodeTableAdapter.Update(_dataset.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                                ' Each full Update sends a table's remaining deletions, edits and
                                ' insertions together. The table order here applies to all three
                                ' kinds of change: schema version and lookups first, then parent
                                ' tables, then link tables last.
                                Schema_VersionTableAdapter.Update(_dataset.Schema_Version)
                                LU_ContactTableAdapter.Update(_dataset.LU_Contact)
                                LU_DataLevelTableAdapter.Update(_dataset.LU_DataLevel)
                                LU_DataTypeTableAdapter.Update(_dataset.LU_DataType)
                                LU_ShapeTableAdapter.Update(_dataset.LU_Shape)
                                LU_UnitTableAdapter.Update(_dataset.LU_Unit)
                                ProgramTableAdapter.Update(_dataset.Program)
                                ProjectTableAdapter.Update(_dataset.Project)
                                ProtocolTableAdapter.Update(_dataset.Protocol)
                                ' Method is written before any table that carries a method ID. The
                                ' Method_ID values copied below are therefore whatever the Method
                                ' rows hold after this Update.
                                MethodTableAdapter.Update(_dataset.Method)

                                ' ID copying runs only when the executing assembly is not named
                                ' ProtocolManager. In that assembly the Else branch writes the
                                ' attribute tables without touching their ID columns, so their
                                ' rows go out with the IDs they already hold.
                                If Not My.Application.Info.AssemblyName.Equals("ProtocolManager") Then
                                    ' For each current Method row, every current row of the six
                                    ' tables that refer to a method is matched by method GUID and
                                    ' given that method's Method_ID. Example: a Method row with
                                    ' GUID G and Method_ID 7 sets the method ID to 7 on every
                                    ' attribute, sample attribute, link and version row whose
                                    ' method GUID is G. Rows matching no Method row keep their ID.
                                    ' Each child table is scanned once per method.
                                    For Each methodRow As PMDataSet.MethodRow In _dataset.Method.Select()
                                        For Each methodAttributeRow As PMDataSet.MethodAttributeRow In _dataset.MethodAttribute.Select()
                                            ' Reading a GUID column that holds DBNull throws from
                                            ' the typed row. That sends the whole call to the
                                            ' rollback below.
                                            If _
                                           methodAttributeRow.MethodAtt_Method_GUID =
                                           methodRow.Method_GUID Then _
                                                methodAttributeRow.MethodAtt_Method_ID =
                                                    methodRow.Method_ID
                                        Next
                                        For Each sampleAttributeRow As PMDataSet.SampleAttributeRow In _dataset.SampleAttribute.Select()
                                            If _
                                          sampleAttributeRow.SampleAtt_Method_GUID =
                                           methodRow.Method_GUID Then _
                                                sampleAttributeRow.SampleAtt_Method_ID =
                                                    methodRow.Method_ID
                                        Next
                                        ' The two link tables and MethodVersion get their method
                                        ' IDs here. Their rows are written only near the end,
                                        ' after organizations and references.
                                        For Each MM_Method_ReferenceRow As MM_Method_ReferenceRow In _dataset.MM_Method_Reference.Select()
                                            If _
                                           MM_Method_ReferenceRow.MM_Method_GUID =
                                           methodRow.Method_GUID Then _
                                                MM_Method_ReferenceRow.MM_Method_ID =
                                                    methodRow.Method_ID
                                        Next
                                        For Each MM_Protocol_MethodRow As MM_Protocol_MethodRow In _dataset.MM_Protocol_Method.Select()
                                            If _
                                           MM_Protocol_MethodRow.MM_Method_GUID =
                                           methodRow.Method_GUID Then _
                                                MM_Protocol_MethodRow.MM_Method_ID =
                                                    methodRow.Method_ID
                                        Next
                                        For Each MM_Organization_MethodRow As MM_Organization_MethodRow In _dataset.MM_Organization_Method.Select()
                                            If _
                                           MM_Organization_MethodRow.MM_Method_GUID =
                                           methodRow.Method_GUID Then _
                                                MM_Organization_MethodRow.MM_Method_ID =
                                                    methodRow.Method_ID
                                        Next
                                        For Each methodVersionRow As MethodVersionRow In _dataset.MethodVersion.Select()
                                            If _
                                           methodVersionRow.MethodVersion_Method_GUID =
                                           methodRow.Method_GUID Then _
                                                methodVersionRow.MethodVersion_Method_ID =
                                                    methodRow.Method_ID
                                        Next
                                    Next
                                    ' MethodAttribute rows are written once they carry their
                                    ' method IDs and before the code rows are linked. MethodAtt_ID
                                    ' below is therefore read from rows already sent in this
                                    ' transaction.
                                    MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select())
                                    ' Same matching one level down. Each MethodAttributeCode row
                                    ' whose attribute GUID equals a MethodAttribute row's
                                    ' MethodAtt_GUID takes that row's MethodAtt_ID. Example:
                                    ' attribute GUID A with MethodAtt_ID 12 gives 12 to every code
                                    ' row that names A.
                                    For Each methodAttributeRow As PMDataSet.MethodAttributeRow In _dataset.MethodAttribute.Select()
                                        For Each _
                                            methodAttributeCodeRow As PMDataSet.MethodAttributeCodeRow In
                                            _dataset.MethodAttributeCode.Select()
                                            If _
                                                methodAttributeRow.MethodAtt_GUID =
                                                methodAttributeCodeRow.MethodAttributeCode_MethodAttribute_GUID Then
                                                methodAttributeCodeRow.MethodAttributeCode_MethodAttribute_ID =
                                                    methodAttributeRow.MethodAtt_ID
                                            End If
                                        Next

                                    Next

                                    ' Code rows are written only after their attribute IDs were
                                    ' set above. SampleAttribute rows, which got their method IDs
                                    ' in the first loop, go next.
                                    MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select())
                                    SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select())
                                    ' Sample attribute codes are linked the same way, from
                                    ' SampleAtt_GUID to SampleAtt_ID, after SampleAttribute was
                                    ' written. The code rows themselves are written after the If,
                                    ' in a step both branches share.
                                    For Each SampleAttributeRow As PMDataSet.SampleAttributeRow In _
                                        _dataset.SampleAttribute.Select()
                                        For Each sampleAttributeCodeRow As PMDataSet.SampleAttributeCodeRow In _
                                            _dataset.SampleAttributeCode.Select()
                                            If _
                                                sampleAttributeCodeRow.SampleAttributeCode_SampleAttribute_GUID =
                                                SampleAttributeRow.SampleAtt_GUID Then
                                                sampleAttributeCodeRow.SampleAttributeCode_SampleAttribute_ID =
                                                    SampleAttributeRow.SampleAtt_ID

                                            End If
                                        Next
                                    Next
                                Else 'if we are programs
                                    ' Same write order as the other branch, without any ID
                                    ' copying: method attributes, then their codes, then sample
                                    ' attributes.
                                    MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select())
                                    MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select())
                                    SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select())
                                End If
                                ' Sample attribute codes go out after their sample attributes in
                                ' both branches.
                                SampleAttributeCodeTableAdapter.Update(_dataset.SampleAttributeCode.Select())
                                OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup)
                                OrganizationTableAdapter.Update(_dataset.Organization)
                                Reference_BookTableAdapter.Update(_dataset.Reference_Book)
                                Reference_JournalTableAdapter.Update(_dataset.Reference_Journal)
                                Reference_WebSiteTableAdapter.Update(_dataset.Reference_WebSite)
                                MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select())
                                ' ProtocolVersion and MM_Project_Protocol had no deletions sent
                                ' earlier. The full-table form therefore carries their deletions,
                                ' edits and insertions in this one call.
                                ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion)
                                MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference.Select())
                                MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select())
                                MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol)
                                MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select())


                                ' AcceptChanges runs only after Commit returns, so a failure
                                ' anywhere above skips it. It then clears flags on every table at
                                ' once, including tables this call had no changes for.
                                mytransaction.Commit()
                                _dataset.AcceptChanges()
                            Catch ex As Exception
                                ' An exception from any write or from the commit rolls back
                                ' everything sent on this transaction and returns False. The Using
                                ' blocks then dispose the transaction and close the connection.
                                mytransaction.Rollback()
                                LogExceptionInFunction(ex, False)
                                Return False
                            End Try

                        End Using


                    End Using
                    Return True
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End If
        End Function

        ''' <summary>
        ''' Writes pending changes of Method and the eight tables that carry a method or attribute
        ''' ID, in three passes within one transaction. The passes are all deletions, then edits,
        ''' then insertions. Unlike UpdateEntireDataset, it copies no IDs, so dependent rows go out
        ''' with the ID columns they already hold. Change flags are cleared on these nine tables
        ''' only, after the commit; other tables keep theirs.
        ''' </summary>
        Public Function UpdateMethod() As Boolean Implements IPMDataInstance.UpdateMethod

            Dim MethodTableAdapter As New PMDataSetTableAdapters.MethodTableAdapter
            Dim MM_Method_ReferenceTableAdapter As New PMDataSetTableAdapters.MM_Method_ReferenceTableAdapter
            Dim MM_Organization_MethodTableAdapter As New PMDataSetTableAdapters.MM_Organization_MethodTableAdapter
            Dim MM_Protocol_MethodTableAdapter As New PMDataSetTableAdapters.MM_Protocol_MethodTableAdapter

            Dim SampleAttributeTableAdapter As New PMDataSetTableAdapters.SampleAttributeTableAdapter
            Dim SampleAttributeCodeTableAdapter As New PMDataSetTableAdapters.SampleAttributeCodeTableAdapter
            Dim MethodAttributeTableAdapter As New PMDataSetTableAdapters.MethodAttributeTableAdapter
            Dim MethodAttributeCodeTableAdapter As New PMDataSetTableAdapters.MethodAttributeCodeTableAdapter
            Dim MethodVersionTableAdapter As New PMDataSetTableAdapters.MethodVersionTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    MethodTableAdapter.Connection = myconnection
                    MM_Method_ReferenceTableAdapter.Connection = myconnection
                    MM_Organization_MethodTableAdapter.Connection = myconnection
                    MM_Protocol_MethodTableAdapter.Connection = myconnection
                    SampleAttributeTableAdapter.Connection = myconnection
                    SampleAttributeCodeTableAdapter.Connection = myconnection
                    MethodAttributeTableAdapter.Connection = myconnection
                    MethodAttributeCodeTableAdapter.Connection = myconnection
                    MethodVersionTableAdapter.Connection = myconnection


                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProgram")

                        MethodTableAdapter.SetTransaction(mytransaction)
                        MM_Method_ReferenceTableAdapter.SetTransaction(mytransaction)
                        MM_Organization_MethodTableAdapter.SetTransaction(mytransaction)
                        MM_Protocol_MethodTableAdapter.SetTransaction(mytransaction)
                        SampleAttributeTableAdapter.SetTransaction(mytransaction)
                        SampleAttributeCodeTableAdapter.SetTransaction(mytransaction)
                        MethodAttributeTableAdapter.SetTransaction(mytransaction)
                        MethodAttributeCodeTableAdapter.SetTransaction(mytransaction)
                        MethodVersionTableAdapter.SetTransaction(mytransaction)


                        Try


                            ' Deletions run from the dependent tables toward Method. Links and
                            ' versions go first, then each code table before its attribute table,
                            ' and Method last. No method row is removed before rows pointing at it
                            ' are gone.
                            MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            SampleAttributeCodeTableAdapter.Update(_dataset.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MethodTableAdapter.Update(_dataset.Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' ModifiedCurrent selects only edited rows, in their current values.
                            ' Method edits go first, so edited dependent rows are written after
                            ' their parent.
                            MethodTableAdapter.Update(_dataset.Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            SampleAttributeCodeTableAdapter.Update(_dataset.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            ' Insertions also start with Method, then each attribute table before
                            ' its codes. A new child row is therefore sent after the new parent it
                            ' names.
                            MethodTableAdapter.Update(_dataset.Method.Select(Nothing, Nothing, DataViewRowState.Added))
                            SampleAttributeTableAdapter.Update(_dataset.SampleAttribute.Select(Nothing, Nothing, DataViewRowState.Added))
                            SampleAttributeCodeTableAdapter.Update(_dataset.SampleAttributeCode.Select(Nothing, Nothing, DataViewRowState.Added))
                            MethodAttributeTableAdapter.Update(_dataset.MethodAttribute.Select(Nothing, Nothing, DataViewRowState.Added))
                            MethodAttributeCodeTableAdapter.Update(_dataset.MethodAttributeCode.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference.Select(Nothing, Nothing, DataViewRowState.Added))
                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Added))

                            ' Flags are cleared table by table only after the commit. A row that
                            ' was unchanged matched none of the three passes and was never sent.
                            mytransaction.Commit()
                            _dataset.Method.AcceptChanges()
                            _dataset.MM_Method_Reference.AcceptChanges()
                            _dataset.MethodVersion.AcceptChanges()
                            _dataset.MM_Organization_Method.AcceptChanges()
                            _dataset.MM_Protocol_Method.AcceptChanges()
                            _dataset.SampleAttribute.AcceptChanges()
                            _dataset.SampleAttributeCode.AcceptChanges()
                            _dataset.MethodAttribute.AcceptChanges()
                            _dataset.MethodAttributeCode.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                ' True is reached only after the commit. A failure to connect or begin the
                ' transaction goes to the outer Catch, which logs and ends the function without
                ' Return, so the caller gets False.
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function

        ''' <summary>
        ''' Sends MethodVersion changes alone, in the order deletions, edits, insertions, inside its
        ''' own transaction. No other table is written or has its flags cleared. It returns True
        ''' after the commit and False on any logged failure.
        ''' </summary>
        Public Function UpdateMethodVersion() As Boolean

            Dim MethodVersionTableAdapter As New PMDataSetTableAdapters.MethodVersionTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    MethodVersionTableAdapter.Connection = myconnection


                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateMethodVersion")

                        MethodVersionTableAdapter.SetTransaction(mytransaction)
                        MethodVersionTableAdapter.SetTransaction(mytransaction)


                        Try
                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MethodVersionTableAdapter.Update(_dataset.MethodVersion.Select(Nothing, Nothing, DataViewRowState.Added))
                            mytransaction.Commit()
                            _dataset.MethodVersion.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function
        ''' <summary>
        ''' Writes only the project-protocol link table with the same three passes and transaction.
        ''' Project and Protocol changes are not sent here. Only this table's flags are cleared
        ''' after the commit.
        ''' </summary>
        Public Function UpdateMM_Project_Protocol() As Boolean

            Dim MM_Project_ProtocolTableAdapter As New PMDataSetTableAdapters.MM_Project_ProtocolTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    MM_Project_ProtocolTableAdapter.Connection = myconnection


                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateMM_Project_Protocol")

                        MM_Project_ProtocolTableAdapter.SetTransaction(mytransaction)


                        Try
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            mytransaction.Commit()
                            _dataset.MM_Project_Protocol.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function
        ''' <summary>
        ''' Writes only the protocol-method link table with the same three passes. Method and
        ''' Protocol changes stay pending. On failure the transaction is rolled back and False is
        ''' returned.
        ''' </summary>
        Public Function UpdateMM_Protocol_Method() As Boolean

            Dim MM_Protocol_MethodTableAdapter As New PMDataSetTableAdapters.MM_Protocol_MethodTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    MM_Protocol_MethodTableAdapter.Connection = myconnection


                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateMM_Protocol_Method")

                        MM_Protocol_MethodTableAdapter.SetTransaction(mytransaction)


                        Try
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Added))
                            mytransaction.Commit()
                            _dataset.MM_Protocol_Method.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function


        ''' <summary>
        ''' Writes the organization, organization group and organization-method link tables in one
        ''' transaction. Deletions go links, organizations, groups. Edits and insertions go the
        ''' reverse way: groups, organizations, links. Flags on the three tables are cleared only
        ''' after the commit.
        ''' </summary>
        Public Function UpdateOrganization() As Boolean
            Dim OrganizationTableAdapter As New PMDataSetTableAdapters.OrganizationTableAdapter
            Dim OrganizationGroupTableAdapter As New PMDataSetTableAdapters.OrganizationGroupTableAdapter
            Dim MM_Organization_MethodTableAdapter As New PMDataSetTableAdapters.MM_Organization_MethodTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    OrganizationTableAdapter.Connection = myconnection
                    OrganizationGroupTableAdapter.Connection = myconnection
                    MM_Organization_MethodTableAdapter.Connection = myconnection


                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProtocol")

                        OrganizationTableAdapter.SetTransaction(mytransaction)
                        OrganizationGroupTableAdapter.SetTransaction(mytransaction)
                        MM_Organization_MethodTableAdapter.SetTransaction(mytransaction)

                        Try

                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.Added))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Added))


                            mytransaction.Commit()
                            _dataset.Organization.AcceptChanges()
                            _dataset.OrganizationGroup.AcceptChanges()
                            _dataset.MM_Organization_Method.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function

        ''' <summary>
        ''' Same adapters, transaction and write order as UpdateOrganization. Only the order of the
        ''' AcceptChanges calls after the commit differs, which does not change what reaches the
        ''' database.
        ''' </summary>
        Public Function UpdateOrganizationGroup() As Boolean
            Dim OrganizationTableAdapter As New PMDataSetTableAdapters.OrganizationTableAdapter
            Dim OrganizationGroupTableAdapter As New PMDataSetTableAdapters.OrganizationGroupTableAdapter
            Dim MM_Organization_MethodTableAdapter As New PMDataSetTableAdapters.MM_Organization_MethodTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    OrganizationTableAdapter.Connection = myconnection
                    OrganizationGroupTableAdapter.Connection = myconnection
                    MM_Organization_MethodTableAdapter.Connection = myconnection


                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProtocol")

                        OrganizationTableAdapter.SetTransaction(mytransaction)
                        OrganizationGroupTableAdapter.SetTransaction(mytransaction)
                        MM_Organization_MethodTableAdapter.SetTransaction(mytransaction)

                        Try

                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            OrganizationGroupTableAdapter.Update(_dataset.OrganizationGroup.Select(Nothing, Nothing, DataViewRowState.Added))
                            OrganizationTableAdapter.Update(_dataset.Organization.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Organization_MethodTableAdapter.Update(_dataset.MM_Organization_Method.Select(Nothing, Nothing, DataViewRowState.Added))


                            mytransaction.Commit()
                            _dataset.OrganizationGroup.AcceptChanges()
                            _dataset.Organization.AcceptChanges()
                            _dataset.MM_Organization_Method.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function


        ''' <summary>
        ''' Writes LU_Contact, Program, Project, Protocol and the project-protocol links in one
        ''' transaction. Deletions start at the link table and end at LU_Contact. Edits and
        ''' insertions start at LU_Contact and end at the link table, walking the same chain in the
        ''' opposite direction. Method tables and protocol-method links are not touched.
        ''' </summary>
        Public Function UpdateProgram() As Boolean
            Dim LU_ContactTableAdapter As New PMDataSetTableAdapters.LU_ContactTableAdapter
            Dim ProgramTableAdapter As New PMDataSetTableAdapters.ProgramTableAdapter
            Dim ProjectTableAdapter As New PMDataSetTableAdapters.ProjectTableAdapter
            Dim MM_Project_ProtocolTableAdapter As New PMDataSetTableAdapters.MM_Project_ProtocolTableAdapter
            Dim ProtocolTableAdapter As New PMDataSetTableAdapters.ProtocolTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    LU_ContactTableAdapter.Connection = myconnection
                    ProgramTableAdapter.Connection = myconnection
                    ProjectTableAdapter.Connection = myconnection
                    MM_Project_ProtocolTableAdapter.Connection = myconnection
                    ProtocolTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProgram")

                        LU_ContactTableAdapter.SetTransaction(mytransaction)
                        ProgramTableAdapter.SetTransaction(mytransaction)
                        ProjectTableAdapter.SetTransaction(mytransaction)
                        MM_Project_ProtocolTableAdapter.SetTransaction(mytransaction)
                        ProtocolTableAdapter.SetTransaction(mytransaction)


                        Try
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProgramTableAdapter.Update(_dataset.Program.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            LU_ContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            LU_ContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProgramTableAdapter.Update(_dataset.Program.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            LU_ContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProgramTableAdapter.Update(_dataset.Program.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))

                            mytransaction.Commit()
                            _dataset.LU_Contact.AcceptChanges()
                            _dataset.Program.AcceptChanges()
                            _dataset.Project.AcceptChanges()
                            _dataset.MM_Project_Protocol.AcceptChanges()
                            _dataset.Protocol.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function


        ''' <summary>
        ''' Edits and insertions write LU_Contact and Project first. Deletions remove the
        ''' project-protocol links before Protocol, and insertions write Protocol before the links.
        ''' Change flags are cleared on these four tables only, and only after the commit.
        ''' </summary>
        Public Function UpdateProject() As Boolean
            ' Program is not among these adapters. Program changes stay pending until
            ' UpdateProgram or UpdateEntireDataset writes them.
            Dim LU_ContactTableAdapter As New PMDataSetTableAdapters.LU_ContactTableAdapter
            Dim ProjectTableAdapter As New PMDataSetTableAdapters.ProjectTableAdapter
            Dim MM_Project_ProtocolTableAdapter As New PMDataSetTableAdapters.MM_Project_ProtocolTableAdapter
            Dim ProtocolTableAdapter As New PMDataSetTableAdapters.ProtocolTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    LU_ContactTableAdapter.Connection = myconnection
                    ProjectTableAdapter.Connection = myconnection
                    MM_Project_ProtocolTableAdapter.Connection = myconnection
                    ProtocolTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProject")

                        LU_ContactTableAdapter.SetTransaction(mytransaction)
                        ProjectTableAdapter.SetTransaction(mytransaction)
                        MM_Project_ProtocolTableAdapter.SetTransaction(mytransaction)
                        ProtocolTableAdapter.SetTransaction(mytransaction)


                        Try
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            LU_ContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            LU_ContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            LU_ContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProjectTableAdapter.Update(_dataset.Project.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))


                            mytransaction.Commit()
                            _dataset.LU_Contact.AcceptChanges()
                            _dataset.Project.AcceptChanges()
                            _dataset.MM_Project_Protocol.AcceptChanges()
                            _dataset.Protocol.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function

        ''' <summary>
        ''' Writes Protocol together with its versions, both link tables and LU_Contact in one
        ''' transaction. Deletions start with ProtocolVersion and the two link tables and finish
        ''' with Protocol, then LU_Contact. Edits and insertions go LU_Contact, Protocol, the links,
        ''' then versions. Project and Method rows are not written, so links that name new projects
        ''' or methods rely on those rows being saved separately.
        ''' </summary>
        Public Function UpdateProtocol() As Boolean Implements IPMDataInstance.UpdateProtocol
            Dim LU_ContactTableAdapter As New PMDataSetTableAdapters.LU_ContactTableAdapter
            Dim ProtocolTableAdapter As New PMDataSetTableAdapters.ProtocolTableAdapter
            Dim MM_Protocol_MethodTableAdapter As New PMDataSetTableAdapters.MM_Protocol_MethodTableAdapter
            Dim MM_Project_ProtocolTableAdapter As New PMDataSetTableAdapters.MM_Project_ProtocolTableAdapter
            Dim ProtocolVersionTableAdapter As New PMDataSetTableAdapters.ProtocolVersionTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    LU_ContactTableAdapter.Connection = myconnection
                    ProtocolTableAdapter.Connection = myconnection
                    MM_Protocol_MethodTableAdapter.Connection = myconnection
                    MM_Project_ProtocolTableAdapter.Connection = myconnection
                    ProtocolVersionTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProtocol")


                        LU_ContactTableAdapter.SetTransaction(mytransaction)
                        ProtocolTableAdapter.SetTransaction(mytransaction)
                        MM_Project_ProtocolTableAdapter.SetTransaction(mytransaction)
                        MM_Protocol_MethodTableAdapter.SetTransaction(mytransaction)
                        ProtocolVersionTableAdapter.SetTransaction(mytransaction)


                        Try
                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            LU_ContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Deleted))

                            LU_ContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))

                            LU_ContactTableAdapter.Update(_dataset.LU_Contact.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProtocolTableAdapter.Update(_dataset.Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Project_ProtocolTableAdapter.Update(_dataset.MM_Project_Protocol.Select(Nothing, Nothing, DataViewRowState.Added))
                            MM_Protocol_MethodTableAdapter.Update(_dataset.MM_Protocol_Method.Select(Nothing, Nothing, DataViewRowState.Added))
                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.Added))


                            mytransaction.Commit()
                            _dataset.LU_Contact.AcceptChanges()
                            _dataset.Protocol.AcceptChanges()
                            _dataset.MM_Project_Protocol.AcceptChanges()
                            _dataset.MM_Protocol_Method.AcceptChanges()
                            _dataset.ProtocolVersion.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function

        ''' <summary>
        ''' Sends ProtocolVersion changes alone: deletions, edits, insertions, then commit and clear
        ''' that table's flags. Any failure rolls back and yields False.
        ''' </summary>
        Public Function UpdateProtocolVersion() As Boolean

            Dim ProtocolVersionTableAdapter As New PMDataSetTableAdapters.ProtocolVersionTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    ProtocolVersionTableAdapter.Connection = myconnection


                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateProtocolVersion")

                        ProtocolVersionTableAdapter.SetTransaction(mytransaction)
                        ProtocolVersionTableAdapter.SetTransaction(mytransaction)


                        Try
                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            ProtocolVersionTableAdapter.Update(_dataset.ProtocolVersion.Select(Nothing, Nothing, DataViewRowState.Added))
                            mytransaction.Commit()
                            _dataset.ProtocolVersion.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function

        ''' <summary>
        ''' Sends Reference_Book changes alone in the usual three passes. Method-reference links to
        ''' a book are not written here; DeleteReference_Book covers both tables.
        ''' </summary>
        Public Function UpdateReference_Book() As Boolean

            Dim Reference_BookTableAdapter As New PMDataSetTableAdapters.Reference_BookTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    Reference_BookTableAdapter.Connection = myconnection


                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateReference_Book")

                        Reference_BookTableAdapter.SetTransaction(mytransaction)


                        Try
                            Reference_BookTableAdapter.Update(_dataset.Reference_Book.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            Reference_BookTableAdapter.Update(_dataset.Reference_Book.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            Reference_BookTableAdapter.Update(_dataset.Reference_Book.Select(Nothing, Nothing, DataViewRowState.Added))
                            mytransaction.Commit()
                            _dataset.Reference_Book.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function
        ''' <summary>
        ''' Passes whole tables to Update, so each call sends all of that table's pending deletions,
        ''' edits and insertions at once. MM_Method_Reference goes first, so link rows deleted
        ''' alongside a book reach the database before the book row. Any other pending change in
        ''' either table is written too, and both tables' flags are cleared after the commit.
        ''' </summary>
        Public Function DeleteReference_Book() As Boolean
            Dim MM_Method_ReferenceTableAdapter As New PMDataSetTableAdapters.MM_Method_ReferenceTableAdapter
            Dim Reference_BookTableAdapter As New PMDataSetTableAdapters.Reference_BookTableAdapter
            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    MM_Method_ReferenceTableAdapter.Connection = myconnection
                    Reference_BookTableAdapter.Connection = myconnection

                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("DeleteReference_Book")
                        MM_Method_ReferenceTableAdapter.SetTransaction(mytransaction)
                        Reference_BookTableAdapter.SetTransaction(mytransaction)
                        Try
                            MM_Method_ReferenceTableAdapter.Update(_dataset.MM_Method_Reference)
                            Reference_BookTableAdapter.Update(_dataset.Reference_Book)
                            mytransaction.Commit()
                            _dataset.MM_Method_Reference.AcceptChanges()
                            _dataset.Reference_Book.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try
                    End Using
                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Sends Reference_Journal changes alone in the three passes. Method-reference links are
        ''' left pending.
        ''' </summary>
        Public Function UpdateReference_Journal() As Boolean

            Dim Reference_JournalTableAdapter As New PMDataSetTableAdapters.Reference_JournalTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    Reference_JournalTableAdapter.Connection = myconnection


                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateReference_Journal")

                        Reference_JournalTableAdapter.SetTransaction(mytransaction)


                        Try
                            Reference_JournalTableAdapter.Update(_dataset.Reference_Journal.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            Reference_JournalTableAdapter.Update(_dataset.Reference_Journal.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            Reference_JournalTableAdapter.Update(_dataset.Reference_Journal.Select(Nothing, Nothing, DataViewRowState.Added))
                            mytransaction.Commit()
                            _dataset.Reference_Journal.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function

        ''' <summary>
        ''' Sends Reference_WebSite changes alone in the three passes. Like the other reference
        ''' writers, it returns True after the commit and False after a logged failure.
        ''' </summary>
        Public Function UpdateReference_WebSite() As Boolean

            Dim Reference_WebSiteTableAdapter As New PMDataSetTableAdapters.Reference_WebSiteTableAdapter


            Try

                Using myconnection As New SqlConnection(_sqlDatabaseInformation.ConnectionString)


                    Reference_WebSiteTableAdapter.Connection = myconnection


                    myconnection.Open()

                    Using mytransaction As SqlTransaction = myconnection.BeginTransaction("UpdateReference_WebSite")

                        Reference_WebSiteTableAdapter.SetTransaction(mytransaction)


                        Try
                            Reference_WebSiteTableAdapter.Update(_dataset.Reference_WebSite.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            Reference_WebSiteTableAdapter.Update(_dataset.Reference_WebSite.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent))
                            Reference_WebSiteTableAdapter.Update(_dataset.Reference_WebSite.Select(Nothing, Nothing, DataViewRowState.Added))
                            mytransaction.Commit()
                            _dataset.Reference_WebSite.AcceptChanges()
                        Catch ex As Exception
                            mytransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                            Return False
                        End Try

                    End Using


                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Function

    End Class

End Namespace
