' Appends text to log files kept per category under the user's application-data folder, or beside
' the running assembly for the QAQC log, and retries while a file is locked. Every write goes
' through WriteLogEntry, which first calls CheckLoggingStatusAndCreateFilesOrDirectories to create
' the folder and file. That call also rotates a log once it passes 1 MiB: MakeBackupFile reads the
' whole log, WriteBackupFileData merges it into a companion .gz file capped at 2 MiB of
' uncompressed data, and the log is then emptied. GZipFileTools supplies the in-memory
' decompression used for that merge. All three retry loops share the same attempt count and sleep
' interval.
Imports System
Imports System.IO
Imports System.Diagnostics
Imports System.Windows.Forms
Imports System.Threading
Imports System.IO.Compression
Imports Microsoft.VisualBasic
Friend Class FileManagement
   Private Shared ErrorDirectory As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\PELTALIN\ErrorLogs\"
   Private Shared SpeciesDirectory As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\PELTALIN\SpeciesLog\"
   Private Shared PerformanceTraceDirectory As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\PELTALIN\PerformanceTraceLog\"
   Private Shared SpeciesFileName As String = "GlobalSpeciesReplace"
   Private Shared PerformanceTraceFileName As String = "GlobalPerformanceTrace"
   Private Shared DatabaseQaqcFileName As String = "DatabaseQaqc"
   Private Shared LogExtension As String = "Log.txt"
   Private Shared GzipExtension As String = ".gz"
   ''' <summary>
   ''' Each retry loop tries this many times and sleeps 200 ms after each IOException, so a locked
   ''' file gets about two seconds before the loop gives up.
   ''' </summary>
   Private Shared AttemptsAtOpeningTheFile As Integer = 10
   Private Shared TimeToSleepBetweenAttemptsAtOpeningFiles As Integer = 200
   ''' <summary>
   ''' Size in bytes past which a log with backups enabled is rotated on its next write.
   ''' </summary>
   Private Shared MaximumFileSize As Integer = 1024 * 1024
   ''' <summary>
   ''' Cap on the uncompressed size of the .gz backup; older data is dropped from its start to stay
   ''' under it.
   ''' </summary>
   Private Shared MaximumPreCompressionFileSize As Integer = 2 * 1024 * 1024
   ''' <summary>
   ''' Longer messages are cut to this many characters before writing.
   ''' </summary>
   Private Shared MaximumLogMessageSize As Integer = 50 * 1024

   Public Shared Sub OpenLogFileInDefaultViewer(ByVal assemblyname As String)
       Try
           Dim ErrorLog As New FileInfo(ErrorDirectory & assemblyname & LogExtension)
           If Not File.Exists(ErrorDirectory & assemblyname & LogExtension) Then
               MsgBox("No Error Log Found")
           Else
               ' Mono cannot start a document itself: where not on Windows the desktop's opener opens it
               If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & ErrorLog.FullName & """") Else Process.Start(ErrorDirectory & assemblyname & LogExtension, "")
           End If
       Catch ex As Exception
           ExceptionHandling.LogExceptionInFunction(ex, False)
       End Try
   End Sub

   ''' <summary>
   ''' Returns True once the message is appended and False after every attempt fails with
   ''' IOException. Other exceptions, including any raised during rotation, reach the caller.
   ''' </summary>
   Private Shared Function WriteLogEntry(ByRef message As String, ByRef directoryName As String, ByRef assemblyName As String, Optional ByVal withBackup As Boolean = True) As Boolean
       If Not CheckLoggingStatusAndCreateFilesOrDirectories(directoryName, assemblyName, withBackup) Then Return False
       Dim ErrorLog As New FileInfo(directoryName & assemblyName & LogExtension)
       Dim Attempts As Integer = 0
       While Attempts < AttemptsAtOpeningTheFile
           Try
               Using sWriter As StreamWriter = ErrorLog.AppendText()
                   ' The cut counts characters, so the bytes written can exceed 50 KiB when
                   ' characters encode to several bytes.
                   If message.Length > MaximumLogMessageSize Then
                       sWriter.Write(message.Substring(0, MaximumLogMessageSize))
                   Else
                       sWriter.Write(message)
                   End If
                   sWriter.Close()
               End Using
               Return True
           Catch err As IOException
               Thread.Sleep(TimeToSleepBetweenAttemptsAtOpeningFiles)
               Attempts = Attempts + 1
           End Try
       End While
       Return False
   End Function

   Public Shared Overloads Function WriteFileLogEntry(ByVal message As String) As Boolean
       Return WriteLogEntry(message, ErrorDirectory, My.Application.Info.AssemblyName)
   End Function
   Public Shared Overloads Function WriteSpeciesLogEntry(ByVal message As String) As Boolean
       Return WriteLogEntry(message, SpeciesDirectory, SpeciesFileName)
   End Function
   Public Shared Overloads Function WritePerformanceTraceLogEntry(ByVal message As String) As Boolean
       ' Passes False for withBackup, so this log skips the size check and is never rotated.
       Return WriteLogEntry(message, PerformanceTraceDirectory, PerformanceTraceFileName, False)
   End Function
   Public Shared Overloads Function WriteDatabaseQaqcLogEntry(ByVal message As String) As Boolean
       ' CodeBase is a file URI. UriBuilder extracts its path, and UnescapeDataString turns
       ' escapes such as %20 back into characters, giving the folder that holds the running
       ' assembly.
       Dim executingAssemblyPath As String = System.Reflection.Assembly.GetExecutingAssembly().CodeBase
       Dim uri As New UriBuilder(executingAssemblyPath)
       Dim assemblyPath As String = System.Uri.UnescapeDataString(uri.Path)
       Dim AssemblyDirectory As String = Path.GetDirectoryName(assemblyPath) & "\"
       Return WriteLogEntry(message, AssemblyDirectory, DatabaseQaqcFileName)
   End Function
   ''' <summary>
   ''' Creates the folder and an empty log when missing. When withBackup is set and the log exceeds
   ''' MaximumFileSize, it backs the log up and recreates it empty. Every path that finishes returns
   ''' True; failures surface as exceptions.
   ''' </summary>
   Private Shared Function CheckLoggingStatusAndCreateFilesOrDirectories(ByRef directoryName As String, ByVal assemblyName As String, Optional ByVal withBackup As Boolean = True) As Boolean

       If Not Directory.Exists(directoryName) Then
           Directory.CreateDirectory(directoryName)
       End If

       Dim filename As String = directoryName & assemblyName & LogExtension
       Dim ErrorLog As New FileInfo(filename)
       If Not File.Exists(filename) Then
           Using fStream As FileStream = ErrorLog.Create()
               fStream.Close()
           End Using
       ElseIf withBackup Then
           If ErrorLog.Length > MaximumFileSize Then
               ' The backup runs before Create, so if it throws, the exception leaves here and the
               ' full log stays in place.
               MakeBackupFile(filename)
               Using fStream As FileStream = ErrorLog.Create()
                   fStream.Close()
               End Using
           End If
       End If
       Return True
   End Function
   ''' <summary>
   ''' Reads the log into memory and folds it into the file of the same name plus .gz; any failure
   ''' propagates to the caller.
   ''' </summary>
   Private Shared Function MakeBackupFile(ByVal filename As String) As Boolean

       Dim buffer As Byte() = GetExistingFileData(filename)
       ' Write the specified number of bytes to the current stream. 
       WriteBackupFileData(buffer, filename)
   End Function

   Private Shared Function GetExistingFileData(ByVal filename As String) As Byte()
       ' Create a file stream for input: 
       Dim File As New FileInfo(filename)
       Dim Attempts As Integer = 0
       While (Attempts < AttemptsAtOpeningTheFile)
           Try
               ' FileShare.None opens the log exclusively. A lock raises IOException and is
               ' retried, while the consistency exception below is not an IOException and escapes
               ' at once.
               Using fromStream As FileStream = New FileStream(filename, FileMode.Open, FileAccess.Read, FileShare.None)
                   ' Initialize the buffer for the characters that will be read from the 
                   ' input stream and the number of characters read in. 
                   Dim buffer(CType(fromStream.Length - 1, Int32)) As Byte ' fromStream declaration and length

                   ' Read in the characters from the input stream and copy the buffered
                   ' data to the output stream. 
                   Dim numread As Int32 = fromStream.Read(buffer, 0, buffer.Length)

                   ' The upper bound Length - 1 gives exactly Length elements, so a single Read is
                   ' expected to fill the buffer.
                   If numread <> buffer.Length Then
                       fromStream.Close()
                       Throw New Exception("Data pulled from log file to make backup log file was inconsistent")
                   End If
                   fromStream.Close()
                   Return buffer
               End Using
           Catch err As IOException
               Thread.Sleep(TimeToSleepBetweenAttemptsAtOpeningFiles)
               Attempts = Attempts + 1
           End Try
       End While
       ' Reached only when every attempt failed with IOException.
       Throw New Exception("Input File: " & filename & " could not be opened")
   End Function
   Private Shared Sub WriteBackupFileData(ByVal buffer As Byte(), ByVal filename As String)
       ' Create a file stream for output: 
       Dim BackupFileSuccess As Boolean = False
       Dim Attempts As Integer = 0
       While (Attempts < AttemptsAtOpeningTheFile And Not BackupFileSuccess)
           Try
               ' OpenOrCreate reuses an existing backup so its contents can be merged, and
               ' otherwise creates an empty file.
               Using ToStream As FileStream = New FileStream(filename & GzipExtension, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
                   ' Initialize the buffer for the existing compressed backup data.
                   Dim bufferGZIP(CType(ToStream.Length, Int32) - 1) As Byte ' ToStream declaration and length

                   ' Read in the existing compressed backup data.
                   ToStream.Read(bufferGZIP, 0, CType(ToStream.Length, Int32))
                   ' Rewinds so the new compressed data overwrites the old data from the start of
                   ' the file.
                   ToStream.Position = 0


                   ' Decompress returns Nothing for an empty, newly created file, and also when
                   ' the old data cannot be decompressed; in both cases only the current log is
                   ' written.
                   bufferGZIP = GZipFileTools.Decompress(bufferGZIP)
                   ' leaveOpen True keeps ToStream usable after the gzip stream closes, which the
                   ' truncation below needs.
                   Using GzipFile As GZipStream = New GZipStream(ToStream, CompressionMode.Compress, True)

                       If bufferGZIP Is Nothing Then
                           GzipFile.Write(buffer, 0, buffer.Length)
                       Else
                           Dim numberToWrite As Int32 = 0

                           ' Example: old data is 1,200,000 bytes and the log is 1,100,000 bytes.
                           ' The sum exceeds 2,097,152, so numberToWrite is 2,097,152 - 1,100,000
                           ' = 997,152, and only the newest 997,152 old bytes are kept ahead of
                           ' the log.
                           If bufferGZIP.Length + buffer.Length > MaximumPreCompressionFileSize Then

                               numberToWrite = MaximumPreCompressionFileSize - buffer.Length
                           Else
                               numberToWrite = bufferGZIP.Length

                           End If
                           Dim FinalBuffer As Byte() = New Byte(numberToWrite + buffer.Length) {}
                           ' Copies from the tail of the old data, so the oldest entries are the
                           ' ones dropped.
                           Array.ConstrainedCopy(bufferGZIP, bufferGZIP.Length - numberToWrite, FinalBuffer, 0, numberToWrite)
                           Array.ConstrainedCopy(buffer, 0, FinalBuffer, numberToWrite, buffer.Length)
                           GzipFile.Write(FinalBuffer, 0, numberToWrite + buffer.Length)

                       End If
                       GzipFile.Close()
                   End Using
                   ' Cuts off any bytes of a previous, longer backup that lie past the new
                   ' compressed data.
                   ToStream.SetLength(ToStream.Position)
               End Using
               BackupFileSuccess = True
           Catch err As IOException
               Thread.Sleep(TimeToSleepBetweenAttemptsAtOpeningFiles)
               Attempts = Attempts + 1
           End Try
       End While
       If Not BackupFileSuccess Then
           Throw New Exception("Output File: " & filename & GzipExtension & " could not be created")
       End If
   End Sub

End Class

''' <summary>
''' Shared gzip helpers; MustInherit with a protected constructor stops direct instantiation.
''' </summary>
Friend MustInherit Class GZipFileTools

  Protected Sub New()

  End Sub

  ''' <summary>
  ''' Compresses into a MemoryStream that stays open after the gzip stream closes, then copies its
  ''' contents out. If anything throws, it prints the exception to the console and returns Nothing.
  ''' </summary>
  Public Overloads Shared Function Compress(ByVal body As Byte()) As Byte()
     Try
        Dim stream As New MemoryStream()
        Dim gzOut As New GZipStream(stream, CompressionMode.Compress, True)
        Dim dbody(body.Length - 1) As Byte
        Array.Copy(body, dbody, body.Length)

        gzOut.Write(dbody, 0, dbody.Length)
        gzOut.Flush()
        gzOut.Close()
        gzOut.Dispose()
        stream.Position = 0
        Dim gdata As Byte() = New Byte(CType(stream.Length, Int32) - 1) {}
        stream.Read(gdata, 0, gdata.Length)

        stream.Close()
        stream.Dispose()

        Return gdata
     Catch E As System.Exception
        System.Console.WriteLine("Compress: " + E.ToString)
     End Try
     Return Nothing
  End Function

  ''' <summary>
  ''' Returns Nothing for an empty array, or after printing the exception to the console if anything
  ''' throws.
  ''' </summary>
  Public Overloads Shared Function Decompress(ByVal body As Byte()) As Byte()
     Try
        If body.Length = 0 Then
           Return Nothing
        End If

        Dim stream As New MemoryStream(body)
        Dim gzIn As New GZipStream(stream, CompressionMode.Decompress)
        Dim gzLen(3) As Byte
        ' Per the gzip format, the last four bytes hold the uncompressed length modulo 2^32. That
        ' value sizes the output buffer.
        stream.Position = stream.Length - 4
        stream.Read(gzLen, 0, 4)
        stream.Position = 0

        Dim ulen As Integer = BitConverter.ToInt32(gzLen, 0)
        ' The upper bound ulen + 100 leaves room past the expected length, since each Read asks
        ' for up to 100 bytes starting at pos.
        Dim buffer(ulen + 100) As Byte
        Dim pos As Integer = 0
        Dim len As Integer = 0

        Do
           len = gzIn.Read(buffer, pos, 100)
           If len = 0 Then Exit Do
           pos += len
        Loop
        gzIn.Close()
        gzIn.Dispose()

        stream.Close()
        stream.Dispose()

        ' Trims the result to the pos bytes actually read.
        Dim d(pos - 1) As Byte
        Array.ConstrainedCopy(buffer, 0, d, 0, pos)
        Return d
     Catch E As System.Exception
        System.Console.WriteLine("Decompress: " + E.ToString)
     End Try
     Return Nothing
  End Function
End Class
