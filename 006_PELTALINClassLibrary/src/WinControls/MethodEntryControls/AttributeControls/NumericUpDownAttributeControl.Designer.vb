Namespace WinControls.MethodEntryControls.AttributeControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class NumericUpDownAttributeControl
    Inherits PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.AbstractAttributeControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.nudAttributeUpDown = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudAttributeUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudAttributeUpDown
        '
        Me.nudAttributeUpDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nudAttributeUpDown.Location = New System.Drawing.Point(2, 2)
        Me.nudAttributeUpDown.Name = "nudAttributeUpDown"
        Me.nudAttributeUpDown.Size = New System.Drawing.Size(470, 20)
        Me.nudAttributeUpDown.TabIndex = 1
        '
        'NumericUpDownAttributeControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.nudAttributeUpDown)
        Me.Name = "NumericUpDownAttributeControl"
        Me.Controls.SetChildIndex(Me.nudAttributeUpDown, 0)
        CType(Me.nudAttributeUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents nudAttributeUpDown As System.Windows.Forms.NumericUpDown

End Class
End Namespace
