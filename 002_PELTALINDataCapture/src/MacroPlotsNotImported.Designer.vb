<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacroPlotsNotImported
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rtbMacroPlots = New System.Windows.Forms.RichTextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'rtbMacroPlots
        '
        Me.rtbMacroPlots.Dock = System.Windows.Forms.DockStyle.Top
        Me.rtbMacroPlots.Location = New System.Drawing.Point(0, 0)
        Me.rtbMacroPlots.Name = "rtbMacroPlots"
        Me.rtbMacroPlots.ReadOnly = True
        Me.rtbMacroPlots.Size = New System.Drawing.Size(476, 324)
        Me.rtbMacroPlots.TabIndex = 2
        Me.rtbMacroPlots.Text = ""
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(195, 330)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'MacroPlotsNotImported
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(476, 360)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.rtbMacroPlots)
        Me.Name = "MacroPlotsNotImported"
        Me.Text = "Sample Event Data Partial Import"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents rtbMacroPlots As System.Windows.Forms.RichTextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
