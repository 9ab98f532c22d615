' Writes formatted entries to the application's error, warning, performance-trace, database QA/QC
' and species logs through FileManagement, and decides for each call site whether to show the user
' a dialog and whether to rethrow. Each LogException method passes its category's silent and
' rethrow flags to the private Log. Log builds a framed report from the exception, its first inner
' exception and two stack traces, writes it, and shows a modal MsgBox only when the call is
' neither silent nor rethrowing. Some of these methods also start a background thread running
' ShowMessage, which raises a topmost error dialog whatever those flags say. The database QA/QC
' methods each build a banner of labelled fields and hand it to WriteDatabaseQaqcLogEntry.
Imports System.Diagnostics
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Threading

''' <summary>
''' ExceptionHandling class handles the user interface side of the exceptions.
''' </summary>
Public MustInherit Class ExceptionHandling
    ' These boolean values determine if the raise exception is thrown after an exceptio is logged
    ' Letting the programmer decide on when to rethrow an exception or not.
    Private Shared RethrowExceptionsFromFormLaunches As Boolean = False
    ''' <summary>
    ''' Each Rethrow flag becomes the rethrow argument of Log for its family of methods. FormLaunch
    ''' passes its flag alone, while the others OR theirs with FormClosingErrors. A True value means
    ''' Log shows no MsgBox for that family, and the caller throws whenever it also passes rethrow
    ''' True.
    ''' </summary>
    Private Shared RethrowExceptionsFromGenericFunctions As Boolean = True
    Private Shared RethrowExceptionsFromFormHandlers As Boolean = False
    Private Shared RethrowExceptionsFromFormNewFunctions As Boolean = True
    Private Shared RethrowExceptionsFromFormLoadFunctions As Boolean = True

    ' These boolean values determine if show a message to the user 
    Private Shared SilentModeInFormLaunches As Boolean = False
    ''' <summary>
    ''' Each silent flag is passed to Log as silentMode. True suppresses Log's own dialogs but does
    ''' not stop the ShowMessage thread that some callers start on their own.
    ''' </summary>
    Private Shared SilentModeInGenericFunctions As Boolean = False
    Private Shared SilentModeInFormHandlers As Boolean = False
    Private Shared SilentModeInFormNewFunctions As Boolean = False
    Private Shared SilentModeInFormLoadFunctions As Boolean = False

#Region "Public Methods"

    ''' <summary>
    ''' Tries to open the log file in the default text-file viewer
    ''' </summary>
    Public Shared Sub OpenLogFileInDefaultViewer(ByVal assemblyname As String)
        Try
            PELTALIN.ErrorModule.FileManagement.OpenLogFileInDefaultViewer(assemblyname)
        Catch ex As Exception
            ' With the default rethrow of False, LogExceptionInFunction does not throw here, so a
            ' failure to open the viewer becomes an error log entry plus the ShowMessage dialog
            ' instead of an exception.
            LogExceptionInFunction(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one line to the main file log: the warning prefix, then the local time as yyyy-MM-dd
    ''' HH:mm:ss, a space and the text. No stack data is added and no dialog is shown.
    ''' </summary>
    Public Shared Function LogWarning(ByVal Message As String) As Boolean
        ' Begin method
        PELTALIN.ErrorModule.FileManagement.WriteFileLogEntry(My.Application.gbl_DefaultWarningBeginningMessage & _
                                         DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Message & Environment.NewLine)
    End Function

    ''' <summary>
    ''' Goes through Log with silent True and rethrow False. The full framed report with both stack
    ''' traces is written under the warning prefix and suffix, but no dialog is shown and nothing is
    ''' thrown.
    ''' </summary>
    Public Shared Function LogWarning(ByVal e As Exception) As Boolean
        ' Begin method
        Log(e, True, False, My.Application.gbl_DefaultWarningBeginningMessage, My.Application.gbl_DefaultWarningEndingMessage)
    End Function

    ''' <summary>
    ''' Writes to the separate performance trace log. Entries are stamped with UTC time in the
    ''' sortable "s" pattern (date, T, time to the second, no zone), so they sort correctly as plain
    ''' text.
    ''' </summary>
    Public Shared Function LogPerformanceTrace(ByVal Message As String) As Boolean
        ' Begin method
        PELTALIN.ErrorModule.FileManagement.WritePerformanceTraceLogEntry(DateTime.UtcNow.ToString("s") & " " & _
                 Message & Environment.NewLine)
    End Function

    ''' <summary>
    ''' Banner layout shared by every QA/QC method below: a blank line, 72 underscores, a TIME line
    ''' with the local time in the current culture's default format, the heading and field lines,
    ''' then 72 underscores again.
    ''' </summary>
    Public Shared Sub LogMissingStoredProcedure(ByVal storedProcedure As String)
        ' Begin method
        Dim msg As New System.Text.StringBuilder
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "TIME: ")
        msg.Append(DateAndTime.Now)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MISSING STORED PROCEDURE: ")
        msg.Append(storedProcedure)
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)

        FileManagement.WriteDatabaseQaqcLogEntry(msg.ToString)
    End Sub

    ''' <summary>
    ''' Records one sample-attribute row the caller has flagged. The row is identified by macro
    ''' plot, sample event date, method and RowId, followed by the field name, the stored value, the
    ''' lookup data type name and the expected and actual SQL type strings.
    ''' </summary>
    Public Shared Sub LogInvalidSampleAttributeDataType(ByVal MacroPlot_Name As String, ByVal SampleEvent_Date As String, _
                                               ByVal Method_Name As String, ByVal RowId As Object, ByVal SampleAtt_FieldName As String, _
                                               ByVal SampleData_Value As String, ByVal LU_DataType_Name As String, _
                                               ByVal expected_sql_type As String, ByVal actual_sql_type As String)
        Dim msg As New System.Text.StringBuilder
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "TIME: ")
        msg.Append(DateAndTime.Now)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "INVALID SAMPLE ATTRIBUTE DATA TYPE")
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MacroPlot_Name: ")
        msg.Append(MacroPlot_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleEvent_Date: ")
        msg.Append(SampleEvent_Date)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Method_Name: ")
        msg.Append(Method_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Row ID: ")
        ' RowId is an Object converted with ToString, so passing Nothing raises
        ' NullReferenceException before anything is written. The String arguments may be Nothing,
        ' because StringBuilder.Append treats a Nothing string as empty.
        msg.Append(RowId.ToString)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleAtt_FieldName: ")
        msg.Append(SampleAtt_FieldName)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleData_Value: ")
        msg.Append(SampleData_Value)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "LU_DataType_Name: ")
        msg.Append(LU_DataType_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "expected_sql_type: ")
        msg.Append(expected_sql_type)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "actual_sql_type: ")
        msg.Append(actual_sql_type)
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)

        FileManagement.WriteDatabaseQaqcLogEntry(msg.ToString)
    End Sub

    ''' <summary>
    ''' Uses the same layout as the sample-attribute report above. It differs only in its heading
    ''' and in labelling the field MethodAtt_FieldName and the value AttributeData_Value, which lets
    ''' log readers tell the two kinds apart.
    ''' </summary>
    Public Shared Sub LogInvalidMethodAttributeDataType(ByVal MacroPlot_Name As String, ByVal SampleEvent_Date As String, _
                                               ByVal Method_Name As String, ByVal RowId As Object, ByVal MethodAtt_FieldName As String, _
                                               ByVal AttributeData_Value As String, ByVal LU_DataType_Name As String, _
                                               ByVal expected_sql_type As String, ByVal actual_sql_type As String)
        Dim msg As New System.Text.StringBuilder
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "TIME: ")
        msg.Append(DateAndTime.Now)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "INVALID METHOD ATTRIBUTE DATA TYPE")
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MacroPlot_Name: ")
        msg.Append(MacroPlot_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleEvent_Date: ")
        msg.Append(SampleEvent_Date)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Method_Name: ")
        msg.Append(Method_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Row ID: ")
        ' Same rule as the sample version: a Nothing RowId throws here, before the entry reaches
        ' the log.
        msg.Append(RowId.ToString)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MethodAtt_FieldName: ")
        msg.Append(MethodAtt_FieldName)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "AttributeData_Value: ")
        msg.Append(AttributeData_Value)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "LU_DataType_Name: ")
        msg.Append(LU_DataType_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "expected_sql_type: ")
        msg.Append(expected_sql_type)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "actual_sql_type: ")
        msg.Append(actual_sql_type)
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)

        FileManagement.WriteDatabaseQaqcLogEntry(msg.ToString)
    End Sub

    ''' <summary>
    ''' Three-field report keyed by project unit and macro plot, plus the status name found more
    ''' than once. It takes no RowId, so any argument may be Nothing without throwing.
    ''' </summary>
    Public Shared Sub LogDuplicateMonitoringStatusesPerProjectUnitMacroPlot(ByVal ProjectUnit_Name As String, _
                                               ByVal MacroPlot_Name As String, ByVal MonitoringStatus_Name As String)
        Dim msg As New System.Text.StringBuilder
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "TIME: ")
        msg.Append(DateAndTime.Now)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "DUPLICATE MONITORING STATUS FOUND PER PROJECT UNIT/MACRO PLOT")
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "ProjectUnit_Name: ")
        msg.Append(ProjectUnit_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MacroPlot_Name: ")
        msg.Append(MacroPlot_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MonitoringStatus_Name: ")
        msg.Append(MonitoringStatus_Name)
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)

        FileManagement.WriteDatabaseQaqcLogEntry(msg.ToString)
    End Sub

    ''' <summary>
    ''' Keyed by project unit, macro plot and sample event date instead of a status name. Its
    ''' heading ends in "PER SAMPLE EVENT", which separates it in the log from the per-macro-plot
    ''' duplicate report above.
    ''' </summary>
    Public Shared Sub LogMoreThanOneMonitoringStatusPerProjectUnitSampleEvent(ByVal ProjectUnit_Name As String, _
                                               ByVal MacroPlot_Name As String, ByVal SampleEvent_Date As String)
        Dim msg As New System.Text.StringBuilder
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "TIME: ")
        msg.Append(DateAndTime.Now)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "DUPLICATE MONITORING STATUS FOUND PER SAMPLE EVENT")
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "ProjectUnit_Name: ")
        msg.Append(ProjectUnit_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MacroPlot_Name: ")
        msg.Append(MacroPlot_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleEvent_Date: ")
        msg.Append(SampleEvent_Date)
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)

        FileManagement.WriteDatabaseQaqcLogEntry(msg.ToString)
    End Sub

    ''' <summary>
    ''' Orphaned-data report with the same row identification as the invalid-type reports, but only
    ''' the field name and value follow; it has no data type lines.
    ''' </summary>
    Public Shared Sub LogOrphanedSampleAttributeData(ByVal MacroPlot_Name As String, ByVal SampleEvent_Date As String, _
                                               ByVal Method_Name As String, ByVal RowId As Object, ByVal SampleAtt_FieldName As String, _
                                               ByVal SampleData_Value As String)
        Dim msg As New System.Text.StringBuilder
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "TIME: ")
        msg.Append(DateAndTime.Now)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "ORPHANED SAMPLE ATTRIBUTE DATA")
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MacroPlot_Name: ")
        msg.Append(MacroPlot_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleEvent_Date: ")
        msg.Append(SampleEvent_Date)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Method_Name: ")
        msg.Append(Method_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Row ID: ")
        ' A Nothing RowId throws at this ToString, so nothing is logged for that row.
        msg.Append(RowId.ToString)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleAtt_FieldName: ")
        msg.Append(SampleAtt_FieldName)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleData_Value: ")
        msg.Append(SampleData_Value)
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)

        FileManagement.WriteDatabaseQaqcLogEntry(msg.ToString)
    End Sub

    ''' <summary>
    ''' Method-side counterpart of the orphaned sample report. Only the heading and the two field
    ''' labels differ.
    ''' </summary>
    Public Shared Sub LogOrphanedMethodAttributeData(ByVal MacroPlot_Name As String, ByVal SampleEvent_Date As String, _
                                               ByVal Method_Name As String, ByVal RowId As Object, ByVal MethodAtt_FieldName As String, _
                                               ByVal AttributeData_Value As String)
        Dim msg As New System.Text.StringBuilder
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "TIME: ")
        msg.Append(DateAndTime.Now)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "ORPHANED METHOD ATTRIBUTE DATA")
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MacroPlot_Name: ")
        msg.Append(MacroPlot_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleEvent_Date: ")
        msg.Append(SampleEvent_Date)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Method_Name: ")
        msg.Append(Method_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Row ID: ")
        ' Same RowId requirement: Nothing throws here.
        msg.Append(RowId.ToString)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MethodAtt_FieldName: ")
        msg.Append(MethodAtt_FieldName)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "AttributeData_Value: ")
        msg.Append(AttributeData_Value)
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)

        FileManagement.WriteDatabaseQaqcLogEntry(msg.ToString)
    End Sub

    ''' <summary>
    ''' Null-value reports carry the row identity and the field name only, since there is no stored
    ''' value to show.
    ''' </summary>
    Public Shared Sub LogInvalidSampleAttributeNullValue(ByVal MacroPlot_Name As String, ByVal SampleEvent_Date As String, _
                                               ByVal Method_Name As String, ByVal RowId As Object, ByVal SampleAtt_FieldName As String)
        Dim msg As New System.Text.StringBuilder
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "TIME: ")
        msg.Append(DateAndTime.Now)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "INVALID SAMPLE ATTRIBUTE NULL VALUE")
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MacroPlot_Name: ")
        msg.Append(MacroPlot_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleEvent_Date: ")
        msg.Append(SampleEvent_Date)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Method_Name: ")
        msg.Append(Method_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Row ID: ")
        ' A Nothing RowId throws here before the write.
        msg.Append(RowId.ToString)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleAtt_FieldName: ")
        msg.Append(SampleAtt_FieldName)
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)

        FileManagement.WriteDatabaseQaqcLogEntry(msg.ToString)
    End Sub

    ''' <summary>
    ''' Method-side counterpart of the null-value report above, with MethodAtt_FieldName in place of
    ''' SampleAtt_FieldName.
    ''' </summary>
    Public Shared Sub LogInvalidMethodAttributeNullValue(ByVal MacroPlot_Name As String, ByVal SampleEvent_Date As String, _
                                               ByVal Method_Name As String, ByVal RowId As Object, ByVal MethodAtt_FieldName As String)
        Dim msg As New System.Text.StringBuilder
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "TIME: ")
        msg.Append(DateAndTime.Now)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "INVALID METHOD ATTRIBUTE NULL VALUE")
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MacroPlot_Name: ")
        msg.Append(MacroPlot_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "SampleEvent_Date: ")
        msg.Append(SampleEvent_Date)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Method_Name: ")
        msg.Append(Method_Name)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "Row ID: ")
        ' Same RowId requirement as the other row reports.
        msg.Append(RowId.ToString)
        msg.Append(Environment.NewLine)
        msg.Append(vbTab & "MethodAtt_FieldName: ")
        msg.Append(MethodAtt_FieldName)
        msg.Append(Environment.NewLine)
        msg.Append("_"c, 72)
        msg.Append(Environment.NewLine)

        FileManagement.WriteDatabaseQaqcLogEntry(msg.ToString)
    End Sub

    ''' <summary>
    ''' Logs with the form-launch flags, then always starts the error dialog thread, even when
    ''' SilentModeInFormLaunches is True. The policy passed to Log is
    ''' RethrowExceptionsFromFormLaunches alone, without FormClosingErrors, so with its initializer
    ''' of False nothing is thrown even when the caller passes rethrow True. Unlike the other
    ''' families, this method returns the policy value itself rather than rethrow And doRethrow.
    ''' </summary>
    Public Shared Function LogExceptionFromFormLaunch(ByVal e As Exception, _
                                                      Optional ByVal rethrow As Boolean = False) As Boolean
        ' Initial Log
        Dim doRethrow As Boolean = Log(e, SilentModeInFormLaunches, RethrowExceptionsFromFormLaunches, _
                             My.Application.gbl_DefaultErrorBeginningMessage, My.Application.gbl_DefaultErrorEndingMessage)
        ' Show user a message
        Dim messageThread As New Thread(AddressOf ShowMessage)
        ' IsBackground lets the process exit while the dialog is still open. The separate thread
        ' means the caller is not blocked by MessageBox.Show, and e.Message is the only data the
        ' dialog receives.
        messageThread.IsBackground = True
        messageThread.Start(e.Message)
        ' Retrhow
        If rethrow AndAlso doRethrow Then Throw e
        Return doRethrow
    End Function

    ''' <summary>
    ''' Overload that replaces the default error prefix and suffix with the caller's text. These
    ''' strings appear in the log header and in Log's MsgBox, but not in the ShowMessage dialog,
    ''' which shows only e.Message.
    ''' </summary>
    Public Shared Function LogExceptionFromFormLaunch(ByVal e As Exception, _
                                                      ByVal specificMessageBeginning As String, _
                                                      ByVal specificMessageEnding As String, _
                                                      Optional ByVal rethrow As Boolean = False) As Boolean
        ' Initial Log
        Dim doRethrow As Boolean = Log(e, SilentModeInFormLaunches, RethrowExceptionsFromFormLaunches, _
                             specificMessageBeginning, specificMessageEnding)
        ' Show user a message
        Dim messageThread As New Thread(AddressOf ShowMessage)
        messageThread.IsBackground = True
        messageThread.Start(e.Message)
        ' Retrhow
        If rethrow AndAlso doRethrow Then Throw e
        Return doRethrow
    End Function

    ''' <summary>
    ''' Worked case: with RethrowExceptionsFromGenericFunctions initialized to True, Log receives
    ''' rethrow True for every exception. It writes the report but shows no MsgBox, so the user's
    ''' only dialog comes from the ShowMessage thread. Passing rethrow True then throws e back to
    ''' the caller, while False swallows it.
    ''' </summary>
    Public Shared Function LogExceptionInFunction(ByVal e As Exception, _
                                                  Optional ByVal rethrow As Boolean = False) As Boolean
        ' Initial Log
        Dim doRethrow As Boolean = Log(e, SilentModeInGenericFunctions, _
                                       FormClosingErrors(e) Or RethrowExceptionsFromGenericFunctions, _
                                       My.Application.gbl_DefaultErrorBeginningMessage, My.Application.gbl_DefaultErrorEndingMessage)

        Dim messageThread As New Thread(AddressOf ShowMessage)
        messageThread.IsBackground = True
        messageThread.Start(e.Message)
        ' Rethrow
        If rethrow AndAlso doRethrow Then Throw e
        ' On exit
        Return rethrow And doRethrow
    End Function

    ''' <summary>
    ''' Unlike the overload above, this one starts no ShowMessage thread. With the generic rethrow
    ''' flag True, Log also suppresses its MsgBox, so the call produces a log entry and no dialog.
    ''' </summary>
    Public Shared Function LogExceptionInFunction(ByVal e As Exception, _
                                                       ByVal specificMessageBeginning As String, _
                                                       ByVal specificMessageEnding As String, _
                                                       Optional ByVal rethrow As Boolean = False) As Boolean

        Dim doRethrow As Boolean = Log(e, SilentModeInGenericFunctions, _
                                       FormClosingErrors(e) Or RethrowExceptionsFromGenericFunctions, _
                                       specificMessageBeginning, specificMessageEnding)

        ' Rethrow
        If rethrow AndAlso doRethrow Then Throw e
        ' On exit
        Return rethrow And doRethrow
    End Function

    ''' <summary>
    ''' Silent variant: passes silentMode True and starts no dialog thread, so apart from the log
    ''' entry its only effect is the optional rethrow.
    ''' </summary>
    Public Shared Function LogSilentExceptionInFunction(ByVal e As Exception, _
                                                  Optional ByVal rethrow As Boolean = False) As Boolean
        ' Initial Log
        Dim doRethrow As Boolean = Log(e, True, _
                                       FormClosingErrors(e) Or RethrowExceptionsFromGenericFunctions, _
                                       My.Application.gbl_DefaultErrorBeginningMessage, My.Application.gbl_DefaultErrorEndingMessage)

        ' Rethrow
        If rethrow AndAlso doRethrow Then Throw e
        ' On exit
        Return rethrow And doRethrow
    End Function

    ''' <summary>
    ''' Worked case: an OutOfMemoryException makes FormClosingErrors True, so Log gets rethrow True
    ''' and skips its MsgBox even though RethrowExceptionsFromFormHandlers is False. For an ordinary
    ''' exception, with both handler flags at their initial False, Log shows its MsgBox and the
    ''' ShowMessage thread shows a second dialog with the same message.
    ''' </summary>
    Public Shared Function LogExceptionInHandler(ByVal e As Exception, _
                                                 Optional ByVal rethrow As Boolean = False) As Boolean
        ' Initial Log
        Dim doRethrow As Boolean = Log(e, SilentModeInFormHandlers, _
                                       FormClosingErrors(e) Or RethrowExceptionsFromFormHandlers, _
                                       My.Application.gbl_DefaultErrorBeginningMessage, My.Application.gbl_DefaultErrorEndingMessage)
        ' Show user a message
        Dim messageThread As New Thread(AddressOf ShowMessage)
        messageThread.IsBackground = True
        messageThread.Start(e.Message)
        ' Rethrow
        If rethrow AndAlso doRethrow Then Throw e
        ' On exit
        Return rethrow And doRethrow
    End Function

    ''' <summary>
    ''' Custom-text overload of the handler method; the rethrow, silent and dialog-thread behaviour
    ''' is identical.
    ''' </summary>
    Public Shared Function LogExceptionInHandler(ByVal e As Exception, _
                                                 ByVal specificMessageBeginning As String, _
                                                 ByVal specificMessageEnding As String, _
                                                 Optional ByVal rethrow As Boolean = False) As Boolean
        ' Initial Log
        Dim doRethrow As Boolean = Log(e, SilentModeInFormHandlers, _
                                       FormClosingErrors(e) Or RethrowExceptionsFromFormHandlers, _
                                       specificMessageBeginning, specificMessageEnding)
        ' Show user a message
        Dim messageThread As New Thread(AddressOf ShowMessage)
        messageThread.IsBackground = True
        messageThread.Start(e.Message)
        ' Rethrow
        If rethrow AndAlso doRethrow Then Throw e
        ' On exit
        Return rethrow And doRethrow
    End Function

    ''' <summary>
    ''' No ShowMessage thread is started here, so any dialog must come from Log. With
    ''' RethrowExceptionsFromFormNewFunctions initialized to True, Log receives rethrow True and
    ''' shows nothing, leaving only the log entry and the optional throw.
    ''' </summary>
    Public Shared Function LogExceptionInFormNew(ByVal e As Exception, _
                                                 Optional ByVal rethrow As Boolean = False) As Boolean
        ' Initial Log
        Dim doRethrow As Boolean = Log(e, SilentModeInFormNewFunctions, _
                                       FormClosingErrors(e) Or RethrowExceptionsFromFormNewFunctions, _
                                       My.Application.gbl_DefaultErrorBeginningMessage, My.Application.gbl_DefaultErrorEndingMessage)

        ' Rethrow
        If rethrow AndAlso doRethrow Then Throw e
        ' On exit
        Return rethrow And doRethrow
    End Function

    ''' <summary>
    ''' Custom-text overload; the prefix and suffix reach only the log header, because no dialog is
    ''' shown while the policy is True.
    ''' </summary>
    Public Shared Function LogExceptionInFormNew(ByVal e As Exception, _
                                                 ByVal specificMessageBeginning As String, _
                                                 ByVal specificMessageEnding As String, _
                                                 Optional ByVal rethrow As Boolean = False) As Boolean
        ' Initial Log
        Dim doRethrow As Boolean = Log(e, SilentModeInFormNewFunctions, _
                                       FormClosingErrors(e) Or RethrowExceptionsFromFormNewFunctions, _
                                       specificMessageBeginning, specificMessageEnding)

        ' Rethrow
        If rethrow AndAlso doRethrow Then Throw e
        ' On exit
        Return rethrow And doRethrow
    End Function

    ''' <summary>
    ''' Behaves like LogExceptionInFormNew, but uses the form-load flags, which start with the same
    ''' values.
    ''' </summary>
    Public Shared Function LogExceptionInFormLoad(ByVal e As Exception, _
                                                  Optional ByVal rethrow As Boolean = False) As Boolean
        ' Initial Log
        Dim doRethrow As Boolean = Log(e, SilentModeInFormLoadFunctions, _
                                       FormClosingErrors(e) Or RethrowExceptionsFromFormLoadFunctions, _
                                       My.Application.gbl_DefaultErrorBeginningMessage, My.Application.gbl_DefaultErrorEndingMessage)

        ' Rethrow
        If rethrow AndAlso doRethrow Then Throw e
        ' On exit
        Return rethrow And doRethrow
    End Function

    Public Shared Function LogExceptionInFormLoad(ByVal e As Exception, _
                                                  ByVal specificMessageBeginning As String, _
                                                  ByVal specificMessageEnding As String, _
                                                  Optional ByVal rethrow As Boolean = False) As Boolean
        ' Initial Log
        Dim doRethrow As Boolean = Log(e, SilentModeInFormLoadFunctions, _
                                       FormClosingErrors(e) Or RethrowExceptionsFromFormLoadFunctions, _
                                       specificMessageBeginning, specificMessageEnding)

        ' Rethrow
        If rethrow AndAlso doRethrow Then Throw e
        ' On exit
        Return rethrow And doRethrow
    End Function
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Returns its rethrow argument unchanged, so the result is the caller's policy and not a
    ''' write-success flag. A failed write is reported only through a MsgBox.
    ''' </summary>
    Private Shared Function Log(ByVal e As Exception, ByVal silentMode As Boolean, _
                    ByVal rethrow As Boolean, ByVal particularMessage As String, _
                    ByVal endingMessage As String) As Boolean
        ' Initial Log
        Dim msg As New System.Text.StringBuilder
        ' All formatting, writing and message boxes sit inside one Try. A failure anywhere, such
        ' as a Nothing e making e.Message throw, ends in the generic logging box instead of
        ' propagating, and the method still returns rethrow.
        Try
            msg.Append("_"c, 72)
            msg.Append(Environment.NewLine)
            msg.Append("ERROR: ")
            msg.Append(particularMessage)
            msg.Append(Environment.NewLine)
            msg.Append(vbTab & "TIME: ")
            msg.Append(DateAndTime.Now)
            msg.Append(Environment.NewLine)
            msg.Append(vbTab & "MESSAGE: ")
            msg.Append(e.Message)
            msg.Append(Environment.NewLine)
            msg.Append(vbTab & "SOURCE: ")
            msg.Append(e.Source)
            msg.Append(Environment.NewLine)
            msg.Append(vbTab & "TYPE: ")
            msg.Append(e.GetType().ToString)
            msg.Append(Environment.NewLine)
            msg.Append(vbTab & "MACHINE NAME: ")
            msg.Append(System.Environment.MachineName)
            msg.Append(Environment.NewLine)
            msg.Append(vbTab & "DATA CAPTURE VERSION: ")
            msg.Append(My.Application.gbl_ApplicationVersion)
            msg.Append(Environment.NewLine)
            msg.Append("-"c, 72)
            ' Only the first level of InnerException is reported, and its own stack trace is not
            ' included.
            If e.InnerException IsNot Nothing Then
                msg.Append(Environment.NewLine)
                msg.Append(vbTab & "MESSAGE: ")
                msg.Append(e.InnerException.Message)
                msg.Append(Environment.NewLine)
                msg.Append(vbTab & "SOURCE: ")
                msg.Append(e.InnerException.Source)
                msg.Append(Environment.NewLine)
                msg.Append(vbTab & "TYPE: ")
                msg.Append(e.InnerException.GetType().ToString)
                msg.Append(Environment.NewLine)
                msg.Append("-"c, 72)
            End If
            msg.Append(Environment.NewLine)
            msg.Append("EXCEPTION STACK TRACE: ")
            msg.Append(Environment.NewLine)
            ' e.StackTrace shows where the exception was thrown. The Tracer output below adds the
            ' frames of the current logging call, which show the code that called the LogException
            ' method.
            msg.Append(e.StackTrace)
            msg.Append(Environment.NewLine)
            msg.Append("-"c, 72)
            msg.Append(Environment.NewLine)
            msg.Append("FRAME STACK TRACE: ")
            msg.Append(Environment.NewLine)
            msg.Append(Tracer())
            msg.Append("_"c, 72)
            msg.Append(Environment.NewLine)

            ' The write happens before any error dialog. A failed write is announced only under
            ' the same condition as the error box: not rethrowing and not silent.
            If Not FileManagement.WriteFileLogEntry(msg.ToString()) AndAlso
                Not rethrow AndAlso Not silentMode Then
                MsgBox("Logging Could Not Write to the Log File")
            End If

            ' MsgBox is modal on the calling thread, so the caller waits until the user dismisses
            ' it. The box title is e.Source.
            If Not rethrow AndAlso Not silentMode Then
                MsgBox(particularMessage & Environment.NewLine & _
                       e.Message & Environment.NewLine & endingMessage, MsgBoxStyle.Critical, e.Source)
            End If
        Catch excp As Exception
            ' Don't throw, just inform
            MsgBox("Unhandled Logging Exception")
        End Try
        ' On Exit send the rethrow 
        Return rethrow
    End Function

    ''' <summary>
    ''' This method will check for Exceptions that close/end the application.
    ''' </summary>
    ''' <param name="e">The applied Exception.</param>
    ''' <returns>True if the exception is an End/Close Exepction, otherwise false.</returns>
    ''' <remarks></remarks>
    Private Shared Function FormClosingErrors(ByVal e As Exception) As Boolean
        ' Close/End exception will force the rethrow action to set 
        ' false to avoid another exception
        If TypeOf (e) Is System.OutOfMemoryException Then Return True
        ' A True result is ORed into the rethrow argument of Log, which suppresses Log's MsgBox
        ' and lets the caller throw when it passes rethrow True.
        If TypeOf (e) Is System.StackOverflowException Then Return True

        ' DLL related failure
        If TypeOf (e) Is System.DllNotFoundException Then Return True
        ' A missing native library or exported entry point is given the same treatment as memory
        ' exhaustion.
        If TypeOf (e) Is System.EntryPointNotFoundException Then Return True
        If TypeOf (e) Is System.InsufficientMemoryException Then Return True

        ' Not a crush exception
        Return False
    End Function

    Private Shared Function Tracer() As String
        Dim msg As New System.Text.StringBuilder
        ' Passing True captures file names and line numbers for frames that have symbol
        ' information.
        Dim st As New StackTrace(True)
        Try
            Dim sf As StackFrame
            ' Starting at index 2 skips frame 0 (Tracer) and frame 1 (Log), so the listing begins
            ' at the public method that called Log. When FrameCount is 2 or less the loop does not
            ' run and the result is empty.
            For i As Integer = 2 To st.FrameCount - 1
                sf = st.GetFrame(i)
                ' Each frame is prefixed with a tab so it reads as indented under the FRAME STACK
                ' TRACE heading.
                msg.Append(vbTab)
                msg.Append(sf.ToString())
            Next
        Catch e As Exception
            Throw e
        End Try
        Return msg.ToString()
    End Function

    Private Shared Function PerformanceLogTracer() As String
        Dim msg As New System.Text.StringBuilder
        Dim st As New StackTrace(True)
        Dim sf As StackFrame
        Dim fileName As String
        Try
            ' Walks from the outermost frame inward and stops at index 3, so the three frames
            ' nearest this method are left out and the chain reads caller-first.
            For i As Integer = st.FrameCount - 1 To 3 Step -1
                sf = st.GetFrame(i)
                fileName = sf.GetFileName
                ' Keeps only frames that report a source file name, which requires symbol
                ' information, and drops any whose path contains a hyphen.
                If Not String.IsNullOrEmpty(fileName) AndAlso Not fileName.Contains("-") Then
                    Dim current As String = sf.ToString
                    ' Line breaks are removed so the whole chain fits on one log line, and each
                    ' kept frame is followed by " -> ".
                    msg.Append(current.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "") & " -> ")
                End If
            Next
        Catch e As Exception
            Throw e
        End Try
        Dim trace As String = msg.ToString
        ' Example: kept frames A and B build "A -> B -> ", and trimming the last four characters
        ' gives "A -> B". A single frame "A -> " has length 5 and trims to "A". With no kept
        ' frames the text is empty and String.Empty is returned.
        If trace.Length > 4 Then
            Return trace.Substring(0, trace.Length - 4)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Runs on the background thread started by the LogException methods, which is why its
    ''' parameter is an Object. A 1x1 topmost form is shown and used as the MessageBox owner so the
    ''' dialog comes in front of other windows. MessageBox.Show blocks this thread until the user
    ''' clicks OK, and the helper form is disposed afterwards.
    ''' </summary>
    Private Shared Sub ShowMessage(ByVal msg As Object)
        Dim xform As New System.Windows.Forms.Form
        xform.Size = New Drawing.Size(1, 1)
        xform.StartPosition = FormStartPosition.Manual
        Dim rec As Rectangle = SystemInformation.VirtualScreen
        ' The helper form is placed from the virtual screen's Bottom and Right edges plus 10
        ' pixels.
        xform.Location = New Drawing.Point(rec.Bottom + 10, rec.Right + 10)
        xform.Show()
        xform.Focus()
        xform.BringToFront()
        xform.TopMost = True
        MessageBox.Show(xform, msg.ToString, "PELTALIN Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        xform.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same owner-form technique for an information dialog, but runs on the calling
    ''' thread, so the caller waits until the user closes it.
    ''' </summary>
    Public Shared Sub ShowInfoMessage(ByVal msg As String)
        Dim xform As New System.Windows.Forms.Form
        xform.Size = New Drawing.Size(1, 1)
        xform.StartPosition = FormStartPosition.Manual
        Dim rec As Rectangle = SystemInformation.VirtualScreen
        xform.Location = New Drawing.Point(rec.Bottom + 10, rec.Right + 10)
        xform.Show()
        xform.Focus()
        xform.BringToFront()
        xform.TopMost = True
        MessageBox.Show(xform, msg, "PELTALIN Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        xform.Dispose()
    End Sub

    Public Shared Sub LogSpeciesReplacement(ByVal msg As String)
        ' The text is passed to the species log unchanged; no timestamp or banner is added here.
        PELTALIN.ErrorModule.FileManagement.WriteSpeciesLogEntry(msg)
    End Sub

#End Region
End Class
