' Moves field data between the desktop database and a handheld device over an OpenNETCF RAPI
' connection, using a file handshake with the device program PDA_IO.exe. NewPDA strips ID columns
' and their Schema_Def rows from an export DataSet, writes it as XML, copies it to the device Temp
' folder and launches PDA_IO.exe. RetrieveDataFromPDA launches the same program to export, then
' reads the resulting XML back and merges its sample and attribute rows into the data tables of
' each method and sample event. Both delete any old Complete.txt first, poll once per second until
' the device writes a new one, copy it back and let OperationSuccessful read its status line and,
' for retrieval, the data file name. DeleteUsedFiles then clears temporary files on the device and
' in the local PDALogs folder, and wait supplies the pauses between device calls.
Imports System.Data.SqlClient
Imports OpenNETCF.Desktop.Communication
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports System.Windows.Forms
Imports System.Text
Imports System.IO
Imports System.Data
Imports PELTALIN.Utilities
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.Utilities.Graphing
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.Utilities.Utilities
Imports PELTALIN.ErrorModule.ExceptionHandling

''' <summary>
''' Holds only Shared members, so it is used without creating an instance.
''' </summary>
Public Class PDASetupUtilities

#Region "Public"

    ''' <summary>
    ''' This Function Retrieves data from the Sample Device into the main database
    ''' </summary>
    ''' <param name="PELTALINDataInstance">The database to which the data is written from the PDA</param>
    ''' <remarks></remarks>
    Public Shared Sub RetrieveDataFromPDA(ByVal PELTALINDataInstance As PELTALINDataInstance)
        ' The connection is created outside the Try so the Finally block can disconnect it after
        ' any exit, including the early Exit Sub when the database file is missing.
        Dim PDAConnection As New RAPI

        'Given the Registration Unit's GUID Tries to Retrieve the data from the PDA, Throws Exceptions on any errors
        Try
            Dim strAppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\PELTALIN\"
            ' LastIndexOf strips the trailing backslash. For example,
            ' "...\AppData\Roaming\PELTALIN\" becomes "...\AppData\Roaming\PELTALIN\PDALogs".
            Dim strWorkingDirectory As String = strAppDataPath.Substring(0, strAppDataPath.LastIndexOf("\")) & "\PDALogs"
            ' CreateDirectory does nothing if the folder already exists, so every run reuses the
            ' same PDALogs folder, and the copies below overwrite files left by earlier runs.
            Directory.CreateDirectory(strWorkingDirectory)
            ' Only the first RegistrationUnit row is used; an empty table makes Rows(0) throw,
            ' which the outer Catch logs. Its GUID names the device files of this run, such as
            ' '<GUID>.sdf' and '<GUID>_Log.txt'.
            Dim strRegistrationUnitGUID As Guid = DirectCast(PELTALINDataInstance.DataSet.RegistrationUnit.Rows(0), PELTALINDataSet.RegistrationUnitRow).RegistrationUnit_GUID
            Dim strDefaultFileName As String = strRegistrationUnitGUID.ToString
            Dim timedOut As Integer
            Dim strOperationGUID As String
            Dim DS As DataSet
            Dim lngSamplesAdded As Integer
            Dim lngSamplesUpdated As Integer
            Dim lngAttributes As Integer
            ' Set when the user chooses to keep data on the device after a skipped or failed row;
            ' when True, the device database and temporary files are left in place at the end.
            Dim blnKeepData As Boolean

            'Connect to PDA
            PDAConnection.Connect(True)

            'If there is no database file on the PDA do not try to import
            If PDAConnection.DeviceFileExists("My Documents\PELTALIN\" & strDefaultFileName & ".sdf") = False Then
                ' Exit Sub here still runs the Finally block, so the connection is closed.
                MsgBox(DirectCast(PELTALINDataInstance.DataSet.RegistrationUnit.Rows(0), PELTALINDataSet.RegistrationUnitRow).RegistrationUnit_Name & " Does not exist on this PDA")
                Exit Sub
            End If

            'Ensure the complete File does not exist on the PDA
            Try
                ' Complete.txt is the device program's signal that it has finished, so an old copy
                ' must be gone before launching it, or the poll further down would return at once.
                If PDAConnection.DeviceFileExists("My Documents\PELTALIN\Temp\Complete.txt") Then
                    PDAConnection.DeleteDeviceFile("My Documents\PELTALIN\Temp\Complete.txt")
                End If
                timedOut = 0
                ' The check runs after each one-second pause, so the loop gives up once timedOut
                ' passes 90, that is after 92 pauses.
                While (PDAConnection.DeviceFileExists("My Documents\PELTALIN\Temp\Complete.txt"))
                    wait(1)
                    ' A timeout thrown here is passed on by the Catch below, so the import
                    ' stops if the stale completion file cannot be removed.
                    If timedOut > 90 Then
                        Throw New Exception("Erorr Deleting Complete.txt on Device")
                    End If
                    timedOut += 1
                End While
            Catch
                Throw
            End Try

            'Run the program on the device to get data
            PDAConnection.CreateProcess("\Program Files\PELTALIN_PDA\PDA_IO.exe", strDefaultFileName & "_OUT")

            'Check for the complete file
            wait(3) '"Waiting 3 Seconds..."
            'timedOut retains the number of times the following while loop has repeated
            timedOut = 0
            ' Polls for the new Complete.txt once per second; 1800 passes, about thirty minutes,
            ' end the import with a timeout exception.
            While Not (PDAConnection.DeviceFileExists("\My Documents\PELTALIN\Temp\Complete.txt"))
                wait(1) '"Waiting 1 Second..."

                timedOut += 1
                If timedOut = 1800 Then
                    Throw New Exception("Error Reading from the PDA, Command Timed Out")
                End If
            End While

            'Retrieve all necessary files from PDA
            'logging done in this step
            PDAConnection.CopyFileFromDevice(strWorkingDirectory & "\Complete.txt", "My Documents\PELTALIN\Temp\Complete.txt", True)
            ' Each device copy is followed by a one-second pause through wait, which blocks the
            ' calling thread.
            wait(1)
            'Completion file exists then reads the completion file to figure out where to get the data from
            If (OperationSuccessful(strWorkingDirectory & "\Complete.txt", strOperationGUID)) Then
                'Save the log in the offline folder
                PDAConnection.CopyFileFromDevice(strWorkingDirectory & "\Log.txt", "My Documents\PELTALIN\Temp\" & strDefaultFileName & "_Log.txt", True)
                wait(1)
                ' The data file name comes from the second line of Complete.txt, read into
                ' strOperationGUID by OperationSuccessful; the same name is used for the local
                ' copy and for the XML read below.
                PDAConnection.CopyFileFromDevice(strWorkingDirectory & "\" & strOperationGUID.ToString, "My Documents\PELTALIN\Temp\" & strOperationGUID.ToString, True)
                wait(1)
            Else 'If the operation did not complete throw  an exeption to append the error message from the log file.
                Try
                    ' If even the log cannot be copied, a generic error replaces the copy
                    ' exception; otherwise temp files are cleared and an exception points to the
                    ' log. Either exception reaches the outer Catch.
                    PDAConnection.CopyFileFromDevice(strWorkingDirectory & "\Log.txt", "My Documents\PELTALIN\Temp\" & strDefaultFileName & "_Log.txt", True)
                    wait(1)
                Catch ex As Exception
                    Throw New Exception("PDA Data Retrieval, no details were given")
                End Try

                ' strOperationGUID holds whatever second line OperationSuccessful read, or Nothing
                ' if Complete.txt had fewer than two lines.
                DeleteUsedFiles(strDefaultFileName, strOperationGUID, strWorkingDirectory)
                Throw New Exception("PDA Data Retrieval, the feat log file contains details")
            End If

            'Delete the complete file on the PDA
            If (PDAConnection.DeviceFileExists("My Documents\PELTALIN\Temp\Complete.txt")) Then
                ' Removing the signal file leaves the device ready for the next run's poll.
                PDAConnection.DeleteDeviceFile("My Documents\PELTALIN\Temp\Complete.txt")
            End If

            'Disconnect the PDA Connection since everything is complete
            PDAConnection.Disconnect()

            'read the new data set
            DS = XMLTools.ReadXML(strWorkingDirectory & "\" & strOperationGUID.ToString)
            ' Counters for the final summary message; each merged row increments one of them.
            lngSamplesAdded = 0
            lngSamplesUpdated = 0
            lngAttributes = 0
            blnKeepData = False
            Dim MethodsToTransfer As String = ""
            Dim protocolsToTransfer As String = ""
            ' methods collects the method GUIDs treated as tree data: only sample tables for these
            ' methods trigger the overwrite-or-append question and the clearing of old attribute
            ' rows.
            Dim methods As New List(Of System.Guid)
            Dim AskedUserAboutTrees As Boolean = False
            Dim DoTreeOverwrite As Boolean = False

            ' First pass: find every protocol linked to either of the two fixed method GUIDs,
            ' compared as strings because the filter converts the GUID column. Each match adds a
            ' quoted GUID and a comma, for example "'A','B',".
            For Each mm_Protocol_MethodRow As PMDataSet.MM_Protocol_MethodRow In PELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Protocol_Method.Select("CONVERT(MM_Method_GUID,'System.String') IN ('393A5918-21AB-4380-8150-3259F777409C','9E9EDF7B-C2CF-4A61-9B81-CAF8226A68EA')")
                protocolsToTransfer &= "'" & mm_Protocol_MethodRow.MM_Protocol_GUID.ToString & "',"
            Next
            ' Trimming the trailing comma turns "'A','B'," into "'A','B'", a valid IN list.
            protocolsToTransfer = protocolsToTransfer.Trim(","c)

            ' With no matching protocol the second query is skipped and methods stays empty, so no
            ' tree prompt appears and no attribute rows are cleared.
            If protocolsToTransfer <> "" Then
                ' Second pass: every method of those protocols, including the two fixed ones,
                ' joins the methods list.
                For Each mm_Protocol_MethodRow As PMDataSet.MM_Protocol_MethodRow In PELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Protocol_Method.Select("CONVERT(MM_Protocol_GUID,'System.String') IN (" & protocolsToTransfer & ")")
                    MethodsToTransfer &= "'" & mm_Protocol_MethodRow.MM_Method_GUID.ToString & "',"
                    methods.Add(mm_Protocol_MethodRow.MM_Method_GUID)
                Next
            End If

            'Load row in adding sample data that is not in the database [add]
            'Update row in sample data [Update]
            'update MethodAttribute Table

            'Increment the counters form added updated and changed
            For Each tableOnPDA As DataTable In DS.Tables
                ' Only tables whose name contains 'Sample' drive the merge; the '_Attribute'
                ' tables are looked up from inside this loop by method GUID.
                If tableOnPDA.TableName.Contains("Sample") Then
                    ' The method GUID is the part of the table name before the first underscore. A
                    ' name with no underscore makes IndexOf return -1 and Substring throw, which
                    ' the outer Catch logs, ending the import.
                    Dim methodGuid As New Guid(tableOnPDA.TableName.Substring(0, tableOnPDA.TableName.IndexOf("_"c)))
                    ' The question is asked at most once per import, at the first table of a tree
                    ' method; the answer applies to every later tree table.
                    If Not AskedUserAboutTrees And methods.Contains(methodGuid) Then
                        ' Asks the User if they want to replace/append data in the datagridview when sampleData comes in from pda
                        Dim GetUserChoice As New CustomDialog("The data to be imported contains tree data. Press ""Yes"" to overwrite the existing tree data (if any). Press ""No"" to append to the existing tree data. If you press yes all existing tree data will be lost and the data from the PDA will be used instead.", "Yes - Overwrite", "No - Append")
                        GetUserChoice.ShowDialog()
                        If GetUserChoice.DialogResult = DialogResult.OK Then
                            ' An OK result sets DoTreeOverwrite. For the methods in the list, that
                            ' later deletes the existing method attribute rows before the PDA rows
                            ' are added.
                            DoTreeOverwrite = True
                        End If
                        AskedUserAboutTrees = True
                    End If
                    For Each tableOnPDAdataRow As DataRow In tableOnPDA.Rows
                        Dim createDT As Boolean = False
                        Dim createProtocol As Boolean = False
                        Dim AddNewRows As DataRow
                        Dim dt As DataTableTableAdapter
                        ' A PDA row whose sample event no longer exists in the database is
                        ' skipped; the user may keep the device data so it can be recovered.
                        If IsNothing(PELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(tableOnPDAdataRow("SampleData_SampleEvent_GUID"))) Then
                            If MsgBox("The sample event: " & tableOnPDAdataRow("SampleData_SampleEvent_GUID").ToString & " was deleted while you were in the field." & vbNewLine & "Other sample events will import properly." & vbNewLine & "Would you like to leave the data on the PDA so you can recover the sample event?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                blnKeepData = True
                            End If
                            createDT = False
                        Else
                            ' dt wraps the sample and method attribute tables for this method and
                            ' sample event; it is used only when both createDT and createProtocol
                            ' end up True.
                            dt = PELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(PELTALINDataInstance.ProtocolDataInstance, PELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(methodGuid), PELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(tableOnPDAdataRow("SampleData_SampleEvent_GUID")), PELTALINDataInstance)
                            createDT = True
                            If IsNothing(PELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(methodGuid)) Then
                                If MsgBox("The method: " & methodGuid.ToString & " was deleted while you were in the field." & vbNewLine & "Other methods will import properly." & vbNewLine & "Would you like to leave the data on the PDA so you can recover the method?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    blnKeepData = True
                                End If
                                createProtocol = False
                            Else
                                ' createProtocol becomes True if any protocol containing the
                                ' method is attached to the row's sample event through
                                ' MM_SampleEvent_Protocol.
                                For Each methodProtocols As PMDataSet.MM_Protocol_MethodRow In PELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(methodGuid).GetMM_Protocol_MethodRows()
                                    If Not IsNothing(PELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.FindByMM_SampleEvent_GUIDMM_Protocol_GUID(tableOnPDAdataRow("SampleData_SampleEvent_GUID"), methodProtocols.MM_Protocol_GUID)) Then
                                        createProtocol = True
                                    End If
                                Next
                                If Not createProtocol Then ' Note this can be deleted if methods are sure to never be tied directly to the mm_sampleevent_protocol table in the future
                                    If MsgBox("The method: " & PELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(methodGuid).Method_Name & " was is no longer associated with this sample event." & vbNewLine & "Other methods will import properly." & vbNewLine & "Would you like to leave the data on the PDA so you can recover the method?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        blnKeepData = True
                                    End If
                                End If
                            End If
                        End If

                        'Instantiate the protocol
                        If (createDT And createProtocol) Then
                            ' This clearing runs for each PDA row of a tree method when overwrite
                            ' was chosen, not just once per table.
                            If DoTreeOverwrite And methods.Contains(methodGuid) Then
                                ' Emptying the attributeData table so no duplicate data comes in
                                For Each EmptiedDT As DataRow In dt.MethodAttributeDataTable.Rows()
                                    EmptiedDT.Delete()
                                Next
                            End If

                            ' If the table already holds sample rows for this method and sample
                            ' event, each is updated from the PDA row and counted as updated;
                            ' otherwise one new row is built from the PDA row and counted as
                            ' added.
                            If dt.SampleAttributeDataTable.Rows.Count > 0 Then
                                For Each samplerow As DataRow In dt.SampleAttributeDataTable.Rows
                                    For Each sampleColumn As DataColumn In dt.SampleAttributeDataTable.Columns
                                        ' The identity ID is never copied, and on update the row
                                        ' GUID is kept as well, so existing keys stay while other
                                        ' non-null PDA values overwrite.
                                        If sampleColumn.ColumnName = "SampleData_SampleRow_ID" Then
                                            Continue For
                                        Else
                                            If samplerow.Table.Columns.Contains(sampleColumn.ColumnName) AndAlso Not IsDBNull(tableOnPDAdataRow(sampleColumn.ColumnName)) Then
                                                If sampleColumn.ColumnName <> "SampleData_SampleRow_GUID" Then
                                                    samplerow(sampleColumn.ColumnName) = tableOnPDAdataRow(sampleColumn.ColumnName)
                                                End If
                                            End If
                                        End If

                                    Next
                                    lngSamplesUpdated += 1
                                Next
                            Else
                                AddNewRows = dt.SampleAttributeDataTable.NewRow
                                For Each NewColumn As DataColumn In dt.SampleAttributeDataTable.Columns

                                    If NewColumn.ColumnName = "SampleData_SampleRow_ID" Then
                                        Continue For
                                    Else
                                        ' Columns absent from the PDA table, and null or DBNull
                                        ' values, are left at the new row's defaults; unlike the
                                        ' update branch, the PDA row GUID is copied here.
                                        If Not tableOnPDAdataRow.Table.Columns.Contains(NewColumn.ColumnName) Then
                                        ElseIf tableOnPDAdataRow(NewColumn.ColumnName) IsNot Nothing Then
                                            If Not IsDBNull(tableOnPDAdataRow(NewColumn.ColumnName)) Then
                                                AddNewRows(NewColumn.ColumnName) = tableOnPDAdataRow(NewColumn.ColumnName)
                                                ' Don't need to set AddNewRows SampleData_SampleEvent_GUID to here, but I do indeed need to set AddNewRows SampleData_SampleRow_GUID
                                                ' We cannot set an ID correctly (identity cannot be set), but it is better to set GUIDs since we set them automatically to what the PDA gives then I think.
                                            End If
                                        End If
                                    End If
                                Next
                                dt.SampleAttributeDataTable.Rows.Add(AddNewRows)
                                lngSamplesAdded += 1
                            End If
                            ' Attribute rows come from the '<methodGUID>_Attribute' table in the
                            ' PDA data set, when that table exists.
                            If DS.Tables.Item(methodGuid.ToString & "_Attribute") IsNot Nothing Then 'add this to all tables
                                Dim dtOnPda As DataTable = DS.Tables.Item(methodGuid.ToString & "_Attribute")
                                For Each dataRowOfOuterTable As DataRow In dtOnPda.Rows
                                    ' Only attribute rows whose sample row GUID equals the current
                                    ' PDA sample row's GUID are copied, so each attribute row is
                                    ' imported together with its own sample row.
                                    If dataRowOfOuterTable("AttributeData_SampleRow_GUID") = tableOnPDAdataRow("SampleData_SampleRow_GUID") Then
                                        Dim NewAttributeRow As DataRow = dt.MethodAttributeDataTable.NewRow
                                        For Each NewColumnAttributes As DataColumn In dt.MethodAttributeDataTable.Columns
                                            If Not dataRowOfOuterTable.Table.Columns.Contains(NewColumnAttributes.ColumnName) Then
                                            ElseIf Not dataRowOfOuterTable(NewColumnAttributes.ColumnName) Is Nothing Then
                                                If Not IsDBNull(dataRowOfOuterTable(NewColumnAttributes.ColumnName)) Then
                                                    ' The attribute's sample row ID column receives the
                                                    ' GUID of the first row of the sample table rather
                                                    ' than the PDA value; other columns copy the PDA
                                                    ' value when present and not DBNull.
                                                    If NewColumnAttributes.ColumnName = "AttributeData_SampleRow_ID" And dt.SampleAttributeDataTable.Columns.Count > 0 Then
                                                        NewAttributeRow(NewColumnAttributes.ColumnName) = dt.SampleAttributeDataTable.Rows(0)("SampleData_SampleRow_GUID")
                                                    Else
                                                        NewAttributeRow(NewColumnAttributes.ColumnName) = dataRowOfOuterTable(NewColumnAttributes.ColumnName)
                                                    End If
                                                End If
                                            End If
                                        Next
                                        dt.MethodAttributeDataTable.Rows.Add(NewAttributeRow)
                                        ' AcceptChanges puts the new row into the Unchanged state,
                                        ' which SetAdded requires; the row ends up Added again
                                        ' with no pending original values.
                                        NewAttributeRow.AcceptChanges()
                                        NewAttributeRow.SetAdded()
                                        lngAttributes += 1
                                    End If
                                Next dataRowOfOuterTable
                            End If
                            ' When updateDataTables returns False, the method attribute table's
                            ' errors are logged and shown. Once blnKeepData is True the message
                            ' only informs; otherwise the user is offered the choice to keep the
                            ' data.
                            If dt.updateDataTables Then
                            Else
                                LogWarning(DataTableTools.GetDataTableErrorsString(dt.MethodAttributeDataTable))
                                If blnKeepData Then
                                    MsgBox("Errors were detected for the method " & dt.Method.Method_Name & DataTableTools.GetDataTableErrorsString(dt.MethodAttributeDataTable))
                                Else
                                    If MsgBox("Errors were detected for the method " & dt.Method.Method_Name + vbNewLine + "Other methods will import properly." + vbNewLine + "Would you like to leave the data on the PDA so you can recover the method?" & DataTableTools.GetDataTableErrorsString(dt.MethodAttributeDataTable), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        blnKeepData = True
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            'Delete the  needed files
            If Not blnKeepData Then
                ' Runs only if nothing set blnKeepData. The name passed is the operation file name
                ' minus its last four characters, and True also removes the device database
                ' '<GUID>.sdf', its error log and its folder.
                DeleteUsedFiles(strDefaultFileName, strOperationGUID.ToString.Substring(0, strOperationGUID.ToString.Length - 4), strWorkingDirectory, True)
            End If

            ' The counts cover only rows that passed every check; skipped rows are not reported
            ' here.
            MsgBox("Database Successfully retrieved from the PDA (" & lngSamplesAdded & " sample rows added, " & lngSamplesUpdated & " updated and " & lngAttributes & " attribute rows)")
        Catch ex As Exception
            ' Any exception above, including the timeouts and failure messages thrown on purpose,
            ' ends the import here, and no counts are shown.
            LogExceptionInHandler(ex, False)
        Finally
            ' Closes the connection on every exit path if it is still open.
            If PDAConnection.Connected Then PDAConnection.Disconnect()
        End Try


    End Sub

    ''' <summary>
    ''' Creates a New database on the PDA or overwrites
    ''' </summary>
    ''' <param name="PELTALINDataInstance">The Main database</param>
    ''' <param name="ExportDataSet">The PELTALIN specific schema for the PDA has been removed</param>
    ''' <remarks></remarks>
    Public Shared Sub NewPDA(ByVal PELTALINDataInstance As PELTALINDataInstance, ByVal ExportDataSet As DataSet)
        'Open and Create the ExportDataSet Cleaned up PDA Schema
        'this is the schema (in memory) that we are basing the data that the PDA uses to work
        'on the schema that needs to go to the pda.
        Dim dt As DataTable = ExportDataSet.Tables.Item("Method")
        ' The export tables lose their integer ID and ID-reference columns, keeping the GUID
        ' columns. These steps run before the Try, so a missing table or column throws to the
        ' caller instead of being logged here; the caller's DataSet is changed in place.
        dt.Columns.Remove("Method_ID")
        dt = ExportDataSet.Tables.Item("MethodAttribute")
        dt.Columns.Remove("MethodAtt_Method_ID")
        dt.Columns.Remove("MethodAtt_ID")

        'MethodAttributeCode
        dt = ExportDataSet.Tables.Item("MethodAttributeCode")
        dt.Columns.Remove("MethodAttributeCode_MethodAttribute_ID")

        'MethodVersion
        dt = ExportDataSet.Tables.Item("MethodVersion")
        dt.Columns.Remove("MethodVersion_Method_ID")

        'MM_Method_Reference
        dt = ExportDataSet.Tables.Item("MM_Method_Reference")
        dt.Columns.Remove("MM_Method_ID")

        'MM_Organization_Method
        dt = ExportDataSet.Tables.Item("MM_Organization_Method")
        dt.Columns.Remove("MM_Method_ID")

        'MM_Protocol_Method
        dt = ExportDataSet.Tables.Item("MM_Protocol_Method")
        dt.Columns.Remove("MM_Method_ID")

        'Sample Attribute
        dt = ExportDataSet.Tables.Item("SampleAttribute")
        dt.Columns.Remove("SampleAtt_Method_ID")
        dt.Columns.Remove("SampleAtt_ID")

        'SampleAttributeCode
        dt = ExportDataSet.Tables.Item("SampleAttributeCode")
        dt.Columns.Remove("SampleAttributeCode_SampleAttribute_ID")

        ' Declared outside the Try so Finally can dispose it; it stays Nothing if a failure comes
        ' before it is created.
        Dim pbProgressBar As PELTALIN.Utilities.ProgressBar

        'remove schema information
        Dim dr As DataRow()

        ' Schema_Def holds one row per column description, and rows for each removed column are
        ' deleted to match. Select returns an array snapshot, so removing those rows from the
        ' table while walking the array is allowed.
        dr = ExportDataSet.Tables.Item("Schema_Def").Select("COLUMN_NAME='Method_ID'")
        Dim i As Integer = 0
        While i < dr.Length
            ExportDataSet.Tables.Item("Schema_Def").Rows.Remove(dr(i))
            i += 1
        End While
        dr = ExportDataSet.Tables.Item("Schema_Def").Select("COLUMN_NAME='MethodAtt_Method_ID'")
        i = 0

        While i < dr.Length
            ExportDataSet.Tables.Item("Schema_Def").Rows.Remove(dr(i))
            i += 1
        End While

        dr = ExportDataSet.Tables.Item("Schema_Def").Select("COLUMN_NAME='MethodAtt_ID'")

        i = 0
        While i < dr.Length
            ExportDataSet.Tables.Item("Schema_Def").Rows.Remove(dr(i))
            i += 1
        End While

        dr = ExportDataSet.Tables.Item("Schema_Def").Select("COLUMN_NAME='MethodAttributeCode_MethodAttribute_ID'")

        i = 0
        While i < dr.Length
            ExportDataSet.Tables.Item("Schema_Def").Rows.Remove(dr(i))
            i += 1
        End While
        dr = ExportDataSet.Tables.Item("Schema_Def").Select("COLUMN_NAME='MethodVersion_Method_ID'")

        i = 0
        While i < dr.Length
            ExportDataSet.Tables.Item("Schema_Def").Rows.Remove(dr(i))
            i += 1
        End While
        ' One filter covers the MM_Method_ID columns of all three link tables trimmed above.
        dr = ExportDataSet.Tables.Item("Schema_Def").Select("COLUMN_NAME='MM_Method_ID'")


        i = 0
        While i < dr.Length
            ExportDataSet.Tables.Item("Schema_Def").Rows.Remove(dr(i))
            i += 1
        End While
        dr = ExportDataSet.Tables.Item("Schema_Def").Select("COLUMN_NAME='SampleAtt_Method_ID'")


        i = 0
        While i < dr.Length
            ExportDataSet.Tables.Item("Schema_Def").Rows.Remove(dr(i))
            i += 1
        End While
        dr = ExportDataSet.Tables.Item("Schema_Def").Select("COLUMN_NAME='SampleAttributeCode_SampleAttribute_ID'")


        i = 0
        While i < dr.Length
            ExportDataSet.Tables.Item("Schema_Def").Rows.Remove(dr(i))
            i += 1
        End While
        'remove SampleAtt_ID
        dr = ExportDataSet.Tables.Item("Schema_Def").Select("COLUMN_NAME='SampleAtt_ID'")
        i = 0
        While i < dr.Length
            ExportDataSet.Tables.Item("Schema_Def").Rows.Remove(dr(i))
            i += 1
        End While

        'make Schems_GUID the pkey instead of the pkey 
        dr = ExportDataSet.Tables.Item("Schema_Def").Select("COLUMN_NAME='Schema_GUID'")
        ' Every Schema_Def row describing a Schema_GUID column gets PKEY set to the string "1".
        For Each row As DataRow In dr
            row("PKEY") = "1"
        Next

        Dim strAppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\PELTALIN\"
        Dim strWorkingDirectory As String = strAppDataPath.Substring(0, strAppDataPath.LastIndexOf("\")) & "\PDALogs"
        Directory.CreateDirectory(strWorkingDirectory)

        Dim PDAConnection As New RAPI
        Try
            ' Device files for this setup are named after the first RegistrationUnit row's GUID,
            ' as in retrieval.
            Dim strDefaultFileName As String = DirectCast(PELTALINDataInstance.DataSet.RegistrationUnit.Rows(0), PELTALINDataSet.RegistrationUnitRow).RegistrationUnit_GUID.ToString
            PDAConnection.Connect(True)
            'shows whether there is a database on the pda before we attempt to delete the one on the PDA.
            If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/" & strDefaultFileName & ".sdf") Then
                ' Answering No leaves the device untouched and returns, with Finally still closing
                ' the connection. Yes deletes the database file and the folder named after the
                ' GUID, each failure only logged.
                If MsgBox("There is already a " & DirectCast(PELTALINDataInstance.DataSet.RegistrationUnit.Rows(0), PELTALINDataSet.RegistrationUnitRow).RegistrationUnit_Name & " Database on the PDA." + vbNewLine + "Would you like to overwrite the database on the PDA?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Try
                        If (PDAConnection.DeviceFileExists("/My Documents/PELTALIN/" & strDefaultFileName & ".sdf")) Then
                            PDAConnection.DeleteDeviceFile("/My Documents/PELTALIN/" & strDefaultFileName & ".sdf")
                        End If
                    Catch ex As Exception
                        LogWarning(ex)
                    End Try
                    Try
                        If (PDAConnection.DeviceFileExists("/My Documents/PELTALIN/" & strDefaultFileName)) Then
                            PDAConnection.RemoveDeviceDirectory("/My Documents/PELTALIN/" & strDefaultFileName, True)
                        End If
                    Catch ex As Exception
                        LogWarning(ex)
                    End Try
                Else
                    Exit Sub
                End If
            End If

            Try
                ' Leftover files from earlier runs are cleared one by one, each in its own Try, so
                ' a failed delete is logged and setup continues.
                If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/Temp/Complete.txt") Then
                    PDAConnection.DeleteDeviceFile("/My Documents/PELTALIN/Temp/Complete.txt")
                End If
            Catch ex As Exception
                LogWarning(ex)
            End Try
            Try
                If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/Temp/" & strDefaultFileName & "_Log.txt") Then
                    PDAConnection.DeleteDeviceFile("/My Documents/PELTALIN/Temp/" & strDefaultFileName & "_Log.txt")
                End If
            Catch ex As Exception
                LogWarning(ex)
            End Try
            Try
                If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/Temp/" & strDefaultFileName & "_IN.dat") Then
                    PDAConnection.DeleteDeviceFile("/My Documents/PELTALIN/Temp/" & strDefaultFileName & "_IN.dat")
                End If
            Catch ex As Exception
                LogWarning(ex)
            End Try
            Try
                If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/Temp/" & strDefaultFileName & "_OUT.dat") Then
                    PDAConnection.DeleteDeviceFile("/My Documents/PELTALIN/Temp/" & strDefaultFileName & "_OUT.dat")
                End If
            Catch ex As Exception
                LogWarning(ex)
            End Try
            'Try deleting the files that should be created on the device.
            Try
                If (PDAConnection.DeviceFileExists("/My Documents/PELTALIN/" & strDefaultFileName)) Then
                    PDAConnection.RemoveDeviceDirectory("/My Documents/PELTALIN/" & strDefaultFileName, True)
                End If
            Catch ex As Exception
                LogWarning(ex)
            End Try

            'Write File To Device
            Dim sbFileName As New StringBuilder
            ' Builds the transfer file name '<GUID>_IN.dat'; the same name is used locally, in the
            ' device Temp folder and as PDA_IO.exe's argument.
            sbFileName.Append(strDefaultFileName)
            sbFileName.Append("_IN")
            sbFileName.Append(".dat")

            pbProgressBar = New PELTALIN.Utilities.ProgressBar
            pbProgressBar.Show()

            ' The trimmed DataSet is written as XML to the local working folder before the copy.
            XMLTools.WriteDatasetXMLFile(ExportDataSet, strWorkingDirectory & "\" & sbFileName.ToString)

            Dim timedOut As Integer = 0
            Try
                ' Cleared again just before the launch, so the poll below waits for the file
                ' written by this run.
                If (PDAConnection.DeviceFileExists("My Documents\PELTALIN\Temp\Complete.txt")) Then
                    PDAConnection.DeleteDeviceFile("My Documents\PELTALIN\Temp\Complete.txt")
                End If
            Catch ex As Exception
                LogWarning(ex)
            End Try

            PDAConnection.CopyFileToDevice(strWorkingDirectory & "\" & sbFileName.ToString, "My Documents\PELTALIN\Temp\" & sbFileName.ToString)
            ' The process is started with the transfer file name as its only argument.
            PDAConnection.CreateProcess("\Program Files\PELTALIN_PDA\PDA_IO.exe", sbFileName.ToString)

            'Try to get file from Temp directory on PDA
            'Check for the complete file
            While Not (PDAConnection.DeviceFileExists("\My Documents\PELTALIN\Temp\Complete.txt"))
                ' Polls once per second and repaints the progress bar each pass, since wait blocks
                ' the thread; 1800 passes, about thirty minutes, raise a timeout.
                wait(1)
                pbProgressBar.Refresh()
                timedOut += 1
                If timedOut = 1800 Then
                    Throw New Exception("Error writing to the PDA, Command Timed Out")
                End If
            End While

            'Retrieve all necessary files from PDA
            PDAConnection.CopyFileFromDevice(strWorkingDirectory & "\Complete.txt", "My Documents\PELTALIN\Temp\Complete.txt", True)
            wait(1)

            ' The progress bar is closed once the device finishes; Finally also disposes it if an
            ' exception skips this line.
            If pbProgressBar IsNot Nothing Then pbProgressBar.Dispose()

            ' Setup needs only the status line, so no data file name is read.
            If OperationSuccessful(strWorkingDirectory & "\Complete.txt") Then
                PDAConnection.CopyFileFromDevice(strWorkingDirectory & "\Log.txt", "My Documents\PELTALIN\Temp\" & strDefaultFileName & "_Log.txt", True)
                wait(1)
            Else
                'Save the log in the offline folder

                PDAConnection.CopyFileFromDevice(strWorkingDirectory & "\Log.txt", "My Documents\PELTALIN\Temp\" & strDefaultFileName & "_Log.txt", True)
                wait(1)
                ' Failure path: the log is fetched first, then temp files are removed and an
                ' exception is thrown to the Catch below.
                DeleteUsedFiles(strDefaultFileName, sbFileName.ToString, strWorkingDirectory)
                Throw New Exception("PDA Setup Failed, the feat log file contains details")
            End If

            ' DeleteUsedFiles opens and closes its own connection, so this one is closed first.
            PDAConnection.Disconnect()
            'Delete The used files.
            DeleteUsedFiles(strDefaultFileName, sbFileName.ToString, strWorkingDirectory)

        Catch ex As Exception
            ' Errors, including the timeout and failure exceptions above, are logged rather than
            ' rethrown, so the caller gets no exception when setup fails.
            LogExceptionInFunction(ex, False)
        Finally
            If pbProgressBar IsNot Nothing Then pbProgressBar.Dispose()
            If PDAConnection.Connected Then PDAConnection.Disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Blocks for the given number of seconds by re-reading the clock in a tight loop with no
    ''' sleep, so the calling thread does nothing else meanwhile. Nothing sets the return value, so
    ''' it is always False.
    ''' </summary>
    Public Shared Function wait(ByVal intSecondsToWait As Long) As Boolean
        Dim DateBegin As DateTime
        Dim lngSecondsToWait As Long
        Dim lngTimeDifference As Long
        Dim myCheckingBoolean As Boolean = False

        Try
            DateBegin = Now
            lngSecondsToWait = intSecondsToWait
            ' DateDiff with "s" gives the seconds elapsed; the loop ends once that reaches
            ' intSecondsToWait, and zero or less ends it on the first pass.
            lngTimeDifference = DateDiff("s", DateBegin, Now)


            While myCheckingBoolean = False
                If lngTimeDifference < lngSecondsToWait Then
                    myCheckingBoolean = False
                    lngTimeDifference = DateDiff("s", DateBegin, Now)
                Else
                    myCheckingBoolean = True
                End If
            End While
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

#Region "Private"

    ''' <summary>
    '''Deletes files that were used previously by this class
    ''' </summary>
    ''' <param name="RegistrationUnitGUID"></param>
    ''' <param name="FileName"></param>
    ''' <param name="WorkingDirectory"></param>
    ''' <remarks></remarks>
    Private Shared Sub DeleteUsedFiles(ByVal RegistrationUnitGUID As String, ByVal FileName As String, ByVal WorkingDirectory As String, Optional ByVal RemoveDatabaseAsWell As Boolean = False)
        ' Opens a separate RAPI connection, removes FileName, Complete.txt, the log and
        ' '<GUID>_OUT.dat' from the device Temp folder, then deletes the local copies. Any failure
        ' is only logged, so callers carry on or throw their own error.
        Try
            Dim PDAConnection As New RAPI
            PDAConnection.Connect(True)

            'delete the file used to do the copy (sb.tostring)
            Try
                ' Each device delete is checked and wrapped separately, so one failure is logged
                ' and the rest still run.
                If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/Temp/" & FileName) Then
                    PDAConnection.DeleteDeviceFile("/My Documents/PELTALIN/Temp/" & FileName)
                End If
            Catch ex As Exception
                LogWarning(ex)
            End Try
            Try
                If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/Temp/Complete.txt") Then
                    PDAConnection.DeleteDeviceFile("/My Documents/PELTALIN/Temp/Complete.txt")
                End If
            Catch ex As Exception
                LogWarning(ex)
            End Try
            Try
                If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/Temp/" & RegistrationUnitGUID & "_Log.txt") Then
                    PDAConnection.DeleteDeviceFile("/My Documents/PELTALIN/Temp/" & RegistrationUnitGUID & "_Log.txt")
                End If
            Catch ex As Exception
                LogWarning(ex)
            End Try
            Try
                If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/Temp/" & RegistrationUnitGUID & "_OUT.dat") Then
                    PDAConnection.DeleteDeviceFile("/My Documents/PELTALIN/Temp/" & RegistrationUnitGUID & "_OUT.dat")
                End If
            Catch ex As Exception
                LogWarning(ex)
            End Try
            If RemoveDatabaseAsWell Then
                ' With RemoveDatabaseAsWell, the device database, its ErrLog.sdf and the folder
                ' named after the GUID go too; this first delete has no Try of its own, so a
                ' failure here skips the remaining steps and reaches the outer Catch.
                If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/" & RegistrationUnitGUID & ".sdf") Then
                    PDAConnection.DeleteDeviceFile("/My Documents/PELTALIN/" & RegistrationUnitGUID & ".sdf")
                End If
                Try
                    If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/" & RegistrationUnitGUID & "ErrLog.sdf") Then
                        PDAConnection.DeleteDeviceFile("/My Documents/PELTALIN/" & RegistrationUnitGUID & "ErrLog.sdf")
                    End If
                Catch ex As Exception
                    LogWarning(ex)
                End Try
                Try
                    If PDAConnection.DeviceFileExists("/My Documents/PELTALIN/" & RegistrationUnitGUID & "/") Then
                        PDAConnection.RemoveDeviceDirectory("/My Documents/PELTALIN/" & RegistrationUnitGUID & "/", True)
                    End If
                Catch ex As Exception
                    LogWarning(ex)
                End Try
            End If

            'delete the temporary files in the offline folder
            File.Delete(Path.Combine(WorkingDirectory, "Complete.txt"))
            ' File.Delete does not throw when the file is absent, so these run whether or not the
            ' transfer produced them.
            File.Delete(Path.Combine(WorkingDirectory, RegistrationUnitGUID & "_Log.txt"))
            File.Delete(Path.Combine(WorkingDirectory, FileName))


            PDAConnection.Disconnect()
        Catch ex As Exception
            LogWarning(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a log file and prints it to Exception Log
    ''' </summary>
    ''' <param name="FileToLog"></param>
    ''' <remarks></remarks>
    Private Shared Sub logFile(ByVal FileToLog As String)
        ' Reads the whole file line by line into one string and logs it as a single warning
        ' between two marker lines; a read error is logged instead.
        Dim sr As StreamReader
        Dim sbLogFile As New StringBuilder
        Try

            sr = New StreamReader(FileToLog)
            LogWarning("$$$$$PDA TRANSFER STARTED$$$$$")
            While sr.Peek <> -1
                sbLogFile.AppendLine(sr.ReadLine)
            End While
            LogWarning(sbLogFile.ToString)
            LogWarning("$$$$$PDA TRANSFER FINISHED$$$$$")
            sr.Close()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a logfile and indicates whether operation was successful
    ''' </summary>
    ''' <param name="myFile">The Log file to read</param>
    ''' <param name="myReturnFileName">returns the file to transfer data from to the database.</param>
    ''' <returns>Returns true if the file indicates success</returns>
    ''' <remarks></remarks>
    Private Shared Function OperationSuccessful(ByVal myFile As String, Optional ByRef myReturnFileName As String = "") As Boolean
        ' Treats the file as line-oriented: line one is the status, line two the data file name
        ' returned through myReturnFileName, and later lines are read and ignored.
        Dim sr As StreamReader
        Dim strLine As String
        Dim myFileNumbers As String
        Dim myBooleanString As String


        Try
            sr = New StreamReader(myFile)

            'This is programmed as to work with a sequential access file
            myFileNumbers = 0
            While sr.Peek <> -1
                ' myFileNumbers counts the lines read; it is declared as a String and converted
                ' implicitly for the comparisons and the increment.
                If myFileNumbers = 0 Then
                    myBooleanString = sr.ReadLine
                ElseIf myFileNumbers = 1 Then
                    myReturnFileName = sr.ReadLine

                Else
                    strLine = sr.ReadLine
                End If
                myFileNumbers += 1
            End While

            'It the first line, that isnt a success or a log file then error
            If myFileNumbers = 0 Then
                ' An empty file returns False. Otherwise 'Success' anywhere in the first line wins
                ' even if 'Failure' also appears, and a line with neither throws, which is caught
                ' below.
                Return False
            ElseIf InStr(myBooleanString, "Success") > 0 Then
                Return True
            ElseIf InStr(myBooleanString, "Failure") > 0 Then
                Return False
            Else
                Throw New Exception("Error in log file")
            End If
        Catch ex As Exception
            ' Exceptions, such as a missing file or an unrecognised status line, are logged and
            ' the function returns False, so callers treat them as a failed operation.
            LogExceptionInFunction(ex, False)
        Finally
            ' Closes the reader on every path; sr is Nothing if the file could not be opened.
            If sr IsNot Nothing Then sr.Close()
        End Try

    End Function
#End Region

End Class
