' Runs a full import from a PELTALINExportImport dataset into the data instance. The constructor
' creates a temporary SQL CE database, applies protocol changes and rebuilds the schema structure
' when they alter it, and writes the incoming data to the temp database. Unless the entire set is
' wanted, it then reloads only the chosen units and macro plots from that database, marks the rows
' for insertion and calls Import. Finally it turns two parallel lists into the NotImportedStr
' summary. The shared helpers filter table rows in memory, rewrite Guid column values and copy
' registration fields between row types.
Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.IO
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities
Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Partial Public Class ImportData

    ''' <summary>
    ''' Created first in the constructor, because the later filtering step reads its connection
    ''' string.
    ''' </summary>
    Private _tmpImportDatabaseInfo As SqlCEDatabaseInfoObject
    Private _dataInstance As IDataInstance
    Private prjUnitImport As Boolean = False
    ''' <summary>
    ''' Read together by position with the macro plot list below, so both lists must stay in the
    ''' same order, with at least as many macro plot entries as dates.
    ''' </summary>
    Private sampleEventsNotModified As List(Of Date)
    Private sampleEventMacroPlotsNotModified As List(Of String)
    Private _NotImportedStr As String

    Public ReadOnly Property NotImportedStr() As String
        Get
            ' Gives callers an empty string rather than Nothing when no summary was built, for
            ' example when writing to temp failed or Import did not return 1.
            If _NotImportedStr Is Nothing Then
                Return ""
            Else
                Return _NotImportedStr
            End If
        End Get
    End Property

    ''' <summary>
    ''' dataSet is ByRef because, when EntireDataSet is False, the caller's variable is replaced by
    ''' the filtered dataset. Any exception is shown in a message box, logged and rethrown.
    ''' </summary>
    Public Sub New(ByRef dataSet As PELTALINExportImport, ByVal dataInstance As IDataInstance, _
                           ByVal RegistrationUnitGuids As String, ByVal ProjectUnitGuids As String, _
                           ByVal MacroPlotGuids As String, ByVal RegistrationUnitGUID As Guid, _
                           ByVal ProjectUnitGUID As Guid, ByVal EntireDataSet As Boolean, _
                           ByVal ExcludeSampleEventGuids As String, ByVal noChangeOriginalGuids As String, _
                           ByVal appendOriginalGuids As String, ByVal replaceOriginalGuids As String, _
                           ByVal prjUnitImport As Boolean, Optional ByVal appendMacroPlotGuids As String = Nothing, _
                           Optional ByVal replaceMacroPlotGuids As String = Nothing, _
                           Optional ByVal importSettings As Boolean = False, Optional ByVal auditingEnabled As Boolean = False)


        Try
            _dataInstance = dataInstance
            ExceptionHandling.LogPerformanceTrace("Begin importing.")
            Me.prjUnitImport = prjUnitImport
            _tmpImportDatabaseInfo = GetTempImportDatabaseInfo()
            ClearTempDataSet()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Monkey with the protocol data to make it consistent.'
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ExceptionHandling.LogPerformanceTrace("Begin updating protocol tables.")
            Dim dbProtocolAlteredFromImport As Boolean = UpdateProtocolDatabase( _
                                                            dataSet, _
                                                            _dataInstance)
            ExceptionHandling.LogPerformanceTrace("Finished updating protocol tables.")

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Any change to the protocol header records should "alter" things.'
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Put the new stuff into the schema
            ExceptionHandling.LogPerformanceTrace("Begin applying protocol updates to tables/view structures in DB.")
            ' Structures are rebuilt only when the protocol tables changed, so that rows inserted
            ' later match the current columns.
            If dbProtocolAlteredFromImport Then
                _dataInstance.InitializeDatabaseProtocolStructure(False)
            End If
            ExceptionHandling.LogPerformanceTrace("Finished applying protocol updates to tables/view structures in DB.")

            ' When this returns False nothing is imported, no message is shown and NotImportedStr
            ' stays empty.
            If WriteDatasetToTemp(dataSet) Then
                If Not EntireDataSet Then
                    ' Narrows the data to the listed registration units, project units and macro
                    ' plots, minus excluded sample events, by querying the temp database just
                    ' written.
                    dataSet = dataInstance.GetImport(_tmpImportDatabaseInfo.ConnectionString, RegistrationUnitGuids, ProjectUnitGuids, MacroPlotGuids, _
                                       ExcludeSampleEventGuids)
                End If

                For Each dt As DataTable In dataSet.Tables
                    'Mark rows as Added to trick SQLCE
                    For Each dr As DataRow In dt.Rows
                        ' Only Unchanged rows are switched, since DataRow.SetAdded throws for any
                        ' other state. Rows already marked Added or Modified keep their state.
                        If dr.RowState.Equals(DataRowState.Unchanged) Then
                            dr.SetAdded()
                        End If
                    Next
                Next

                Dim iResult As Short = CShort(Import(dataSet, dataInstance, RegistrationUnitGUID, ProjectUnitGUID, noChangeOriginalGuids, _
                       appendOriginalGuids, replaceOriginalGuids, appendMacroPlotGuids, replaceMacroPlotGuids, importSettings, auditingEnabled))
                ' Any result other than 1 counts as failure and leaves before the summary is built
                ' or the temp data is cleared.
                If Not (iResult = 1) Then
                    MsgBox("The import process encountered an error, no data was imported")
                    Exit Sub
                End If
                Dim resultStr As String = ""
                If sampleEventsNotModified IsNot Nothing AndAlso sampleEventsNotModified.Count > 0 Then
                    resultStr = "The following Sample Events had new data appended:" & ControlChars.NewLine
                    For i = 0 To sampleEventsNotModified.Count - 1
                        ' Each line takes the form macro plot, colon, date as yyyy/MM/dd. For a
                        ' macro plot named P7 the line starts with "P7:", followed by the date and
                        ' a newline.
                        resultStr += String.Format("{0}:{1:yyyy/MM/dd}{2}", sampleEventMacroPlotsNotModified(i), sampleEventsNotModified(i), ControlChars.NewLine)
                    Next
                End If

                _NotImportedStr = resultStr

                ClearTempDataSet()
            End If
            ExceptionHandling.LogPerformanceTrace("Finished importing.")
        Catch ex As Exception
            MsgBox(ex.Message)
            ExceptionHandling.LogExceptionInFormNew(ex, False)
            Throw

        End Try

    End Sub

    Private Shared Function GetTempImportDatabaseInfo() As SqlCEDatabaseInfoObject

        ' GetTempFileName creates an empty file at a unique path. It is deleted so that
        ' CreateExportDatabase can build a new database at that same path.
        Dim _tmpFileName As String = Path.GetTempFileName

        File.Delete(_tmpFileName)

        If SqlCeTools.CreateExportDatabase(_tmpFileName) Then
            Return New SqlCEDatabaseInfoObject(_tmpFileName)
        Else
            ' This exception is caught by the constructor, which shows, logs and rethrows it;
            ' nothing is imported.
            Throw New Exception("Unable to create temp database")
        End If

    End Function

    ''' <summary>
    ''' Temporary until Dataviews can support outer join
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <param name="columnName"></param>
    ''' <param name="rowsToDelete"></param>
    ''' <remarks></remarks>
    Private Shared Sub RemoveRows(ByRef dt As DataTable, ByVal columnName As String, ByVal rowsToDelete As List(Of Integer))
        ' Differs from KeepRows only in the boolean passed to the filter builder. AlterRows keeps
        ' the rows that match the resulting filter.
        AlterRows(dt, DataViewTools.GetFilterStringIntegers(columnName, rowsToDelete, True))

    End Sub
    ''' <summary>
    ''' Temporary until Dataviews can support outer join
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <param name="columnName"></param>
    ''' <param name="rowsToDelete"></param>
    ''' <remarks></remarks>
    Private Shared Sub RemoveRows(ByRef dt As DataTable, ByVal columnName As String, ByVal rowsToDelete As List(Of Guid))
        AlterRows(dt, DataViewTools.GetFilterStringByGuids(columnName, rowsToDelete, True))

    End Sub
    ''' <summary>
    ''' Temporary until Dataviews can support outer join
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <param name="columnName"></param>
    ''' <param name="rowsToKeep"></param>
    ''' <remarks></remarks>
    Private Shared Sub KeepRows(ByRef dt As DataTable, ByVal columnName As String, ByVal rowsToKeep As List(Of Guid))
        AlterRows(dt, DataViewTools.GetFilterStringByGuids(columnName, rowsToKeep, False))
    End Sub

    ''' <summary>
    ''' Rows that match the filter are copied out before dt.Clear, because the rows returned by
    ''' Select belong to dt and are removed with it. Merge then puts the copies back.
    ''' </summary>
    Private Shared Sub AlterRows(ByRef dt As DataTable, ByVal filter As String)
        'apply presentation filter
        Dim rows As DataRow() = dt.Select(filter)
        Dim dt1 As DataTable
        ' CopyToDataTable throws on an empty sequence, so zero matches use a blank table instead.
        ' dt then ends with no rows.
        If rows.Count > 0 Then
            dt1 = rows.CopyToDataTable
        Else
            dt1 = New DataTable
        End If
        dt.Clear()
        dt.Merge(dt1)
        dt1.Dispose()
    End Sub


    ''' <summary>
    ''' Temporary until Dataviews can support outer join
    ''' </summary>
    ''' <param name="dt">The datatable to modify</param>
    ''' <param name="columnName">The name of the column to match on</param>
    ''' <param name="oldValue">The value to match</param>
    ''' <param name="newValue">The value to change to</param>
    ''' <remarks></remarks>
    Private Shared Sub AlterRowData(ByRef dt As DataTable, ByVal columnName As String, ByVal oldValue As System.Guid, _
        ByVal newValue As System.Guid)
        Dim filter As String = DataViewTools.GetFilterString(columnName, oldValue)
        ' Select returns a fixed array, so changing the matched column inside the loop does not
        ' affect which rows are visited. Every row equal to oldValue gets newValue, and none at
        ' all when nothing matches.
        For Each dr As DataRow In dt.Select(filter)
            dr(columnName) = newValue
        Next
    End Sub

    Private Shared Sub TransformRegistrationRow(ByVal regRow As PELTALINDataSet.RegistrationUnitRow, ByVal newImportRow As PELTALINExportImport.RegistrationUnitRow)
        ' The Guid and name are always copied. Each optional column is copied only when set,
        ' because reading a null typed column raises an exception, and a skipped target column
        ' keeps whatever value it already had.
        newImportRow.RegistrationUnit_GUID = regRow.RegistrationUnit_GUID
        newImportRow.RegistrationUnit_Name = regRow.RegistrationUnit_Name
        If Not regRow.IsRegistrationUnit_CommentNull() Then
            newImportRow.RegistrationUnit_Comment = regRow.RegistrationUnit_Comment
        End If
        If Not regRow.IsRegistrationUnit_UV1Null() Then
            newImportRow.RegistrationUnit_UV1 = regRow.RegistrationUnit_UV1
        End If
        If Not regRow.IsRegistrationUnit_UV2Null() Then
            newImportRow.RegistrationUnit_UV2 = regRow.RegistrationUnit_UV2
        End If
        If Not regRow.IsRegistrationUnit_UV3Null() Then
            newImportRow.RegistrationUnit_UV3 = regRow.RegistrationUnit_UV3
        End If
    End Sub


End Class
