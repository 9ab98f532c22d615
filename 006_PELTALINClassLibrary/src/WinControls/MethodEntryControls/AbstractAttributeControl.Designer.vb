Namespace WinControls.MethodEntryControls.AttributeControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AbstractAttributeControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.lblAttributeCaption = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblAttributeCaption
        '
        Me.lblAttributeCaption.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAttributeCaption.Location = New System.Drawing.Point(2, 2)
        Me.lblAttributeCaption.Name = "lblAttributeCaption"
        Me.lblAttributeCaption.Size = New System.Drawing.Size(100, 20)
        Me.lblAttributeCaption.TabIndex = 0
        Me.lblAttributeCaption.Text = "Caption:"
        Me.lblAttributeCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AbstractAttributeControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblAttributeCaption)
        Me.Name = "AbstractAttributeControl"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.Size = New System.Drawing.Size(489, 24)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAttributeCaption As System.Windows.Forms.Label

    Protected WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
End Namespace
