Imports System.ComponentModel
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule
Imports PELTALIN.PELTALIN_Constants

Namespace WinForms
Public Class DatabaseBackup

    Private _DatabaseInformation As IDatabaseInfoObject
    Private _DatabaseName As String
    Public Sub New(ByVal DatabaseInformation As IDatabaseInfoObject)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            _DatabaseInformation = DatabaseInformation
            ' A Nothing argument fails here; the error is logged and the form opens with no name.
            txtDatabaseName.Text = _DatabaseInformation.DatabaseName
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub
    ''' <summary>
    '''   Description: Display a dialog for the user to navigate folders and select where to back up to.
    '''   Assumptions: None
    '''   Pass/Fail Criteria: None
    ''' </summary>
    Private Sub btnBrowseDatabaseBackupFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDatabaseBackupFiles.Click
        Try
            ' A cancelled browse keeps any earlier chosen path.
            If sfdBackupFile.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            txtBackUpPath.Text = sfdBackupFile.SelectedPath

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub
    ''' <summary>
    '''   Description: Do the backup to the selected directory
    '''   Assumptions: Input strings have been validated 
    '''   Pass/Fail Criteria: None
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Try
            Dim DatabaseBackupPath As String
            ' The box is read-only, so it holds only a browsed folder, or an empty string if none
            ' was chosen.
            DatabaseBackupPath = txtBackUpPath.Text
            ' DirectCast throws if the info object is not a SqlDatabaseInfoObject, and that is
            ' logged like any backup error. Only a True result sets OK, which closes a modally
            ' shown form; on False the dialog stays open.
            If DatabaseTools.BackupDatabase(DirectCast(_DatabaseInformation, SqlDatabaseInfoObject), DatabaseBackupPath) Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    '''   Description: Close the form, no changes
    '''   Assumptions: NONE
    '''   Pass/Fail Criteria: NONE
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub ofdBackupFile1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ofdBackupFile1.FileOk

    End Sub
End Class
End Namespace
