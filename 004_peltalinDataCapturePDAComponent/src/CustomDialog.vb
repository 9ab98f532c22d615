''' <summary>
''' A question box whose two answers are worded by the caller: the first button closes it with
''' DialogResult.OK, the second with DialogResult.Cancel.
''' </summary>
Public Class CustomDialog
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal message As String, ByVal okText As String, ByVal cancelText As String)
        Dim lblMessage As New Label With {.Text = message, .Dock = DockStyle.Fill, .Padding = New Padding(10)}
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
        Dim btnCancel As New Button With {.Text = cancelText, .DialogResult = DialogResult.Cancel, .AutoSize = True}
        Dim btnOK As New Button With {.Text = okText, .DialogResult = DialogResult.OK, .AutoSize = True}
        pnlButtons.Controls.AddRange(New Control() {btnCancel, btnOK})
        Me.Controls.Add(lblMessage)
        Me.Controls.Add(pnlButtons)
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
        Me.ClientSize = New Drawing.Size(420, 150)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
    End Sub
End Class
