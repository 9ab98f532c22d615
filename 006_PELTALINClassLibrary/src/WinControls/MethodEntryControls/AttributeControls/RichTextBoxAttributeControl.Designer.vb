Namespace WinControls.MethodEntryControls.AttributeControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RichTextBoxAttributeControl
    Inherits AbstractAttributeControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rchTxtAttributeText = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'rchTxtAttributeText
        '
        Me.rchTxtAttributeText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rchTxtAttributeText.Location = New System.Drawing.Point(102, 2)
        Me.rchTxtAttributeText.Name = "rchTxtAttributeText"
        Me.rchTxtAttributeText.Size = New System.Drawing.Size(399, 21)
        Me.rchTxtAttributeText.TabIndex = 2
        Me.rchTxtAttributeText.Text = ""
        '
        'RichTextBoxAttributeControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.rchTxtAttributeText)
        Me.Name = "RichTextBoxAttributeControl"
        Me.Size = New System.Drawing.Size(518, 25)
        Me.Controls.SetChildIndex(Me.rchTxtAttributeText, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rchTxtAttributeText As System.Windows.Forms.RichTextBox

End Class
End Namespace
