' Describes one SQL Server database, built from a row of a database listing plus a server
' connection string, and shown through attributed read-only properties. ConnectionString replaces
' the catalog in the given string with this database's name, and every query in the class connects
' through it. The schema name and version, the last-modified date and the audit setting are read
' from the database on first use and cached in fields. An empty or default field value means "not
' loaded yet". ApplyPatch runs a script inside one transaction and then reloads the schema
' version. GetPermissions maps server and database role memberships onto an access level. Most
' failures are logged and not rethrown, so a failing getter returns its type's default value.
Imports System.DirectoryServices.AccountManagement
Imports System.IO
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.DatabaseTools
Imports System.Text.RegularExpressions

Namespace PELTALINDataAccess
  <Serializable()> _
  Public Class SqlDatabaseInfoObject
    Implements IDatabaseInfoObject

#Region "Private Fields"
    ''' <summary>
    ''' Kept exactly as passed in; its Initial Catalog may name another database, so queries use the
    ''' ConnectionString property rather than this field.
    ''' </summary>
    Private _sqlconnectionstring As String
    Private _initialCatalog As String
    Private _dbSize As String = String.Empty
    Private _dbOwner As String = String.Empty
    Private _dbId As String = String.Empty
    Private _created As String = String.Empty
    Private _status As String = String.Empty
    Private _compatibility_level As String = String.Empty
    ''' <summary>
    ''' Both schema fields start empty because SchemaModuleName and SchemaVersion treat a zero
    ''' length as "not loaded" and query the database in that case.
    ''' </summary>
    Private _schemaModuleName As String = String.Empty
    Private _schemaVersion As String = String.Empty
    ''' <summary>
    ''' Computed once per instance as the Scripts folder beside the application executable, with a
    ''' trailing backslash.
    ''' </summary>
    Private _scriptsDirectory As String = My.Application.Info.DirectoryPath & "\Scripts\"
    ''' <summary>
    ''' Nothing means the value is unknown or the Settings row is missing; _auditingEnabledSet tells
    ''' those apart by recording whether the lookup has completed.
    ''' </summary>
    Private _auditingEnabled As Boolean? = Nothing
    Private _auditingEnabledSet As Boolean = False
    ''' <summary>
    ''' Date's Nothing is Date.MinValue, which LastModifiedDate treats as "not loaded".
    ''' </summary>
    Private _lastModifiedDate As Date = Nothing
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Reads the columns name, db_size, owner, created, status and compatibility_level through
    ''' Item, so a row lacking any of them throws at that column. Fields assigned before the failure
    ''' are kept, and the remaining fields stay at their defaults. DBNull values are skipped,
    ''' leaving the field's initial value.
    ''' </summary>
    Public Sub New(ByVal DatabaseRow As DataRow, ByVal SqlConnStr As String)
      Try
        If String.IsNullOrEmpty(SqlConnStr) Then
          Throw New ArgumentException("Connection String cannot be null or empty.", "SqlConnStr")
        End If

        'Pull data
        _sqlconnectionstring = SqlConnStr
        If Not IsDBNull(DatabaseRow.Item("name")) Then
          _initialCatalog = DatabaseRow.Item("name")
        End If

        If Not IsDBNull(DatabaseRow.Item("db_size")) Then
          _dbSize = DatabaseRow.Item("db_size")
        End If

        If Not IsDBNull(DatabaseRow.Item("owner")) Then
          _dbOwner = DatabaseRow.Item("owner")
        End If

        If Not IsDBNull(DatabaseRow.Item("created")) Then
          _created = DatabaseRow.Item("created")
        End If

        If Not IsDBNull(DatabaseRow.Item("status")) Then
          _status = DatabaseRow.Item("status")
        End If

        If Not IsDBNull(DatabaseRow.Item("compatibility_level")) Then
          _compatibility_level = DatabaseRow.Item("compatibility_level")
        End If

        ' dbid is optional: a row from a table without that column leaves _dbId empty instead of
        ' throwing. The value is converted with ToString because the other fields take the cell
        ' through implicit conversion.
        If DatabaseRow.Table.Columns.Contains("dbid") AndAlso Not IsDBNull(DatabaseRow.Item("dbid")) Then
          _dbId = DatabaseRow.Item("dbid").ToString()
        End If

      Catch ex As Exception
        ' The error is only logged, so the object still exists, possibly with some fields unset.
        LogExceptionInFormNew(ex, False)
      End Try
    End Sub
#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Loads the audit flag from the first Settings row whose key1 is AUDIT_LOG_ENABLED and whose
    ''' key2 and key3 are null. After trimming, the text "TRUE" in any case or "1" gives True, and
    ''' any other text gives False. For example, " true " gives True, while "yes" or "0" gives
    ''' False.
    ''' </summary>
    Private Sub GetAuditingEnabled()
      Dim reader As SqlClient.SqlDataReader = Nothing
      Dim dt As DataTable = Nothing

      Try
        Using sqlConn As New SqlClient.SqlConnection(ConnectionString)
          sqlConn.Open()

          Using sqlCmd As New SqlClient.SqlCommand("SELECT val1 FROM Settings WHERE key1 = 'AUDIT_LOG_ENABLED' AND key2 IS NULL AND key3 IS NULL", sqlConn)
            reader = sqlCmd.ExecuteReader()
            dt = New DataTable
            dt.Load(reader)

            If dt.Rows.Count > 0 Then
              Dim value As String = dt.Rows(0)("val1").ToString().Trim()
              If value.ToUpper = "TRUE" OrElse value = "1" Then
                _auditingEnabled = True
              Else
                _auditingEnabled = False
              End If
            End If
          End Using
        End Using

        ' Set even when the query finds no row, so the lookup is not repeated. The setter
        ' then takes the insert path, because _auditingEnabled is still Nothing. A failed query
        ' leaves it unset.
        _auditingEnabledSet = True
      Catch ex As Exception
        ' _auditingEnabledSet stays False here, so the next read of AuditingEnabled tries the
        ' lookup again.
        LogExceptionInFunction(ex, False)
      End Try
    End Sub

    ''' <summary>
    ''' Boolean.ToString writes "True" or "False", and GetAuditingEnabled reads both back correctly.
    ''' The exception is logged and rethrown, so the AuditingEnabled setter does not cache a value
    ''' that was never stored.
    ''' </summary>
    Private Sub UpdateAuditLogEnabled(ByRef value As Boolean)
      Try
        Using sqlConn As New SqlClient.SqlConnection(ConnectionString)
          sqlConn.Open()

          Using sqlCmd As New SqlClient.SqlCommand("UPDATE Settings SET val1 = @value WHERE key1 = 'AUDIT_LOG_ENABLED' AND key2 IS NULL AND key3 IS NULL", sqlConn)
            sqlCmd.Parameters.AddWithValue("@value", value.ToString())
            sqlCmd.ExecuteNonQuery()
          End Using
        End Using
      Catch ex As Exception
        LogExceptionInFunction(ex, False)
        Throw
      End Try
    End Sub

    ''' <summary>
    ''' Supplies only key1 and val1. It is used only when the lookup has run and found no matching
    ''' row.
    ''' </summary>
    Private Sub InsertAuditLogEnabled(ByRef value As Boolean)
      Try
        Using sqlConn As New SqlClient.SqlConnection(ConnectionString)
          sqlConn.Open()

          Using sqlCmd As New SqlClient.SqlCommand("INSERT INTO Settings (key1, val1) VALUES ('AUDIT_LOG_ENABLED', @value)", sqlConn)
            sqlCmd.Parameters.AddWithValue("@value", value.ToString())
            sqlCmd.ExecuteNonQuery()
          End Using
        End Using
      Catch ex As Exception
        LogExceptionInFunction(ex, False)
        Throw
      End Try
    End Sub

    ''' <summary>
    ''' Owns a new, unopened connection, which the overload below opens and this Using then
    ''' disposes.
    ''' </summary>
    Private Sub GetModuleNameAndVersion()
      Try
        Using Connection As New SqlClient.SqlConnection(ConnectionString)
          GetModuleNameAndVersion(Connection)
        End Using

      Catch ex As Exception
        LogExceptionInFunction(ex, False)
      End Try
    End Sub

    ''' <summary>
    ''' Works on a connection supplied by the caller and opens it only if it is closed, so
    ''' ApplyPatch can reuse its own open connection. sp_tables first checks whether a
    ''' Schema_Version table exists. If it does not, the fields keep their current values and no
    ''' error is raised by selecting from a missing table.
    ''' </summary>
    Private Sub GetModuleNameAndVersion(ByVal f_sqlconnection As SqlClient.SqlConnection)
      Try
        If f_sqlconnection.State = ConnectionState.Closed Then
          f_sqlconnection.Open()
        End If

        Dim sqlcommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("sp_tables", f_sqlconnection)
        sqlcommand.CommandType = CommandType.StoredProcedure

        sqlcommand.Parameters.Add(New SqlClient.SqlParameter("table_name", "Schema_Version"))

        sqlcommand.Connection = f_sqlconnection
        Dim sqlReader As SqlClient.SqlDataReader = sqlcommand.ExecuteReader
        Dim dt_tables As New DataTable
        dt_tables.Load(sqlReader)

        If dt_tables.Rows.Count > 0 Then

          sqlcommand = New SqlClient.SqlCommand("SELECT * FROM Schema_Version", f_sqlconnection)
          sqlcommand.CommandType = CommandType.Text
          sqlReader = sqlcommand.ExecuteReader
          dt_tables = New DataTable
          dt_tables.Load(sqlReader)

          ' Only the first row counts. If the table is empty, both fields stay empty and the next
          ' property read queries the database again.
          If dt_tables.Rows.Count > 0 Then
            If Not IsDBNull(dt_tables(0).Item("Schema_Name")) Then
              _schemaModuleName = dt_tables(0).Item("Schema_Name")
            Else
              ' The literal "Null" is stored so that the field is non-empty and lazy loading stops
              ' for a database whose row holds a null.
              _schemaModuleName = "Null"
            End If

            If Not IsDBNull(dt_tables(0).Item("Schema_Version")) Then
              _schemaVersion = dt_tables(0).Item("Schema_Version")
            Else
              _schemaVersion = "Null"
            End If
          End If
        End If

      Catch ex As SqlClient.SqlException
        ' The marker values are non-empty, so SchemaModuleName and SchemaVersion stop retrying
        ' against a database this login cannot open.
        If ex.Number = 4060 Then 'Then cannot open database ... requested by the login "No access
          _schemaModuleName = "NotPELTALIN"
          _schemaVersion = "0"
        Else
          LogExceptionInFunction(ex, False)
        End If

      Catch ex As Exception
        LogExceptionInFunction(ex, False)
      End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as GetModuleNameAndVersion: sp_tables confirms that
    ''' Last_Modified_Date exists, then only the first row's last_edit_date is read.
    ''' </summary>
    Private Sub GetLastModifiedDate()
      Try
        Using Connection As New SqlClient.SqlConnection(ConnectionString)
          Connection.Open()

          If Connection.State = ConnectionState.Closed Then
            Connection.Open()
          End If

          Dim sqlcommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("sp_tables", Connection)
          sqlcommand.CommandType = CommandType.StoredProcedure

          sqlcommand.Parameters.Add(New SqlClient.SqlParameter("table_name", "Last_Modified_Date"))

          sqlcommand.Connection = Connection
          Dim sqlReader As SqlClient.SqlDataReader = sqlcommand.ExecuteReader
          Dim dt_tables As New DataTable
          dt_tables.Load(sqlReader)

          If dt_tables.Rows.Count > 0 Then
            sqlcommand = New SqlClient.SqlCommand("SELECT * FROM Last_Modified_Date", Connection)
            sqlcommand.CommandType = CommandType.Text
            sqlReader = sqlcommand.ExecuteReader
            dt_tables = New DataTable
            dt_tables.Load(sqlReader)

            ' A missing row or a null date stores Nothing (Date.MinValue). LastModifiedDate
            ' therefore queries the database again on every read of such a database.
            If dt_tables.Rows.Count > 0 AndAlso Not IsDBNull(dt_tables(0).Item("last_edit_date")) Then
              _lastModifiedDate = dt_tables(0).Item("last_edit_date")
            Else
              _lastModifiedDate = Nothing
            End If
          End If
        End Using

      Catch ex As SqlClient.SqlException
        If ex.Number = 4060 Then 'Then cannot open database ... requested by the login "No access
          _lastModifiedDate = Nothing
        Else
          LogExceptionInFunction(ex, False)
        End If

      Catch ex As Exception
        LogExceptionInFunction(ex, False)
      End Try
    End Sub

    ''' <summary>
    ''' Clears the cached date so the next LastModifiedDate read fetches it again.
    ''' </summary>
    Public Sub ResetLastModifiedDate()
      Try
        _lastModifiedDate = Nothing
      Catch ex As Exception
        LogExceptionInFunction(ex, False)
      End Try
    End Sub

    ''' <summary>
    ''' Checks in this order and stops at the first hit: the login as a direct sysadmin member, then
    ''' the user's Windows groups as sysadmin members, then the database roles held by the login and
    ''' by each of those groups. Role names are gathered into groupnames_db, mapped to levels and
    ''' reduced to a single result.
    ''' </summary>
    Public Function GetPermissions() As Utilities.UserAccessLevel Implements IDatabaseInfoObject.GetPermissions
      ' Temporary lists of group names
      Dim groupnames_db As List(Of String) = New List(Of String)
      Dim groupnames_windows As List(Of String) = New List(Of String)
      ' List of user access levels (ints, actually)
      Dim groupIds As New List(Of Integer)

      Try
        ' Check for direct or indirect sysadmin membership
        Dim insysadmins As DataTable = ExecuteSQLAgainstDatabaseGetDataTable("exec sp_helpsrvrolemember 'sysadmin'", ConnectionString)
        For Each t As DataRow In insysadmins.Rows
          If Not t.IsNull("MemberName") AndAlso UserID.ToUpper = t("MemberName").ToString.ToUpper Then
            Return Utilities.UserAccessLevel.System ' sysadmin permissions
          End If
        Next
        ' Check the groups that the user is a member of.  For now, this is just DOMAIN\GROUPNAME groups
        Dim index As Integer = UserID.IndexOf("\")
        Dim front As String = String.Empty
        Dim back As String = String.Empty
        If index >= 0 Then
          front = UserID.Substring(0, index)
          back = UserID.Substring(index + 1, UserID.Length - index - 1)
        End If
        If front <> String.Empty AndAlso back <> String.Empty Then
          ' Searches the current machine's domain for the account name without its prefix. The
          ' prefix is then put back on each group name, so "Lab Staff" becomes "DOM\Lab Staff",
          ' the form in which SQL Server lists Windows logins.
          Using ctx As New PrincipalContext(ContextType.Domain)
            Using user As UserPrincipal = UserPrincipal.FindByIdentity(ctx, back)
              If user IsNot Nothing Then
                Using groups1 As PrincipalSearchResult(Of Principal) = user.GetAuthorizationGroups
                  For Each p As Principal In groups1
                    If TypeOf p Is GroupPrincipal Then
                      Dim gp As GroupPrincipal = p
                      groupnames_windows.Add(front & "\" & gp.Name)
                    End If
                  Next
                End Using
              End If
            End Using
          End Using
        End If
        ' Now check sysadmin permissions for Windows groups
        For Each t As DataRow In insysadmins.Rows
          ' The same case-insensitive match as above, applied to every Windows group gathered from
          ' the directory.
          If Not t.IsNull("MemberName") Then
            For Each s As String In groupnames_windows
              If s.ToUpper = t("MemberName").ToString.ToUpper Then
                Return Utilities.UserAccessLevel.System ' sysadmin permissions
              End If
            Next
          End If
        Next
        ' If this was a Windows user and the user gave access to the database
        ' via a Windows group, this will find it
        Dim ugs As DataTable = ExecuteSQLAgainstDatabaseGetDataTable("use [" & Replace(DatabaseName, "]", "]]") & "]; exec sp_helpuser '" & Replace(UserID, "'", "''") & "'", Me.ConnectionString)
        If ugs IsNot Nothing Then
          For Each t As DataRow In ugs.Rows
            ' Columns.Item returns Nothing for a missing column, so either column name is
            ' accepted. GroupName is checked first.
            If ugs.Columns.Item("GroupName") IsNot Nothing Then
              If Not t.IsNull("GroupName") Then
                ' Names are added once only, whichever source reports them.
                If Not groupnames_db.Contains(t.Item("GroupName").ToString) Then
                  groupnames_db.Add(t.Item("GroupName").ToString)
                End If
              End If
            ElseIf ugs.Columns.Item("RoleName") IsNot Nothing Then
              If Not t.IsNull("RoleName") Then
                If Not groupnames_db.Contains(t.Item("RoleName").ToString) Then
                  groupnames_db.Add(t.Item("RoleName").ToString)
                End If
              End If
            End If
          Next
        End If
        ' Now use the the Windows group names (Domain\groupname) and check for those via sp_helpuser
        For Each s As String In groupnames_windows
          ' Each Windows group is looked up separately, and its database roles are merged into the
          ' same list.
          ugs = ExecuteSQLAgainstDatabaseGetDataTable("use [" & Replace(DatabaseName, "]", "]]") & "]; exec sp_helpuser '" & Replace(s, "'", "''") & "'", ConnectionString)
          If ugs IsNot Nothing Then
            For Each t As DataRow In ugs.Rows
              If ugs.Columns.Item("GroupName") IsNot Nothing Then
                If Not t.IsNull("GroupName") Then
                  If Not groupnames_db.Contains(t.Item("GroupName").ToString) Then
                    groupnames_db.Add(t.Item("GroupName").ToString)
                  End If
                End If
              ElseIf ugs.Columns.Item("RoleName") IsNot Nothing Then
                If Not t.IsNull("RoleName") Then
                  If Not groupnames_db.Contains(t.Item("RoleName").ToString) Then
                    groupnames_db.Add(t.Item("RoleName").ToString)
                  End If
                End If
              End If
            Next
          End If
        Next
        ' These might be specifically given to the user or might have come from one of the Windows groups
        ' The values are translated into int value with priorities.  Lower priority is lower value indicating
        ' more access.
        For Each s As String In groupnames_db
          ' db_manager grants the same level as db_owner, and db_datareader the same as db_reader.
          ' Any other role name adds nothing.
          If s = "db_owner" Then
            groupIds.Add(Utilities.UserAccessLevel.dbOwner)
          ElseIf s = "db_manager" Then
            groupIds.Add(Utilities.UserAccessLevel.dbOwner)
          ElseIf s = "db_writer" Then
            groupIds.Add(Utilities.UserAccessLevel.dbWriter)
          ElseIf s = "db_reader" OrElse s = "db_datareader" Then
            groupIds.Add(Utilities.UserAccessLevel.dbReader)
          End If
        Next
        ' If we didn't find anything, then not set up with access.  
        If groupIds.Count = 0 Then
          Return Utilities.UserAccessLevel.NotSet
        Else
          ' Return the highest access level found.
          groupIds.Sort()
          ' Only the smallest value after sorting decides the result. For example, roles
          ' db_datareader and db_owner give [dbReader, dbOwner]; sorting puts the lower value
          ' first, which is then mapped onto the application level.
          Select Case groupIds(0)
            Case Utilities.UserAccessLevel.dbOwner
              Return Utilities.UserAccessLevel.Admin
            Case Utilities.UserAccessLevel.dbWriter
              Return Utilities.UserAccessLevel.User
            Case Utilities.UserAccessLevel.dbReader
              Return Utilities.UserAccessLevel.ReadOnly
            Case Else
              Return Utilities.UserAccessLevel.NotSet
          End Select
        End If
      Catch ex As Exception
        LogExceptionInFunction(ex, False)
      End Try
      ' Reached only when an exception was logged above; every other path returns earlier.
      Return Utilities.UserAccessLevel.NotSet
    End Function
#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Makes the object display as its database name wherever ToString is used.
    ''' </summary>
    Public Overrides Function ToString() As String
      Try
        Return Me._initialCatalog

      Catch ex As Exception
        LogExceptionInFunction(ex, False)
      End Try
    End Function

    ''' <summary>
    ''' Uses the connection string exactly as given, not the per-database one. A 5-second connect
    ''' timeout makes an unreachable server fail fast. On an exception the function returns the
    ''' Boolean default, False.
    ''' </summary>
    Public Function TestConnection() As Boolean
      Try
        Dim builder As New SqlClient.SqlConnectionStringBuilder(_sqlconnectionstring)
        builder.ConnectTimeout = 5
        If SQLServerTools.ValidateConnection(builder.ConnectionString) Then
          Return True
        Else
          Return False
        End If

      Catch ex As Exception
        LogExceptionInFunction(ex, False)
      End Try
    End Function

    ''' <summary>
    ''' Executes a patch script located at the passed in filename against the
    ''' database represented by this object.
    ''' </summary>
    Public Function ApplyPatch(ByVal directory As String, ByVal filename As String, ByVal [override] As Boolean) As String Implements IDatabaseInfoObject.ApplyPatch
      ' Logs the scripts folder, server, database, user and script path, without the password,
      ' before anything runs.
      LogWarning(Me.ScriptsDirectory & vbCrLf _
               & Me.ServerName _
               & " " & Me.DatabaseName _
               & " " & Me.UserID _
               & "  """ & directory & "\" & filename & """")
      Dim __sqlFile As New IO.FileInfo(IO.Path.Combine(directory, filename))
      Dim __textString As String
      Using __reader As StreamReader = __sqlFile.OpenText()
        __textString = __reader.ReadToEnd
      End Using
      ' The file is cut at every line that holds only the text GO. Each non-blank piece runs as its own
      ' command.
      Dim __splitString As String() = Regex.Split(__textString, "^\s*GO\s*$", RegexOptions.Multiline)
      Using __sqlConnection As New SqlClient.SqlConnection(Me.ConnectionString)
        __sqlConnection.Open()
        ' All pieces share one transaction, so a failure in any piece rolls back every earlier
        ' piece as well.
        Using __sqlTransaction = __sqlConnection.BeginTransaction()
          Using __sqlCommand As New SqlClient.SqlCommand()
            Try
              __sqlCommand.Connection = __sqlConnection
              __sqlCommand.Transaction = __sqlTransaction

              For Each s In __splitString
                'Skips empty lines /tab cases.
                If s.Trim <> "" Then
                  __sqlCommand.CommandText = s
                  __sqlCommand.ExecuteNonQuery()
                End If
              Next
              __sqlTransaction.Commit()
            Catch ex As Exception
              ' The exception is not rethrown. The caller learns of a failure only through the
              ' returned version, and CommandText still holds the failing piece, which is logged.
              __sqlTransaction.Rollback()
              LogWarning("Error with the following SQL command: " & Chr(13) & Chr(10) & __sqlCommand.CommandText)
              LogExceptionInFunction(ex, False)
            End Try
          End Using
        End Using
        ' Reloads the schema name and version on the same connection after the commit or rollback,
        ' so the returned value reflects the patch. The fields change only if Schema_Version
        ' exists and has a row.
        GetModuleNameAndVersion(__sqlConnection)
        __sqlConnection.Close()
      End Using
      ' Goes through the property, so an empty version triggers one more lookup on a new
      ' connection.
      Return SchemaVersion
    End Function

#End Region

#Region "Public Properties"

    <System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Description("Location where the patch scripts are stored")> _
        Public ReadOnly Property ScriptsDirectory() As String Implements IDatabaseInfoObject.ScriptsDirectory
      Get
        Return _scriptsDirectory
      End Get
    End Property

    <System.ComponentModel.Category("SQL Server Info"), _
     System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Description("Name of the SQL Server instance the database is attached to.")> _
    Public ReadOnly Property ServerName() As String Implements IDatabaseInfoObject.ServerName
      Get
        Try
          Dim builder As New SqlClient.SqlConnectionStringBuilder(_sqlconnectionstring)
          ' An empty Data Source is reported as "(local)".
          If String.IsNullOrEmpty(builder.DataSource) Then
            Return "(local)"
          Else
            Return builder.DataSource
          End If

        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try
      End Get
    End Property

    <System.ComponentModel.Category("SQL Server Info"), _
     System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Description("The User ID that you are currently logged in as.")> _
    Public ReadOnly Property UserID() As String Implements IDatabaseInfoObject.UserID
      Get
        Try
          Dim builder As New SqlClient.SqlConnectionStringBuilder(_sqlconnectionstring)
          ' This is empty for integrated-security connection strings. The password is removed only
          ' from this local builder, so the warning never writes it to the log.
          Dim uid As String = builder.UserID
          If String.IsNullOrEmpty(uid) Then
            builder.Remove("Password")
            LogWarning("Empty User ID in SqlDatabaseInfoObject. Connection string: " & builder.ConnectionString)
          End If
          Return uid

        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try
      End Get
    End Property

    ''' <summary>
    ''' Browsable(False) hides the password from property grids, while the value stays readable from
    ''' code.
    ''' </summary>
    <System.ComponentModel.Category("SQL Server Info"), _
     System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Browsable(False)> _
   Public ReadOnly Property Password() As String Implements IDatabaseInfoObject.Password
      Get
        Try
          Dim builder As New SqlClient.SqlConnectionStringBuilder(_sqlconnectionstring)
          Return builder.Password

        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try
      End Get
    End Property

    <System.ComponentModel.Category("Database Info"), _
     System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Description("Database name.")> _
        Public ReadOnly Property DatabaseName() As String Implements IDatabaseInfoObject.DatabaseName
      Get
        Try
          Return _initialCatalog

        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try
      End Get
    End Property
    ''' <summary>
    ''' Every query in the class goes through this property. For example, "Server=S1;Initial
    ''' Catalog=master" with a row named "Lab" becomes "Data Source=S1;Initial Catalog=Lab".
    ''' </summary>
    Public ReadOnly Property ConnectionString() As String Implements IDatabaseInfoObject.ConnectionString
      Get
        Try
          Dim builder As New SqlClient.SqlConnectionStringBuilder(_sqlconnectionstring)
          builder.InitialCatalog = _initialCatalog
          Return builder.ConnectionString

        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try
      End Get
    End Property

    <System.ComponentModel.Category("Database Info"), _
     System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Description("Database type.")> _
        Public ReadOnly Property DatabaseType() As DatabaseTools.DataBaseType
      Get
        Try
          ' Reading SchemaModuleName may query the database on first use. The match is exact and
          ' case-sensitive, so any other name gives Unknown.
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

    <System.ComponentModel.Category("Database Info"), _
     System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Description("Database owner (such as sa).")> _
    Public ReadOnly Property DatabaseOwner() As String
      Get
        Try
          Return _dbOwner

        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try
      End Get
    End Property

    <System.ComponentModel.Category("Database Info"), _
     System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Description("Numeric database ID.")> _
    Public ReadOnly Property DatabaseId() As String
      Get
        Try
          Return _dbId

        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try
      End Get
    End Property

    <System.ComponentModel.Category("Database Info"), _
     System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Description("Date the database was created.")> _
    Public ReadOnly Property Created() As String
      Get
        Try
          Return _created

        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try
      End Get
    End Property

    <System.ComponentModel.Category("Database Info"), _
     System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Description("SQL Server version compatability of the database files. Database compatibility level (60, 65, 70, and 80)")> _
    Public ReadOnly Property Compatibility_level() As String
      Get
        Try
          Return _compatibility_level

        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try
      End Get
    End Property

    Public ReadOnly Property SchemaModuleName() As String Implements IDatabaseInfoObject.SchemaModuleName
      Get
        Try
          ' Both properties call the same loader, so one load fills both fields. The "Null" and
          ' "NotPELTALIN" markers are non-empty and stop further loads.
          If _schemaModuleName.Length = 0 Then
            GetModuleNameAndVersion()
          End If

        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try

        Return _schemaModuleName
      End Get
    End Property

    Public ReadOnly Property SchemaVersion() As String Implements IDatabaseInfoObject.SchemaVersion
      Get
        Try
          If _schemaVersion.Length = 0 Then
            GetModuleNameAndVersion()
          End If

        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try

        Return _schemaVersion
      End Get
    End Property

    <System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Description("Whether data is stored in one Sample Attribute data table and one Method Attribute data table per Method")> _
    Public ReadOnly Property ManyTables() As Boolean Implements IDatabaseInfoObject.ManyTables
      Get
        ' Always False for this class.
        Return False
      End Get
    End Property

    <System.ComponentModel.ReadOnly(True), _
     System.ComponentModel.Description("Whether auditing is enabled in the database")> _
    Public Property AuditingEnabled() As Boolean? Implements IDatabaseInfoObject.AuditingEnabled
      Get
        Try
          ' Only "Data Capture" databases are queried. For any other database the getter returns
          ' the current field, normally Nothing.
          If Me.SchemaModuleName = "Data Capture" Then
            If Not _auditingEnabledSet Then
              GetAuditingEnabled()
            End If
          End If
        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try

        Return _auditingEnabled
      End Get
      Set(ByVal value As Boolean?)
        Try
          If Me.SchemaModuleName = "Data Capture" Then
            ' A value of Nothing only clears the cache so the next read queries again, and the
            ' database is not changed. With a value, the lookup runs first if needed. An existing
            ' row is updated; a completed lookup with no row causes an insert; a failed lookup
            ' writes nothing. For example, with no row present, setting True inserts "True" and
            ' caches True, and a later False updates that row.
            If value.HasValue Then
              If Not _auditingEnabledSet Then
                GetAuditingEnabled()
              End If

              If _auditingEnabled.HasValue Then
                ' The database is written before the cache, so if the write throws, the cache
                ' keeps its old value.
                UpdateAuditLogEnabled(value.Value)
                _auditingEnabled = value.Value
                _auditingEnabledSet = True
              ElseIf _auditingEnabledSet Then
                InsertAuditLogEnabled(value.Value)
                _auditingEnabled = value.Value
              End If
            Else
              _auditingEnabled = Nothing
              _auditingEnabledSet = False
            End If
          End If
        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try
      End Set
    End Property

    <System.ComponentModel.ReadOnly(True), _
   System.ComponentModel.Description("The date of the PELTALIN data's last modification")> _
    Public ReadOnly Property LastModifiedDate() As DateTime Implements IDatabaseInfoObject.LastModifiedDate
      Get
        Try
          ' Date.MinValue counts as unset, so a database without the table or without a date is
          ' queried on every read.
          If _lastModifiedDate = Nothing Then
            GetLastModifiedDate()
          End If
        Catch ex As Exception
          LogExceptionInFunction(ex, False)
        End Try

        Return _lastModifiedDate
      End Get
    End Property
#End Region

#Region "Private Fields"


    Private RunSQLOnDatabaseCommand As String = "RunScriptOnOneDatabase.bat"

#End Region

  End Class
End Namespace
