Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_Builder
#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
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
        Me.tabMethodTabControl = New System.Windows.Forms.TabControl
        Me.SuspendLayout()
        '
        'tabMethodTabControl
        '
        Me.tabMethodTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMethodTabControl.Location = New System.Drawing.Point(0, 0)
        Me.tabMethodTabControl.Multiline = True
        Me.tabMethodTabControl.Name = "tabMethodTabControl"
        Me.tabMethodTabControl.SelectedIndex = 0
        Me.tabMethodTabControl.Size = New System.Drawing.Size(572, 446)
        Me.tabMethodTabControl.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tabMethodTabControl.TabIndex = 1
        '
        'DataEntry_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabMethodTabControl)
        Me.Name = "DataEntry_Builder"
        Me.Size = New System.Drawing.Size(572, 446)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents tabMethodTabControl As System.Windows.Forms.TabControl

End Class
End Namespace
