' Reads data for printouts and the last-modified marker from the SQL Server database behind
' ConnectionString, as part of the partial class that implements IDataInstance. Each public reader
' opens its own connection, runs a select through an adapter from InitAdapter, and fills a typed
' summary table. CheckPlotReportVisited takes a plot report table, maps each row's protocol to a
' per-protocol sample table, and writes Y or N into its Visited column. UpdateLastModified and
' GetLastModified keep and read a single row recording the last edit time, machine and user. Most
' failures are logged or turned into a False or Nothing result instead of being thrown.
Imports System.Data.SqlClient
Imports PELTALIN.Utilities
Imports System.IO
Imports System.Data.SqlServerCe
Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess

    Partial Public Class FFIMTDataInstance
        Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance

#Region "Region## GeneralHelper/Utility Functions"

        ''' <summary>
        ''' The select command is bound to the caller's connection, so the caller must open it and
        ''' dispose it. The timeout is 10 * 60 = 600 seconds, which lets long report queries run for
        ''' ten minutes.
        ''' </summary>
        Private Function InitAdapter(ByVal connection As SqlConnection, ByVal selectText As String) As SqlDataAdapter
            Dim da As New SqlDataAdapter
            da.SelectCommand = New SqlCommand(selectText, connection)
            da.SelectCommand.CommandTimeout = 10 * 60
            Return da
        End Function

#End Region

#Region "CoreLogic"

#Region "GetReportsForPrintOut"
        ''' <summary>
        ''' Any exception is logged without rethrowing, and the table is returned as filled so far.
        ''' A failure therefore looks the same to the caller as an empty or partial result.
        ''' </summary>
        Public Function GetPlotReportDataTable(ByVal registrationUnitGuid As Guid) As PELTALINSummaryDataSet.sp_PlotReportDataTable Implements IDataInstance.GetPlotReportDataTable
            Dim dt As New PELTALINSummaryDataSet.sp_PlotReportDataTable
            Try
                Using connection = New SqlClient.SqlConnection(ConnectionString())
                    connection.Open()
                    Dim da = InitAdapter(connection, SqlCEQuery.Sel_PlotReport)
                    da.SelectCommand.Parameters.AddWithValue("@RegistrationUnitGuid", registrationUnitGuid)
                    ' The connection is already open, so Fill leaves it open and the Using block
                    ' closes it.
                    da.Fill(dt)
                End Using
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return dt
        End Function

        ''' <summary>
        ''' Follows the same open, fill, log-and-return pattern as GetPlotReportDataTable, using the
        ''' project unit assignment query.
        ''' </summary>
        Public Function GetProjectUnitAssignmentReportDataTable(registrationUnitGuid As Guid) As PELTALINSummaryDataSet.sp_ProjectUnitAssignmentReportDataTable Implements IDataInstance.GetProjectUnitAssignmentReportDataTable
            Dim dt As New PELTALINSummaryDataSet.sp_ProjectUnitAssignmentReportDataTable
            Try
                Using connection = New SqlClient.SqlConnection(ConnectionString())
                    connection.Open()
                    Dim da = InitAdapter(connection, SqlCEQuery.Sel_ProjectUnitAssignmentReport)
                    da.SelectCommand.Parameters.AddWithValue("@RegistrationUnitGuid", registrationUnitGuid)
                    da.Fill(dt)
                End Using
            Catch ex As Exception
                Call ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

            Return dt
        End Function
#End Region

#Region "Setting Queries"
        Private Shared Sub SetAdapterRegUnit(ByVal da As SqlDataAdapter, ByVal RegistrationUnit As PELTALINDataSet.RegistrationUnitRow)
            Dim registrationUnitID As Guid = Guid.Empty
            If RegistrationUnit IsNot Nothing Then
                registrationUnitID = RegistrationUnit.RegistrationUnit_GUID
            End If

            SetAdapterGuidParameter(da, "@RegUnit", registrationUnitID)
        End Sub

        ''' <summary>
        ''' On a reused adapter the existing parameter's value is replaced, which avoids adding a
        ''' duplicate name on refill. The command is prepared only when the parameter is first
        ''' added, and SqlCommand.Prepare needs the command's connection to be open at that point.
        ''' </summary>
        Private Shared Sub SetAdapterGuidParameter(ByVal da As SqlDataAdapter, ByVal parameter As String, ByVal myguid As Guid)
            If da.SelectCommand.Parameters.Contains(parameter) Then
                da.SelectCommand.Parameters(parameter).Value = myguid
            Else
                da.SelectCommand.Parameters.Add(parameter, Data.SqlDbType.UniqueIdentifier).Value = myguid
                da.SelectCommand.Prepare()
            End If
        End Sub

        ''' <summary>
        ''' Works like SetAdapterGuidParameter but declares the parameter as SqlDbType.Int.
        ''' </summary>
        Private Shared Sub SetAdapterIntParameter(ByVal da As SqlDataAdapter, ByVal parameter As String, ByVal myInt As Integer)
            If da.SelectCommand.Parameters.Contains(parameter) Then
                da.SelectCommand.Parameters(parameter).Value = myInt
            Else
                da.SelectCommand.Parameters.Add(parameter, Data.SqlDbType.Int).Value = myInt
                da.SelectCommand.Prepare()
            End If
        End Sub

        ''' <summary>
        ''' This SQL CE version lets AddWithValue infer the parameter type from the Guid value
        ''' rather than declaring it.
        ''' </summary>
        Private Shared Sub SetAdapterGuidParameterCE(ByVal da As SqlCeDataAdapter, ByVal parameter As String, ByVal myguid As Guid)
            If da.SelectCommand.Parameters.Contains(parameter) Then
                da.SelectCommand.Parameters(parameter).Value = myguid
            Else
                da.SelectCommand.Parameters.AddWithValue(parameter, myguid)
                da.SelectCommand.Prepare()
            End If
        End Sub

#End Region

#End Region

#Region "Incremental Sync Functions"
        Private Function GetTempImportDatabaseInfo() As SqlCEDatabaseInfoObject

            ' GetTempFileName creates an empty file to reserve a unique name, and deleting it
            ' frees that path for the new database file.
            Dim TempDBFileName As String = Path.GetTempFileName
            File.Delete(TempDBFileName)
            If SqlCeTools.CreateExportDatabase(TempDBFileName) Then
                Return New SqlCEDatabaseInfoObject(TempDBFileName)
            Else
                ' A False result from CreateExportDatabase becomes an exception, so callers never
                ' receive info for a database that was not created.
                Throw New Exception("Unable to create temp database")
            End If
        End Function

        ''' <summary>
        ''' Derives a table name by replacing characters in a fixed order. For example, "Surface
        ''' Fuels - 1000Hr (metric)" becomes "SurfaceFuels_1000Hr_metric_Sample": the dash becomes
        ''' "_", then spaces are removed, "(" becomes "_" and ")" is dropped. A Nothing input
        ''' throws, which is logged, and Nothing is returned.
        ''' </summary>
        Private Function GetDataBaseSampleTableName(inputTableName As String) As String
            Dim sampleTableName As String = Nothing

            Try
                sampleTableName = inputTableName.Replace("-", "_").Replace(" ", "").Replace("(", "_").Replace(")", "") & "_Sample"
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

            Return sampleTableName
        End Function

#End Region

#Region "PlotReportVisited"
        ''' <summary>
        ''' Changes the passed table in place and returns that same instance. If an exception
        ''' occurs, it is logged and the loop stops, so rows already handled keep their new Visited
        ''' value and later rows stay unchanged.
        ''' </summary>
        Private Function CheckPlotReportVisited(dtPlotReport As PELTALINSummaryDataSet.sp_PlotReportDataTable) As PELTALINSummaryDataSet.sp_PlotReportDataTable Implements IDataInstance.CheckPlotReportVisited
            Dim returnPlotReportTable As PELTALINSummaryDataSet.sp_PlotReportDataTable = dtPlotReport
            Try
                ' Visited is made writable before the loop because every row below assigns to it.
                returnPlotReportTable.Columns("Visited").ReadOnly = False

                Using connection As New SqlConnection(ConnectionString())
                    connection.Open()
                    For Each row As DataRow In returnPlotReportTable.Rows
                        Dim sampleEventGuid As String = row("SampleEvent_GUID").ToString
                        ' A DBNull value in Protocols, or in Methods for the fallback branch,
                        ' makes the conversion throw, which ends processing through the Catch.
                        Dim protocols As String = CStr(row("Protocols"))

                        ' Known protocol labels are compared without regard to case and mapped to
                        ' a sample source name. For example, "trees" maps to "Trees -
                        ' Individuals", which reads from Trees_Individuals_Sample. Any other label
                        ' falls back to the row's Methods value.
                        If protocols.ToUpper = "SURFACE FUELS" Then
                            protocols = "SurfaceFuels - 1000Hr"
                        ElseIf protocols.ToUpper = "TREES" Then
                            protocols = "Trees - Individuals"
                        ElseIf protocols.ToUpper = "CBI" Then
                            protocols = "CBI - Info"
                        ElseIf protocols.ToUpper = "SURFACE FUELS (METRIC)" Then
                            protocols = "Surface Fuels - 1000Hr (metric)"
                        ElseIf protocols.ToUpper = "TREES (METRIC)" Then
                            protocols = "Trees - Individuals (metric)"
                        Else
                            protocols = CType(row("Methods"), String)
                        End If

                        If Not String.IsNullOrEmpty(protocols) Then
                            Dim sampleTableName As String = GetDataBaseSampleTableName(protocols)
                            ' The sample event GUID is placed inside quotes in the query text, and
                            ' all matches are returned.
                            Dim selString As String = "Select * from " & sampleTableName & " where SampleData_SampleEvent_GUID = '" & sampleEventGuid & "'"
                            Dim returnTable = ExecuteSQLAgainstDatabaseGetDataTable(selString, connection)
                            If returnTable.Rows.Count > 0 Then
                                ' Only the first matching sample row decides the flag.
                                Dim value As Boolean = Convert.ToBoolean(returnTable.Rows(0)("Visited"))
                                If value = True Then
                                    row("Visited") = "Y"
                                Else
                                    row("Visited") = "N"
                                End If
                            Else
                                ' A row with no matching sample data counts as not visited, as
                                ' does an empty protocol name.
                                row("Visited") = "N"
                            End If

                        Else
                            row("Visited") = "N"
                        End If
                    Next
                End Using
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return returnPlotReportTable
        End Function
#End Region

#Region "Unlock Tables"
        ''' <summary>
        ''' Keeps the table at a single row by deleting every row and then inserting the current
        ''' time, machine and user. The delete and the insert run on separate connections, so if the
        ''' insert fails the table is left empty. Exceptions are not logged; they only make the
        ''' method return False.
        ''' </summary>
        Public Function UpdateLastModified() As Boolean Implements IDataInstance.UpdateLastModified
            Dim returnVal As Boolean = True
            Try
                Dim currDateTime As DateTime = Now
                Dim machineName As String = My.Computer.Name
                Dim userName As String = My.User.Name
                Dim deleteSql As String = "Delete from [dbo].[Last_Modified_Date]"
                Dim insertSql As String = "Insert into [dbo].[Last_Modified_Date] (Last_Edit_Date, Machine_Name, User_Name) VALUES (@LastEditDate, @MachineName, @UserName)"

                ExecuteSQLAgainstDatabase(deleteSql, ConnectionString())
                Using connection As New SqlConnection(ConnectionString())
                    connection.Open()
                    Using command As New SqlCommand(insertSql, connection)
                        ' The date is sent as text in the culture-independent sortable format.
                        command.Parameters.AddWithValue("@LastEditDate", currDateTime.ToString("s", System.Globalization.CultureInfo.InvariantCulture))
                        ' Nothing is replaced with an empty string so that each parameter always
                        ' has a value.
                        command.Parameters.AddWithValue("@MachineName", If(machineName, String.Empty))
                        command.Parameters.AddWithValue("@UserName", If(userName, String.Empty))
                        command.ExecuteNonQuery()
                    End Using
                End Using
            Catch ex As Exception
                returnVal = False
            End Try
            Return returnVal
        End Function

        ''' <summary>
        ''' Returns the first row, or Nothing when the table is empty or the query fails. The caller
        ''' cannot tell those two cases apart.
        ''' </summary>
        Public Function GetLastModified() As DataRow Implements IDataInstance.GetLastModified
            Dim Row As DataRow

            Try
                Dim currDateTime As DateTime = Now
                Dim machineName As String = My.Computer.Name
                Dim userName As String = My.User.Name
                Dim selString As String = "Select * from [Last_Modified_Date] "
                ' No ORDER BY is given, so this relies on UpdateLastModified leaving at most one
                ' row in the table.
                Dim returnTable = ExecuteSQLAgainstDatabaseGetDataTable(selString, ConnectionString())
                If (returnTable.Rows.Count > 0) Then
                    Row = returnTable.Rows(0)
                Else
                    Row = Nothing
                End If

            Catch ex As Exception
                Row = Nothing
            End Try

            Return Row
        End Function


#End Region

    End Class


End Namespace
