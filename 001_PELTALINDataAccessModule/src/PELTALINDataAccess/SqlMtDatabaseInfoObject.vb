Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.Utilities
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports System.DirectoryServices.AccountManagement
Imports System.Security.Principal

Namespace PELTALINDataAccess
''' <summary>
''' Describes one database for the maintenance tool. The schema module, version, audit setting and
''' last change date are read lazily and cached in the fields below. Most members catch and log
''' their own errors instead of raising them.
''' </summary>
<Serializable()> _
Public Class SqlMtDatabaseInfoObject
    Implements IDatabaseInfoObject

#Region "Class Level Variables"
    Private _sqlconnectionstring As String
    Private _initialCatalog As String
    Private _dbSize As String = String.Empty
    Private _dbOwner As String = String.Empty
    Private _dbId As String = String.Empty
    Private _created As String = String.Empty
    Private _status As String = String.Empty
    Private _compatibility_level As String = String.Empty
    Private _schemaModuleName As String = String.Empty
    Private _schemaVersion As String = String.Empty
    Private _scriptsDirectory As String = My.Application.Info.DirectoryPath & "\Scripts\SQLMT\"
    ''' <summary>
    ''' Together with _auditingEnabledSet this has three states. Nothing with the flag False means
    ''' not read yet or the read failed. Nothing with the flag True means the read ran but found no
    ''' row. A value means the row was read.
    ''' </summary>
    Private _auditingEnabled As Boolean? = Nothing
    Private _auditingEnabledSet As Boolean = False
    ''' <summary>
    ''' For a Date, Nothing is Date.MinValue. LastModifiedDate treats that value as "not loaded" and
    ''' queries again.
    ''' </summary>
    Private _lastModifiedDate As Date = Nothing
    Private RunSQLOnDatabaseCommand As String = "RunScriptOnOneDatabase.bat"
#End Region

#Region "Constructor(s)"
    ''' <summary>
    ''' The constructor just accepts a DataRow, not an object to answer
    ''' </summary>
    ''' <param name="DatabaseRow"></param>
    ''' <param name="SqlConnStr"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal DatabaseRow As DataRow, ByVal SqlConnStr As String)

        Try

            'save the connection string
            If String.IsNullOrEmpty(SqlConnStr) Then
                ' The Catch below logs this exception too, so the constructor never throws. On an
                ' empty string the object is still created, with no connection string.
                Throw New ArgumentException("Connection String cannot be null or empty.", "SqlConnStr")
            End If

            Me._sqlconnectionstring = SqlConnStr

            'Get the values from the database row
            If Not IsDBNull(DatabaseRow("name")) Then
                ' If the name is NULL, _initialCatalog stays Nothing. ConnectionString,
                ' DatabaseName and ToString then carry no database name.
                Me._initialCatalog = DatabaseRow("name")
            End If

            If Not IsDBNull(DatabaseRow("db_size")) Then
                Me._dbSize = DatabaseRow("db_size")
            End If

            If Not IsDBNull(DatabaseRow("owner")) Then
                Me._dbOwner = DatabaseRow("owner")
            End If

            If Not IsDBNull(DatabaseRow("created")) Then
                Me._created = DatabaseRow("created")
            End If

            If Not IsDBNull(DatabaseRow("status")) Then
                Me._status = DatabaseRow("status")
            End If

            If Not IsDBNull(DatabaseRow("compatibility_level")) Then
                Me._compatibility_level = DatabaseRow("compatibility_level")
            End If

            If DatabaseRow.Table.Columns.Contains("dbid") AndAlso Not IsDBNull(DatabaseRow("dbid")) Then
                Me._dbId = DatabaseRow("dbid").ToString()
            End If

        Catch ex As Exception
            LogExceptionInFormNew(ex, False)
        End Try

    End Sub
#End Region

#Region "Private Functions/Methods"
    Private Sub GetAuditingEnabled()

        Dim _dataReader As SqlDataReader = Nothing
        Dim _dataTable As DataTable = Nothing

        Try
            Using _sqlconnection As New SqlConnection(Me.ConnectionString)
                _sqlconnection.Open()
                ' Only the global row, with key2 and key3 NULL, is read. InsertAuditLogEnabled
                ' writes a row of that form.
                Using _sqlcommand As New SqlCommand("SELECT val1 FROM Settings WHERE key1 = 'AUDIT_LOG_ENABLED' AND key2 IS NULL AND key3 IS NULL", _sqlconnection)
                    _dataReader = _sqlcommand.ExecuteReader()
                    _dataTable = New DataTable
                    _dataTable.Load(_dataReader)
                    If _dataTable.Rows.Count > 0 Then
                        Dim _value As String = _dataTable.Rows(0).Item("val1").ToString().Trim()
                        ' "true" in any case, or "1", means enabled. Any other text means
                        ' disabled. With no row the field is left as it was.
                        If _value.ToUpper() = "TRUE" OrElse _value = "1" Then
                            _auditingEnabled = True
                        Else
                            _auditingEnabled = False
                        End If
                    End If
                End Using
            End Using 'Connection closed automatically here.

            ' This is set even when the query found no row, so the getter does not query again on
            ' every access. A failed query leaves it unset.
            Me._auditingEnabledSet = True
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Private Sub UpdateAuditLogEnabled(ByRef value As Boolean)

        Try
            Using _sqlconnection As New SqlConnection(Me.ConnectionString)
                _sqlconnection.Open()
                Using _sqlcommand As New SqlCommand("UPDATE Settings SET val1 = @value WHERE key1 = 'AUDIT_LOG_ENABLED' AND key2 IS NULL AND key3 IS NULL", _sqlconnection)
                    ' Boolean.ToString gives "True" or "False", which GetAuditingEnabled reads
                    ' back through its ToUpper check.
                    _sqlcommand.Parameters.AddWithValue("@value", value.ToString())
                    _sqlcommand.ExecuteNonQuery()
                End Using
            End Using 'Connection closed automatically here.
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Throw
        End Try

    End Sub

    Private Sub InsertAuditLogEnabled(ByRef value As Boolean)

        Try
            Using _sqlconnection As New SqlConnection(Me.ConnectionString)
                _sqlconnection.Open()
                ' key2 and key3 are left NULL, so the new row matches the filter used by the read
                ' and the update.
                Using _sqlcommand As New SqlCommand("INSERT INTO Settings (key1, val1) VALUES ('AUDIT_LOG_ENABLED', @value)", _sqlconnection)
                    _sqlcommand.Parameters.AddWithValue("@value", value.ToString())
                    _sqlcommand.ExecuteNonQuery()
                End Using
            End Using 'Connection closed automatically here.
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Throw
        End Try

    End Sub

    Private Sub GetModuleNameAndVersion()

        Try
            Using myconnection As New SqlConnection(Me.ConnectionString)
                ' The overload opens this connection because it is closed. The Using block closes
                ' it afterwards.
                Me.GetModuleNameAndVersion(myconnection)
            End Using
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub


    Private Sub GetModuleNameAndVersion(ByVal f_sqlconnection As SqlConnection)


        Dim _sqlcommand As SqlCommand
        Dim _sqlreader As SqlDataReader
        Dim _datatable As DataTable

        Try

            ' ApplyPatch passes a connection that is already open. That connection is used as it
            ' is and not opened again.
            If f_sqlconnection.State() = ConnectionState.Closed Then
                f_sqlconnection.Open()
            End If

            '/////////////////////////////////////////////////////////////////////
            'Execute a SELECT statement against the Schema_Version table
            '//////////////////////////////////////////////////////////////////////////

            'Check to see if the table exists in the database
            _sqlcommand = New SqlCommand("sp_tables", f_sqlconnection)
            _sqlcommand.CommandType = CommandType.StoredProcedure
            ' sp_tables returns one row per table that matches the name. Zero rows means there is
            ' no Schema_Version table. Both fields then stay empty, and the properties query again
            ' on their next access.
            _sqlcommand.Parameters.Add(New SqlParameter("table_name", "Schema_Version"))
            _sqlcommand.Connection = f_sqlconnection
            _sqlreader = _sqlcommand.ExecuteReader

            _datatable = New DataTable
            _datatable.Load(_sqlreader)

            If _datatable.Rows.Count > 0 Then

                'If the table exists, assign the value for the schema name and version
                _sqlcommand = New SqlCommand("SELECT * FROM Schema_Version", f_sqlconnection)
                _sqlcommand.CommandType = CommandType.Text
                _sqlreader = _sqlcommand.ExecuteReader

                _datatable = New DataTable
                _datatable.Load(_sqlreader)

                If _datatable.Rows.Count > 0 Then

                    If Not IsDBNull(_datatable(0).Item("Schema_Name")) Then
                        _schemaModuleName = _datatable(0)("Schema_Name")
                    Else
                        ' NULL is stored as the text "Null". The field is then non-empty, so
                        ' SchemaModuleName and SchemaVersion do not query again.
                        _schemaModuleName = "Null"
                    End If

                    If Not IsDBNull(_datatable(0).Item("Schema_Version")) Then
                        _schemaVersion = _datatable(0)("Schema_Version")
                    Else
                        _schemaVersion = "Null"
                    End If
                End If

            End If

        Catch sqx As SqlClient.SqlException

            ' 4060 is the SQL Server error for a database the login cannot open. The fixed values
            ' stop the lazy properties from retrying.
            If sqx.Number = 4060 Then
                'Assign values to SchemaModuleName and SchemaVersion if the database is not
                'an PELTALIN database
                _schemaModuleName = "NotPELTALIN"
                _schemaVersion = "0"
            Else
                LogExceptionInFunction(sqx, False)
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Gets the last modified date
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetLastModifiedDate()

        Dim _sqlcommand As SqlCommand
        Dim _sqlreader As SqlDataReader
        Dim _datatable As DataTable

        Try

            Using _sqlconnection As New SqlConnection(Me.ConnectionString)

                _sqlconnection.Open()

                If _sqlconnection.State = ConnectionState.Closed Then _sqlconnection.Open()

                '/////////////////////////////////////////////////////////////////////
                'Execute a SELECT statement against the Last_Modified_Date table
                '//////////////////////////////////////////////////////////////////////////

                'Check to see if the table exists in the database
                _sqlcommand = New SqlCommand("sp_tables", _sqlconnection)
                _sqlcommand.CommandType = CommandType.StoredProcedure
                _sqlcommand.Parameters.Add(New SqlParameter("table_name", "Last_Modified_Date"))
                _sqlcommand.Connection = _sqlconnection
                _sqlreader = _sqlcommand.ExecuteReader

                _datatable = New DataTable
                _datatable.Load(_sqlreader)

                If _datatable.Rows.Count > 0 Then

                    'If the table exists, assign the value for the last modified date
                    _sqlcommand = New SqlCommand("SELECT * FROM Last_Modified_Date", _sqlconnection)
                    _sqlcommand.CommandType = CommandType.Text
                    _sqlreader = _sqlcommand.ExecuteReader

                    _datatable = New DataTable
                    _datatable.Load(_sqlreader)

                    ' A missing row or a NULL date leaves the field at Date.MinValue.
                    ' LastModifiedDate then repeats this query on every access.
                    If _datatable.Rows.Count > 0 AndAlso Not IsDBNull(_datatable(0).Item("last_edit_date")) Then
                        _lastModifiedDate = _datatable(0)("last_edit_date")
                    Else
                        _lastModifiedDate = Nothing
                    End If

                End If

            End Using

        Catch sqx As SqlClient.SqlException

            If sqx.Number = 4060 Then
                ' If the database cannot be opened, the field stays at the "not loaded" value and
                ' no error is logged.
                _lastModifiedDate = Nothing
            Else
                LogExceptionInFunction(sqx, False)
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Private Shared Function QuoteSqlIdentifier(ByVal value As String) As String
        ' Closing brackets are doubled inside the brackets, so "a]b" becomes "[a]]b]". Nothing
        ' becomes "[]".
        Return "[" & If(value, String.Empty).Replace("]", "]]") & "]"
    End Function

    Private Shared Function EscapeSqlLiteral(ByVal value As String) As String
        ' Single quotes are doubled for use inside a '...' literal, so "it's" becomes "it''s".
        ' Nothing becomes "".
        Return If(value, String.Empty).Replace("'", "''")
    End Function

#End Region

#Region "Public Functions/Methods"
    ''' <summary>
    ''' The next read of LastModifiedDate queries the database again.
    ''' </summary>
    Public Sub ResetLastModifiedDate()
        Try
            Me._lastModifiedDate = Nothing
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Gets the permissions of the current user on this database.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetPermissions() As PELTALIN.Utilities.UserAccessLevel Implements IDatabaseInfoObject.GetPermissions

        ' Before we start, setup our lists.
        ' It is important to make sure these exist.
        Dim _roles As New List(Of String)
        Dim _groups As New List(Of String)
        Dim _cases As New List(Of Integer)

        Try

            ' The first thing to check is if we are a sysadmin.
            ' Doing this with SQL is relatively easy, as there is a specific command to get this information.
            ' The command is "exec sp_helpsrvrolemember 'sysadmin'". Just running this should return the following columns:
            ' ServerRole, MemberName, and MemberSID
            ' We run this and save the result in a data table called sysadmin.

            ' To get sysadmin, we want to iterate through all rows of the returned table to get the value in the "MemberName"
            ' column. If this value matches the current user, the current user is a sysadmin.

            Dim sysadmin As DataTable = DatabaseTools.ExecuteSQLAgainstDatabaseGetDataTable("exec sp_helpsrvrolemember 'sysadmin'", Me.ConnectionString)
            For Each row As DataRow In sysadmin.Rows
                If Not row.IsNull("MemberName") Then
                    ' Logins are compared without regard to case.
                    If Me.UserID.ToUpper() = row.Item("MemberName").ToString().ToUpper() Then
                        Return UserAccessLevel.sysAdmin
                    End If
                End If
            Next

            ' We should get to this point only If we aren't a sysadmin.
            ' Next, we want to check if we belong to any groups that are sysadmins

            Dim i As Integer = Me.UserID.IndexOf("\")
            Dim _domain As String = String.Empty
            Dim _user As String = String.Empty
            If i >= 0 Then
                ' As a backslash was in the user id, domain name detected. Use the substrings before and after the backslash
                ' as the domain and the user name.
                _domain = Me.UserID.Substring(0, i)
                _user = Me.UserID.Substring(i + 1, Me.UserID.Length - i - 1)

                ' Get the groups the user belongs to

                If Not _domain = String.Empty AndAlso Not _user = String.Empty Then
                    ' With no name given, PrincipalContext binds to the domain of the machine
                    ' running this code. _domain is used only to prefix the group names.
                    Using _usercontext As New PrincipalContext(ContextType.Domain)
                        Using _usr As UserPrincipal = UserPrincipal.FindByIdentity(_usercontext, _user)
                            If _usr IsNot Nothing Then
                                ' GetAuthorizationGroups returns security groups, nested groups included.
                                ' Only GroupPrincipal entries are kept.
                                Using _groupsForEntry As PrincipalSearchResult(Of Principal) = _usr.GetAuthorizationGroups()
                                    For Each group As Principal In _groupsForEntry
                                        If TypeOf group Is GroupPrincipal Then
                                            Dim g As GroupPrincipal = CType(group, GroupPrincipal)
                                            ' Each name is built as "DOMAIN\Group" so it can match the
                                            ' MemberName form that the SQL Server role lists return.
                                            _groups.Add(_domain & "\" & g.Name)
                                        End If
                                    Next
                                End Using
                            End If
                        End Using
                    End Using
                End If
            End If


            ' Next, we check if we are in the list of logins whose groups are sysadmins.
            ' We do this by cycling through our groups and seeing if they are in the list.

            For Each row As DataRow In sysadmin.Rows
                If Not row.IsNull("MemberName") Then
                    For Each group As String In _groups
                        If group.ToUpper() = row("MemberName").ToString().ToUpper() Then
                            Return UserAccessLevel.sysAdmin
                        End If
                    Next
                End If
            Next

            ' Get the roles the user belongs to

            Dim dt As DataTable = DatabaseTools.ExecuteSQLAgainstDatabaseGetDataTable("use " & QuoteSqlIdentifier(DatabaseName) & "; exec sp_helpuser '" & EscapeSqlLiteral(Me.UserID) & "'", Me.ConnectionString)

            ' We check the output of the sp_helpuser function to ensure the column our data is in exists.
            ' The group name data could be in either the GroupName column or the RoleName column.
            ' One of them should always contain an "Empty string" if anything is in them at all.
            ' This is all handled within the following If statement.

            If dt IsNot Nothing Then
                For Each row As DataRow In dt.Rows
                    ' If both columns exist, GroupName wins and RoleName is ignored.
                    If Not dt.Columns("GroupName") Is Nothing Then
                        If Not row.IsNull("GroupName") Then
                            ' _roles stays distinct, so a role reached through the login and
                            ' through a group is counted once.
                            If Not _roles.Contains(row("GroupName").ToString()) Then
                                _roles.Add(row("GroupName").ToString())
                            End If
                        End If
                    ElseIf Not dt.Columns("RoleName") Is Nothing Then
                        If Not row.IsNull("RoleName") Then
                            If Not _roles.Contains(row("RoleName").ToString()) Then
                                _roles.Add(row("RoleName").ToString())
                            End If
                        End If
                    End If
                Next
            End If


            ' One query runs for each group found, so a user in many groups causes many round
            ' trips.
            For Each group As String In _groups
                dt = DatabaseTools.ExecuteSQLAgainstDatabaseGetDataTable("use " & QuoteSqlIdentifier(DatabaseName) & "; exec sp_helpuser '" & EscapeSqlLiteral(group) & "'", Me.ConnectionString)

                ' We check the output of the sp_helpuser function to ensure the column our data is in exists.
                ' The group name data could be in either the GroupName column or the RoleName column.
                ' One of them should always contain an "Empty string" if anything is in them at all.
                ' This is all handled within the following If statement.

                If dt IsNot Nothing Then
                    For Each row As DataRow In dt.Rows
                        If Not dt.Columns("GroupName") Is Nothing Then
                            If Not row.IsNull("GroupName") Then
                                If Not _roles.Contains(row("GroupName").ToString()) Then
                                    _roles.Add(row("GroupName").ToString())
                                End If
                            End If
                        ElseIf Not dt.Columns("RoleName") Is Nothing Then
                            If Not row.IsNull("RoleName") Then
                                If Not _roles.Contains(row("RoleName").ToString()) Then
                                    _roles.Add(row("RoleName").ToString())
                                End If
                            End If
                        End If
                    Next
                End If
            Next

            ' Now we see what access levels we got back
            For Each role As String In _roles
                Select Case role
                    Case "db_owner"
                        _cases.Add(UserAccessLevel.dbOwner)
                    Case "db_manager"
                        _cases.Add(UserAccessLevel.dbOwner)
                    Case "db_writer"
                        _cases.Add(UserAccessLevel.dbWriter)
                    Case "db_reader", "db_datareader"
                        _cases.Add(UserAccessLevel.dbReader)
                    Case Else
                        'do nothing
                End Select
            Next

            ' No roles means land here, with no access.
            If _cases.Count = 0 Then
                Return UserAccessLevel.unauthorized
            End If


            ' After sorting, the first entry is the lowest number, which is the highest access.
            ' For example, db_reader and db_owner give {3, 1}, which sorts to {1, 3}, so the
            ' result is 1.
            _cases.Sort()

            ' Associating enumerated values with simple integer levels.

            Select Case _cases(0)
                Case UserAccessLevel.dbOwner
                    'return 1 to indicate user is at owner/manager level.
                    Return UserAccessLevel.dbOwner
                Case UserAccessLevel.dbWriter
                    'return 2 to indicate user is at writer level.
                    Return UserAccessLevel.dbWriter
                Case UserAccessLevel.dbReader
                    'return 3 to indicate user is at reader
                    Return UserAccessLevel.dbReader
                Case Else
                    'return 4 to indicate user is at no access
                    Return UserAccessLevel.unauthorized
            End Select

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

        ' Reached only after an exception was logged in the Catch above.
        Return UserAccessLevel.unauthorized

    End Function

    Public Overrides Function ToString() As String
        Try
            Return Me._initialCatalog
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''TestConnection is used to determine if the SqlConnectionString is valid and if a User Name
    ''and Password have access to the <the connection string> database
    Public Function TestConnection() As Boolean
        Try
            Dim _sqlbuilder As New SqlConnectionStringBuilder(Me._sqlconnectionstring)
            ' The 5-second timeout applies only to this copy. The stored connection string is not
            ' changed.
            _sqlbuilder.ConnectTimeout = 5

            If SQLServerTools.ValidateConnection(_sqlbuilder.ConnectionString) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Function

    'Executes  a patch on a SQLMT database
    'Parameters: 1. Directory of the patch, 2. Name of the patch, 3. Boolean stating whether the file should run
    'regardless of version
    ' All database specific patches (e.g. 1.8.5) are run primarily with this function
    ' Returns: the current SchemaVersion of the database after the patches are finished running.
    Public Function ApplyPatch(ByVal directory As String, ByVal filename As String, ByVal override As Boolean) As String Implements IDatabaseInfoObject.ApplyPatch

        ' The password is not part of this log line. Only the server, database, login and script
        ' path are written.
        LogWarning(ScriptsDirectory & vbCrLf & Me.ServerName & " " & Me.DatabaseName & " " & Me.UserID & "  " & Chr(34) & directory & "\" & filename & Chr(34))
        'Object Description of the file inside Directory of the database
        Dim sfi As New IO.FileInfo(IO.Path.Combine(directory, filename))
        'Contains the text of the file
        Dim _sqlstringtotal As String
        Using _sqlreader As IO.StreamReader = sfi.OpenText()
            _sqlstringtotal = _sqlreader.ReadToEnd()
        End Using

        'Split everything by the command to signify number of sqlcommands to read. Only a line
        'that holds nothing but GO ends a command.
        Dim _sqlstringsplit() As String = Regex.Split(_sqlstringtotal, "^\s*GO\s*$", RegexOptions.Multiline)

        'The SqlConnection and SqlTransaction state the beginning and end of a patch
        'If a patch succeeds in running a transaction to commits all statements of the patch
        'Otherwise, if any statement contained in the patch fails, all commands are rolled back
        'This ensures database consistency

        Using _sqlconnection As New SqlClient.SqlConnection(Me.ConnectionString)

            '/////////////////////////////////////////////////////////////////////////
            'Execute the strings against the database as Transact-SQL commands
            '////////////////////////////////////////////////////////////////////////////////

            _sqlconnection.Open()

            ' All batches of the script share this one transaction. Commit runs only after every
            ' batch has succeeded.
            Dim _sqltransaction As SqlClient.SqlTransaction = _sqlconnection.BeginTransaction()

            Using _sqltransaction
                Using _sqlcommand As New SqlCommand()

                    Try
                        _sqlcommand.Connection = _sqlconnection
                        _sqlcommand.Transaction = _sqltransaction
                        'Execute all transact SQL commands in the Stringsplit Array one at a time
                        For Each strnextsqlstatement As String In _sqlstringsplit

                            'Ignore and do not run blank transact SQL Commands
                            If strnextsqlstatement.Trim() <> "" Then
                                ' Empty pieces, such as text after the last "GO", are skipped and
                                ' never sent to the server.
                                _sqlcommand.CommandText = strnextsqlstatement
                                _sqlcommand.ExecuteNonQuery()
                            End If
                        Next

                        _sqltransaction.Commit()
                    Catch ex As Exception
                        ' Rollback undoes every batch already run in this script. The error is
                        ' logged and not raised, so the caller still receives a version string.
                        _sqltransaction.Rollback()
                        ' CommandText still holds the batch that failed, because it is set just
                        ' before each ExecuteNonQuery.
                        LogWarning("Error with the following SQL command: " & vbCrLf & _sqlcommand.CommandText)
                        LogExceptionInFunction(ex, False)
                    End Try
                End Using
            End Using

            ' The same open connection re-reads the module name and version after commit or
            ' rollback. Fields are overwritten only when Schema_Version has a row.
            GetModuleNameAndVersion(_sqlconnection)
            _sqlconnection.Close()

        End Using

        ' SchemaVersion queries again only if the field is empty. Otherwise it returns the value
        ' cached above.
        Return Me.SchemaVersion

    End Function

#End Region

#Region "Public Properties"
    <System.ComponentModel.ReadOnly(True), System.ComponentModel.Description("Location where the patch scripts are stored")> _
    Public ReadOnly Property ScriptsDirectory() As String Implements IDatabaseInfoObject.ScriptsDirectory
        Get
            Return _scriptsDirectory
        End Get
    End Property

    <System.ComponentModel.Category("SQL Server Info")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Description("Name of the SQL Server instance the database is attached to.")> _
    Public ReadOnly Property ServerName() As String Implements IDatabaseInfoObject.ServerName
        Get
            Try
                Dim sqlConnBuilder As New SqlClient.SqlConnectionStringBuilder(_sqlconnectionstring)
                If String.IsNullOrEmpty(sqlConnBuilder.DataSource) Then
                    ' A connection string without a Data Source is shown as "(local)".
                    Return "(local)"
                End If

                Return sqlConnBuilder.DataSource
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    <System.ComponentModel.Category("SQL Server Info")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Description("The User ID that you are currently logged in as.")> _
    Public ReadOnly Property UserID() As String Implements IDatabaseInfoObject.UserID
        Get
            Try
                Dim _sqlbuilder As New SqlConnectionStringBuilder(Me._sqlconnectionstring)

                Dim _userid As String = _sqlbuilder.UserID

                If String.IsNullOrEmpty(_userid) Then
                    ' Password is removed from this copy only, so it does not appear in the logged
                    ' connection string.
                    _sqlbuilder.Remove("Password")
                    LogWarning("Empty User ID in SqlDatabaseInfoObject. Connection string: " & _sqlbuilder.ConnectionString)
                End If

                Return _userid
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    <System.ComponentModel.Category("SQL Server Info")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Password() As String Implements IDatabaseInfoObject.Password
        Get
            Try
                Dim _sqlbuilder As New SqlConnectionStringBuilder(Me._sqlconnectionstring)
                Return _sqlbuilder.Password
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    <System.ComponentModel.Category("Database Info")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Description("Database name.")> _
    Public ReadOnly Property DatabaseName() As String Implements IDatabaseInfoObject.DatabaseName
        Get
            Try
                Return _initialCatalog
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Get
    End Property

    Public ReadOnly Property ConnectionString() As String Implements IDatabaseInfoObject.ConnectionString
        Get
            Try
                Dim _sqlbuilder As New SqlConnectionStringBuilder(Me._sqlconnectionstring)
                ' Initial Catalog is always replaced by this object's database, whatever the
                ' stored string says.
                _sqlbuilder.InitialCatalog = _initialCatalog
                Return _sqlbuilder.ConnectionString
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    <System.ComponentModel.Category("Database Info")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Description("Database type.")> _
    Public ReadOnly Property DatabaseType() As DatabaseTools.DataBaseType
        Get
            Try

                ' Only these two module names are recognised. "NotPELTALIN", "Null" and empty all
                ' map to Unknown.
                If Me.SchemaModuleName = "Data Capture" Then
                    Return DatabaseTools.DataBaseType.PELTALIN
                ElseIf Me.SchemaModuleName = "Protocol Manager" Then
                    Return DatabaseTools.DataBaseType.ProtocolManager
                Else
                    Return DatabaseTools.DataBaseType.Unknown
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Get
    End Property

    <System.ComponentModel.Category("Database Info")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Description("Database owner (such as sa).")> _
    Public ReadOnly Property DatabaseOwner() As String
        Get
            Try
                Return Me._dbOwner
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    <System.ComponentModel.Category("Database Info")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Description("Numeric database ID.")> _
    Public ReadOnly Property DatabaseId() As String
        Get
            Try
                Return Me._dbId
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    <System.ComponentModel.Category("Database Info")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Description("Date the database was created.")> _
    Public ReadOnly Property Created() As String
        Get
            Try
                Return Me._created
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    <System.ComponentModel.Category("Database Info")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Description("SQL Server version compatability of the database files. Database compatibility level (60, 65, 70, and 80)")> _
    Public ReadOnly Property Compatibility_level() As String
        Get
            Try
                Return Me._compatibility_level
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    Public ReadOnly Property SchemaModuleName() As String Implements IDatabaseInfoObject.SchemaModuleName
        Get
            Try

                ' An empty field means not loaded yet. Any stored text, including "Null" or
                ' "NotPELTALIN", stops further queries.
                If Me._schemaModuleName.Length = 0 Then
                    GetModuleNameAndVersion()
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

            Return Me._schemaModuleName

        End Get
    End Property

    Public ReadOnly Property SchemaVersion() As String Implements IDatabaseInfoObject.SchemaVersion
        Get
            Try
                If Me._schemaVersion.Length = 0 Then
                    GetModuleNameAndVersion()
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

            Return Me._schemaVersion
        End Get
    End Property

    <System.ComponentModel.ReadOnly(True), System.ComponentModel.Description("Whether data is stored in one Sample Attribute data table and one Method Attribute data table per Method")> _
    Public ReadOnly Property ManyTables() As Boolean Implements IDatabaseInfoObject.ManyTables
        Get
            ' Always True for this database type.
            Return True
        End Get
    End Property

    <System.ComponentModel.ReadOnly(True), System.ComponentModel.Description("Whether auditing is enabled in the database")> _
    Public Property AuditingEnabled() As System.Nullable(Of Boolean) Implements IDatabaseInfoObject.AuditingEnabled
        Get
            Try
                ' Only "Data Capture" databases have the audit setting. For any other module the
                ' getter returns Nothing without querying.
                If Me.SchemaModuleName = "Data Capture" AndAlso Not Me._auditingEnabledSet Then
                    Me.GetAuditingEnabled()
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
            Return Me._auditingEnabled
        End Get
        Set(value As Boolean?)
            Try
                If Me.SchemaModuleName = "Data Capture" Then
                    If value.HasValue Then
                        ' The first write loads the current setting, so the code knows whether to
                        ' update or insert.
                        If Not Me._auditingEnabledSet Then
                            Me.GetAuditingEnabled()
                        End If

                        If Me._auditingEnabled.HasValue Then
                            ' A row exists, so it is updated in place.
                            Me.UpdateAuditLogEnabled(value.Value)
                            Me._auditingEnabled = value
                            Me._auditingEnabledSet = True
                        ElseIf Me._auditingEnabledSet Then
                            Me.InsertAuditLogEnabled(value.Value)
                            Me._auditingEnabled = value
                        End If
                    Else
                        ' Assigning Nothing writes nothing to the database. It only clears the
                        ' cache, so the next read queries again.
                        Me._auditingEnabled = Nothing
                        Me._auditingEnabledSet = False
                    End If
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property


    <System.ComponentModel.ReadOnly(True), System.ComponentModel.Description("The date of the PELTALIN data's last modification")> _
    Public ReadOnly Property LastModifiedDate() As Date Implements IDatabaseInfoObject.LastModifiedDate
        Get
            Try
                ' Date.MinValue counts as "not loaded", so the value is fetched on first access or
                ' after ResetLastModifiedDate.
                If Me._lastModifiedDate = Nothing Then
                    Me.GetLastModifiedDate()
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

            Return Me._lastModifiedDate

        End Get
    End Property
#End Region

End Class
End Namespace
