<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacroPlot_BatchBuilder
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
        Me.components = New System.ComponentModel.Container
        Me.SandBarManager1 = New TD.SandBar.SandBarManager(Me.components)
        Me.rightSandBarDock = New TD.SandBar.ToolBarContainer
        Me.bottomSandBarDock = New TD.SandBar.ToolBarContainer
        Me.topSandBarDock = New TD.SandBar.ToolBarContainer
        Me.MenuBar1 = New TD.SandBar.MenuBar
        Me.mniSave = New TD.SandBar.MenuBarItem
        Me.mniClose = New TD.SandBar.MenuBarItem
        Me.txtNumPlots = New System.Windows.Forms.TextBox
        Me.txtIncrementBy = New System.Windows.Forms.TextBox
        Me.txtStartNumber = New System.Windows.Forms.TextBox
        Me.txtPurpose = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAssignProtocols = New System.Windows.Forms.Button
        Me.lblNumPlots = New System.Windows.Forms.Label
        Me.lblProjectUnit = New System.Windows.Forms.Label
        Me.lblSampleEventDate = New System.Windows.Forms.Label
        Me.lblDefaultMonitoringStatus = New System.Windows.Forms.Label
        Me.lblStartNumber = New System.Windows.Forms.Label
        Me.lblIncrementBy = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblPrefixSuffix = New System.Windows.Forms.Label
        Me.lblPurpose = New System.Windows.Forms.Label
        Me.cbProjectUnits = New System.Windows.Forms.ComboBox
        Me.cbMonitoringStatus = New System.Windows.Forms.ComboBox
        Me.dtpSampleEventDate = New System.Windows.Forms.DateTimePicker
        Me.cbPrefixSuffix = New System.Windows.Forms.ComboBox
        Me.lblType = New System.Windows.Forms.Label
        Me.btnNewMonitoringStatus = New System.Windows.Forms.Button
        Me.cbType = New System.Windows.Forms.ComboBox
        Me.topSandBarDock.SuspendLayout()
        Me.SuspendLayout()
        '
        'SandBarManager1
        '
        Me.SandBarManager1.OwnerForm = Me
        '
        'rightSandBarDock
        '
        Me.rightSandBarDock.Dock = System.Windows.Forms.DockStyle.Right
        Me.rightSandBarDock.Guid = New System.Guid("e05eaf7b-595f-4a75-9828-fadf1a567341")
        Me.rightSandBarDock.Location = New System.Drawing.Point(664, 23)
        Me.rightSandBarDock.Manager = Me.SandBarManager1
        Me.rightSandBarDock.Name = "rightSandBarDock"
        Me.rightSandBarDock.Size = New System.Drawing.Size(0, 310)
        Me.rightSandBarDock.TabIndex = 1
        '
        'bottomSandBarDock
        '
        Me.bottomSandBarDock.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bottomSandBarDock.Guid = New System.Guid("172c6ecf-26ff-4683-8d35-05b975d59d6d")
        Me.bottomSandBarDock.Location = New System.Drawing.Point(0, 333)
        Me.bottomSandBarDock.Manager = Me.SandBarManager1
        Me.bottomSandBarDock.Name = "bottomSandBarDock"
        Me.bottomSandBarDock.Size = New System.Drawing.Size(664, 0)
        Me.bottomSandBarDock.TabIndex = 2
        '
        'topSandBarDock
        '
        Me.topSandBarDock.Controls.Add(Me.MenuBar1)
        Me.topSandBarDock.Dock = System.Windows.Forms.DockStyle.Top
        Me.topSandBarDock.Guid = New System.Guid("09507dba-47b4-496e-9d5c-74982a84691c")
        Me.topSandBarDock.Location = New System.Drawing.Point(0, 0)
        Me.topSandBarDock.Manager = Me.SandBarManager1
        Me.topSandBarDock.Name = "topSandBarDock"
        Me.topSandBarDock.Size = New System.Drawing.Size(664, 23)
        Me.topSandBarDock.TabIndex = 3
        '
        'MenuBar1
        '
        Me.MenuBar1.Guid = New System.Guid("f39a46ad-ab42-4025-8997-1511f6c7e46f")
        Me.MenuBar1.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mniSave, Me.mniClose})
        Me.MenuBar1.Location = New System.Drawing.Point(2, 0)
        Me.MenuBar1.Name = "MenuBar1"
        Me.MenuBar1.OwnerForm = Me
        Me.MenuBar1.Size = New System.Drawing.Size(662, 23)
        Me.MenuBar1.TabIndex = 0
        Me.MenuBar1.Text = "MenuBar1"
        Me.MenuBar1.Visible = False
        '
        'mniSave
        '
        Me.mniSave.Text = "&Save"
        '
        'mniClose
        '
        Me.mniClose.Text = "&Close"
        '
        'txtNumPlots
        '
        Me.txtNumPlots.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumPlots.Location = New System.Drawing.Point(150, 29)
        Me.txtNumPlots.Name = "txtNumPlots"
        Me.txtNumPlots.Size = New System.Drawing.Size(359, 20)
        Me.txtNumPlots.TabIndex = 1
        '
        'txtIncrementBy
        '
        Me.txtIncrementBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncrementBy.Location = New System.Drawing.Point(150, 160)
        Me.txtIncrementBy.Name = "txtIncrementBy"
        Me.txtIncrementBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIncrementBy.Size = New System.Drawing.Size(359, 20)
        Me.txtIncrementBy.TabIndex = 6
        Me.txtIncrementBy.Text = "1"
        '
        'txtStartNumber
        '
        Me.txtStartNumber.BackColor = System.Drawing.Color.White
        Me.txtStartNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStartNumber.Location = New System.Drawing.Point(150, 134)
        Me.txtStartNumber.Name = "txtStartNumber"
        Me.txtStartNumber.Size = New System.Drawing.Size(360, 20)
        Me.txtStartNumber.TabIndex = 5
        Me.txtStartNumber.Text = "1"
        '
        'txtPurpose
        '
        Me.txtPurpose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurpose.Location = New System.Drawing.Point(150, 265)
        Me.txtPurpose.Name = "txtPurpose"
        Me.txtPurpose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPurpose.Size = New System.Drawing.Size(360, 20)
        Me.txtPurpose.TabIndex = 10
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Location = New System.Drawing.Point(150, 187)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(360, 20)
        Me.txtName.TabIndex = 7
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(528, 29)
        Me.btnSave.Name = "btnOK"
        Me.btnSave.Size = New System.Drawing.Size(117, 23)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(528, 58)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(117, 23)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnAssignProtocols
        '
        Me.btnAssignProtocols.Location = New System.Drawing.Point(319, 295)
        Me.btnAssignProtocols.Name = "btnAssignProtocols"
        Me.btnAssignProtocols.Size = New System.Drawing.Size(190, 26)
        Me.btnAssignProtocols.TabIndex = 11
        Me.btnAssignProtocols.Text = "Assign Protocols"
        Me.btnAssignProtocols.UseVisualStyleBackColor = True
        '
        'lblNumPlots
        '
        Me.lblNumPlots.AutoSize = True
        Me.lblNumPlots.Location = New System.Drawing.Point(17, 31)
        Me.lblNumPlots.Name = "lblNumPlots"
        Me.lblNumPlots.Size = New System.Drawing.Size(127, 13)
        Me.lblNumPlots.TabIndex = 17
        Me.lblNumPlots.Text = "Number of Plots to create"
        '
        'lblProjectUnit
        '
        Me.lblProjectUnit.AutoSize = True
        Me.lblProjectUnit.Location = New System.Drawing.Point(36, 58)
        Me.lblProjectUnit.Name = "lblProjectUnit"
        Me.lblProjectUnit.Size = New System.Drawing.Size(108, 13)
        Me.lblProjectUnit.TabIndex = 18
        Me.lblProjectUnit.Text = "Assign to Project Unit"
        '
        'lblSampleEventDate
        '
        Me.lblSampleEventDate.AutoSize = True
        Me.lblSampleEventDate.Location = New System.Drawing.Point(47, 84)
        Me.lblSampleEventDate.Name = "lblSampleEventDate"
        Me.lblSampleEventDate.Size = New System.Drawing.Size(97, 13)
        Me.lblSampleEventDate.TabIndex = 19
        Me.lblSampleEventDate.Text = "Sample Event date"
        '
        'lblDefaultMonitoringStatus
        '
        Me.lblDefaultMonitoringStatus.AutoSize = True
        Me.lblDefaultMonitoringStatus.Location = New System.Drawing.Point(18, 110)
        Me.lblDefaultMonitoringStatus.Name = "lblDefaultMonitoringStatus"
        Me.lblDefaultMonitoringStatus.Size = New System.Drawing.Size(126, 13)
        Me.lblDefaultMonitoringStatus.TabIndex = 20
        Me.lblDefaultMonitoringStatus.Text = "Assign Monitoring Status"
        '
        'lblStartNumber
        '
        Me.lblStartNumber.AutoSize = True
        Me.lblStartNumber.Location = New System.Drawing.Point(43, 136)
        Me.lblStartNumber.Name = "lblStartNumber"
        Me.lblStartNumber.Size = New System.Drawing.Size(101, 13)
        Me.lblStartNumber.TabIndex = 21
        Me.lblStartNumber.Text = "Starting plot number"
        '
        'lblIncrementBy
        '
        Me.lblIncrementBy.AutoSize = True
        Me.lblIncrementBy.Location = New System.Drawing.Point(76, 162)
        Me.lblIncrementBy.Name = "lblIncrementBy"
        Me.lblIncrementBy.Size = New System.Drawing.Size(68, 13)
        Me.lblIncrementBy.TabIndex = 22
        Me.lblIncrementBy.Text = "Increment by"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(109, 189)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 23
        Me.lblName.Text = "Name"
        '
        'lblPrefixSuffix
        '
        Me.lblPrefixSuffix.AutoSize = True
        Me.lblPrefixSuffix.Location = New System.Drawing.Point(35, 215)
        Me.lblPrefixSuffix.Name = "lblPrefixSuffix"
        Me.lblPrefixSuffix.Size = New System.Drawing.Size(109, 13)
        Me.lblPrefixSuffix.TabIndex = 24
        Me.lblPrefixSuffix.Text = "Name as Prefix/Suffix"
        '
        'lblPurpose
        '
        Me.lblPurpose.AutoSize = True
        Me.lblPurpose.Location = New System.Drawing.Point(98, 267)
        Me.lblPurpose.Name = "lblPurpose"
        Me.lblPurpose.Size = New System.Drawing.Size(46, 13)
        Me.lblPurpose.TabIndex = 25
        Me.lblPurpose.Text = "Purpose"
        '
        'cbProjectUnits
        '
        Me.cbProjectUnits.FormattingEnabled = True
        Me.cbProjectUnits.Location = New System.Drawing.Point(150, 55)
        Me.cbProjectUnits.Name = "cbProjectUnits"
        Me.cbProjectUnits.Size = New System.Drawing.Size(359, 21)
        Me.cbProjectUnits.TabIndex = 2
        '
        'cbMonitoringStatus
        '
        Me.cbMonitoringStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMonitoringStatus.FormattingEnabled = True
        Me.cbMonitoringStatus.Location = New System.Drawing.Point(150, 107)
        Me.cbMonitoringStatus.Name = "cbMonitoringStatus"
        Me.cbMonitoringStatus.Size = New System.Drawing.Size(359, 21)
        Me.cbMonitoringStatus.TabIndex = 4
        '
        'dtpSampleEventDate
        '
        Me.dtpSampleEventDate.CustomFormat = "yyyy/MM/dd"
        Me.dtpSampleEventDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSampleEventDate.Location = New System.Drawing.Point(150, 81)
        Me.dtpSampleEventDate.Name = "dtpSampleEventDate"
        Me.dtpSampleEventDate.Size = New System.Drawing.Size(360, 20)
        Me.dtpSampleEventDate.TabIndex = 3
        '
        'cbPrefixSuffix
        '
        Me.cbPrefixSuffix.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPrefixSuffix.FormattingEnabled = True
        Me.cbPrefixSuffix.Items.AddRange(New Object() {"Prefix", "Suffix"})
        Me.cbPrefixSuffix.Location = New System.Drawing.Point(150, 212)
        Me.cbPrefixSuffix.Name = "cbPrefixSuffix"
        Me.cbPrefixSuffix.Size = New System.Drawing.Size(360, 21)
        Me.cbPrefixSuffix.TabIndex = 8
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(101, 239)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(31, 13)
        Me.lblType.TabIndex = 27
        Me.lblType.Text = "Type"
        '
        'btnNewMonitoringStatus
        '
        Me.btnNewMonitoringStatus.Location = New System.Drawing.Point(515, 105)
        Me.btnNewMonitoringStatus.Name = "btnNewMonitoringStatus"
        Me.btnNewMonitoringStatus.Size = New System.Drawing.Size(37, 23)
        Me.btnNewMonitoringStatus.TabIndex = 28
        Me.btnNewMonitoringStatus.Text = "New"
        Me.btnNewMonitoringStatus.UseVisualStyleBackColor = True
        '
        'cbType
        '
        Me.cbType.FormattingEnabled = True
        Me.cbType.Location = New System.Drawing.Point(150, 239)
        Me.cbType.Name = "cbType"
        Me.cbType.Size = New System.Drawing.Size(359, 21)
        Me.cbType.TabIndex = 9
        '
        'MacroPlot_BatchBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 333)
        Me.Controls.Add(Me.cbType)
        Me.Controls.Add(Me.btnNewMonitoringStatus)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cbPrefixSuffix)
        Me.Controls.Add(Me.dtpSampleEventDate)
        Me.Controls.Add(Me.cbMonitoringStatus)
        Me.Controls.Add(Me.cbProjectUnits)
        Me.Controls.Add(Me.lblPurpose)
        Me.Controls.Add(Me.lblPrefixSuffix)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblIncrementBy)
        Me.Controls.Add(Me.lblStartNumber)
        Me.Controls.Add(Me.lblDefaultMonitoringStatus)
        Me.Controls.Add(Me.lblSampleEventDate)
        Me.Controls.Add(Me.lblProjectUnit)
        Me.Controls.Add(Me.lblNumPlots)
        Me.Controls.Add(Me.btnAssignProtocols)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtPurpose)
        Me.Controls.Add(Me.txtStartNumber)
        Me.Controls.Add(Me.txtIncrementBy)
        Me.Controls.Add(Me.txtNumPlots)
        Me.Controls.Add(Me.rightSandBarDock)
        Me.Controls.Add(Me.bottomSandBarDock)
        Me.Controls.Add(Me.topSandBarDock)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MacroPlot_BatchBuilder"
        Me.Text = "Batch Macro Plot Creator"
        Me.topSandBarDock.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SandBarManager1 As TD.SandBar.SandBarManager
    Friend WithEvents rightSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents bottomSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents topSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents MenuBar1 As TD.SandBar.MenuBar
    Friend WithEvents mniSave As TD.SandBar.MenuBarItem
    Friend WithEvents mniClose As TD.SandBar.MenuBarItem
    Friend WithEvents txtNumPlots As System.Windows.Forms.TextBox
    Friend WithEvents txtStartNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtIncrementBy As System.Windows.Forms.TextBox
    Friend WithEvents lblNumPlots As System.Windows.Forms.Label
    Friend WithEvents btnAssignProtocols As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtPurpose As System.Windows.Forms.TextBox
    Friend WithEvents lblIncrementBy As System.Windows.Forms.Label
    Friend WithEvents lblStartNumber As System.Windows.Forms.Label
    Friend WithEvents lblDefaultMonitoringStatus As System.Windows.Forms.Label
    Friend WithEvents lblSampleEventDate As System.Windows.Forms.Label
    Friend WithEvents lblProjectUnit As System.Windows.Forms.Label
    Friend WithEvents lblPurpose As System.Windows.Forms.Label
    Friend WithEvents lblPrefixSuffix As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cbProjectUnits As System.Windows.Forms.ComboBox
    Friend WithEvents cbMonitoringStatus As System.Windows.Forms.ComboBox
    Friend WithEvents dtpSampleEventDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbPrefixSuffix As System.Windows.Forms.ComboBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents btnNewMonitoringStatus As System.Windows.Forms.Button
    Friend WithEvents cbType As System.Windows.Forms.ComboBox
End Class
