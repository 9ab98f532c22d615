Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Runtime.CompilerServices
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Namespace PELTALINDataAccess

    ''' <summary>
    ''' SQL Server Compact files of the local edition: a new project database, a temporary export
    ''' database, adapters joined to a transaction and a connection check. The schemas are made from
    ''' the typed DataSets' tables, so a new file holds every table the program fills and saves.
    ''' </summary>
    Public Module SqlCeTools

        ''' <summary>
        ''' The Schema_Version row of a new file: CEDatabaseSelect accepts a file whose module and
        ''' version match the program's.
        ''' </summary>
        Public Const SchemaModuleName As String = "Data Capture"
        Public Const SchemaVersion As String = "1.05.14.00"

        ''' <summary>
        ''' Creates a project database with the full local schema (the tables of PELTALINDataSet and
        ''' PMDataSet, Last_Modified_Date) and its Schema_Version row. A file that could not be made
        ''' whole is removed, and False is returned.
        ''' </summary>
        Public Function CreateDatabase(ByVal file As String) As Boolean
            Dim tables As New List(Of DataTable)
            tables.AddRange(New PELTALINDataSet().Tables.Cast(Of DataTable))
            tables.AddRange(New PMDataSet().Tables.Cast(Of DataTable))
            Dim lastModified As New DataTable("Last_Modified_Date")
            lastModified.Columns.Add("Last_Edit_Date", GetType(DateTime))
            lastModified.Columns.Add("Machine_Name", GetType(String)).MaxLength = 255
            lastModified.Columns.Add("User_Name", GetType(String)).MaxLength = 255
            tables.Add(lastModified)
            ' The value tables that an export of the file reads (GetExport), in the export schema.
            Dim export As New PELTALINExportImport()
            tables.AddRange(From name In ValueTableKeys.Keys.Concat({"SampleRow", "AttributeRow"}) Select export.Tables(name))
            If Not CreateSchema(file, tables, ValueTableKeys) Then Return False
            ' A new project holds the species lookups the species forms list: the life forms that
            ' the master species list (MasterSpecies.SDF) names as default, and the life cycles.
            Using connection As New SqlCeConnection(New SqlCEDatabaseInfoObject(file).ConnectionString)
                connection.Open()
                For Each row As String() In SpeciesLookupRows
                    Using command As New SqlCeCommand("INSERT INTO [" & row(0) & "] VALUES (@guid, @name, @description)", connection)
                        command.Parameters.AddWithValue("@guid", New Guid(row(1)))
                        command.Parameters.AddWithValue("@name", row(2))
                        command.Parameters.AddWithValue("@description", row(3))
                        command.ExecuteNonQuery()
                    End Using
                Next
            End Using
            Return True
        End Function

        Private ReadOnly SpeciesLookupRows As String()() = {
            New String() {"LU_LifeForm", "a5991827-7a6c-48e4-a59d-204ab763a9e6", "Tree", "Woody plant with a single main stem"},
            New String() {"LU_LifeForm", "d996cce7-c3ed-4b08-b9ca-ecbee0484f10", "Shrub", "Woody plant with several stems"},
            New String() {"LU_LifeForm", "a251d871-3570-49a7-9915-6c4520b31afe", "Forb", "Herbaceous plant that is not grass-like"},
            New String() {"LU_LifeForm", "097c5759-8f16-4b2a-867b-039e25fb3053", "Graminoid", "Grass or grass-like plant"},
            New String() {"LU_LifeForm", "00007f5a-fdf3-4e65-84a7-ee6bc2557ba2", "Nonvascular", "Moss, lichen or non-living cover"},
            New String() {"LU_LifeForm", "d69e4c42-1069-4b32-a9b7-52fbf27a1b0f", "Undefined", "Life form not known"},
            New String() {"LU_LifeCycle", "5b0d2f0e-6a43-4f0a-9a53-0f6d1c1e2a01", "Annual", "Lives one year"},
            New String() {"LU_LifeCycle", "5b0d2f0e-6a43-4f0a-9a53-0f6d1c1e2a02", "Biennial", "Lives two years"},
            New String() {"LU_LifeCycle", "5b0d2f0e-6a43-4f0a-9a53-0f6d1c1e2a03", "Perennial", "Lives more than two years"}}

        ''' <summary>
        ''' The export DataSet carries no keys for the value tables; these are what the rows are
        ''' saved by: one value per attribute of a sample or attribute row.
        ''' </summary>
        Private ReadOnly Property ValueTableKeys As Dictionary(Of String, String())
            Get
                Return New Dictionary(Of String, String()) From {
                    {"SampleData", {"SampleData_SampleRow_ID", "SampleData_SampleAtt_ID"}},
                    {"AttributeData", {"AttributeData_DataRow_ID", "AttributeData_MethodAtt_ID"}}}
            End Get
        End Property

        ''' <summary>
        ''' Creates a temporary database with the tables of PELTALINExportImport, through which data
        ''' is exported and imported. Sample and attribute rows are numbered by the database.
        ''' </summary>
        Public Function CreateExportDatabase(ByVal file As String) As Boolean
            ' A table keeps the key it has in the project database (PELTALINDataSet, PMDataSet): the
            ' adapters that write the export file select by those columns (Method, SampleAttribute,
            ' MethodAttribute, MM_Method_Reference have no key of their own that the selects read).
            Dim export As New PELTALINExportImport()
            Dim keys As Dictionary(Of String, String()) = ValueTableKeys
            For Each table As DataTable In New PELTALINDataSet().Tables.Cast(Of DataTable).Concat(New PMDataSet().Tables.Cast(Of DataTable))
                Dim key As String() = (From c As DataColumn In table.PrimaryKey Select c.ColumnName).ToArray()
                If key.Length > 0 AndAlso export.Tables.Contains(table.TableName) AndAlso key.All(Function(k) export.Tables(table.TableName).Columns.Contains(k)) Then keys(table.TableName) = key
            Next
            Return CreateSchema(file, export.Tables.Cast(Of DataTable), keys)
        End Function

        ''' <summary>
        ''' Joins every command of the adapter to the transaction, so its Fill and Update run inside it.
        ''' </summary>
        <Extension()>
        Public Sub SetAdapterTransactions(ByVal adapter As SqlCeDataAdapter, ByVal transaction As SqlCeTransaction)
            For Each command As SqlCeCommand In New SqlCeCommand() {adapter.SelectCommand, adapter.InsertCommand, adapter.UpdateCommand, adapter.DeleteCommand}
                If command IsNot Nothing Then command.Transaction = transaction
            Next
        End Sub

        ''' <summary>
        ''' True if a connection with the connection string opens.
        ''' </summary>
        Public Function ValidateConnection(ByVal connectionString As String) As Boolean
            Try
                Using connection As New SqlCeConnection(connectionString)
                    connection.Open()
                    Return True
                End Using
            Catch ex As Exception
                LogSilentExceptionInFunction(ex, False)
                Return False
            End Try
        End Function

        Private Function CreateSchema(ByVal file As String, ByVal tables As IEnumerable(Of DataTable), ByVal keys As Dictionary(Of String, String())) As Boolean
            Dim created As Boolean = False
            Try
                Dim connectionString As String = New SqlCEDatabaseInfoObject(file).ConnectionString
                Using engine As New SqlCeEngine(connectionString)
                    engine.CreateDatabase()
                End Using
                created = True
                Using connection As New SqlCeConnection(connectionString)
                    connection.Open()
                    Using transaction As SqlCeTransaction = connection.BeginTransaction()
                        Dim done As New List(Of String)
                        For Each table As DataTable In tables
                            ' Schema_Version stands in both typed DataSets of the local schema.
                            If done.Contains(table.TableName.ToLowerInvariant()) Then Continue For
                            done.Add(table.TableName.ToLowerInvariant())
                            Dim key As String() = Nothing
                            If keys IsNot Nothing Then keys.TryGetValue(table.TableName, key)
                            Using command As New SqlCeCommand(CreateTableSql(table, key), connection, transaction)
                                command.ExecuteNonQuery()
                            End Using
                        Next
                        Using command As New SqlCeCommand(SqlCEQuery.Ins_SchemaVersion, connection, transaction)
                            command.Parameters.Add("@Schema_GUID", SqlDbType.UniqueIdentifier).Value = Guid.NewGuid()
                            command.Parameters.Add("@Schema_Name", SqlDbType.NVarChar).Value = SchemaModuleName
                            command.Parameters.Add("@Schema_Version", SqlDbType.NVarChar).Value = SchemaVersion
                            command.ExecuteNonQuery()
                        End Using
                        transaction.Commit(CommitMode.Immediate)
                    End Using
                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
                If created AndAlso System.IO.File.Exists(file) Then System.IO.File.Delete(file)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The CREATE TABLE of a DataTable: its columns (computed ones left out), its primary key or
        ''' the given key, and its other unique constraints. A table with neither key whose own
        ''' integer column TableName_ID exists gets it as an identity key.
        ''' </summary>
        Private Function CreateTableSql(ByVal table As DataTable, ByVal key As String()) As String
            Dim definitions As New List(Of String)
            If key Is Nothing Then key = (From c As DataColumn In table.PrimaryKey Select c.ColumnName).ToArray()
            Dim identity As String = Nothing
            If key.Length = 0 AndAlso table.Columns.Contains(table.TableName & "_ID") AndAlso table.Columns(table.TableName & "_ID").DataType Is GetType(Integer) Then
                identity = table.TableName & "_ID"
            End If
            For Each column As DataColumn In table.Columns
                If column.Expression.Length > 0 Then Continue For
                Dim definition As String = "[" & column.ColumnName & "] " & SqlType(column)
                If column.AutoIncrement OrElse column.ColumnName = identity Then
                    definition &= " IDENTITY(1,1)"
                    identity = column.ColumnName
                End If
                If Not column.AllowDBNull OrElse key.Contains(column.ColumnName) OrElse column.ColumnName = identity Then definition &= " NOT NULL"
                definitions.Add(definition)
            Next
            If identity IsNot Nothing AndAlso key.Length = 0 Then key = {identity}
            If key.Length > 0 Then
                definitions.Add(String.Format("CONSTRAINT [PK_{0}] PRIMARY KEY ({1})", table.TableName, String.Join(", ", From k In key Select "[" & k & "]")))
            End If
            For Each constraint As Constraint In table.Constraints
                Dim unique As UniqueConstraint = TryCast(constraint, UniqueConstraint)
                If unique Is Nothing OrElse unique.IsPrimaryKey Then Continue For
                Dim columns As String() = (From c In unique.Columns Select c.ColumnName).ToArray()
                If columns.SequenceEqual(key) Then Continue For
                definitions.Add(String.Format("UNIQUE ({0})", String.Join(", ", From c In columns Select "[" & c & "]")))
            Next
            Return String.Format("CREATE TABLE [{0}] ({1})", table.TableName, String.Join(", ", definitions))
        End Function

        Private Function SqlType(ByVal column As DataColumn) As String
            Select Case Type.GetTypeCode(column.DataType)
                Case TypeCode.String
                    ' nvarchar holds up to 4000 characters in SQL Server Compact; longer text is ntext.
                    If column.MaxLength > 0 AndAlso column.MaxLength <= 4000 Then Return String.Format("nvarchar({0})", column.MaxLength)
                    Return "ntext"
                Case TypeCode.Int32 : Return "int"
                Case TypeCode.Int16 : Return "smallint"
                Case TypeCode.Int64 : Return "bigint"
                Case TypeCode.Byte : Return "tinyint"
                Case TypeCode.Boolean : Return "bit"
                Case TypeCode.DateTime : Return "datetime"
                Case TypeCode.Double : Return "float"
                Case TypeCode.Single : Return "real"
                Case TypeCode.Decimal : Return "numeric(19, 6)"
            End Select
            If column.DataType Is GetType(Guid) Then Return "uniqueidentifier"
            If column.DataType Is GetType(Byte()) Then Return "image"
            Return "ntext"
        End Function

    End Module

End Namespace
