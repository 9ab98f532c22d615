' Adds extension methods that query the schema views of an open SQL Server Compact connection and
' upgrade an older database file in place. The schema checks tell whether a table or column
' exists, or whether a character column is shorter than a wanted length. Each check runs a
' parameterized SELECT 1 and reports True when any row comes back. The upgrade path first reads a
' version tag from the file header and refuses version 2.0 files. It then calls Upgrade on the
' engine only for 3.0 and 3.5 files.
Imports System.Data.SqlServerCe
Imports System.Runtime.CompilerServices

Public Module SqlCeExtensions

    <Extension()>
    Public Function TableExists(ByVal connection As SqlCeConnection, ByVal tableName As String) As Boolean

        If String.IsNullOrEmpty(tableName) Then Throw New ArgumentException("Invalid table name")
        If connection Is Nothing Then Throw New ArgumentNullException("connection")
        ' The state is checked as it is at call time; a closed or broken connection throws here
        ' rather than being opened.
        If connection.State <> ConnectionState.Open Then

            Throw New InvalidOperationException("TableExists requires an open and available Connection.  The connection's current state is " + connection.State.ToString())

        End If

        Using cmd As SqlCeCommand = connection.CreateCommand()

            cmd.CommandType = CommandType.Text
            cmd.CommandText = "SELECT 1 FROM Information_Schema.Tables WHERE TABLE_NAME = @tableName"

            cmd.Parameters.AddWithValue("tableName", tableName)

            ' ExecuteScalar returns Nothing when the query yields no rows, so any matching row
            ' gives the value 1 and a result of True.
            Dim o As Object = cmd.ExecuteScalar()

            Return (Not (o Is Nothing))
        End Using
    End Function

    <Extension()>
    Public Function ColumnExists(ByVal connection As SqlCeConnection, ByVal tableName As String, ByVal columnName As String) As Boolean

        If String.IsNullOrEmpty(tableName) Then Throw New ArgumentException("Invalid table name")
        If String.IsNullOrEmpty(columnName) Then Throw New ArgumentException("Invalid column name")
        If connection Is Nothing Then Throw New ArgumentNullException("connection")
        If connection.State <> ConnectionState.Open Then

            Throw New InvalidOperationException("ColumnExists requires an open and available Connection.  The connection's current state is " + connection.State.ToString())
        End If

        Using cmd As SqlCeCommand = connection.CreateCommand()

            cmd.CommandType = CommandType.Text
            ' A row comes back only when both the table name and the column name match.
            cmd.CommandText = "SELECT 1 FROM Information_Schema.Columns WHERE TABLE_NAME = @tableName AND COLUMN_NAME = @columnName"

            cmd.Parameters.AddWithValue("tableName", tableName)
            cmd.Parameters.AddWithValue("columnName", columnName)

            Dim o As Object = cmd.ExecuteScalar()

            Return (Not (o Is Nothing))

        End Using

    End Function

    <Extension()>
    Public Function CharColumnLengthIncreasing(ByVal connection As SqlCeConnection, ByVal tableName As String, ByVal columnName As String, ByVal columnLength As Integer) As Boolean

        If String.IsNullOrEmpty(tableName) Then Throw New ArgumentException("Invalid table name")
        If String.IsNullOrEmpty(columnName) Then Throw New ArgumentException("Invalid column name")
        If connection Is Nothing Then Throw New ArgumentNullException("connection")
        If connection.State <> ConnectionState.Open Then

            Throw New InvalidOperationException("CharColumnLengthIncreasing requires an open and available Connection.  The connection's current state is " + connection.State.ToString())

        End If

        Using cmd As SqlCeCommand = connection.CreateCommand()

            cmd.CommandType = CommandType.Text
            ' A column of length 50 checked against 100 gives True, while one of 100 or 200 gives
            ' False. A column whose maximum length is not above zero, or is null as for
            ' non-character types, is filtered out and gives False.
            cmd.CommandText = "SELECT 1 FROM Information_Schema.Columns WHERE TABLE_NAME = @tableName AND COLUMN_NAME = @columnName AND CHARACTER_MAXIMUM_LENGTH > 0 AND CHARACTER_MAXIMUM_LENGTH < @columnLength"

            cmd.Parameters.AddWithValue("tableName", tableName)
            cmd.Parameters.AddWithValue("columnName", columnName)
            cmd.Parameters.AddWithValue("columnLength", columnLength)

            Dim o As Object = cmd.ExecuteScalar()

            Return (Not (o Is Nothing))

        End Using

    End Function

    ''' <summary>
    ''' The values run from oldest to newest, so EnsureVersion40 can compare them with less-than.
    ''' </summary>
    Public Enum SqlCeVersion

        SQLCE20 = 0
        SQLCE30 = 1
        SQLCE35 = 2
        SQLCE40 = 3

    End Enum

    <Extension()>
    Public Sub EnsureVersion40(ByVal engine As SqlCeEngine, ByVal filename As String)

        ' DetermineVersion throws if the file can't be read or its tag is not recognized, so no
        ' upgrade is attempted in those cases.
        Dim ver As SqlCeVersion = DetermineVersion(filename)

        If ver = SqlCeVersion.SQLCE20 Then
            Throw New ApplicationException("Unable to upgrade SQL CE DB '" & filename & "' from version 2.0 to 4.0")
        End If

        ' Only 3.0 and 3.5 reach this call; a 4.0 file is left untouched.
        If ver < SqlCeVersion.SQLCE40 Then
            engine.Upgrade()
        End If

    End Sub

    Private Function DetermineVersion(ByVal filename As String) As SqlCeVersion

        ' Maps the 32-bit value stored in the file header to a version; any value not listed is
        ' rejected below.
        Dim fileTags As New Dictionary(Of Integer, SqlCeVersion) From {{1935762017, SqlCeVersion.SQLCE20},
                                                                       {3004180, SqlCeVersion.SQLCE30},
                                                                       {3505053, SqlCeVersion.SQLCE35},
                                                                       {4000000, SqlCeVersion.SQLCE40}}
        Dim headerKey As Integer = 0

        Try

            ' FileShare.ReadWrite lets the header be read even while another handle has the file
            ' open for writing.
            Using tempStream As New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)

                ' The tag sits at byte offset 16, and BinaryReader reads the next four bytes
                ' little-endian as an Int32.
                tempStream.Seek(16, IO.SeekOrigin.Begin)

                Using reader As New System.IO.BinaryReader(tempStream)
                    headerKey = reader.ReadInt32()
                End Using

            End Using

        Catch ex As Exception
            ' Any failure to open, seek or read is reported with the filename, including a missing
            ' file or one too short for the four-byte read.
            Throw New ApplicationException("Unable to determine SQL CE version: " & filename)
        End Try

        ' A readable file whose tag matches none of the four keys ends in the exception below.
        If fileTags.ContainsKey(headerKey) Then
            Return fileTags(headerKey)
        Else
            Throw New ApplicationException("Unable to determine database file version")
        End If

    End Function

End Module
