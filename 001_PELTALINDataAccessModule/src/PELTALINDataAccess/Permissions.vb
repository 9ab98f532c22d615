' Resolves a caller's access level as a UserAccessLevel value. Two overloads hand the work to the
' GetPermissions of the object they receive. The third queries SQL Server directly. It checks
' sysadmin membership for the login, then for its Active Directory groups, and finally collects
' database roles across every database listed in master.dbo.sysdatabases. All SQL goes through
' DatabaseTools.ExecuteSQLAgainstDatabaseGetDataTable with the one connection string, and
' exceptions are logged through ExceptionHandling rather than rethrown.
Option Explicit On
Imports System.Data.SqlClient

Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities

Imports System
Imports System.DirectoryServices.AccountManagement
Imports System.Data

Namespace PELTALINDataAccess

    Public Module Permissions
        Public Function gbl_CheckPermissions(ByVal dataInstance As IDataInstance) As Utilities.UserAccessLevel
            Try
                Return dataInstance.GetPermissions
            Catch ae As Exception
                ' The exception is logged and not rethrown, so the function ends without a Return
                ' and yields the default value of the UserAccessLevel enum.
                Call ExceptionHandling.LogExceptionInFunction(ae, False)
            End Try
        End Function

        Public Function gbl_CheckPermissions(ByVal databaseInfoObject As IDatabaseInfoObject) As Utilities.UserAccessLevel
            Try
                Return databaseInfoObject.GetPermissions
            Catch ae As Exception
                ' Same handling as the IDataInstance overload: log, then fall through to the
                ' enum's default value.
                Call ExceptionHandling.LogExceptionInFunction(ae, False)
            End Try
        End Function

        'this function looks up an AD account to determine what server-level (sysadmin) roles the user (or group the user is in)
        'has against a database. 
        '
        'It does process in 3 steps.
        ' * First, it queries sys.server_role_members (using a standard sp) to see if there's any sysadmin users with a matching name
        ' * Second, if the user account (retrieved from AD) belongs to any group, it checks the sysadmin members
        '   returned by sp_helpsrvrolemember so the application can check if the group has an authorization
        ' * Third, it queries each database via sp_helpuser, looking for the user and what roles within that database the user has,
        '   than taking the highest level permission (1 for db_owner/db_manager, 2 for db_writer, 3 for db_reader)
        '   found and returns that permission level
        Public Function gbl_CheckPermissions(ByVal UserName As String, ByVal SqlConnStrBuilder As SqlConnectionStringBuilder) As Utilities.UserAccessLevel
            ' Filled once from master.dbo.sysdatabases, then each entry is queried in turn.
            Dim databaseNames As New List(Of String)
            ' Holds the distinct role names found for the login or any of its groups; it is never
            ' cleared between databases, so it accumulates over the whole loop.
            Dim rolesIUserAM As New List(Of String)
            ' Holds groups in "DOMAIN\Name" form, built from the parsed domain and each
            ' authorization group's name, so they can match sp_helpsrvrolemember and sp_helpuser
            ' entries.
            Dim groupList As New List(Of String)
            ' Holds numeric levels mapped from rolesIUserAM; only the smallest value after sorting
            ' decides the result.
            Dim roleLevels As New List(Of Integer)

            Try
                
                ' Let's first look if the user has rights at the server level
                Dim dt As DataTable = DatabaseTools.ExecuteSQLAgainstDatabaseGetDataTable("exec sp_helpsrvrolemember 'sysadmin'", SqlConnStrBuilder.ConnectionString)
                ' Without the sysadmin member list, neither the login nor its groups can be
                ' checked, so the whole check stops here.
                If dt Is Nothing Then
                    Return UserAccessLevel.unauthorized
                End If

                For Each DataRow As DataRow In dt.Rows
                    If Not DataRow.IsNull("MemberName") Then
                        ' The comparison is case-insensitive through ToUpper on both sides; a
                        ' match returns at once, skipping the AD lookup and all per-database
                        ' queries.
                        If UserName.ToUpper = DataRow("MemberName").ToString.ToUpper Then
                            Return UserAccessLevel.sysAdmin
                        End If
                    End If
                Next

                ' Break up the username along the slash
                Dim backslashPos As Integer = UserName.IndexOf("\")
                Dim domain, shortname As String
                domain = String.Empty
                shortname = String.Empty
                If backslashPos >= 0 Then
                    domain = UserName.Substring(0, backslashPos)
                    shortname = UserName.Substring(backslashPos + 1, UserName.Length - backslashPos - 1)
                End If
                
                ' An empty part, from no backslash or a leading or trailing one, skips the AD
                ' lookup and leaves groupList empty.
                If domain <> String.Empty AndAlso shortname <> String.Empty Then

                    Dim searchResultCollection As New List(Of GroupPrincipal)
                    ' The context binds to the domain of the running environment, not to the
                    ' parsed domain, which is used only as the prefix for group names.
                    Using objectPrincipalContext As New PrincipalContext(ContextType.Domain)
                    Using user As UserPrincipal = UserPrincipal.FindByIdentity(objectPrincipalContext, shortname)

                    ' If the short name is not found, groupList stays empty and only the login
                    ' itself is checked later.
                    If user IsNot Nothing Then

                        'get the groups the user is in
                        Using result = user.GetAuthorizationGroups

                        For Each authPrincipal As Principal In result
                            ' Only the Principal objects that are GroupPrincipal are kept from the
                            ' authorization groups.
                            If TypeOf authPrincipal Is GroupPrincipal Then
                                Dim authGroup As GroupPrincipal = CType(authPrincipal, GroupPrincipal)
                                groupList.Add(domain & "\" & authGroup.Name)
                            End If
                        Next
                        End Using
                    End If
                    End Using
                    End Using

                End If

                ' This second pass over the same sysadmin table matches each AD group
                ' case-insensitively, and any hit returns sysAdmin.
                For Each DataRow As DataRow In dt.Rows
                    If Not DataRow.IsNull("MemberName") Then
                        For Each group As String In groupList
                            If group.ToUpper = DataRow("MemberName").ToString.ToUpper Then
                                Return UserAccessLevel.sysAdmin
                            End If
                        Next
                    End If
                Next

                ' Only the name column of this result is read.
                Dim resultdt As DataTable = DatabaseTools.ExecuteSQLAgainstDatabaseGetDataTable("select name, null db_size, suser_sname(sid) [owner], convert(nvarchar(11), crdate) created,	dbid, null status, cmptlevel compatibility_level from master.dbo.sysdatabases ORDER BY name", SqlConnStrBuilder.ConnectionString)

                If resultdt Is Nothing Then
                    Return UserAccessLevel.unauthorized
                End If
               
                ' Rows with a null name are skipped.
                For Each DataRow As DataRow In resultdt.Rows
                    If DataRow.IsNull("name") = False Then
                        databaseNames.Add(DataRow("name").ToString)
                    End If
                Next

                ' Each database name is bracket-quoted with "]" doubled, so "a]b" becomes
                ' "[a]]b]". The user or group name is quoted with "'" doubled. The use statement
                ' switches the database for that batch.
                For Each databaseName As String In databaseNames
                    ' get the user roles on the database

                    Dim tempDT As DataTable = DatabaseTools.ExecuteSQLAgainstDatabaseGetDataTable("use [" & databaseName.Replace("]", "]]") & "]; exec sp_helpuser '" & UserName.Replace("'", "''") & "'", SqlConnStrBuilder.ConnectionString)
                    ' A Nothing result skips the login's own roles for this database, but the
                    ' group queries below still run.
                    If tempDT IsNot Nothing Then
                        For Each DataRow As DataRow In tempDT.Rows
                            ' The role is read from GroupName when the result has that column,
                            ' otherwise from RoleName; if neither column exists, the rows add
                            ' nothing.
                            If tempDT.Columns("GroupName") IsNot Nothing Then
                                If DataRow.IsNull("GroupName") = False Then
                                    If rolesIUserAM.Contains(DataRow("GroupName").ToString) = False Then
                                        rolesIUserAM.Add(DataRow("GroupName").ToString)
                                    End If
                                End If
                            ElseIf tempDT.Columns("RoleName") IsNot Nothing Then
                                If DataRow.IsNull("RoleName") = False Then
                                    If rolesIUserAM.Contains(DataRow("RoleName").ToString) = False Then
                                        rolesIUserAM.Add(DataRow("RoleName").ToString)
                                    End If
                                End If
                            End If
                        Next
                    End If

                    ' get the groups' roles on the database
                    For Each groupName As String In groupList
                        ' The same query and role collection run for each AD group, so roles
                        ' granted through a group count for the user.
                        tempDT = DatabaseTools.ExecuteSQLAgainstDatabaseGetDataTable("use [" & databaseName.Replace("]", "]]") & "]; exec sp_helpuser '" & groupName.Replace("'", "''") & "'", SqlConnStrBuilder.ConnectionString)
                        If tempDT IsNot Nothing Then
                            For Each DataRow As DataRow In tempDT.Rows
                                If tempDT.Columns("GroupName") IsNot Nothing Then
                                    If DataRow.IsNull("GroupName") = False Then
                                        If rolesIUserAM.Contains(DataRow("GroupName").ToString) = False Then
                                            rolesIUserAM.Add(DataRow("GroupName").ToString)
                                        End If
                                    End If
                                ElseIf tempDT.Columns("RoleName") IsNot Nothing Then
                                    If DataRow.IsNull("RoleName") = False Then
                                        If rolesIUserAM.Contains(DataRow("RoleName").ToString) = False Then
                                            rolesIUserAM.Add(DataRow("RoleName").ToString)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next

                    'Unauthorized is handled after the databases loop below
                    For Each role As String In rolesIUserAM
                        ' Role names are matched exactly, and unrecognised roles add no level.
                        ' Because rolesIUserAM persists across databases, roles from earlier
                        ' databases are mapped again on each pass, which only adds duplicate
                        ' levels.
                        Select Case role
                            Case "db_owner"
                                roleLevels.Add(UserAccessLevel.dbOwner)
                            Case "db_manager"
                                roleLevels.Add(UserAccessLevel.dbOwner)
                            Case "db_writer", "db_datawriter"
                                roleLevels.Add(UserAccessLevel.dbWriter)
                            Case "db_reader", "db_datareader"
                                roleLevels.Add(UserAccessLevel.dbReader)
                        End Select
                    Next
                Next

                ' No mapped role in any database means unauthorized.
                If roleLevels.Count = 0 Then
                    Return UserAccessLevel.unauthorized
                Else
                    ' The ascending sort puts the numerically smallest level first. With the 1/2/3
                    ' ordering described above, collecting db_datareader and db_owner gives [1, 3]
                    ' and returns dbOwner.
                    roleLevels.Sort()

                    ' Any value other than the three mapped levels falls to unauthorized.
                    Select Case roleLevels(0)
                        Case UserAccessLevel.dbOwner
                            Return UserAccessLevel.dbOwner
                        Case UserAccessLevel.dbWriter
                            Return UserAccessLevel.dbWriter
                        Case UserAccessLevel.dbReader
                            Return UserAccessLevel.dbReader
                        Case Else
                            Return UserAccessLevel.unauthorized
                    End Select

                End If
            Catch ae As Exception
                ' As in the overloads above, a logged exception ends the function without a
                ' Return, giving the enum's default value.
                ExceptionHandling.LogExceptionInFunction(ae, False)
            End Try
        End Function


    End Module

End Namespace
