<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MonitoringStatus_Changer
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
        Me.tbMain = New TD.SandBar.ToolBar
        Me.mnbSave = New TD.SandBar.ButtonItem
        Me.mnbSaveClose = New TD.SandBar.ButtonItem
        Me.mnbCancel = New TD.SandBar.ButtonItem
        Me.dgvMonitoringStatus = New System.Windows.Forms.DataGridView
        Me.mnbReset = New TD.SandBar.ButtonItem
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem
        CType(Me.dgvMonitoringStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbMain
        '
        Me.tbMain.Closable = False
        Me.tbMain.Guid = New System.Guid("596c6017-23e7-4708-b75d-3deb6ed8afc1")
        Me.tbMain.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSaveClose, Me.lblMainToolBarSeparator1, Me.mnbSave, Me.lblMainToolBarSeparator2, Me.mnbCancel, Me.lblMainToolBarSeparator3, Me.mnbReset})
        Me.tbMain.Location = New System.Drawing.Point(0, 0)
        Me.tbMain.Movable = False
        Me.tbMain.Name = "tbMain"
        Me.tbMain.Size = New System.Drawing.Size(492, 21)
        Me.tbMain.Stretch = True
        Me.tbMain.TabIndex = 6
        Me.tbMain.Tearable = False
        Me.tbMain.Text = ""
        '
        'mnbSave
        '
        Me.mnbSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnbSave.Text = "&Apply"
        '
        'mnbSaveClose
        '
        Me.mnbSaveClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnbSaveClose.Text = "&Save && Close"
        '
        'mnbCancel
        '
        Me.mnbCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnbCancel.Text = "&Cancel"
        '
        'dgvMonitoringStatus
        '
        Me.dgvMonitoringStatus.AllowUserToAddRows = False
        Me.dgvMonitoringStatus.AllowUserToDeleteRows = False
        Me.dgvMonitoringStatus.AllowUserToOrderColumns = True
        Me.dgvMonitoringStatus.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgvMonitoringStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMonitoringStatus.Location = New System.Drawing.Point(0, 21)
        Me.dgvMonitoringStatus.MultiSelect = False
        Me.dgvMonitoringStatus.Name = "dgvMonitoringStatus"
        Me.dgvMonitoringStatus.Size = New System.Drawing.Size(492, 252)
        Me.dgvMonitoringStatus.TabIndex = 7
        '
        'mnbReset
        '
        Me.mnbReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnbReset.Text = "&Reset"
        '
        'lblMainToolBarSeparator1
        '
        Me.lblMainToolBarSeparator1.Text = "  | "
        '
        'lblMainToolBarSeparator2
        '
        Me.lblMainToolBarSeparator2.Text = "  | "
        '
        'lblMainToolBarSeparator3
        '
        Me.lblMainToolBarSeparator3.Text = "  | "
        '
        'MonitoringStatus_Changer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(492, 273)
        Me.Controls.Add(Me.dgvMonitoringStatus)
        Me.Controls.Add(Me.tbMain)
        Me.MinimizeBox = False
        Me.Name = "MonitoringStatus_Changer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Change Monitoring Statuses"
        CType(Me.dgvMonitoringStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvMonitoringStatus As System.Windows.Forms.DataGridView
    Friend WithEvents tbMain As TD.SandBar.ToolBar
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Friend WithEvents mnbSaveClose As TD.SandBar.ButtonItem
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents mnbReset As TD.SandBar.ButtonItem
    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
End Class
