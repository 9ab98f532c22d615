Public Class MacroPlotsNotImported
    ''' <summary>
    ''' The text fills the read-only box; the title stays fixed.
    ''' </summary>
    Public Sub New(ByVal windowText As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        rtbMacroPlots.Text = windowText
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
