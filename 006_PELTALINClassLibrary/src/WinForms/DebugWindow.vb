' Shows debug text in a separate window holding one multiline text box, with the newest line on
' top. Call initialize first, since AddDebugLine drops lines while the form is Nothing.
Imports PELTALIN.ErrorModule

Namespace WinForms
Public Module DebugWindow
    Public frmDebugForm As System.Windows.Forms.Form

    Public Sub initialize()
        frmDebugForm = New System.Windows.Forms.Form()

        Dim txt As New System.Windows.Forms.TextBox()
        txt.Dock = Windows.Forms.DockStyle.Fill
        txt.Multiline = True
        txt.ScrollBars = Windows.Forms.ScrollBars.Both
        frmDebugForm.Controls.Add(txt)

        frmDebugForm.Show()

    End Sub

    Public Sub AddDebugLine(ByVal line As String)
        Try
            If Not frmDebugForm Is Nothing Then
                If frmDebugForm.IsDisposed Then
                    System.Diagnostics.Debug.WriteLine(line)
                    Return
                End If
                If frmDebugForm.InvokeRequired Then
                    ' Calls from other threads are queued onto the form's UI thread and re-enter
                    ' this method there.
                    frmDebugForm.BeginInvoke(New Action(Of String)(AddressOf AddDebugLine), line)
                    Return
                End If
                ' Item(0) is the text box added in initialize, the only control on the form.
                CType(frmDebugForm.Controls.Item(0), Windows.Forms.TextBox).Text = line & vbCrLf & CType(frmDebugForm.Controls.Item(0), Windows.Forms.TextBox).Text
            End If
        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine(line & vbCrLf & ex.ToString())
        End Try
    End Sub
End Module
End Namespace
