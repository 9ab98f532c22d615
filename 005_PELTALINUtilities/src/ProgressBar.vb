''' <summary>
''' A small window with a progress bar that import and export jobs show while they work. Callers
''' set Text, move ProgressBar1.Value themselves and repaint with Update/Refresh.
''' </summary>
Public Class ProgressBar
    Inherits System.Windows.Forms.Form

    Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 12)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(360, 23)
        Me.ProgressBar1.TabIndex = 0
        Me.ClientSize = New System.Drawing.Size(384, 47)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "ProgressBar"
        Me.Text = "Please wait..."
        Me.ResumeLayout(False)
    End Sub

End Class
