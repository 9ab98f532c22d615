Namespace WinControls.MethodEntryControls.AttributeControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckBoxAttributeControl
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkAttributeValue = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'chkAttributeValue
        '
        Me.chkAttributeValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAttributeValue.Location = New System.Drawing.Point(102, 2)
        Me.chkAttributeValue.Name = "chkAttributeValue"
        Me.chkAttributeValue.Size = New System.Drawing.Size(399, 20)
        Me.chkAttributeValue.TabIndex = 1
        Me.chkAttributeValue.ThreeState = True
        '
        'CheckBoxAttributeControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.chkAttributeValue)
        Me.Name = "CheckBoxAttributeControl"
        Me.Size = New System.Drawing.Size(518, 24)
        Me.Controls.SetChildIndex(Me.chkAttributeValue, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkAttributeValue As System.Windows.Forms.CheckBox

End Class
End Namespace
