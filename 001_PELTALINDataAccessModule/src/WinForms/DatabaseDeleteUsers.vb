' Deletes the user named in the text box from the database described by the info object given to
' the constructor, after a Yes/No confirmation, and reports the outcome in message boxes and any
' exception through the shared logging.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule

Namespace WinForms
Public Class DatabaseDeleteUsers
    Private _DatabaseInformation As IDatabaseInfoObject
    Sub New(ByVal databaseInformation As IDatabaseInfoObject)
        InitializeComponent()
        Try
            _DatabaseInformation = databaseInformation
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    Private Sub btnDeleteUser_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnDeleteUser.Click
        Try
            Dim userName As String = txtUserToDelete.Text
            Dim confirmResult As MsgBoxResult = _
                MsgBox("Are you sure you want to delete this user?", _
                       MsgBoxStyle.YesNo, "Delete Users")
            ' Answering No closes the whole form rather than only cancelling this deletion.
            If confirmResult = vbYes Then
                If DatabaseTools.DeleteUser(_DatabaseInformation, userName) Then
                    MsgBox(userName & " has been deleted from the database.", MsgBoxStyle.OkOnly, "Delete Users")
                    ' The box is cleared only on success, so after a failure the name stays for
                    ' another try.
                    txtUserToDelete.Clear()
                    txtUserToDelete.Focus()
                Else
                    MsgBox("There were errors and " & userName & " was not deleted from the database.", MsgBoxStyle.OkOnly, "Delete Users")
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnClose.Click
        Me.Close()
    End Sub
End Class
End Namespace
