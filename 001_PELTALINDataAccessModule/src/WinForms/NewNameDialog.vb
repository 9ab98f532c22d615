Namespace WinForms
    ''' <summary>
    ''' Asks for a name (DatabaseTools: the name of a new database): a prompt, a text box holding
    ''' the default name, OK and Cancel. With nameRequired, OK stays disabled while the name is empty.
    ''' </summary>
    Public Class NewNameDialog
        Inherits Form

        Private ReadOnly txtName As New TextBox
        Private ReadOnly btnOK As New Button
        Private ReadOnly _nameRequired As Boolean

        Public Sub New(ByVal prompt As String, ByVal title As String, ByVal defaultName As String, ByVal nameRequired As Boolean)
            _nameRequired = nameRequired
            Text = title
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Drawing.Size(360, 110)

            Dim lblPrompt As New Label With {.Text = prompt, .Location = New Drawing.Point(12, 12), .AutoSize = True}
            txtName.SetBounds(12, 36, 336, 20)
            txtName.Text = defaultName
            btnOK.Text = "OK"
            btnOK.DialogResult = DialogResult.OK
            btnOK.SetBounds(192, 72, 75, 23)
            Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            btnCancel.SetBounds(273, 72, 75, 23)
            Controls.AddRange(New Control() {lblPrompt, txtName, btnOK, btnCancel})
            AcceptButton = btnOK
            CancelButton = btnCancel
            AddHandler txtName.TextChanged, AddressOf txtName_TextChanged
            txtName_TextChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' The name entered, without surrounding blanks.
        ''' </summary>
        Public ReadOnly Property NewName() As String
            Get
                Return txtName.Text.Trim
            End Get
        End Property

        Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            btnOK.Enabled = Not _nameRequired OrElse NewName.Length > 0
        End Sub

    End Class
End Namespace
