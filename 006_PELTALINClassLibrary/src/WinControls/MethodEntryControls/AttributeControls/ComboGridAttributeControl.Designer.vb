Namespace WinControls.MethodEntryControls.AttributeControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComboGridAttributeControl
    Inherits AbstractAttributeControl

    'Control overrides dispose to clean up the component list.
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
        Me.txtDisplay = New System.Windows.Forms.ComboBox()
        Me.btnDropDown = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtDisplay
        '
        Me.txtDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.txtDisplay.Location = New System.Drawing.Point(102, 2)
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.Size = New System.Drawing.Size(86, 18)
        Me.txtDisplay.TabIndex = 2
        '
        'btnDropDown
        '
        Me.btnDropDown.BackColor = System.Drawing.Color.LightGray
        Me.btnDropDown.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDropDown.Location = New System.Drawing.Point(188, 2)
        Me.btnDropDown.Margin = New System.Windows.Forms.Padding(1)
        Me.btnDropDown.Name = "btnDropDown"
        Me.btnDropDown.Size = New System.Drawing.Size(21, 18)
        Me.btnDropDown.TabIndex = 3
        Me.btnDropDown.TabStop = False
        Me.btnDropDown.Text = "..."
        Me.btnDropDown.UseVisualStyleBackColor = False
        '
        'ComboGridAttributeControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtDisplay)
        Me.Controls.Add(Me.btnDropDown)
        Me.Name = "ComboGridAttributeControl"
        Me.Size = New System.Drawing.Size(226, 22)
        Me.Controls.SetChildIndex(Me.btnDropDown, 0)
        Me.Controls.SetChildIndex(Me.txtDisplay, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtDisplay As System.Windows.Forms.ComboBox
    Friend WithEvents btnDropDown As System.Windows.Forms.Button

End Class
End Namespace
