' Describes one SQL Server Compact database file through IDatabaseInfoObject and applies patch
' scripts to it. The file path passed to the constructor is the only input. ConnectionString
' rebuilds a connection string from that path on every read, and each query opens its own
' connection from it. Schema name, schema version and last-modified date are read from the
' Schema_Version and Last_Modified_Date tables the first time their properties are read, then
' cached in fields; an empty string or Date.MinValue means not loaded yet. ApplyPatch runs a
' GO-separated script in one transaction, then re-reads the schema fields so its returned version
' reflects the patch.
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SqlServerCe

Namespace PELTALINDataAccess
    ''' <summary>
    ''' Serializable so the object can be copied or stored. It holds only strings and a date, and
    ''' connections are created per call rather than kept in fields.
    ''' </summary>
    <Serializable()>
    Public Class SqlCEDatabaseInfoObject
        Implements IDatabaseInfoObject

        Private _dataSource As String
        Private _dbSize As String = ""
        Private _dbOwner As String = ""
        Private _dbId As String = ""
        Private _created As String = ""
        Private _status As String = ""
        Private _compatibility_level As String = ""
        ''' <summary>
        ''' These two fields start empty, and the properties treat empty as "not loaded yet". They
        ''' are filled only from the first row of Schema_Version.
        ''' </summary>
        Private _schemaModuleName As String = ""
        Private _schemaVersion As String = ""
        ''' <summary>
        ''' Fixed when the object is built: the application's install folder plus Scripts\SQLCE\.
        ''' </summary>
        Private _scriptsDirectory As String = My.Application.Info.DirectoryPath & "\Scripts\SQLCE\"
        ''' <summary>
        ''' Date.MinValue is the "not loaded" marker checked by LastModifiedDate.
        ''' </summary>
        Private _lastModifiedDate As DateTime = Date.MinValue
        Private RunSQLOnDatabaseCommand As String = "RunScriptOnOneDatabase.bat"

        ''' <summary>
        ''' Only stores the path. No file access happens until a property or method needs the
        ''' database.
        ''' </summary>
        Sub New(ByVal filename As String)
            _dataSource = filename
        End Sub

        ''' <summary>
        ''' Wraps the overload below with a fresh connection; the Using block disposes that
        ''' connection even though the overload already closes it.
        ''' </summary>
        Private Sub GetModuleNameAndVersion()
            Try
                Using conn As New SqlCeConnection(ConnectionString)
                    GetModuleNameAndVersion(conn)
                End Using
            Catch exc As Exception
                LogExceptionInFunction(exc, False)
            End Try
        End Sub

        ''' <summary>
        ''' Reads only the first row of Schema_Version. If the table is missing or empty, the cached
        ''' fields keep their current values. The connection is always closed in Finally, so a
        ''' caller that passes an open connection gets it back closed.
        ''' </summary>
        Private Sub GetModuleNameAndVersion(ByVal conn As SqlCeConnection)
            Try
                ' ApplyPatch passes in a connection that is already open, so Open is called only
                ' when needed.
                If conn.State = ConnectionState.Closed Then conn.Open()
                If conn.TableExists("Schema_Version") = True Then
                    Using comm As New SqlCeCommand("SELECT * FROM Schema_Version", conn)
                    comm.CommandType = CommandType.Text
                    Dim reader As SqlCeDataReader = comm.ExecuteReader
                    Dim dTable As New DataTable
                    dTable.Load(reader)
                    If dTable.Rows.Count > 0 Then
                        If IsDBNull(dTable(0)("Schema_Name")) = False Then
                            _schemaModuleName = CStr(dTable(0)("Schema_Name"))
                        Else
                            ' The literal "Null" is stored instead of leaving the field empty. A
                            ' non-empty value stops SchemaModuleName from querying again on every
                            ' read.
                            _schemaModuleName = "Null"
                        End If
                        If IsDBNull(dTable(0)("Schema_Version")) = False Then
                            _schemaVersion = CStr(dTable(0)("Schema_Version"))
                        Else
                            _schemaVersion = "Null"
                        End If
                    End If
                    End Using
                End If
            Catch exc As Exception
                LogExceptionInFunction(exc, False)
            Finally
                conn.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Only the first row's last_edit_date is used. A missing table, no rows or a DBNull leaves
        ''' the value at Date.MinValue, so LastModifiedDate queries again on its next read.
        ''' </summary>
        Private Sub GetLastModifiedDate()
            Try
                Using conn As New SqlCeConnection(ConnectionString)
                    conn.Open()
                    If conn.TableExists("Last_Modified_Date") = True Then
                        Using comm As New SqlCeCommand("SELECT * FROM Last_Modified_Date", conn)
                        comm.CommandType = CommandType.Text
                        Dim reader As SqlCeDataReader = comm.ExecuteReader
                        Dim dTable As New DataTable
                        dTable.Load(reader)
                        If dTable.Rows.Count > 0 AndAlso IsDBNull(dTable(0)("last_edit_date")) = False Then
                            _lastModifiedDate = CDate(dTable(0)("last_edit_date"))
                        Else
                            _lastModifiedDate = Date.MinValue
                        End If
                        End Using
                    End If
                End Using
            Catch exc As Exception
                LogExceptionInFunction(exc, False)
            End Try
        End Sub

        Public Function GetPermissions() As UserAccessLevel Implements IDatabaseInfoObject.GetPermissions
            Try
                ' Every user of a local database file gets the highest level (0).
                Return UserAccessLevel.Administrator
            Catch exc As Exception
                LogExceptionInFunction(exc, False)
            End Try
        End Function

        Public Overrides Function ToString() As String
            Try
                Return _dataSource
            Catch exc As Exception
                LogExceptionInFunction(exc, False)
            End Try
        End Function

        ''' <summary>
        ''' Passes the current ConnectionString to ValidateConnection and returns its result.
        ''' </summary>
        Public Function TestConnection() As Boolean
            Try
                If ValidateConnection(ConnectionString) = True Then
                    Return True
                Else
                    Return False
                End If
            Catch exc As Exception
                LogExceptionInFunction(exc, False)
            End Try
        End Function

        ''' <summary>
        ''' File-read errors from this method reach the caller. SQL errors are logged and rolled
        ''' back instead, and the method then returns whatever schema version the database still
        ''' reports.
        ''' </summary>
        Public Function ApplyPatch(ByVal directory As String, ByVal filename As String, _
                                   ByVal override As Boolean) As String Implements IDatabaseInfoObject.ApplyPatch
            ' ServerName is always empty for a file database, so this log line shows only the
            ' scripts folder, data source, user and quoted script path.
            LogWarning(ScriptsDirectory & vbCrLf & ServerName & " " & DatabaseName & " " & UserID & "  " & Chr(34) _
                       & directory & "\" & filename & Chr(34))
            Dim DBDocumentInfo As New System.IO.FileInfo(IO.Path.Combine(directory, filename))
            Dim temp As String = IO.File.ReadAllText(DBDocumentInfo.FullName)
            ' Multiline makes ^ and $ match at each line, so only a line holding GO plus optional
            ' whitespace splits the script. For example, "CREATE TABLE A (x int)" newline "GO"
            ' newline "INSERT INTO A VALUES (1)" yields two batches. A GO inside other text does
            ' not split.
            Dim DbDocumentText() As String = System.Text.RegularExpressions.Regex.Split(temp, "^\s*GO\s*$", _
                                             System.Text.RegularExpressions.RegexOptions.Multiline)
            Using conn As New SqlCeConnection(ConnectionString)
                conn.Open()
                'if any updates to database fail, everything is rolled back.
                Using trans As SqlCeTransaction = conn.BeginTransaction()
                    Using textcommand As New SqlCeCommand
                        Try
                            With textcommand
                                .Connection = conn
                                .Transaction = trans
                                For Each selects As String In DbDocumentText
                                    ' Skips blank pieces, such as the text after a final GO, which
                                    ' would otherwise be sent as empty commands.
                                    If selects.Trim <> "" Then
                                        .CommandText = selects
                                        .ExecuteNonQuery()
                                    End If
                                Next
                            End With
                            trans.Commit()
                        Catch exc As Exception
                            ' Undoes every batch already run in this script, not just the failing
                            ' one. The failing text is still in CommandText for the log line
                            ' below.
                            trans.Rollback()
                            LogWarning("Error with the following SQL command: " & vbNewLine & textcommand.CommandText)
                            LogExceptionInFunction(exc, False)
                        End Try
                    End Using
                End Using
                ' Re-reads the schema name and version on the same connection so the returned
                ' value reflects the patch. This call also closes conn.
                GetModuleNameAndVersion(conn)
                conn.Close()
            End Using
            ' If the re-read found no row, SchemaVersion may still be empty, and reading it
            ' triggers another lookup on a new connection.
            Return SchemaVersion
        End Function

#Region " Properties "

        <[ReadOnly](True)>
        <Description("Location where the patch scripts are stored")>
        Public ReadOnly Property ScriptsDirectory As String Implements IDatabaseInfoObject.ScriptsDirectory
            Get
                Return _scriptsDirectory
            End Get
        End Property

        <Category("SQL Server Info")>
        <[ReadOnly](True)>
        <Description("Name of the SQL Server instance the database is attached to.")>
        Public ReadOnly Property ServerName As String Implements IDatabaseInfoObject.ServerName
            Get
                ' A Compact database is a local file with no server instance, so the name is
                ' always empty.
                Return ""
            End Get
        End Property

        <Category("SQL Server Info")>
        <[ReadOnly](True)>
        <Description("The User ID that you are currently logged in as.")>
        Public ReadOnly Property UserID As String Implements IDatabaseInfoObject.UserID
            Get
                Try
                    Return My.User.Name
                Catch exc As Exception
                    LogExceptionInFunction(exc, False)
                End Try
            End Get
        End Property

        <Category("SQL Server Info")>
        <[ReadOnly](True)>
        <Browsable(False)>
        Public ReadOnly Property Password As String Implements IDatabaseInfoObject.Password
            Get
                Try
                    ' Parses the connection string built below. That string never sets a password,
                    ' so this returns the builder's value for an unset password.
                    Dim connstring As New SqlCeConnectionStringBuilder(Me.ConnectionString)
                    Return connstring.Password
                Catch exc As Exception
                    LogExceptionInFunction(exc, False)
                End Try
            End Get
        End Property

        <Category("Database Info")>
        <[ReadOnly](True)>
        <Description("Database name.")>
        Public ReadOnly Property DatabaseName As String Implements IDatabaseInfoObject.DatabaseName
            Get
                ' DataSource here is the file path given to the constructor, taken back out of the
                ' rebuilt connection string.
                Dim connectString As New SqlCeConnectionStringBuilder(Me.ConnectionString)
                Try
                    Return connectString.DataSource
                Catch exc As Exception
                    LogExceptionInFunction(exc, False)
                End Try
                Return connectString.DataSource
            End Get
        End Property

        Public ReadOnly Property ConnectionString() As String Implements IDatabaseInfoObject.ConnectionString
            Get
                Try
                    ' Built fresh on each read from _dataSource, with fixed size limits and an
                    ' autoshrink setting.
                    Dim sb As New SqlCeConnectionStringBuilder
                    sb.DataSource = _dataSource
                    sb.MaxDatabaseSize = 4091
                    sb.TempFileMaxSize = 4091
                    sb.AutoshrinkThreshold = 100
                    Return sb.ConnectionString
                Catch exc As Exception
                    LogExceptionInFunction(exc, False)
                End Try
            End Get
        End Property

        <Category("Database Info")>
        <[ReadOnly](True)>
        <Description("Database type.")>
        Public ReadOnly Property DatabaseType As DatabaseTools.DataBaseType
            Get
                Try
                    ' Reading SchemaModuleName can open the database on first use. An empty value,
                    ' "Null" or any other name maps to Unknown.
                    Select Case SchemaModuleName
                        Case "Data Capture"
                            Return DatabaseTools.DataBaseType.PELTALIN
                        Case "Protocol Manager"
                            Return DatabaseTools.DataBaseType.ProtocolManager
                        Case Else
                            Return DatabaseTools.DataBaseType.Unknown
                    End Select
                Catch exc As Exception
                    LogExceptionInFunction(exc, False)
                End Try
            End Get
        End Property

        <Category("Database Info")>
        <[ReadOnly](True)>
        <Description("Database owner (such as sa).")>
        Public ReadOnly Property DatabaseOwner As String
            Get
                Try
                    Return _dbOwner
                Catch exc As Exception
                    LogExceptionInFunction(exc, False)
                End Try
            End Get
        End Property

        <Category("Database Info")>
        <[ReadOnly](True)>
        <Description("Numeric database ID.")>
        Public ReadOnly Property DatabaseId As String
            Get
                Try
                    Return _dbId
                Catch exc As Exception
                    LogExceptionInFunction(exc, False)
                End Try
            End Get
        End Property

        <Category("Database Info")>
        <[ReadOnly](True)>
        <Description("Date the database was created.")>
        Public ReadOnly Property Created As String
            Get
                Try
                    Return _created
                Catch exc As Exception
                    LogExceptionInFunction(exc, False)
                End Try
            End Get
        End Property

        <Category("Database Info")>
        <[ReadOnly](True)>
        <Description("SQL Server version compatability of the database files. Database compatibility level (60, 65, 70, and 80)")>
        Public ReadOnly Property Compatibility_level As String
            Get
                Try
                    Return _compatibility_level
                Catch exc As Exception
                    LogExceptionInFunction(exc, False)
                End Try
            End Get
        End Property

        Public ReadOnly Property SchemaModuleName As String Implements IDatabaseInfoObject.SchemaModuleName
            Get
                Try
                    ' Queries only while the field is empty. A failed or tableless read leaves it
                    ' empty, so the next read tries again.
                    If _schemaModuleName.Length = 0 Then GetModuleNameAndVersion()
                Catch exc As Exception
                    LogExceptionInFunction(exc, False)
                End Try
                Return _schemaModuleName
            End Get
        End Property

        Public ReadOnly Property SchemaVersion As String Implements IDatabaseInfoObject.SchemaVersion
            Get
                Try
                    ' Shares the loader with SchemaModuleName, so one query fills both fields, and
                    ' a later read of either property skips the database.
                    If _schemaVersion.Length = 0 Then GetModuleNameAndVersion()
                Catch exc As Exception
                    LogExceptionInFunction(exc, False)
                End Try
                Return _schemaVersion
            End Get
        End Property

        <[ReadOnly](True)>
        <Description("Whether data is stored in one Sample Attribute data table and one Method Attribute data table per Method")>
        Public ReadOnly Property ManyTables As Boolean Implements IDatabaseInfoObject.ManyTables
            Get
                ' Always true for this file-based database type.
                Return True
            End Get
        End Property

        <[ReadOnly](True)>
        <Description("Whether auditing is enabled in the database")>
        Public Property AuditingEnabled As System.Nullable(Of Boolean) Implements IDatabaseInfoObject.AuditingEnabled
            Get
                ' Always reports auditing as off.
                Return New System.Nullable(Of Boolean)(False)
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
            End Set
        End Property

        <[ReadOnly](True)>
        <Description("The date of the PELTALIN data's last modification")>
        Public ReadOnly Property LastModifiedDate As DateTime Implements IDatabaseInfoObject.LastModifiedDate
            Get
                Try
                    ' A stored date of Date.MinValue cannot be told apart from "not loaded", so
                    ' the table is read again on each access in that case.
                    If _lastModifiedDate = Date.MinValue Then GetLastModifiedDate()
                Catch exc As Exception
                    ExceptionHandling.LogExceptionInFunction(exc, False)
                End Try
                Return _lastModifiedDate
            End Get
        End Property

#End Region ' Properties

    End Class
End Namespace
