Namespace WinControls.MethodEntryControls.AttributeControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalculationAttributeControl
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
        Me.txtCalculatedValue = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtCalculatedValue
        '
        Me.txtCalculatedValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCalculatedValue.Location = New System.Drawing.Point(102, 2)
        Me.txtCalculatedValue.Name = "txtCalculatedValue"
        Me.txtCalculatedValue.ReadOnly = True
        Me.txtCalculatedValue.Size = New System.Drawing.Size(399, 20)
        Me.txtCalculatedValue.TabIndex = 1
        Me.txtCalculatedValue.TabStop = False
        '
        'CalculationAttributeControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.txtCalculatedValue)
        Me.Name = "CalculationAttributeControl"
        Me.Size = New System.Drawing.Size(518, 24)
        Me.Controls.SetChildIndex(Me.txtCalculatedValue, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCalculatedValue As System.Windows.Forms.TextBox

End Class
End Namespace
