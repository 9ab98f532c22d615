' Checks whether a named table appears in the connected database's Information_Schema.Tables view,
' by querying that view and looking for at least one returned row.
#Region "DataAccessMethods"

Namespace PELTALINDataAccess

    Partial Public Class PELTALINDataInstance
        Implements IDataInstance


#Region "SqlDatabaseInformation Property"

#End Region

        Public Function CheckTableExists(tableName As String) As Boolean Implements IDataInstance.CheckTableExists
            Try
                ' Single quotes are doubled so a name such as O'Brien stays inside the SQL string
                ' literal.
                Dim SQL As String = "SELECT 1 FROM Information_Schema.Tables WHERE TABLE_NAME = '" & Replace(tableName, "'", "''") & "'"
                Dim tempDataTable As DataTable = ExecuteSQLAgainstDatabaseGetDataTable(SQL, _sqlDatabaseInformation.ConnectionString)
                If tempDataTable IsNot Nothing AndAlso tempDataTable.Rows.Count > 0 Then
                    Return True
                End If
                Return False
            Catch ex As Exception
                ' Any failure is logged and reported as a missing table, so callers cannot tell an
                ' error from an absent table.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                Return False
            End Try
        End Function

    End Class

End Namespace

#End Region
