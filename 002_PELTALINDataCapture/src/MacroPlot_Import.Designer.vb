<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacroPlot_Import
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.ImportWorker = New System.ComponentModel.BackgroundWorker
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.lblPrjUnit = New System.Windows.Forms.Label
        Me.cbProjectUnit = New System.Windows.Forms.ComboBox
        Me.pnlImportMacroPlots = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnImport)
        Me.Panel1.Controls.Add(Me.lblPrjUnit)
        Me.Panel1.Controls.Add(Me.cbProjectUnit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 414)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(492, 59)
        Me.Panel1.TabIndex = 6
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(304, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(176, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(12, 30)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(175, 23)
        Me.btnImport.TabIndex = 7
        Me.btnImport.Text = "Import"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'lblPrjUnit
        '
        Me.lblPrjUnit.AutoSize = True
        Me.lblPrjUnit.Location = New System.Drawing.Point(6, 6)
        Me.lblPrjUnit.Name = "lblPrjUnit"
        Me.lblPrjUnit.Size = New System.Drawing.Size(62, 13)
        Me.lblPrjUnit.TabIndex = 5
        Me.lblPrjUnit.Text = "Project Unit"
        '
        'cbProjectUnit
        '
        Me.cbProjectUnit.FormattingEnabled = True
        Me.cbProjectUnit.Location = New System.Drawing.Point(77, 3)
        Me.cbProjectUnit.Name = "cbProjectUnit"
        Me.cbProjectUnit.Size = New System.Drawing.Size(415, 21)
        Me.cbProjectUnit.TabIndex = 6
        '
        'pnlImportMacroPlots
        '
        Me.pnlImportMacroPlots.AutoScroll = True
        Me.pnlImportMacroPlots.AutoSize = True
        Me.pnlImportMacroPlots.BackColor = System.Drawing.SystemColors.Window
        Me.pnlImportMacroPlots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlImportMacroPlots.Location = New System.Drawing.Point(0, 0)
        Me.pnlImportMacroPlots.Name = "pnlImportMacroPlots"
        Me.pnlImportMacroPlots.Size = New System.Drawing.Size(492, 414)
        Me.pnlImportMacroPlots.TabIndex = 7
        '
        'MacroPlot_Import
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 473)
        Me.Controls.Add(Me.pnlImportMacroPlots)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "MacroPlot_Import"
        Me.Text = "Import macro plots into existing project unit"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImportWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents lblPrjUnit As System.Windows.Forms.Label
    Friend WithEvents cbProjectUnit As System.Windows.Forms.ComboBox
    Friend WithEvents pnlImportMacroPlots As System.Windows.Forms.Panel
End Class
