Imports System.Data.SqlServerCe
Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess
    Partial Public Class PELTALINLiteDataInstance

        ''' <summary>
        ''' True if the local database holds a table of that name; a failure is logged and reads as
        ''' False.
        ''' </summary>
        Public Function CheckTableExists(ByVal tableName As String) As Boolean Implements IDataInstance.CheckTableExists
            Try
                Using connection As New SqlCeConnection(ConnectionString())
                    connection.Open()
                    Return connection.TableExists(tableName)
                End Using
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Reads the chosen registration units, project units and macro plots (without the excluded
        ''' sample events) from the SQL Server Compact database of the connection string into an
        ''' export data set.
        ''' </summary>
        Public Function GetExport(ByVal connectionString As String, ByVal registrationUnitGuids As String, ByVal projectUnitGuids As String, ByVal macroPlotGuids As String, ByVal excludeSampleEventGuids As String) As PELTALINExportImport Implements IDataInstance.GetExport
            Return FFIMTDataInstance.GetImport(_ProtocolDataInstance, connectionString, registrationUnitGuids, projectUnitGuids, macroPlotGuids, excludeSampleEventGuids)
        End Function

        ''' <summary>
        ''' Reads the chosen part of an import file (a SQL Server Compact database in the export
        ''' schema) into an export data set.
        ''' </summary>
        Public Function GetImport(ByVal connectionString As String, ByVal registrationUnitGuids As String, ByVal projectUnitGuids As String, ByVal macroPlotGuids As String, ByVal excludeSampleEventGuids As String) As PELTALINExportImport Implements IDataInstance.GetImport
            Return FFIMTDataInstance.GetImport(_ProtocolDataInstance, connectionString, registrationUnitGuids, projectUnitGuids, macroPlotGuids, excludeSampleEventGuids)
        End Function

    End Class
End Namespace
