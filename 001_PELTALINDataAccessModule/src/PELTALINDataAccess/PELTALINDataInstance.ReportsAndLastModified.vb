' Reads report data and the last-modified record from the SQL Server database named by
' ConnectionString, and fills in a per-row visit flag for plot reports. The report methods open
' their own connection in a Using block, log any exception and still return a table, so callers
' may get an empty or partly filled one instead of an error. Shared helpers set a named GUID or
' integer parameter on an adapter's select command, adding and preparing it only on first use.
' CheckPlotReportVisited works on a table already filled, such as one from GetPlotReportDataTable,
' and queries one sample table per row.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Runtime.InteropServices
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.UtilitiesModule.FileUtilities
Imports PELTALIN.UtilitiesModule.Constants
Imports System.Data.SqlClient
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PostGreSQL
Imports PELTALIN.DataAccessModule.SummaryReports

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataInstance
    Implements IDataInstance

    ''' <summary>
    ''' The adapter runs the given text on the caller's connection; the caller opens and disposes
    ''' that connection and adds any parameters.
    ''' </summary>
    Private Function InitAdapter(ByVal connection As SqlConnection, ByVal selectText As String) As SqlDataAdapter
        Dim da As New SqlDataAdapter()

        da.SelectCommand = New SqlCommand(selectText, connection)

        Return da
    End Function

    Public Function GetPlotReportDataTable(registrationUnitGuid As Guid) As PELTALINSummaryDataSet.sp_PlotReportDataTable Implements IDataInstance.GetPlotReportDataTable

        ' The table is created before the Try, so a failed open or fill still returns a table,
        ' empty or partly filled.
        Dim dt As PELTALINSummaryDataSet.sp_PlotReportDataTable = New PELTALINSummaryDataSet.sp_PlotReportDataTable
        Try

            Using sc As SqlConnection = New SqlConnection(Me.ConnectionString)
                sc.Open()

                Dim da As New PELTALINSummaryDataSetTableAdapters.sp_PlotReportTableAdapter
                da.Connection = sc

                ' The typed adapter takes the GUID as its fill argument and uses the connection
                ' assigned just above.
                da.Fill(dt, registrationUnitGuid)

            End Using
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

        Return dt
    End Function

    Public Function GetProjectUnitAssignmentReportDataTable(registrationUnitGuid As Guid) As PELTALINSummaryDataSet.sp_ProjectUnitAssignmentReportDataTable Implements IDataInstance.GetProjectUnitAssignmentReportDataTable

        Dim dt As PELTALINSummaryDataSet.sp_ProjectUnitAssignmentReportDataTable = New PELTALINSummaryDataSet.sp_ProjectUnitAssignmentReportDataTable
        Try

            Using sc As SqlConnection = New SqlConnection(Me.ConnectionString)
                sc.Open()

                Dim da As SqlClient.SqlDataAdapter
                da = InitAdapter(sc, SqlCEQuery.Sel_ProjectUnitAssignmentReport)
                ' The query text in SqlCEQuery.Sel_ProjectUnitAssignmentReport must name
                ' @RegistrationUnitGuid for this value to bind.
                da.SelectCommand.Parameters.AddWithValue("@RegistrationUnitGuid", registrationUnitGuid)

                da.Fill(dt)

            End Using
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

        Return dt
    End Function

    Private Shared Sub SetAdapterRegUnit(ByVal da As SqlClient.SqlDataAdapter, ByVal RegistrationUnit As PELTALINDataSet.RegistrationUnitRow)
        Dim guid As Guid = Guid.Empty
        If Not RegistrationUnit Is Nothing Then
            guid = RegistrationUnit.RegistrationUnit_GUID
        End If
        SetAdapterGuidParameter(da, "@RegUnit", guid)
    End Sub
    Private Shared Sub SetAdapterGuidParameter(ByVal da As SqlClient.SqlDataAdapter, ByVal parameter As String, ByVal myguid As Guid)
        ' On a reused adapter only the value changes; the parameter is added and the command
        ' prepared on the first call only, so repeated fills never add the name twice.
        If da.SelectCommand.Parameters.Contains(parameter) Then
            da.SelectCommand.Parameters(parameter).Value = myguid
        Else
            da.SelectCommand.Parameters.Add(parameter, SqlDbType.UniqueIdentifier).Value = myguid
            da.SelectCommand.Prepare()
        End If
    End Sub
    ''' <summary>
    ''' Same add-once pattern as the GUID helper, typed as Int.
    ''' </summary>
    Private Shared Sub SetAdapterIntParameter(ByVal da As SqlClient.SqlDataAdapter, ByVal parameter As String, ByVal myInt As Integer)
        If da.SelectCommand.Parameters.Contains(parameter) Then
            da.SelectCommand.Parameters(parameter).Value = myInt
        Else
            da.SelectCommand.Parameters.Add(parameter, SqlDbType.Int).Value = myInt
            da.SelectCommand.Prepare()
        End If
    End Sub
    Private Shared Sub SetAdapterGuidParameterCE(ByVal da As SqlCeDataAdapter, ByVal parameter As String, ByVal myguid As Guid)
        If da.SelectCommand.Parameters.Contains(parameter) Then
            da.SelectCommand.Parameters(parameter).Value = myguid
        Else
            ' AddWithValue leaves the type to be inferred from the Guid, where the SqlClient
            ' version declares UniqueIdentifier.
            da.SelectCommand.Parameters.AddWithValue(parameter, myguid)
            da.SelectCommand.Prepare()
        End If
    End Sub

    Private Function GetTempImportDatabaseInfo() As SqlCEDatabaseInfoObject
        ' GetTempFileName creates an empty file to reserve a unique name; deleting it leaves the
        ' path free for CreateExportDatabase to create the database there.
        Dim FileName As String = System.IO.Path.GetTempFileName
        File.Delete(FileName)
        If SqlCeTools.CreateExportDatabase(FileName) = True Then
            Return New SqlCEDatabaseInfoObject(FileName)

        End If


        ' Reached only when CreateExportDatabase does not return True.
        Throw New Exception("Unable to create temp database")
    End Function

    Private Function GetDataBaseSampleTableName(methodGuidString As String) As String
        Dim TableName As String = Nothing
        Try
            ' Hyphens become underscores, so "1a2b-3c" gives "DataView_1a2b_3c_Sample". A Nothing
            ' argument throws in Replace, is logged, and Nothing is returned.
            TableName = "DataView_" + methodGuidString.Replace("-"c, "_"c) + "_Sample"
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

        Return TableName
    End Function

    Private Function CheckPlotReportVisited(dtPlotReport As PELTALINSummaryDataSet.sp_PlotReportDataTable) As PELTALINSummaryDataSet.sp_PlotReportDataTable Implements IDataInstance.CheckPlotReportVisited

        Dim dtUpdatedPlotReport As PELTALINSummaryDataSet.sp_PlotReportDataTable = dtPlotReport
        Try

            ' The loop below overwrites Visited on every row, which a read-only column would
            ' reject.
            dtUpdatedPlotReport.Columns("Visited").ReadOnly = False

            Using sc As SqlConnection = New SqlConnection(Me.ConnectionString)
                sc.Open()

                For Each row As DataRow In dtUpdatedPlotReport.Rows
                    Dim SampleEventGuId As String = row("SampleEvent_GUID").ToString
                    Dim methodGuidString As String = row("Method_GUID").ToString

                    ' A DBNull method GUID converts to an empty string, so such rows get "N"
                    ' without any query.
                    If String.IsNullOrEmpty(methodGuidString) = False Then
                        Dim methodSampleTableName As String = GetDataBaseSampleTableName(methodGuidString)
                        Dim qry As String = "Select * from " + methodSampleTableName + " where SampleData_SampleEvent_GUID = '" + SampleEventGuId + "'"

                        Dim dtSample As DataTable = ExecuteSQLAgainstDatabaseGetDataTable(qry, sc)
                        ' No sample row for the event also counts as not visited.
                        If dtSample.Rows.Count > 0 Then
                            ' Only the first matching row decides the flag. A DBNull Visited makes
                            ' Convert.ToBoolean throw, which ends the loop and leaves the
                            ' remaining rows as they were.
                            Dim bVisited As Boolean = Convert.ToBoolean(dtSample.Rows(0)("Visited"))
                            If bVisited Then
                                row("Visited") = "Y"
                            Else
                                row("Visited") = "N"
                            End If
                        Else
                            row("Visited") = "N"
                        End If
                    Else
                        row("Visited") = "N"
                    End If
                Next
            End Using
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

        Return dtUpdatedPlotReport
    End Function

    Public Function UpdateLastModified() As Boolean Implements IDataInstance.UpdateLastModified
        Dim bReturn As Boolean = True
        Try
            Dim dtEdit As Date = DateTime.Now
            Dim comp As String = My.Computer.Name
            Dim usr As String = My.User.Name
            Dim qry As String = "Delete from [dbo].[Last_Modified_Date]"
            ' Single quotes are doubled so machine or user names containing an apostrophe stay
            ' inside their string literals. The date uses the culture-independent sortable format.
            Dim qry2 As String = "Insert into [dbo].[Last_Modified_Date] (Last_Edit_Date, Machine_Name, User_Name) VALUES ('" + dtEdit.ToString("s", System.Globalization.CultureInfo.InvariantCulture) + "', '" + comp.Replace("'", "''") + "', '" + usr.Replace("'", "''") + "')"
            ' The delete runs first so the table holds a single row for the latest edit; if the
            ' insert then fails, the table is left empty and False is returned without logging.
            ExecuteSQLAgainstDatabase(qry, Me.ConnectionString)

            ExecuteSQLAgainstDatabase(qry2, Me.ConnectionString)
        Catch ex As Exception
            bReturn = False
        End Try

        Return bReturn
    End Function

    Public Function GetLastModified() As DataRow Implements IDataInstance.GetLastModified
        Dim dr As DataRow
        Try
            Dim dtEdit As Date = DateTime.Now
            Dim comp As String = My.Computer.Name
            Dim usr As String = My.User.Name

            Dim qry As String = "Select * from [dbo].[Last_Modified_Date] "
            ' Any failure in the query is caught below and reported as Nothing, the same as an
            ' empty table.
            Dim dtLast As DataTable = ExecuteSQLAgainstDatabaseGetDataTable(qry, Me.ConnectionString)
            ' Only the first row is returned; UpdateLastModified keeps the table to one row.
            If dtLast.Rows.Count > 0 Then
                dr = dtLast.Rows(0)
            Else
                dr = Nothing
            End If
        Catch ex As Exception
            dr = Nothing
        End Try

        Return dr
    End Function


End Class
End Namespace
