' Removes every attribute row and sample-data row that belongs to one sample event, across the
' table pair of each method in the protocol data set, inside one SQL Server transaction. For each
' method, attribute rows are deleted first through a subquery on the sample table, and then the
' sample rows themselves. Failures are logged and not rethrown, so the Boolean result is the
' caller's only sign of success.
Imports PELTALINDataSet.PELTALINDataSet
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ConfigurationManager
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports PELTALIN.CodeModule.CodingUtilities
Imports PELTALIN.DirectoryService.GroupMembership
Imports System.Data.SqlServerCe
Imports PELTALIN.Common.ParameterUtilities
Imports PELTALIN.UtilityModule.GeneralMethods
Imports PELTALIN.SecurityModule.SecurityModule
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataAccessModule.MaterialTrackerInstance.MTDataSet

Namespace PELTALINDataAccess
    Partial Public Class FFIMTDataInstance
        Implements IDataInstance

        ''' <summary>
        ''' Deletes the specified sample event from the database
        ''' </summary>
        Public Function DeleteSampleEvent(ByVal sampleEventGuid As Guid) As Boolean Implements IDataInstance.DeleteSampleEvent

            ' Stays False unless Commit completes, because both Catch blocks log and fall through
            ' to the Return.
            Dim success As Boolean = False

            Try
                Using sqlConnection As New SqlConnection(ConnectionString)
                    sqlConnection.Open()
                    ' One transaction spans the deletes for all methods, so a failure on a later
                    ' method also undoes the deletes already run for earlier ones.
                    Using sqlTransaction = sqlConnection.BeginTransaction("DeleteSampleEvent")
                        Try
                            '** delete attribute records
                            '*************************
                            Using deleteCommand As New SqlCommand
                                With deleteCommand
                                    .Connection = sqlConnection
                                    .Transaction = sqlTransaction

                                    .Parameters.Add(New SqlParameter("@SampleEvent_GUID", SqlDbType.UniqueIdentifier))

                                    .Parameters(0).Value = sampleEventGuid
                                    ' The 600-second timeout applies to each ExecuteNonQuery call,
                                    ' not to the whole loop.
                                    .CommandTimeout = 600
                                End With

                                ' Each method row names its own sample and attribute tables. If
                                ' the Method table has no rows, nothing is deleted but the commit
                                ' still runs and the result is True.
                                For Each pmFileRow As PMDataSet.MethodRow In ProtocolDataInstance.DataSet.Method
                                    Dim mtSampleAttributeExperimentTableName As String = ProtocolDataInstance.GetDataBaseSampleTableName(pmFileRow)
                                    Dim mtSampleAttributeTableName As String = ProtocolDataInstance.GetDataBaseAttributeTableName(pmFileRow)
                                    '' this delete query works for both attribute and sample data tables with matching table names
                                    deleteCommand.CommandText = "DELETE FROM " & mtSampleAttributeTableName & " WHERE " & AttributeSampleForeignKeyName &
                                                                " IN (SELECT " & SampleDataPrimaryKeyName & " FROM " & mtSampleAttributeExperimentTableName & " SampleData" &
                                                                " WHERE SampleData_SampleEvent_GUID = @SampleEvent_Guid )"
                                    ' Attribute rows must go first, because the subquery finds
                                    ' their sample keys through the event GUID. Once the sample
                                    ' rows are deleted, it would match nothing and the attribute
                                    ' rows would remain.
                                    deleteCommand.ExecuteNonQuery()

                                    '** now delete the sampledata records
                                    '**********************************
                                    deleteCommand.CommandText = "DELETE FROM " & mtSampleAttributeExperimentTableName &
                                                                " WHERE SampleData_SampleEvent_GUID = @SampleEvent_GUID "
                                    ' Runs only after that method's attribute rows are gone, using
                                    ' the same parameter and transaction.
                                    deleteCommand.ExecuteNonQuery()
                                Next
                            End Using
                            sqlTransaction.Commit()
                            success = True
                        Catch ex As Exception
                            ' Rolls back every delete made so far in this call, then logs without
                            ' rethrowing.
                            sqlTransaction.Rollback()
                            LogExceptionInFunction(ex, False)
                        End Try
                    End Using
                    sqlConnection.Close()
                End Using
            Catch ex As Exception
                ' Catches failures outside the transaction block, such as opening the connection
                ' or beginning the transaction.
                LogExceptionInFunction(ex, False)
            End Try

            Return success

        End Function

    End Class
End Namespace
