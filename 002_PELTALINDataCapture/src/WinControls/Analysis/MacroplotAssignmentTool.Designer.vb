Imports TD.Eyefinder

Namespace WinControls.Analysis
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacroplotAssignmentTool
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
    Friend WithEvents hdcMacroPlot As TD.Eyefinder.HeaderControl
    <System.Diagnostics.DebuggerStepThrough()> _
       Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.hdcMacroPlot = New TD.Eyefinder.HeaderControl
        Me.pnlMacroplotDisplay = New System.Windows.Forms.Panel
        Me.AssignmentToolErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.hdcMacroPlot.SuspendLayout()
        CType(Me.AssignmentToolErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'hdcMacroPlot
        '
        Me.hdcMacroPlot.BackColor = System.Drawing.Color.White
        Me.hdcMacroPlot.Controls.Add(Me.pnlMacroplotDisplay)
        Me.hdcMacroPlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcMacroPlot.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcMacroPlot.HeaderStyle = TD.Eyefinder.HeaderStyle.CauseControl
        Me.hdcMacroPlot.Location = New System.Drawing.Point(0, 0)
        Me.hdcMacroPlot.Name = "hdcMacroPlot"
        Me.hdcMacroPlot.Size = New System.Drawing.Size(508, 44)
        Me.hdcMacroPlot.TabIndex = 0
        Me.hdcMacroPlot.Text = "MacroplotName"
        '
        'pnlMacroplotDisplay
        '
        Me.pnlMacroplotDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMacroplotDisplay.Location = New System.Drawing.Point(0, 19)
        Me.pnlMacroplotDisplay.Name = "pnlMacroplotDisplay"
        Me.pnlMacroplotDisplay.Size = New System.Drawing.Size(508, 25)
        Me.pnlMacroplotDisplay.TabIndex = 1
        '
        'AssignmentToolErrorProvider
        '
        Me.AssignmentToolErrorProvider.ContainerControl = Me
        '
        'MacroplotAssignmentTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.hdcMacroPlot)
        Me.Name = "MacroplotAssignmentTool"
        Me.Size = New System.Drawing.Size(508, 44)
        Me.hdcMacroPlot.ResumeLayout(False)
        CType(Me.AssignmentToolErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkInclude As System.Windows.Forms.CheckBox
    Friend WithEvents pnlMacroplotDisplay As System.Windows.Forms.Panel
    Friend WithEvents AssignmentToolErrorProvider As System.Windows.Forms.ErrorProvider

End Class
End Namespace
