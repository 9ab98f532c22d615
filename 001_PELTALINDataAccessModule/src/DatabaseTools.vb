' Creates, drops, backs up, restores, patches and manages logins and roles for SQL Server
' databases. Most of it builds T-SQL strings with the two Escape helpers and sends them through
' the Execute helpers at the bottom of the module. Those helpers open a new SqlConnection for each
' call and report failure as False, Nothing or error text rather than by throwing. Schema
' creation, index rebuilds and single updates run external .cmd or .bat files from the Scripts
' folders through RunProcess, passing server, database, user and password as arguments.
' PELTALIN_ExportImport is a companion database: it is made when missing while creating a PELTALIN
' database or restoring a backup, and logins that AddUser or AddAllUsersToExportImport handle are
' given access to it. Patching reads Patch_from-to.sql files, sorts them by their from-version and
' applies them as a chain, with each step checked against the database's current schema version.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.SQLServerTools
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.Utilities.ProcessTools
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports System.ComponentModel
Imports System.Windows.Forms

Public Module DatabaseTools

    ''' <summary>
    ''' Ends with a backslash, so callers append the type folder name and another backslash
    ''' directly, giving for example the folder Scripts\PELTALIN\ under the application directory.
    ''' </summary>
    Private SqlScriptsDirectory As String = My.Application.Info.DirectoryPath & "\Scripts\"
    ''' <summary>
    ''' Only the MT creation path reads from this tree, and it always appends the PELTALIN folder to
    ''' it, whatever type the caller has.
    ''' </summary>
    Private SqlMtScriptsDirectory As String = My.Application.Info.DirectoryPath & "\Scripts\SQLMT\"
    ''' <summary>
    ''' Relative; PatchProtocolsInDatabase joins it to the database object's own ScriptsDirectory
    ''' with Path.Combine, not to SqlScriptsDirectory.
    ''' </summary>
    Private ProtocolPatchesDirectory As String = "ProtocolPatches\"
    ''' <summary>
    ''' Wrapped in backslashes because it goes between the type folder name and a file name, for
    ''' example Scripts &amp; "PELTALIN" &amp; "\Patches\".
    ''' </summary>
    Private PatchesDirectory As String = "\Patches\"
    ''' <summary>
    ''' A suffix, not a whole file name: the type name goes in front, giving
    ''' PELTALINCreateScripts.cmd or ProtocolManagerCreateScripts.cmd.
    ''' </summary>
    Private DatabaseObjectsScript As String = "CreateScripts.cmd"
    ''' <summary>
    ''' Looked up in the database object's ScriptsDirectory by RebuildIndexes and UpdateDatabase,
    ''' which pass it server, database, quoted user, quoted password and a quoted script path.
    ''' </summary>
    Private RunSQLOnDatabaseCommand As String = "RunScriptOnOneDatabase.bat"

    ''' <summary>
    ''' Numbers for which we will not log errors when we get a SqlException.  These numbers all interfere with connecting to the SQL Server in one way or another
    ''' </summary>
    Private loginFailedErrorNumbers As New HashSet(Of Integer) From {4060, 4064, 17197, 18401, 18451, 18452, 18456, 18458, 18459, 18460, 18461, 18462, 18463, 18464, 18465, 18466, 18467, 18468, 18470, 18471, 18486, 18487, 18488}

    ''' <summary>
    ''' Asks for a name and refuses one already listed in master..sysdatabases before calling
    ''' MakeDatabase. MakeDatabase drops any database with the same name, so this check is the only
    ''' thing standing between the dialog and an existing database of that name.
    ''' </summary>
    Public Sub CreateDatabase(ByVal serverInformation As SqlServerInfoObject, ByVal databaseType As DataBaseType)
        Try
            Dim defaultName As String
            ' The enum only picks the dialog's default text, but defaultName is compared again
            ' below to decide whether the ExportImport companion is needed, so changing this text
            ' also changes that decision.
            If databaseType = DataBaseType.PELTALIN Then
                defaultName = "PELTALIN"
            Else
                defaultName = "PELTALIN_ProtocolManager"
            End If

            Dim newNameDialog As New WinForms.NewNameDialog("What would you like to call your database?",
                                                            "Database Name", defaultName, True)

            If newNameDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                Dim SQL As String
                ' The name comes from the user, so it is quote-escaped before going into the
                ' literal; for example it's becomes it''s.
                SQL = "SELECT * FROM master..sysdatabases WHERE Name = '" & EscapeSqlString(newNameDialog.NewName) & "'"
                Dim table As DataTable = ExecuteSQLAgainstServerGetDataTable(SQL, serverInformation)
                ' If the lookup fails, the helper returns Nothing and reading Rows throws into the
                ' Catch below, where it is logged and no database is made.
                If table.Rows.Count = 1 Then
                    MsgBox("A database named '" & newNameDialog.NewName & "' already exists.", vbOKOnly, "Database exists")
                Else
                    If defaultName = "PELTALIN" Then 'we need to make an exportimport and clear it EVERY time
                        ' Skipped when the user is creating ExportImport itself; otherwise it
                        ' would be made here and then dropped and made again by the MakeDatabase
                        ' call further down.
                        If newNameDialog.NewName <> "PELTALIN_ExportImport" Then
                            SQL = "SELECT * FROM master..sysdatabases WHERE Name = 'PELTALIN_ExportImport'"
                            table = ExecuteSQLAgainstServerGetDataTable(SQL, serverInformation)
                            ' The companion is made, emptied with its own sp_ClearDB procedure and
                            ' opened to logins only when it does not exist yet; an existing
                            ' ExportImport is left as it is.
                            If table.Rows.Count = 0 Then
                                MakeDatabase(serverInformation, "PELTALIN_ExportImport", databaseType)
                                SQL = "EXEC PELTALIN_ExportImport.dbo.sp_ClearDB"
                                ExecuteSQLAgainstServer(SQL, serverInformation)
                                ' Must come after MakeDatabase and sp_ClearDB, because the grants
                                ' connect to PELTALIN_ExportImport itself.
                                AddAllUsersToExportImport(serverInformation)
                            End If
                        End If
                    End If
                    ' The user's database is made last, after the companion, with the type the
                    ' caller passed in.
                    MakeDatabase(serverInformation, newNameDialog.NewName, databaseType)
                End If
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Grants ExportImport access, with no password, to each login whose default database is not
    ''' master. Because these logins already exist, GrantImportExportAccess skips creating them and
    ''' only adds database access and the two roles.
    ''' </summary>
    Public Sub AddAllUsersToExportImport(ByVal ServerInformation As SqlServerInfoObject)
        Dim SQL As String
        ' dbname in syslogins holds each login's default database, so logins that default to
        ' master are left out.
        SQL = "SELECT name FROM master.dbo.syslogins WHERE dbname<>'master'"
        Dim table As DataTable
        table = ExecuteSQLAgainstServerGetDataTable(SQL, ServerInformation)
        For Each row As DataRow In table.Rows
            ' The server connection string becomes an ExportImport one through String.Replace,
            ' which swaps every "master" substring; for example "Initial Catalog=master" becomes
            ' "Initial Catalog=PELTALIN_ExportImport". Errors inside the call are logged there and
            ' do not stop the loop.
            GrantImportExportAccess(CStr(row("name")), Nothing, Nothing, ServerInformation.ConnectionString.Replace("master", "PELTALIN_ExportImport"))
        Next
    End Sub


    ''' <summary>
    ''' Replaces any database with this name without asking. It forces the database to single user,
    ''' drops it, creates an empty one, runs the type's create script to build the schema and then
    ''' checks that the server recognises the result.
    ''' </summary>
    Public Sub MakeDatabase(ByVal serverInformation As SqlServerInfoObject, ByVal newDatabaseName As String, ByVal databaseType As DataBaseType)
        Try

            Dim SQL As String
            ' SINGLE_USER WITH ROLLBACK IMMEDIATE rolls back and disconnects other sessions so
            ' open connections cannot block the DROP. A T-SQL IF without BEGIN and END governs
            ' only the next statement, which is why the existence test is repeated before ALTER
            ' and before DROP.
            SQL = "IF EXISTS (SELECT * FROM master..sysdatabases WHERE Name = '" & EscapeSqlString(newDatabaseName) & "')" & vbCrLf & _
                    "ALTER DATABASE [" & EscapeSqlIdentifier(newDatabaseName) & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE" & vbCrLf & _
                    "IF EXISTS (SELECT * FROM master..sysdatabases WHERE Name = '" & EscapeSqlString(newDatabaseName) & "')" & vbCrLf & _
                    "DROP DATABASE [" & EscapeSqlIdentifier(newDatabaseName) & "] " & vbCrLf & _
                    "CREATE DATABASE [" & EscapeSqlIdentifier(newDatabaseName) & "] "
            ' The Boolean result is not read. If CREATE fails, the create script still runs, and
            ' only the schema check further down reports a problem.
            ExecuteSQLAgainstServer(SQL, serverInformation)

            ' For example, App\Scripts\PELTALIN\PELTALINCreateScripts.cmd, run with Scripts\PELTALIN\
            ' as its working folder.
            Dim fileName As String = SqlScriptsDirectory & databaseType.ToString() & "\" + databaseType.ToString() & DatabaseObjectsScript
            ' Thrown inside the Try, so a missing script is logged rather than raised to the
            ' caller, and the empty database created above remains.
            If Not IO.File.Exists(fileName) Then Throw New Exception("File: " & fileName & vbNewLine & _
                                                                     "wasn't found.  This is likely due to an improper installation, or a permissions problem")
            ' A default instance is addressed by server name alone and a named one as
            ' server\instance, for example HOST\INST. The arguments are, in order, server,
            ' database, user and password; the last three are in double quotes so a value with
            ' spaces stays one argument.
            If String.IsNullOrEmpty(serverInformation.InstanceName) Then
                RunProcess(fileName, SqlScriptsDirectory & databaseType.ToString() & "\", _
                           serverInformation.ServerName & " " & """" & newDatabaseName & """" & " " & """" & _
                           serverInformation.UserID & """" & " " & """" & serverInformation.Password & """")
            Else
                RunProcess(fileName, SqlScriptsDirectory & databaseType.ToString() & "\", _
                           serverInformation.ServerName & "\" & serverInformation.InstanceName & " " & """" & newDatabaseName & """" & " " & """" & _
                           serverInformation.UserID & """" & " " & """" & serverInformation.Password & """")
            End If

            ' After the script runs, the server's database list is read again and the new
            ' database's detected type is checked. Unknown means the script did not leave a schema
            ' the detection recognises; if the name is missing from the list, nothing is reported.
            For Each database As SqlDatabaseInfoObject In serverInformation.GetDatabases()
                If database.DatabaseName = newDatabaseName Then
                    If database.DatabaseType = DataBaseType.Unknown Then
                        MessageBox.Show("Database Creation Failed" & vbNewLine & "The database you have created does not appear to have a valid schema.", "Database Create Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If
                End If
            Next

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as CreateDatabase for MT databases, with FFIMT as the suggested name
    ''' and no ExportImport companion.
    ''' </summary>
    Public Sub CreateMtDatabase(ByVal serverInformation As SqlServerInfoObject)
        Try
            Dim newNameDialog As New WinForms.NewNameDialog("What would you like to call your database?", _
                                                                "Database Name", "FFIMT", True)
            If newNameDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim SQL As String
                SQL = "SELECT * FROM master..sysdatabases WHERE Name = '" & EscapeSqlString(newNameDialog.NewName) & "'"
                Dim table As DataTable = ExecuteSQLAgainstServerGetDataTable(SQL, serverInformation)
                ' The lookup filters on the exact name, so a single row is the duplicate case; a
                ' failed lookup returns Nothing and throws into the Catch.
                If table.Rows.Count = 1 Then
                    MsgBox("A database named '" & newNameDialog.NewName & "' already exists.", vbOKOnly, "Database exists")
                Else
                    MakeMtDatabase(serverInformation, newNameDialog.NewName)
                End If
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same drop-and-recreate batch as MakeDatabase, but the script always comes from the
    ''' SQLMT PELTALIN folder and the result is checked through GetMtDatabases.
    ''' </summary>
    Public Sub MakeMtDatabase(ByVal serverInformation As SqlServerInfoObject, ByVal newDatabaseName As String)
        Try
            Dim SQL As String
            SQL = "IF EXISTS (SELECT * FROM master..sysdatabases WHERE Name = '" & EscapeSqlString(newDatabaseName) & "')" & vbCrLf & _
                    "ALTER DATABASE [" & EscapeSqlIdentifier(newDatabaseName) & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE" & vbCrLf & _
                    "IF EXISTS (SELECT * FROM master..sysdatabases WHERE Name = '" & EscapeSqlString(newDatabaseName) & "')" & vbCrLf & _
                    "DROP DATABASE [" & EscapeSqlIdentifier(newDatabaseName) & "] " & vbCrLf & _
                    "CREATE DATABASE [" & EscapeSqlIdentifier(newDatabaseName) & "] "
            ' The result is not read; a failed CREATE still lets the script run, and the schema
            ' check below reports the outcome.
            ExecuteSQLAgainstServer(SQL, serverInformation)

            ' MT databases always use the PELTALIN script from the SQLMT tree, for example
            ' App\Scripts\SQLMT\PELTALIN\PELTALINCreateScripts.cmd.
            Dim fileName As String = SqlMtScriptsDirectory & "PELTALIN\" & "PELTALIN" & DatabaseObjectsScript
            If Not IO.File.Exists(fileName) Then Throw New Exception("File: " & fileName & vbNewLine & _
                                                                     "wasn't found.  This is likely due to an improper installation, or a permissions problem")
            ' Uses the same argument layout as MakeDatabase: server or server\instance, then the
            ' quoted database, user and password.
            If String.IsNullOrEmpty(serverInformation.InstanceName) Then
                RunProcess(fileName, SqlMtScriptsDirectory & "PELTALIN\", _
                           serverInformation.ServerName & " " & """" & newDatabaseName & """" & " " & """" & _
                           serverInformation.UserID & """" & " " & """" & serverInformation.Password & """")
            Else
                RunProcess(fileName, SqlMtScriptsDirectory & "PELTALIN\", _
                           serverInformation.ServerName & "\" & serverInformation.InstanceName & " " & """" & newDatabaseName & """" & " " & """" & _
                           serverInformation.UserID & """" & " " & """" & serverInformation.Password & """")
            End If

            ' A new database that shows up with type Unknown is reported as a schema failure.
            For Each database As SqlMtDatabaseInfoObject In serverInformation.GetMtDatabases()
                If database.DatabaseName = newDatabaseName Then
                    If database.DatabaseType = DataBaseType.Unknown Then
                        MessageBox.Show("Database Creation Failed" & vbNewLine & "The database you have created does not appear to have a valid schema.", "Database Create Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If
                End If
            Next

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a full backup to a timestamped file in backupPath and then verifies it with RESTORE
    ''' VERIFYONLY. Returns True only when both statements return no error text; either error is
    ''' shown and gives False.
    ''' </summary>
    Public Function BackupDatabase(ByVal databaseInformation As IDatabaseInfoObject, ByVal backupPath As String) As Boolean
        Dim BackupDevice As String = "DISK"
        ' The file name is the database name, the long date in the current culture, and the hour
        ' and minute in 24-hour form; a backup taken at 14:05 ends in " 1405.bak". The SQL Server
        ' service writes this file, so backupPath must be reachable from the server machine.
        Dim BackupFile As String = IO.Path.Combine(backupPath, databaseInformation.DatabaseName & " " & DateTime.Now.ToLongDateString() & " " & DateTime.Now.ToString("HHmm") & ".bak")
        Try
            ' The database name is bracketed with ] doubled, and the path is quote-escaped, so
            ' names containing brackets or quotes stay one token.
            Dim Sql As String = "BACKUP DATABASE [" & EscapeSqlIdentifier(databaseInformation.DatabaseName) & "] TO " & BackupDevice & " = '" & EscapeSqlString(BackupFile) & "'"
            Dim errorMessage As String = ExecuteSQLAgainstDatabaseReturnErrors(Sql, databaseInformation.ConnectionString)
            If errorMessage IsNot Nothing Then
                MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Backup")
                Return False
            End If

            ' Reads back the file just written to check that the backup set is complete and
            ' readable, without restoring anything.
            Sql = "RESTORE VERIFYONLY FROM " & BackupDevice & " = '" & EscapeSqlString(BackupFile) & "'"
            errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(Sql, databaseInformation.ConnectionString)
            If errorMessage IsNot Nothing Then
                MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Backup")
                Return False
            End If

            MsgBox("The database was successfully backed up. Backup file name is " & BackupFile & ".", MsgBoxStyle.Information, "Database Backup")
            Return True


        Catch ex As Exception
            ' On an exception nothing is assigned to the result, so the function returns False.
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Makes sure the ExportImport companion exists, then restores backupPath as databaseName. The
    ''' data and log files are moved to the given physical paths by their logical names, which
    ''' GetLogicalNamesForRestore can read from the backup.
    ''' </summary>
    Public Function RestoreDatabase(ByVal databaseName As String, ByVal databaseLogicalName As String, ByVal logLogicalName As String, ByVal backupPath As String, ByVal databaseRestorePath As String, ByVal logRestorePath As String, ByVal serverInformation As SqlServerInfoObject) As Boolean
        Try

            Dim sql As String = "SELECT * FROM master..sysdatabases WHERE Name = 'PELTALIN_ExportImport'"
            Dim table As DataTable = ExecuteSQLAgainstServerGetDataTable(sql, serverInformation)
            ' Uses the same companion setup as CreateDatabase: make it, empty it and open it to
            ' logins, and only when it is missing.
            If table.Rows.Count = 0 Then
                MakeDatabase(serverInformation, "PELTALIN_ExportImport", DataBaseType.PELTALIN)
                sql = "EXEC PELTALIN_ExportImport.dbo.sp_ClearDB"
                ExecuteSQLAgainstServer(sql, serverInformation)
                AddAllUsersToExportImport(serverInformation)
            End If

            ' Each MOVE maps a logical file inside the backup to a new physical file, so both
            ' logical names must match what RESTORE FILELISTONLY reports for that backup. No
            ' REPLACE option is given.
            sql = "RESTORE DATABASE [" & EscapeSqlIdentifier(databaseName) & "] FROM DISK = '" & EscapeSqlString(backupPath) & "'" & " WITH MOVE '" & EscapeSqlString(databaseLogicalName) & "' TO '" & EscapeSqlString(databaseRestorePath) & "', MOVE '" & EscapeSqlString(logLogicalName) & "' TO '" & EscapeSqlString(logRestorePath) & "'"
            ' True only when the statement ran without an exception; a failed restore is logged
            ' inside the helper and gives False.
            Dim Result As Boolean = ExecuteSQLAgainstServer(sql, serverInformation)

            ' Empties every SqlClient connection pool, so connections opened before the restore
            ' are not reused against the restored database.
            SqlConnection.ClearAllPools()

            Return Result
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Derives a Backup folder next to the data folder holding the database's .mdf file. For
    ''' example, C:\SQL\DATA\PELTALIN.mdf gives C:\SQL\DATA, then its parent C:\SQL, then
    ''' C:\SQL\Backup.
    ''' </summary>
    Public Function GetDatabaseBackupLocation(ByVal databaseInformation As IDatabaseInfoObject) As String
        Dim Table As New DataTable
        Dim databaseBasePath As String = String.Empty
        Dim Sql As String
        Dim databaseFullName As String
        Dim backupLoc As String

        Try
            'Get the existing database name
            Sql = "SELECT physical_name FROM sys.database_files WHERE physical_name LIKE '%.mdf'"
            Table = ExecuteSQLAgainstDatabaseGetDataTable(Sql, databaseInformation.ConnectionString)

            ' When several .mdf rows come back, the last non-null one wins.
            For Each row As DataRow In Table.Rows()
                If Not row.IsNull("physical_name") Then databaseBasePath = row("physical_name").ToString()
            Next

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

        ' Runs outside the Try, so after a failed query databaseBasePath is still empty and these
        ' path calls work on an empty string.
        databaseFullName = IO.Path.GetDirectoryName(databaseBasePath)
        backupLoc = IO.Path.Combine(IO.Path.GetDirectoryName(databaseFullName), "Backup")

        Return backupLoc
    End Function

    ''' <summary>
    ''' Performs the same .mdf lookup, but over the server connection, so it reports the folder of a
    ''' data file in whatever database that connection opens.
    ''' </summary>
    Public Function GetDatabaseFolderLocation(ByVal serverInformation As SqlServerInfoObject) As String
        Dim TABLE As New DataTable
        Dim databaseBasePath As String = String.Empty
        Dim Sql As String


        Try
            'Get the existing database name
            Sql = "SELECT physical_name FROM sys.database_files WHERE physical_name LIKE '%.mdf'"
            TABLE = ExecuteSQLAgainstServerGetDataTable(Sql, serverInformation)

            For Each row As DataRow In TABLE.Rows()
                If Not row.IsNull("physical_name") Then databaseBasePath = row("physical_name").ToString()
            Next

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

        ' Goes up one level from the file only, for example C:\SQL\DATA\x.mdf gives C:\SQL\DATA,
        ' whereas GetDatabaseBackupLocation goes up two levels.
        Return IO.Path.GetDirectoryName(databaseBasePath)
    End Function

    ''' <summary>
    ''' Reads the backup header and returns the source database name from the first row. No rows or
    ''' a null name give an empty string, and an exception gives Nothing.
    ''' </summary>
    Public Function GetDatabaseNameForRestore(ByVal backupPath As String, ByVal serverInformation As SqlServerInfoObject) As String
        Try
            Dim TABLE As New DataTable
            Dim databaseName As String = String.Empty

            ' RESTORE HEADERONLY lists the backup sets in the file without restoring any of them;
            ' only the first set is used.
            Dim sql As String = "RESTORE HEADERONLY FROM DISK = '" & EscapeSqlString(backupPath) & "'"
            TABLE = ExecuteSQLAgainstServerGetDataTable(sql, serverInformation)

            If TABLE.Rows.Count > 0 Then
                If Not IsDBNull(TABLE.Rows(0)("DatabaseName")) Then
                    databaseName = TABLE.Rows(0)("DatabaseName").ToString()
                End If
            End If

            Return databaseName

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Lists the logical file names in the backup in the order RESTORE FILELISTONLY returns them,
    ''' keeping a Nothing entry for a null name so positions still match the rows. An exception
    ''' gives Nothing instead of an array.
    ''' </summary>
    Public Function GetLogicalNamesForRestore(ByVal backupPath As String, ByVal serverInformation As SqlServerInfoObject) As String()
        Try
            Dim TABLE As New DataTable
            Dim logicalNames As New List(Of String)

            Dim sql As String = "RESTORE FILELISTONLY FROM DISK = '" & EscapeSqlString(backupPath) & "'"
            TABLE = ExecuteSQLAgainstServerGetDataTable(sql, serverInformation)


            For Each row As DataRow In TABLE.Rows
                If Not IsDBNull(row("LogicalName")) Then
                    logicalNames.Add(row("LogicalName").ToString())
                Else
                    logicalNames.Add(Nothing)
                End If
            Next

            Return logicalNames.ToArray()

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' After an OK or Cancel prompt, forces the database to single user and drops it over the
    ''' server connection. Returns True on success, False on Cancel, and False through the Catch
    ''' when the drop fails.
    ''' </summary>
    Public Function DeleteDatabase(ByVal serverInformation As SqlServerInfoObject, ByVal databaseInformation As IDatabaseInfoObject) As Boolean
        Try
            Dim Answer As MsgBoxResult
            Answer = MsgBox("This will delete your current database." & vbCrLf _
                & "There is NO WAY to recover a deleted database." & vbCrLf _
                & "Hit cancel to stop now.", MsgBoxStyle.OkCancel)
            If Answer = MsgBoxResult.Ok Then
                Dim SQL As String
                SQL = "IF EXISTS (SELECT * FROM master..sysdatabases WHERE Name = '" & EscapeSqlString(databaseInformation.DatabaseName) & "')" & vbCrLf & _
                        "ALTER DATABASE [" & EscapeSqlIdentifier(databaseInformation.DatabaseName) & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE" & vbCrLf & _
                        "IF EXISTS (SELECT * FROM master..sysdatabases WHERE Name = '" & EscapeSqlString(databaseInformation.DatabaseName) & "')" & vbCrLf & _
                        "DROP DATABASE [" & EscapeSqlIdentifier(databaseInformation.DatabaseName) & "] " & vbCrLf
                ' The helper returns False on any SQL error. It is turned into an exception here
                ' so the Catch logs it and the function returns its default False.
                If ExecuteSQLAgainstServer(SQL, serverInformation) = False Then
                    Throw New Exception("Delete didn't delete")
                End If

                ' As after a restore, pooled connections to the dropped database are discarded.
                SqlConnection.ClearAllPools()

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Makes sure a server login exists, gives it ExportImport access when the info object is a
    ''' SqlDatabaseInfoObject, then adds it as a user of this database with SP_GRANTDBACCESS.
    ''' Returns True only when that last grant succeeds.
    ''' </summary>
    Public Function AddUser(ByVal databaseInformation As IDatabaseInfoObject, ByVal username As String, ByVal password As String) As Boolean
        Try
            ' SP_HELPLOGINS returns rows for an existing login and none otherwise, so an empty
            ' table means the login must be created. If the lookup itself fails, the table is
            ' Nothing and reading Rows throws into the Catch.
            Dim sql As String = "EXEC SP_HELPLOGINS '" + EscapeSqlString(username) + "'"
            Dim table As DataTable = ExecuteSQLAgainstDatabaseGetDataTable(sql, databaseInformation.ConnectionString)
            Dim errorMessage As String = Nothing
            Dim newSQL As String

            If table.Rows.Count = 0 Then  'if LOGIN exists, skip adding
                ' A backslash marks a Windows account such as DOMAIN\name, which is created FROM
                ' WINDOWS and ignores the password. Any other name becomes a SQL login with the
                ' given password, with the password policy on and expiry off.
                If username.Contains("\") Then
                    newSQL = "CREATE LOGIN [" & EscapeSqlIdentifier(username) & "] FROM WINDOWS WITH DEFAULT_DATABASE=[" & EscapeSqlIdentifier(databaseInformation.DatabaseName) & "]"
                Else
                    newSQL = "CREATE LOGIN [" & EscapeSqlIdentifier(username) & "] WITH PASSWORD=N'" & EscapeSqlString(password) & "', DEFAULT_DATABASE=[" & EscapeSqlIdentifier(databaseInformation.DatabaseName) & "], CHECK_EXPIRATION=OFF, CHECK_POLICY=ON"
                End If
                errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(newSQL, databaseInformation.ConnectionString)

                ' When creating the login fails, the ExportImport grant still runs before
                ' returning False, and the database grant below is skipped.
                If errorMessage IsNot Nothing Then
                    MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Users")
                    'Need to change import export level
                    If TypeOf (databaseInformation) Is SqlDatabaseInfoObject Then
                        GrantImportExportAccess(username, password, CType(databaseInformation, SqlDatabaseInfoObject), Nothing)
                    End If
                    Return False
                Else
                    'Need to change import export level
                    If TypeOf (databaseInformation) Is SqlDatabaseInfoObject Then
                        GrantImportExportAccess(username, password, CType(databaseInformation, SqlDatabaseInfoObject), Nothing)
                    End If
                End If

            Else
                'Need to change import export level
                If TypeOf (databaseInformation) Is SqlDatabaseInfoObject Then
                    ' For an existing login, the ExportImport grant runs before the prompt, so it
                    ' stays in place even if the user then cancels.
                    GrantImportExportAccess(username, password, CType(databaseInformation, SqlDatabaseInfoObject), Nothing)
                End If

                ' Cancel stops before SP_GRANTDBACCESS; OK carries on with the existing login and
                ' its original password.
                If MsgBox("Original password for this user should be used because login already exists." & _
                        " Server roles may exist as well, but can be removed using Delete Roles.", _
                        MsgBoxStyle.OkCancel, "Database Users") = MsgBoxResult.Cancel Then
                    Return False
                End If
            End If

            ' Adds the login as a user of whichever database the connection string opens.
            newSQL = "EXEC SP_GRANTDBACCESS '" + EscapeSqlString(username) + "'"
            errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(newSQL, databaseInformation.ConnectionString)


            If errorMessage IsNot Nothing Then
                MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Users")
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Gives a login access to PELTALIN_ExportImport with the DB_WRITER and DB_DATAWRITER roles.
    ''' Pass either SqlInfo or connStr; with neither it returns False. The result is True whenever
    ''' the steps run, whatever error text they return.
    ''' </summary>
    Private Function GrantImportExportAccess(ByVal UserName As String, ByVal Password As String, ByVal SqlInfo As SqlDatabaseInfoObject, ByVal connStr As String) As Boolean
        Dim VerificationSQL As String
        Dim CreateSQL As String
        Dim GrantSQL As String
        Dim RoleSQL As String
        Dim ErrorMessage As String
        Dim table As DataTable
        Dim connection As String

        ' SqlInfo wins over connStr. Its connection string is pointed at ExportImport by replacing
        ' the database name text, for example "Initial Catalog=Sales" becomes "Initial
        ' Catalog=PELTALIN_ExportImport". Because String.Replace swaps every occurrence, the name
        ' must not appear anywhere else in the string.
        If SqlInfo IsNot Nothing Then
            connection = SqlInfo.ConnectionString.Replace(SqlInfo.DatabaseName, "PELTALIN_ExportImport")
        ElseIf connStr IsNot Nothing Then
            connection = connStr
        Else
            Return False
        End If

        Try
            VerificationSQL = "EXEC SP_HELPLOGINS '" + EscapeSqlString(UserName) + "'"
            table = ExecuteSQLAgainstDatabaseGetDataTable(VerificationSQL, connection)

            ' Nothing means the lookup itself failed, for example because the ExportImport
            ' connection could not be opened, and it is reported as False.
            If table Is Nothing Then
                Return False
            End If

            ' The login is created only when SP_HELPLOGINS does not find it.
            If table.Rows.Count = 0 Then  'if LOGIN exists, skip adding
                If UserName.Contains("\") Then
                    CreateSQL = "CREATE LOGIN [" & EscapeSqlIdentifier(UserName) & "] FROM WINDOWS WITH DEFAULT_DATABASE=[PELTALIN_ExportImport]"
                Else
                    ' AddUser passes a password. AddAllUsersToExportImport passes Nothing, but
                    ' only for logins read from syslogins, which SP_HELPLOGINS finds, so it
                    ' normally skips this whole branch.
                    If Password IsNot Nothing Then
                        CreateSQL = "CREATE LOGIN [" & EscapeSqlIdentifier(UserName) & "] WITH PASSWORD=N'" & EscapeSqlString(Password) & "', DEFAULT_DATABASE=[PELTALIN_ExportImport], CHECK_EXPIRATION=OFF, CHECK_POLICY=ON"
                    Else
                        CreateSQL = "CREATE USER '" + EscapeSqlString(UserName)
                    End If
                End If

                ErrorMessage = ExecuteSQLAgainstDatabaseReturnErrors(CreateSQL, connection)
            End If

            ' The access grant and both role additions run whatever the earlier steps returned.
            ' Error text, such as from a user already being in the database or role, is
            ' overwritten and ignored, so repeating this for the same login still gives True.
            GrantSQL = "EXEC SP_GRANTDBACCESS '" + EscapeSqlString(UserName) + "'"
            ErrorMessage = ExecuteSQLAgainstDatabaseReturnErrors(GrantSQL, connection)

            RoleSQL = "EXEC SP_ADDROLEMEMBER 'DB_WRITER', '" & EscapeSqlString(UserName) & "'"
            ErrorMessage = ExecuteSQLAgainstDatabaseReturnErrors(RoleSQL, connection)
            RoleSQL = "EXEC SP_ADDROLEMEMBER 'DB_DATAWRITER', '" & EscapeSqlString(UserName) & "'"
            ErrorMessage = ExecuteSQLAgainstDatabaseReturnErrors(RoleSQL, connection)

            Return True

        Catch ex As Exception
            ' An exception leaves the result unassigned, so the function returns False.
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Empties PELTALIN_ExportImport through sp_ClearDB. Its error text is not used.
    ''' </summary>
    Public Sub ClearExportImport(ByVal SqlInfo As SqlDatabaseInfoObject)
        ' Uses the same name-replacement redirect as GrantImportExportAccess, so sp_ClearDB runs
        ' inside ExportImport whatever database SqlInfo names.
        Dim connection As String = SqlInfo.ConnectionString.Replace(SqlInfo.DatabaseName, "PELTALIN_ExportImport")
        Dim sql As String = "EXEC sp_ClearDB"
        ExecuteSQLAgainstDatabaseReturnErrors(sql, connection)
    End Sub

    ''' <summary>
    ''' Removes the database user with SP_REVOKEDBACCESS and then, if the user agrees, drops the
    ''' server login as well. A failure at either step is shown and returns False; choosing No keeps
    ''' the login and still returns True.
    ''' </summary>
    Public Function DeleteUser(ByVal databaseInformation As IDatabaseInfoObject, ByVal username As String) As Boolean
        Try
            Dim ErrorMessage As String = ExecuteSQLAgainstDatabaseReturnErrors("EXEC SP_REVOKEDBACCESS '" + EscapeSqlString(username) + "'", databaseInformation.ConnectionString)
            If ErrorMessage IsNot Nothing Then
                MsgBox(ErrorMessage, MsgBoxStyle.Critical, "Delete Users")
                Return False
            Else
                'Delete login from Server if user chooses to.
                If MsgBox("Delete the login name as well??? If the login name is deleted, the user will not be able to access any database.",
                        MsgBoxStyle.YesNo, "Database Users") = _
                            MsgBoxResult.Yes Then
                    ' DROP LOGIN is a server-level statement, so it works over the database
                    ' connection string, but the connected login needs permission to drop logins.
                    ErrorMessage = ExecuteSQLAgainstDatabaseReturnErrors("DROP LOGIN [" + EscapeSqlIdentifier(username) + "]", databaseInformation.ConnectionString)

                    If ErrorMessage IsNot Nothing Then
                        MsgBox(ErrorMessage, MsgBoxStyle.Critical, "Delete Users")
                        Return False
                    End If
                End If

                Return True
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Maps the three role names used in the UI to fixed sets of server and database roles and adds
    ''' the login to each in turn. The first error is shown and returns False, leaving any roles
    ''' already added in place.
    ''' </summary>
    Public Function AddRole(ByVal databaseInformation As IDatabaseInfoObject, ByVal username As String, ByVal role As String) As Boolean
        Try
            Dim sql As String
            Dim errorMessage As String

            Select Case role
                Case "Administrator"
                    ' Administrator maps to the sysadmin server role only.
                    sql = "EXEC SP_ADDSRVROLEMEMBER '" + EscapeSqlString(username) + "', 'sysadmin'"
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(sql, databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    Else
                        Return True
                    End If

                Case "Manager"
                    ' Manager takes two server roles followed by five database roles in the
                    ' connected database, seven calls in all.
                    sql = "EXEC SP_ADDSRVROLEMEMBER '" + EscapeSqlString(username) + "', 'SECURITYADMIN'"
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(sql, databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If

                    sql = "EXEC SP_ADDSRVROLEMEMBER '" + EscapeSqlString(username) + "', 'DBCREATOR'"
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(sql, databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If

                    sql = "EXEC SP_ADDROLEMEMBER 'DB_ACCESSADMIN', '" + EscapeSqlString(username) + "'"
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(sql, databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If

                    sql = "EXEC SP_ADDROLEMEMBER 'DB_SECURITYADMIN', '" + EscapeSqlString(username) + "'"
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(sql, databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If

                    sql = "EXEC SP_ADDROLEMEMBER 'DB_MANAGER', '" + EscapeSqlString(username) + "'"
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(sql, databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If

                    sql = "EXEC SP_ADDROLEMEMBER 'DB_WRITER', '" + EscapeSqlString(username) + "'"
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(sql, databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If

                    sql = "EXEC SP_ADDROLEMEMBER 'DB_READER', '" + EscapeSqlString(username) + "'"
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(sql, databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    Else
                        Return True
                    End If

                Case "Reader"
                    ' Reader adds only DB_READER in the connected database.
                    sql = "EXEC SP_ADDROLEMEMBER 'DB_READER', '" + EscapeSqlString(username) + "'"
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors(sql, databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    Else
                        Return True
                    End If

                ' Any other role string adds nothing, and the function returns its default False.
                Case Else

            End Select


        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Reverses AddRole for the same three names, stopping at the first error with False. Unlike
    ''' AddRole, an unknown role name falls through to Return True.
    ''' </summary>
    Public Function DeleteRole(ByVal databaseInformation As IDatabaseInfoObject, ByVal username As String, ByVal role As String) As Boolean
        Try

            Dim errorMessage As String
            Select Case role
                Case "Administrator"

                    'Delete from Server role
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors("EXEC MASTER..SP_DROPSRVROLEMEMBER @loginame = N'" & EscapeSqlString(username) & "', @rolename = N'SYSADMIN'", databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If

                Case "Manager"
                    'Delete from Server role
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors("EXEC MASTER..SP_DROPSRVROLEMEMBER @loginame = N'" & EscapeSqlString(username) & "', @rolename = N'SECURITYADMIN'", databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If

                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors("EXEC MASTER..SP_DROPSRVROLEMEMBER @loginame = N'" & EscapeSqlString(username) & "', @rolename = N'DBCREATOR'", databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If

                    'Delete from database role
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors("EXEC SP_DROPROLEMEMBER 'DB_MANAGER', '" + EscapeSqlString(username) + "'", databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors("EXEC SP_DROPROLEMEMBER 'DB_ACCESSADMIN', '" + EscapeSqlString(username) + "'", databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors("EXEC SP_DROPROLEMEMBER 'DB_SECURITYADMIN', '" + EscapeSqlString(username) + "'", databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors("EXEC SP_DROPROLEMEMBER 'DB_WRITER', '" + EscapeSqlString(username) + "'", databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors("EXEC SP_DROPROLEMEMBER 'DB_READER', '" + EscapeSqlString(username) + "'", databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If

                Case "Reader"
                    ' The parameter is reused to hold the database role name; it is a fixed
                    ' literal here, so it is not escaped.
                    role = "DB_READER"
                    errorMessage = ExecuteSQLAgainstDatabaseReturnErrors("EXEC SP_DROPROLEMEMBER '" + role + "', '" + EscapeSqlString(username) + "'", databaseInformation.ConnectionString)
                    If errorMessage IsNot Nothing Then
                        MsgBox(errorMessage, MsgBoxStyle.Critical, "Database Roles")
                        Return False
                    End If

                Case Else

            End Select

            ' Reached after any case that succeeds and after Case Else.
            Return True

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Runs the run-on-one-database batch against rebuild_indexes.sql in the PELTALIN folder under
    ''' ScriptsDirectory. The arguments are server, database, quoted user, quoted password and the
    ''' quoted script path.
    ''' </summary>
    Public Sub RebuildIndexes(ByVal databaseInformation As IDatabaseInfoObject)
        Try
            RunProcess(databaseInformation.ScriptsDirectory & RunSQLOnDatabaseCommand, databaseInformation.ScriptsDirectory, _
                    databaseInformation.ServerName & " " & databaseInformation.DatabaseName & " " & """" & _
                    databaseInformation.UserID & """" & " " & """" & databaseInformation.Password & """" _
                    & " " & """" & databaseInformation.ScriptsDirectory & "\PELTALIN\rebuild_indexes.sql""")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Holds one patch script's folder, file name and the version range parsed from its name.
    ''' Instances sort by from-version and apply themselves only when the database is at that
    ''' from-version, unless override is passed.
    ''' </summary>
    Private Class PatchFile
        Implements IComparable(Of PatchFile)

        Private _filename As String
        Private _directory As String
        ''' <summary>
        ''' Both version fields stay Nothing when Load finds no match, which is how callers tell
        ''' files that are not patches apart.
        ''' </summary>
        Private _fromversion As String
        Private _toversion As String

        Public Function Load(ByVal FileName As String) As Boolean
            Try
                Dim fi As New System.IO.FileInfo(FileName)
                Dim rx As New System.Text.RegularExpressions.Regex("Patch_([0-9]+\.[0-9]+\.[0-9]+\.[0-9]+)-([0-9]+\.[0-9]+\.[0-9]+\.[0-9]+)\.sql")
                ' Only the file name is matched, never the folder path.
                Dim m As System.Text.RegularExpressions.Match = rx.Match(fi.Name)
                If Not m.Success Then Return False
                _fromversion = m.Groups(1).Value
                _toversion = m.Groups(2).Value
                _filename = fi.Name
                _directory = fi.DirectoryName
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        Public ReadOnly Property ToVersion() As String
            Get
                Try
                    Return _toversion
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property
        Public ReadOnly Property FromVersion() As String
            Get
                Try
                    Return _fromversion
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Without override, returns early unless the database's SchemaVersion text equals
        ''' FromVersion, and after running checks that SchemaVersion equals ToVersion. With
        ''' override, both checks are skipped and the script always runs.
        ''' </summary>
        Public Function ApplyPatch(ByVal DatabaseInformation As IDatabaseInfoObject, Optional ByVal override As Boolean = False) As Boolean
            Try
                ' Compares text, not numbers, so the stored version must be written exactly as in
                ' the file name.
                If DatabaseInformation.SchemaVersion <> FromVersion And Not override Then
                    Return False
                End If
                ' The check on the next line reads SchemaVersion again after this call, so the new
                ' version has to show through this same object.
                DatabaseInformation.ApplyPatch(_directory, _filename, override)
                If DatabaseInformation.SchemaVersion <> ToVersion And Not override Then
                    ' A mismatch throws into the Catch below, so it is logged but not passed to
                    ' PatchDatabase; there, the final version check catches the broken chain.
                    Throw New Exception("Database Patch: " & ToString() & " failed.")
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        Public Overrides Function ToString() As String
            Try
                Return FromVersion & " to " & ToVersion
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        Public Function CompareTo(ByVal other As PatchFile) As Integer Implements System.IComparable(Of PatchFile).CompareTo
            Try
                Return New Version(FromVersion).CompareTo(New Version(other.FromVersion))
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function
    End Class

    Public Function PatchDatabase(ByRef databaseInformation As PELTALINDataAccess.IDatabaseInfoObject, Optional ByVal silentMode As Boolean = False) As Integer
        Dim PatchFiles As List(Of PatchFile)
        Dim DirectoryPath As String

        Dim PatchCount As Integer = 0

        Try
            PatchFiles = New List(Of PatchFile)
            ' Only the module name "Data Capture" selects the PELTALIN patch folder. Any other name
            ' falls through to the ProtocolManager patches, for example ScriptsDirectory &
            ' "ProtocolManager\Patches\".
            If databaseInformation.SchemaModuleName = "Data Capture" Then
                DirectoryPath = databaseInformation.ScriptsDirectory & DataBaseType.PELTALIN.ToString & PatchesDirectory
            Else
                DirectoryPath = databaseInformation.ScriptsDirectory & DataBaseType.ProtocolManager.ToString & PatchesDirectory
            End If
            If Not IO.Directory.Exists(DirectoryPath) Then Throw New Exception("Directory: " & DirectoryPath & vbNewLine & _
                                                                       "wasn't found.  This is likely due to an improper installation, or a permissions problem")
            ' Every file in the folder is tried; files whose names do not match the pattern leave
            ' FromVersion as Nothing and are filtered out.
            Dim files() As String = IO.Directory.GetFiles(DirectoryPath)
            For Each FileName As String In files
                Dim p As New PatchFile()
                ' Load's Boolean result is not read; the FromVersion test does the filtering. A
                ' SchemaVersion that Version cannot parse throws here, and the whole call returns
                ' 0.
                p.Load(FileName)
                ' Versions are compared as numbers here and in CompareTo, not as text.
                If p.FromVersion IsNot Nothing AndAlso New Version(p.FromVersion) >= New Version(databaseInformation.SchemaVersion) Then
                    PatchFiles.Add(p)
                End If
            Next
            ' Sorted ascending by from-version, so the last element holds the highest target
            ' version, which the prompt shows and the final check expects.
            PatchFiles.Sort()
            If PatchFiles.Count = 0 Then
                If Not silentMode Then
                    MsgBox("No patches found")
                End If
                Return 0
            End If
            If silentMode = False Then
                ' Only the final target version is shown, not the individual steps.
                If MsgBox("This will patch " & databaseInformation.DatabaseName & " to version: " & PatchFiles(PatchFiles.Count - 1).ToVersion _
                          & Environment.NewLine & "Are you sure you want to continue?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    For Each p As PatchFile In PatchFiles
                        ' ApplyPatch's return value is not read; a patch that was skipped or
                        ' failed shows up only in the final version check.
                        p.ApplyPatch(databaseInformation)
                    Next
                Else
                    Return 0
                End If
            Else
                For Each p As PatchFile In PatchFiles
                    p.ApplyPatch(databaseInformation)
                Next
            End If


            ' The schema must now equal the last patch's to-version; otherwise the exception is
            ' logged and the count becomes 0. A gap in the chain, such as no file starting at the
            ' current version, skips every patch and ends here.
            If PatchFiles(PatchFiles.Count - 1).ToVersion <> databaseInformation.SchemaVersion Then
                Throw New Exception("The database version is not: " & PatchFiles(PatchFiles.Count - 1).ToVersion & " something went wrong")
            End If

            ' Counts every file in the list, not a separate tally of the patches that actually
            ' ran.
            PatchCount = PatchFiles.Count
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            PatchCount = 0
        End Try

        Return PatchCount
    End Function

    ''' <summary>
    ''' Applies every protocol patch whose from-version is at or above fromVersion with override on,
    ''' so each script runs whatever the database's schema version and no version check is made
    ''' before or after. The filter uses the caller's fromVersion, not the database's SchemaVersion.
    ''' </summary>
    Public Sub PatchProtocolsInDatabase(ByVal databaseInformation As IDatabaseInfoObject, ByVal fromVersion As String)
        Try
            Dim PatchFiles As New List(Of PatchFile)
            ' Path.Combine joins the relative folder to the database's scripts folder, giving
            ' ScriptsDirectory followed by ProtocolPatches\.
            Dim patchDirectory As String = IO.Path.Combine(databaseInformation.ScriptsDirectory, ProtocolPatchesDirectory)

            If Not IO.Directory.Exists(patchDirectory) Then Throw New Exception("Directory: " & patchDirectory & vbNewLine & _
                                                                          "wasn't found.  This is likely due to an improper installation, or a permissions problem")
            Dim files() As String = IO.Directory.GetFiles(patchDirectory)
            For Each FileName As String In files
                Dim p As New PatchFile()
                p.Load(FileName)
                If p.FromVersion IsNot Nothing AndAlso New Version(p.FromVersion) >= New Version(fromVersion) Then
                    PatchFiles.Add(p)
                End If
            Next
            ' Uses the same numeric ordering as PatchDatabase, so protocol patches run from the
            ' lowest from-version up.
            PatchFiles.Sort()
            If PatchFiles.Count = 0 Then
                ' Having no files is silent here, unlike PatchDatabase, which shows a message
                ' unless silent.
                Return
            End If

            For Each p As PatchFile In PatchFiles
                p.ApplyPatch(databaseInformation, True)
                ' A warning is written for each file after its run, including files whose run
                ' failed, because ApplyPatch catches and logs its own exceptions.
                LogWarning("PROTOCOL PATCH Version " + p.ToVersion + " APPLIED TO Database " + databaseInformation.DatabaseName)
            Next

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs one named script from the type's Patches folder through the run-on-one-database batch
    ''' after the user confirms Message. The folder is chosen by the same module-name rule as
    ''' PatchDatabase, and no schema version check is made.
    ''' </summary>
    Public Sub UpdateDatabase(ByVal databaseInformation As IDatabaseInfoObject, ByVal FileName As String, ByVal Message As String)
        Try
            Dim directoryPath As String
            If databaseInformation.SchemaModuleName = "Data Capture" Then
                directoryPath = databaseInformation.ScriptsDirectory & DataBaseType.PELTALIN.ToString & PatchesDirectory
            Else
                directoryPath = databaseInformation.ScriptsDirectory & DataBaseType.ProtocolManager.ToString & PatchesDirectory
            End If

            ' The folder must exist; whether the named file exists is not checked here.
            If Not IO.Directory.Exists(directoryPath) Then Throw New Exception("Directory: " & directoryPath & vbNewLine & _
                                                                          "wasn't found.  This is likely due to an improper installation, or a permissions problem")
            If (MsgBox(Message & vbNewLine & " Are you sure you want to continue?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok) Then
                ' The arguments are server, database, quoted user, quoted password and the quoted
                ' full script path.
                RunProcess(databaseInformation.ScriptsDirectory & RunSQLOnDatabaseCommand, databaseInformation.ScriptsDirectory, _
                   databaseInformation.ServerName & " " & databaseInformation.DatabaseName & " " & """" & _
                   databaseInformation.UserID & """" & " " & """" & databaseInformation.Password & """" _
                   & " " & """" & directoryPath & "\" + FileName + """")
            Else
                Return
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Asks sp_tables about the name and returns True when any row comes back and False when none
    ''' do. On any exception it returns Nothing, so callers must treat Nothing as unknown rather
    ''' than as absent.
    ''' </summary>
    Public Function TableExists(ByVal tableName As String, ByVal connectionString As String) As Boolean?
        Try
            Dim table As DataTable
            Using conn As New SqlConnection(connectionString)
                conn.Open()
                Using cmd As SqlCommand = conn.CreateCommand()
                    cmd.CommandText = "sp_tables"
                    cmd.CommandType = CommandType.StoredProcedure
                    ' The name is passed as a parameter, so it needs no escaping. sp_tables also
                    ' treats % and _ in table_name as wildcards, so such characters can match
                    ' other tables.
                    cmd.Parameters.Add(New SqlParameter("table_name", tableName))
                    ' 600 seconds, matching the other database helpers.
                    cmd.CommandTimeout = 600
                    Dim reader As SqlDataReader = cmd.ExecuteReader()
                    table = New DataTable()
                    table.Load(reader)
                End Using
            End Using

            If table.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch sqlE As System.Data.SqlClient.SqlException
            ' Errors whose numbers are in loginFailedErrorNumbers are not logged, but the function
            ' still returns Nothing.
            If Not loginFailedErrorNumbers.Contains(sqlE.Number) Then
                LogExceptionInFunction(sqlE, False)
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Executes SQL against the database and determines if records were affected
    ''' </summary>
    ''' <param name="SQL">SQL statement</param>
    '''  <param name="ConnectionString">Database specific connection string</param>
    ''' <returns>true if no records were affected</returns>
    Public Function ExecuteSQLAgainstDatabase(ByVal SQL As String, ByVal ConnectionString As String) As Boolean
        Try
            Using cn As New SqlConnection(ConnectionString)
                cn.Open()
                Dim cmd As New SqlCommand(SQL, cn)
                cmd.CommandTimeout = 600
                ' ExecuteNonQuery returns the count of affected rows, or -1 for statements such as
                ' DDL. So those statements, and statements that touch no rows, give True; one or
                ' more affected rows give False, as does every error.
                Dim TempInt As Integer = cmd.ExecuteNonQuery()

                If TempInt > 0 Then
                    Return False
                Else
                    Return True
                End If
            End Using
        Catch sqlE As System.Data.SqlClient.SqlException
            ' Errors in loginFailedErrorNumbers are not logged but still return False.
            If Not loginFailedErrorNumbers.Contains(sqlE.Number) Then
                LogExceptionInFunction(sqlE, False)
            End If
            Return False
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Executes SQL against the database and returns the errors
    ''' </summary>
    ''' <param name="SQL">Sql statement</param>
    ''' <param name="ConnectionString">Database specific connection string</param>
    ''' <returns>Error message if any errors were generated</returns>
    Public Function ExecuteSQLAgainstDatabaseReturnErrors(ByVal SQL As String, ByVal ConnectionString As String) As String
        Try
            Using cn As New SqlConnection(ConnectionString)
                cn.Open()
                Dim cmd As New SqlCommand(SQL, cn)
                cmd.CommandTimeout = 600
                ' Nothing means success; every caller in this module tests for IsNot Nothing to
                ' detect failure.
                cmd.ExecuteNonQuery()
                Return Nothing
            End Using
        Catch sqlE As System.Data.SqlClient.SqlException
            If Not loginFailedErrorNumbers.Contains(sqlE.Number) Then
                LogExceptionInFunction(sqlE, False)
            End If
            ' Returns the server's message for display, including for login errors that were not
            ' logged.
            Return sqlE.Message
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Executes SQL against the database and returns a single object
    ''' </summary>
    ''' <param name="ConnectionString">Database specific connection string</param>
    Public Function ExecuteSQLAgainstDatabaseGetResult(ByVal SQL As String, ByVal ConnectionString As String) As Object
        Try
            Using cn As New SqlConnection(ConnectionString)
                cn.Open()
                Dim cmd As New SqlCommand(SQL, cn)
                cmd.CommandTimeout = 600

                ' ExecuteScalar returns the first column of the first row, or Nothing when there
                ' are no rows, and a SQL NULL comes back as DBNull.Value. Nothing therefore means
                ' either no rows or a failure.
                Return cmd.ExecuteScalar()
            End Using
        Catch sqlE As System.Data.SqlClient.SqlException
            If Not loginFailedErrorNumbers.Contains(sqlE.Number) Then
                LogExceptionInFunction(sqlE, False)
            End If
            Return Nothing
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Executes SQL against the database and returns a DataTable of the last command
    ''' </summary>
    ''' <param name="SQLList">SQL statement</param>
    '''  <param name="ConnectionString">Database specific connection string</param>
    ''' <returns>Datatable of the last sql command</returns>
    Public Function ExecuteMultipleSQLAgainstDatabaseGetDataTable(ByVal SQLList As List(Of String), ByVal ConnectionString As String) As DataTable

        Dim dt As New DataTable

        Try

            Using cn As New SqlConnection(ConnectionString)
                cn.Open()

                ' All statements share one connection, so session state such as temporary tables
                ' and SET options carries from one to the next. No transaction wraps them, so a
                ' failure partway through leaves the earlier statements done and returns Nothing.
                Dim count As Integer = 1
                For Each SQL As String In SQLList

                    Dim cmd As New SqlCommand(SQL, cn)
                    cmd.CommandTimeout = 600
                    ' Only the last statement is read, and only its first result set. With three
                    ' statements, the first two run with ExecuteNonQuery and the third fills the
                    ' table; an empty list skips the loop and returns an empty table.
                    If count = SQLList.Count Then
                        dt.Load(cmd.ExecuteReader)
                    Else
                        cmd.ExecuteNonQuery()
                    End If
                    count += 1
                Next
                Return dt
            End Using

        Catch sqlE As System.Data.SqlClient.SqlException
            If Not loginFailedErrorNumbers.Contains(sqlE.Number) Then
                LogExceptionInFunction(sqlE, False)
            End If
            Return Nothing
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Executes SQL against the database and returns a DataTable
    ''' </summary>
    ''' <param name="SQL">SQL statement</param>
    ''' <param name="ConnectionString">Database specific connection string</param>
    ''' <returns>DataTable filled with appropriate data, or Nothing if an error was encountered</returns>
    Public Function ExecuteSQLAgainstDatabaseGetDataTable(ByVal SQL As String, ByVal ConnectionString As String) As DataTable

        Dim dt As New DataTable

        Try
            Using cn As New SqlConnection(ConnectionString)
                cn.Open()

                Dim cmd As New SqlCommand(SQL, cn)
                cmd.CommandTimeout = 600
                ' DataTable.Load reads the first result set. Any error returns Nothing, which
                ' callers such as GrantImportExportAccess check for.
                dt.Load(cmd.ExecuteReader)
                Return dt
            End Using

        Catch sqlE As System.Data.SqlClient.SqlException
            If Not loginFailedErrorNumbers.Contains(sqlE.Number) Then
                LogExceptionInFunction(sqlE, False)
            End If
            Return Nothing
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Executes SQL against the server
    ''' </summary>
    ''' <param name="SQL">SQL statement</param>
    '''  <param name="Server">SqlServerInfoObject of server</param>
    ''' <returns>Boolean indicating that the query ran without error</returns>
    Public Function ExecuteSQLAgainstServer(ByVal SQL As String, ByVal Server As SqlServerInfoObject) As Boolean
        Try

            ' Uses the server object's connection string, so statements run in whatever database
            ' it opens. Callers therefore qualify names, as in master..sysdatabases or
            ' PELTALIN_ExportImport.dbo.sp_ClearDB.
            Using sqlc As New SqlConnection(Server.ConnectionString)
                Dim Cmd As New SqlCommand(SQL, sqlc)
                Cmd.CommandTimeout = 600
                sqlc.Open()
                Cmd.ExecuteNonQuery()
                sqlc.Close()
            End Using

            ' True only means no exception was thrown, not that any row changed.
            Return True

        Catch sqlE As System.Data.SqlClient.SqlException
            If Not loginFailedErrorNumbers.Contains(sqlE.Number) Then
                LogExceptionInFunction(sqlE, False)
            End If
            Return False
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Executes SQL against the server, returns a DataTable that contains the first select statement
    ''' </summary>
    ''' <param name="SQL">SQL statement</param>
    '''  <param name="Server">SqlServerInfoObject of server</param>
    ''' <returns>DataTable of first select statement executed. If no select is executed, it returns an empty DataTable</returns>
    Public Function ExecuteSQLAgainstServerGetDataTable(ByVal SQL As String, ByVal Server As SqlServerInfoObject) As DataTable
        Dim ds As New DataTable
        Try

            Using sqlc As New SqlConnection(Server.ConnectionString)
                Dim Com As New SqlCommand(SQL, sqlc)
                ' A 100-second timeout, shorter than the 600 seconds used by the other helpers; it
                ' also applies to RESTORE HEADERONLY and FILELISTONLY on backup files.
                Com.CommandTimeout = 100
                sqlc.Open()
                ds.Load(Com.ExecuteReader)
                sqlc.Close()
                Return ds
            End Using

        Catch sqlE As System.Data.SqlClient.SqlException
            If Not loginFailedErrorNumbers.Contains(sqlE.Number) Then
                LogExceptionInFunction(sqlE, False)
            End If
            ' Returns Nothing on error. Callers in this module read Rows straight away, so a
            ' failed lookup surfaces as an exception in their own Catch.
            Return Nothing
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a '...' literal, for example it's becomes
    ''' it''s. Nothing else is changed, so it is only for literal text, not for names in brackets.
    ''' Nothing stays Nothing, which &amp; concatenation treats as an empty string.
    ''' </summary>
    Private Function EscapeSqlString(ByVal value As String) As String
        If value Is Nothing Then Return Nothing
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Doubles closing brackets so the value can sit inside [...], for example a]b becomes a]]b;
    ''' opening brackets need no change. The result is only valid inside brackets.
    ''' </summary>
    Private Function EscapeSqlIdentifier(ByVal value As String) As String
        If value Is Nothing Then Return Nothing
        Return value.Replace("]", "]]")
    End Function

    ''' <summary>
    ''' The member names double as folder and file names through ToString, for example PELTALIN
    ''' gives Scripts\PELTALIN\ and PELTALINCreateScripts.cmd, so renaming a member changes which
    ''' scripts are looked for. Unknown is the value the post-creation check treats as a failed
    ''' schema build.
    ''' </summary>
    Public Enum DataBaseType
        PELTALIN = 1
        ProtocolManager = 2
        Unknown = 3
    End Enum

End Module
