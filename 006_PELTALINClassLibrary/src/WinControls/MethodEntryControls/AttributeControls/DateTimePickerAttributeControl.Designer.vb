Namespace WinControls.MethodEntryControls.AttributeControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DateTimePickerAttributeControl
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
        Me.dtpAttributeText = New System.Windows.Forms.DateTimePicker
        Me.SuspendLayout()
        '
        'dtpAttributeText
        '
        Me.dtpAttributeText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpAttributeText.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAttributeText.Location = New System.Drawing.Point(102, 2)
        Me.dtpAttributeText.Name = "dtpAttributeText"
        Me.dtpAttributeText.Size = New System.Drawing.Size(399, 20)
        Me.dtpAttributeText.TabIndex = 1
        '
        'DateTimePickerAttributeControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.dtpAttributeText)
        Me.Name = "DateTimePickerAttributeControl"
        Me.Size = New System.Drawing.Size(518, 24)
        Me.Controls.SetChildIndex(Me.dtpAttributeText, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpAttributeText As System.Windows.Forms.DateTimePicker

End Class
End Namespace
