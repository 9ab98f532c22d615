Imports System.Data.SqlClient
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace PELTALINDataAccess

    ''' <summary>
    ''' Checks on a SQL Server connection.
    ''' </summary>
    Public NotInheritable Class SQLServerTools

        ''' <summary>
        ''' True if a connection with the connection string opens.
        ''' </summary>
        Public Shared Function ValidateConnection(ByVal connectionString As String) As Boolean
            Try
                Using connection As New SqlConnection(connectionString)
                    connection.Open()
                    Return True
                End Using
            Catch ex As Exception
                LogSilentExceptionInFunction(ex, False)
                Return False
            End Try
        End Function

    End Class

    ''' <summary>
    ''' A SQL Server instance (server, named instance and login) as DatabaseTools creates databases
    ''' on it: its connection string names the master database, and it lists its databases.
    ''' </summary>
    Public Class SqlServerInfoObject

        Private _serverName As String
        Private _instanceName As String
        Private _userID As String
        Private _password As String

        ''' <summary>
        ''' With no user ID the connection uses Windows authentication.
        ''' </summary>
        Public Sub New(ByVal serverName As String, ByVal instanceName As String, ByVal userID As String, ByVal password As String)
            _serverName = serverName
            _instanceName = instanceName
            _userID = userID
            _password = password
        End Sub

        Public ReadOnly Property ServerName() As String
            Get
                Return _serverName
            End Get
        End Property

        Public ReadOnly Property InstanceName() As String
            Get
                Return _instanceName
            End Get
        End Property

        Public ReadOnly Property UserID() As String
            Get
                Return _userID
            End Get
        End Property

        Public ReadOnly Property Password() As String
            Get
                Return _password
            End Get
        End Property

        Public ReadOnly Property ConnectionString() As String
            Get
                Dim builder As New SqlConnectionStringBuilder()
                builder.DataSource = If(String.IsNullOrEmpty(_instanceName), _serverName, _serverName & "\" & _instanceName)
                builder.InitialCatalog = "master"
                If String.IsNullOrEmpty(_userID) Then
                    builder.IntegratedSecurity = True
                Else
                    builder.UserID = _userID
                    builder.Password = _password
                End If
                Return builder.ConnectionString
            End Get
        End Property

        ''' <summary>
        ''' The databases of the server (one row each of sp_helpdb).
        ''' </summary>
        Public Function GetDatabases() As List(Of SqlDatabaseInfoObject)
            Dim databases As New List(Of SqlDatabaseInfoObject)
            Dim table As DataTable = DatabaseTools.ExecuteSQLAgainstServerGetDataTable("EXEC sp_helpdb", Me)
            If table IsNot Nothing Then
                For Each row As DataRow In table.Rows
                    databases.Add(New SqlDatabaseInfoObject(row, ConnectionString))
                Next
            End If
            Return databases
        End Function

        ''' <summary>
        ''' The databases of the server, as many-tables databases.
        ''' </summary>
        Public Function GetMtDatabases() As List(Of SqlMtDatabaseInfoObject)
            Dim databases As New List(Of SqlMtDatabaseInfoObject)
            Dim table As DataTable = DatabaseTools.ExecuteSQLAgainstServerGetDataTable("EXEC sp_helpdb", Me)
            If table IsNot Nothing Then
                For Each row As DataRow In table.Rows
                    databases.Add(New SqlMtDatabaseInfoObject(row, ConnectionString))
                Next
            End If
            Return databases
        End Function

    End Class

End Namespace
