''' <summary>
''' Runs outside programs (DatabaseTools: the SQL Server script batch files).
''' </summary>
Public Class ProcessTools

    ''' <summary>
    ''' Runs the program in the working directory with the arguments and waits until it ends; its
    ''' exit code is returned.
    ''' </summary>
    Public Shared Function RunProcess(ByVal fileName As String, ByVal workingDirectory As String, ByVal arguments As String) As Integer
        Dim startInfo As New ProcessStartInfo(fileName, arguments)
        startInfo.WorkingDirectory = workingDirectory
        startInfo.UseShellExecute = False
        Using process As Process = System.Diagnostics.Process.Start(startInfo)
            process.WaitForExit()
            Return process.ExitCode
        End Using
    End Function

End Class
