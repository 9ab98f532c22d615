''' <summary>
''' Works out where the MasterSpecies.SDF file lives under the machine-wide application data folder
''' and prepares that location each time the property is read. If the folder is missing, it is
''' created with full control for the Everyone group. If no file is there yet, the copy shipped in
''' the application's directory is copied in and given the same access on Windows. Reading the
''' property can therefore create folders and files on disk.
''' </summary>
Public Class FileSystemTools

    Public Shared ReadOnly Property GetSpeciesFilePath() As String
        Get

            Dim sid As System.Security.Principal.SecurityIdentifier = New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.WorldSid, Nothing)
            Dim everyoneFullAccess As System.Security.AccessControl.DirectorySecurity = New System.Security.AccessControl.DirectorySecurity

            everyoneFullAccess.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(sid, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.AccessControlType.Allow))
            Dim strFileName As String = "MasterSpecies.SDF"
            Dim strDirectoryPath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData), "PELTALIN\MasterSpecies\")
            Dim strFilePath As String = System.IO.Path.Combine(strDirectoryPath, strFileName)

            ' An existing folder is left as it is, so the Everyone rule is applied only when the
            ' folder is created here.
            If Not System.IO.Directory.Exists(strDirectoryPath) Then
                System.IO.Directory.CreateDirectory(strDirectoryPath, everyoneFullAccess)
            End If

            ' It the file does not exist then copy the default file to the "Application Data" directory
            Dim currentDirectory As String = My.Application.Info.DirectoryPath
            Dim myFilePath As String = System.IO.Path.Combine(currentDirectory, strFileName)

            ' An existing file is never overwritten, so changes to the shared copy are kept. If
            ' neither file exists, the path is still returned even though no file is there.
            If Not System.IO.File.Exists(strFilePath) Then
                If System.IO.File.Exists(myFilePath) Then
                    System.IO.File.Copy(myFilePath, strFilePath)
                    Dim myFile As System.Security.AccessControl.FileSecurity = New System.Security.AccessControl.FileSecurity
                    myFile.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(sid, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.AccessControlType.Allow))
                    ' Access rules exist only on Windows; elsewhere the copied file keeps the folder's permissions.
                    If Environment.OSVersion.Platform = PlatformID.Win32NT Then System.IO.File.SetAccessControl(strFilePath, myFile)
                End If
            End If

            Return strFilePath

        End Get
    End Property
End Class
