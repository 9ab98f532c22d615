Imports System.IO
Imports PELTALIN.ErrorModule
Imports Xunit

Public Class ExceptionHandlingTests
    Private Shared ReadOnly LogFile As String = Path.Combine(
        Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
        "PELTALIN", "ErrorLogs", Reflection.Assembly.GetEntryAssembly().GetName().Name & "Log.txt")

    Private Shared Function LogText() As String
        Return If(File.Exists(LogFile), File.ReadAllText(LogFile), "")
    End Function

    <Fact>
    Public Sub LogExceptionInFunction_AppendsTheErrorWithItsTypeAndInnerCause()
        Dim marker As String = Guid.NewGuid().ToString()
        Dim before As Integer = LogText().Length
        Dim failure As New InvalidOperationException(marker, New IOException("inner " & marker))
        ' This overload opens no message box; the result is the rethrow flag.
        Assert.False(ExceptionHandling.LogExceptionInFunction(failure, "ERR-BEGIN", "ERR-END", False))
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
        Dim thrown = Assert.Throws(Of ArgumentException)(
            Function() ExceptionHandling.LogExceptionInFunction(failure, "ERR-BEGIN", "ERR-END", True))
        Assert.Same(failure, thrown)
        Assert.Contains(failure.Message, LogText())
    End Sub

    <Fact>
    Public Sub LogWarning_WritesTheMessageBehindTheWarningMarker()
        Dim marker As String = Guid.NewGuid().ToString()
        ExceptionHandling.LogWarning(marker)
        Dim line As String = LogText().Split({Environment.NewLine}, StringSplitOptions.None).
            First(Function(l) l.Contains(marker))
        Assert.StartsWith("WARNING: ", line)
        Assert.EndsWith(" " & marker, line)
    End Sub
End Class
