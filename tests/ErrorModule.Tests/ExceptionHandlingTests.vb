Imports System.IO
Imports PELTALIN.ErrorModule
Imports Xunit

Public Class ExceptionHandlingTests
    ''' <summary>
    ''' The log the error module appends to: a file in the roaming application data folder, named
    ''' after the entry assembly. The tests read this file directly, so they share it with every
    ''' other run and test.
    ''' </summary>
    Private Shared ReadOnly LogFile As String = Path.Combine(
        Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
        "PELTALIN", "ErrorLogs", Reflection.Assembly.GetEntryAssembly().GetName().Name & "Log.txt")

    Private Shared Function LogText() As String
        ' An empty string when no log exists yet, so on a first run the baseline length below is 0
        ' and the whole file counts as new text.
        Return If(File.Exists(LogFile), File.ReadAllText(LogFile), "")
    End Function

    <Fact>
    Public Sub LogExceptionInFunction_AppendsTheErrorWithItsTypeAndInnerCause()
        Dim marker As String = Guid.NewGuid().ToString()
        ' Only the text added after this length is checked, because the same file keeps entries
        ' from earlier runs and other tests.
        Dim before As Integer = LogText().Length
        ' The unique marker goes into both the outer and the inner message, so the assertions can
        ' pick out this entry and both levels of it.
        Dim failure As New InvalidOperationException(marker, New IOException("inner " & marker))
        ' This overload opens no message box; the result is the rethrow flag.
        Assert.False(ExceptionHandling.LogExceptionInFunction(failure, "ERR-BEGIN", "ERR-END", False))
        ' This relies on the log only growing between the two reads.
        Dim entry As String = LogText().Substring(before)
        Assert.Contains("ERROR: ERR-BEGIN", entry)
        Assert.Contains("MESSAGE: " & marker, entry)
        Assert.Contains("TYPE: System.InvalidOperationException", entry)
        Assert.Contains("TYPE: System.IO.IOException", entry)
        Assert.Contains("MESSAGE: inner " & marker, entry)
    End Sub

    <Fact>
    Public Sub LogExceptionInFunction_RethrowsWhenAsked()
        Dim failure As New ArgumentException(Guid.NewGuid().ToString())
        ' Assert.Throws wants exactly ArgumentException, and Assert.Same then shows that the
        ' original instance comes back, not a wrapper or a new exception.
        Dim thrown = Assert.Throws(Of ArgumentException)(
            Function() ExceptionHandling.LogExceptionInFunction(failure, "ERR-BEGIN", "ERR-END", True))
        Assert.Same(failure, thrown)
        ' The entry must be written before the rethrow, or this read finds nothing.
        Assert.Contains(failure.Message, LogText())
    End Sub

    <Fact>
    Public Sub LogWarning_WritesTheMessageBehindTheWarningMarker()
        Dim marker As String = Guid.NewGuid().ToString()
        ExceptionHandling.LogWarning(marker)
        ' Only the line holding the marker is taken, since the log also holds lines from other
        ' tests.
        Dim line As String = LogText().Split({Environment.NewLine}, StringSplitOptions.None).
            First(Function(l) l.Contains(marker))
        Assert.StartsWith("WARNING: ", line)
        ' Anything may sit between the marker prefix and the message, but the message must close
        ' the line and follow a space.
        Assert.EndsWith(" " & marker, line)
    End Sub

    <Fact>
    Public Sub LogBackup_ReadsBackAfterAShorterBackupReplacesALongerOne()
        Dim errorModule As Reflection.Assembly = GetType(ExceptionHandling).Assembly
        ' WriteBackupFileData is non-public and shared, so it is reached by reflection. If it is
        ' renamed, GetMethod returns Nothing and the Invoke calls fail.
        Dim writeBackup As Reflection.MethodInfo = errorModule.GetType("PELTALIN.ErrorModule.FileManagement").GetMethod("WriteBackupFileData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim decompress As Reflection.MethodInfo = errorModule.GetType("PELTALIN.ErrorModule.GZipFileTools").GetMethod("Decompress")
        Dim logName As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & "Log.txt")
        Try
            ' 6 KB of random bytes does not compress; 2 MB less 1 KB of blanks after it hits the 2 MB
            ' cap, so the rewritten backup is shorter than the one it replaces.
            Dim first(6 * 1024 - 1) As Byte
            Dim random As New Random(7) : random.NextBytes(first)
            ' New arrays are all zero bytes. 6144 + 2096128 = 2102272 bytes together, and the 2 MB
            ' cap (2097152) drops the oldest 5120. That leaves the last 1024 bytes of the first
            ' write and all of the second.
            Dim second(2047 * 1024 - 1) As Byte
            writeBackup.Invoke(Nothing, {first, logName})
            writeBackup.Invoke(Nothing, {second, logName})
            ' The backup sits next to the given name with ".gz" appended. Decompress returns
            ' Object, so its result is cast.
            Dim content As Byte() = CType(decompress.Invoke(Nothing, {File.ReadAllBytes(logName & ".gz")}), Byte())
            Assert.NotNull(content)
            ' The expected content is the second write appended to what survives of the first, in
            ' that order, exactly at the cap.
            Assert.Equal(first.Skip(first.Length - 1024).Concat(second).ToArray(), content)
        Finally
            File.Delete(logName & ".gz")
        End Try
    End Sub
End Class
