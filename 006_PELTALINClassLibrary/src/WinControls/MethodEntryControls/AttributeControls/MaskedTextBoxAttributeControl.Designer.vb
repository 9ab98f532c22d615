Namespace WinControls.MethodEntryControls.AttributeControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaskedTextBoxAttributeControl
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
        Me.txtAttributeText = New DecimalTextBox
        Me.SuspendLayout()
        '
        'txtAttributeText
        '
        Me.txtAttributeText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAttributeText.Location = New System.Drawing.Point(102, 2)
        Me.txtAttributeText.Name = "txtAttributeText"
        Me.txtAttributeText.Size = New System.Drawing.Size(399, 20)
        Me.txtAttributeText.TabIndex = 1
        '
        'TextBoxAttributeControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.txtAttributeText)
        Me.Name = "TextBoxAttributeControl"
        Me.Size = New System.Drawing.Size(518, 24)
        Me.Controls.SetChildIndex(Me.txtAttributeText, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAttributeText As DecimalTextBox
End Class
End Namespace
