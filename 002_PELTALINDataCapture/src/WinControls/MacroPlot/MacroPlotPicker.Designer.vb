Namespace WinControls.MacroPlot
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacroPlotPicker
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
        Me.gbxFilterPlots = New System.Windows.Forms.GroupBox()
        Me.tlpFilterPlots = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlProjectUnit = New System.Windows.Forms.Panel()
        Me.cboProjectUnit = New System.Windows.Forms.ComboBox()
        Me.lblProjectUnit = New System.Windows.Forms.Label()
        Me.pnlSampleEvents = New System.Windows.Forms.Panel()
        Me.cboSampleEvents = New System.Windows.Forms.ComboBox()
        Me.lblSampleEvents = New System.Windows.Forms.Label()
        Me.pnlNameLike = New System.Windows.Forms.Panel()
        Me.txtNameLike = New System.Windows.Forms.TextBox()
        Me.lblNameLike = New System.Windows.Forms.Label()
        Me.pnlMonitoringStatus = New System.Windows.Forms.Panel()
        Me.cboMonitoringStatus = New System.Windows.Forms.ComboBox()
        Me.lblMonitoringStatus = New System.Windows.Forms.Label()
        Me.splitVerticalAssignPlots = New System.Windows.Forms.SplitContainer()
        Me.dtgAvailableMacroPlots = New System.Windows.Forms.DataGridView()
        Me.lblAvailableMacroPlots = New System.Windows.Forms.Label()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnRemoveSelectedMacroPlots = New System.Windows.Forms.Button()
        Me.btnRemoveAllMacroPlots = New System.Windows.Forms.Button()
        Me.btnAssignAllMacroPlots = New System.Windows.Forms.Button()
        Me.btnAssignSelectedMacroPlots = New System.Windows.Forms.Button()
        Me.dtgAssignedMacroPlots = New System.Windows.Forms.DataGridView()
        Me.lblAssignedMacroPlots = New System.Windows.Forms.Label()
        Me.gbxFilterPlots.SuspendLayout()
        Me.tlpFilterPlots.SuspendLayout()
        Me.pnlProjectUnit.SuspendLayout()
        Me.pnlSampleEvents.SuspendLayout()
        Me.pnlNameLike.SuspendLayout()
        Me.pnlMonitoringStatus.SuspendLayout()
        Me.splitVerticalAssignPlots.Panel1.SuspendLayout()
        Me.splitVerticalAssignPlots.Panel2.SuspendLayout()
        Me.splitVerticalAssignPlots.SuspendLayout()
        CType(Me.dtgAvailableMacroPlots, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpButtons.SuspendLayout()
        CType(Me.dtgAssignedMacroPlots, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxFilterPlots
        '
        Me.gbxFilterPlots.Controls.Add(Me.tlpFilterPlots)
        Me.gbxFilterPlots.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxFilterPlots.Location = New System.Drawing.Point(0, 0)
        Me.gbxFilterPlots.Name = "gbxFilterPlots"
        Me.gbxFilterPlots.Size = New System.Drawing.Size(543, 80)
        Me.gbxFilterPlots.TabIndex = 0
        Me.gbxFilterPlots.TabStop = False
        Me.gbxFilterPlots.Text = "Filter Available Macro Plots"
        '
        'tlpFilterPlots
        '
        Me.tlpFilterPlots.ColumnCount = 2
        Me.tlpFilterPlots.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFilterPlots.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFilterPlots.Controls.Add(Me.pnlProjectUnit, 0, 0)
        Me.tlpFilterPlots.Controls.Add(Me.pnlSampleEvents, 1, 1)
        Me.tlpFilterPlots.Controls.Add(Me.pnlNameLike, 0, 1)
        Me.tlpFilterPlots.Controls.Add(Me.pnlMonitoringStatus, 1, 0)
        Me.tlpFilterPlots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpFilterPlots.Location = New System.Drawing.Point(3, 16)
        Me.tlpFilterPlots.Name = "tlpFilterPlots"
        Me.tlpFilterPlots.RowCount = 2
        Me.tlpFilterPlots.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFilterPlots.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFilterPlots.Size = New System.Drawing.Size(537, 61)
        Me.tlpFilterPlots.TabIndex = 5
        '
        'pnlProjectUnit
        '
        Me.pnlProjectUnit.Controls.Add(Me.cboProjectUnit)
        Me.pnlProjectUnit.Controls.Add(Me.lblProjectUnit)
        Me.pnlProjectUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProjectUnit.Location = New System.Drawing.Point(3, 3)
        Me.pnlProjectUnit.Name = "pnlProjectUnit"
        Me.pnlProjectUnit.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlProjectUnit.Size = New System.Drawing.Size(262, 24)
        Me.pnlProjectUnit.TabIndex = 0
        '
        'cboProjectUnit
        '
        Me.cboProjectUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboProjectUnit.FormattingEnabled = True
        Me.cboProjectUnit.Location = New System.Drawing.Point(97, 2)
        Me.cboProjectUnit.Name = "cboProjectUnit"
        Me.cboProjectUnit.Size = New System.Drawing.Size(148, 21)
        Me.cboProjectUnit.TabIndex = 1
        '
        'lblProjectUnit
        '
        Me.lblProjectUnit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblProjectUnit.Location = New System.Drawing.Point(2, 2)
        Me.lblProjectUnit.Name = "lblProjectUnit"
        Me.lblProjectUnit.Size = New System.Drawing.Size(95, 20)
        Me.lblProjectUnit.TabIndex = 0
        Me.lblProjectUnit.Text = "Project Unit:"
        Me.lblProjectUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlSampleEvents
        '
        Me.pnlSampleEvents.Controls.Add(Me.cboSampleEvents)
        Me.pnlSampleEvents.Controls.Add(Me.lblSampleEvents)
        Me.pnlSampleEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSampleEvents.Location = New System.Drawing.Point(271, 33)
        Me.pnlSampleEvents.Name = "pnlSampleEvents"
        Me.pnlSampleEvents.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlSampleEvents.Size = New System.Drawing.Size(263, 25)
        Me.pnlSampleEvents.TabIndex = 3
        '
        'cboSampleEvents
        '
        Me.cboSampleEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSampleEvents.FormattingEnabled = True
        Me.cboSampleEvents.Location = New System.Drawing.Point(97, 2)
        Me.cboSampleEvents.Name = "cboSampleEvents"
        Me.cboSampleEvents.Size = New System.Drawing.Size(149, 21)
        Me.cboSampleEvents.TabIndex = 1
        '
        'lblSampleEvents
        '
        Me.lblSampleEvents.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSampleEvents.Location = New System.Drawing.Point(2, 2)
        Me.lblSampleEvents.Name = "lblSampleEvents"
        Me.lblSampleEvents.Size = New System.Drawing.Size(95, 21)
        Me.lblSampleEvents.TabIndex = 0
        Me.lblSampleEvents.Text = "Sample Event:"
        Me.lblSampleEvents.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlNameLike
        '
        Me.pnlNameLike.Controls.Add(Me.txtNameLike)
        Me.pnlNameLike.Controls.Add(Me.lblNameLike)
        Me.pnlNameLike.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNameLike.Location = New System.Drawing.Point(3, 33)
        Me.pnlNameLike.Name = "pnlNameLike"
        Me.pnlNameLike.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlNameLike.Size = New System.Drawing.Size(262, 25)
        Me.pnlNameLike.TabIndex = 1
        '
        'txtNameLike
        '
        Me.txtNameLike.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNameLike.Location = New System.Drawing.Point(97, 2)
        Me.txtNameLike.Name = "txtNameLike"
        Me.txtNameLike.Size = New System.Drawing.Size(148, 20)
        Me.txtNameLike.TabIndex = 1
        '
        'lblNameLike
        '
        Me.lblNameLike.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNameLike.Location = New System.Drawing.Point(2, 2)
        Me.lblNameLike.Name = "lblNameLike"
        Me.lblNameLike.Size = New System.Drawing.Size(95, 21)
        Me.lblNameLike.TabIndex = 0
        Me.lblNameLike.Text = "Name Like:"
        Me.lblNameLike.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlMonitoringStatus
        '
        Me.pnlMonitoringStatus.Controls.Add(Me.cboMonitoringStatus)
        Me.pnlMonitoringStatus.Controls.Add(Me.lblMonitoringStatus)
        Me.pnlMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMonitoringStatus.Location = New System.Drawing.Point(271, 3)
        Me.pnlMonitoringStatus.Name = "pnlMonitoringStatus"
        Me.pnlMonitoringStatus.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlMonitoringStatus.Size = New System.Drawing.Size(263, 24)
        Me.pnlMonitoringStatus.TabIndex = 2
        '
        'cboMonitoringStatus
        '
        Me.cboMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboMonitoringStatus.FormattingEnabled = True
        Me.cboMonitoringStatus.Location = New System.Drawing.Point(97, 2)
        Me.cboMonitoringStatus.Name = "cboMonitoringStatus"
        Me.cboMonitoringStatus.Size = New System.Drawing.Size(149, 21)
        Me.cboMonitoringStatus.TabIndex = 1
        '
        'lblMonitoringStatus
        '
        Me.lblMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblMonitoringStatus.Location = New System.Drawing.Point(2, 2)
        Me.lblMonitoringStatus.Name = "lblMonitoringStatus"
        Me.lblMonitoringStatus.Size = New System.Drawing.Size(95, 20)
        Me.lblMonitoringStatus.TabIndex = 0
        Me.lblMonitoringStatus.Text = "Monitoring Status:"
        Me.lblMonitoringStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'splitVerticalAssignPlots
        '
        Me.splitVerticalAssignPlots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitVerticalAssignPlots.Location = New System.Drawing.Point(0, 80)
        Me.splitVerticalAssignPlots.Name = "splitVerticalAssignPlots"
        '
        'splitVerticalAssignPlots.Panel1
        '
        Me.splitVerticalAssignPlots.Panel1.Controls.Add(Me.dtgAvailableMacroPlots)
        Me.splitVerticalAssignPlots.Panel1.Controls.Add(Me.lblAvailableMacroPlots)
        Me.splitVerticalAssignPlots.Panel1.Controls.Add(Me.tlpButtons)
        '
        'splitVerticalAssignPlots.Panel2
        '
        Me.splitVerticalAssignPlots.Panel2.Controls.Add(Me.dtgAssignedMacroPlots)
        Me.splitVerticalAssignPlots.Panel2.Controls.Add(Me.lblAssignedMacroPlots)
        Me.splitVerticalAssignPlots.Size = New System.Drawing.Size(543, 504)
        Me.splitVerticalAssignPlots.SplitterDistance = 290
        Me.splitVerticalAssignPlots.TabIndex = 1
        '
        'dtgAvailableMacroPlots
        '
        Me.dtgAvailableMacroPlots.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAvailableMacroPlots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgAvailableMacroPlots.Location = New System.Drawing.Point(0, 23)
        Me.dtgAvailableMacroPlots.Name = "dtgAvailableMacroPlots"
        Me.dtgAvailableMacroPlots.Size = New System.Drawing.Size(240, 481)
        Me.dtgAvailableMacroPlots.TabIndex = 2
        '
        'lblAvailableMacroPlots
        '
        Me.lblAvailableMacroPlots.BackColor = System.Drawing.SystemColors.Window
        Me.lblAvailableMacroPlots.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAvailableMacroPlots.Location = New System.Drawing.Point(0, 0)
        Me.lblAvailableMacroPlots.Name = "lblAvailableMacroPlots"
        Me.lblAvailableMacroPlots.Size = New System.Drawing.Size(240, 23)
        Me.lblAvailableMacroPlots.TabIndex = 1
        Me.lblAvailableMacroPlots.Text = "Available Macro Plots"
        Me.lblAvailableMacroPlots.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpButtons
        '
        Me.tlpButtons.ColumnCount = 1
        Me.tlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpButtons.Controls.Add(Me.btnRemoveSelectedMacroPlots, 0, 3)
        Me.tlpButtons.Controls.Add(Me.btnRemoveAllMacroPlots, 0, 2)
        Me.tlpButtons.Controls.Add(Me.btnAssignAllMacroPlots, 0, 1)
        Me.tlpButtons.Controls.Add(Me.btnAssignSelectedMacroPlots, 0, 0)
        Me.tlpButtons.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlpButtons.Location = New System.Drawing.Point(240, 0)
        Me.tlpButtons.Name = "tlpButtons"
        Me.tlpButtons.RowCount = 4
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.38095!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.61905!))
        Me.tlpButtons.Size = New System.Drawing.Size(50, 504)
        Me.tlpButtons.TabIndex = 0
        '
        'btnRemoveSelectedMacroPlots
        '
        Me.btnRemoveSelectedMacroPlots.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnRemoveSelectedMacroPlots.Location = New System.Drawing.Point(3, 314)
        Me.btnRemoveSelectedMacroPlots.Name = "btnRemoveSelectedMacroPlots"
        Me.btnRemoveSelectedMacroPlots.Size = New System.Drawing.Size(44, 45)
        Me.btnRemoveSelectedMacroPlots.TabIndex = 5
        Me.btnRemoveSelectedMacroPlots.Text = "<"
        Me.btnRemoveSelectedMacroPlots.UseVisualStyleBackColor = True
        '
        'btnRemoveAllMacroPlots
        '
        Me.btnRemoveAllMacroPlots.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnRemoveAllMacroPlots.Location = New System.Drawing.Point(3, 264)
        Me.btnRemoveAllMacroPlots.Name = "btnRemoveAllMacroPlots"
        Me.btnRemoveAllMacroPlots.Size = New System.Drawing.Size(44, 44)
        Me.btnRemoveAllMacroPlots.TabIndex = 4
        Me.btnRemoveAllMacroPlots.Text = "< <"
        Me.btnRemoveAllMacroPlots.UseVisualStyleBackColor = True
        '
        'btnAssignAllMacroPlots
        '
        Me.btnAssignAllMacroPlots.Location = New System.Drawing.Point(3, 214)
        Me.btnAssignAllMacroPlots.Name = "btnAssignAllMacroPlots"
        Me.btnAssignAllMacroPlots.Size = New System.Drawing.Size(42, 44)
        Me.btnAssignAllMacroPlots.TabIndex = 3
        Me.btnAssignAllMacroPlots.Text = "> >"
        Me.btnAssignAllMacroPlots.UseVisualStyleBackColor = True
        '
        'btnAssignSelectedMacroPlots
        '
        Me.btnAssignSelectedMacroPlots.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnAssignSelectedMacroPlots.Location = New System.Drawing.Point(3, 163)
        Me.btnAssignSelectedMacroPlots.Name = "btnAssignSelectedMacroPlots"
        Me.btnAssignSelectedMacroPlots.Size = New System.Drawing.Size(44, 45)
        Me.btnAssignSelectedMacroPlots.TabIndex = 2
        Me.btnAssignSelectedMacroPlots.Text = ">"
        Me.btnAssignSelectedMacroPlots.UseVisualStyleBackColor = True
        '
        'dtgAssignedMacroPlots
        '
        Me.dtgAssignedMacroPlots.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAssignedMacroPlots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgAssignedMacroPlots.Location = New System.Drawing.Point(0, 23)
        Me.dtgAssignedMacroPlots.Name = "dtgAssignedMacroPlots"
        Me.dtgAssignedMacroPlots.Size = New System.Drawing.Size(249, 481)
        Me.dtgAssignedMacroPlots.TabIndex = 2
        '
        'lblAssignedMacroPlots
        '
        Me.lblAssignedMacroPlots.BackColor = System.Drawing.SystemColors.Window
        Me.lblAssignedMacroPlots.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAssignedMacroPlots.Location = New System.Drawing.Point(0, 0)
        Me.lblAssignedMacroPlots.Name = "lblAssignedMacroPlots"
        Me.lblAssignedMacroPlots.Size = New System.Drawing.Size(249, 23)
        Me.lblAssignedMacroPlots.TabIndex = 1
        Me.lblAssignedMacroPlots.Text = "Assigned Macro Plots"
        Me.lblAssignedMacroPlots.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MacroPlotPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitVerticalAssignPlots)
        Me.Controls.Add(Me.gbxFilterPlots)
        Me.Name = "MacroPlotPicker"
        Me.Size = New System.Drawing.Size(543, 584)
        Me.gbxFilterPlots.ResumeLayout(False)
        Me.tlpFilterPlots.ResumeLayout(False)
        Me.pnlProjectUnit.ResumeLayout(False)
        Me.pnlSampleEvents.ResumeLayout(False)
        Me.pnlNameLike.ResumeLayout(False)
        Me.pnlNameLike.PerformLayout()
        Me.pnlMonitoringStatus.ResumeLayout(False)
        Me.splitVerticalAssignPlots.Panel1.ResumeLayout(False)
        Me.splitVerticalAssignPlots.Panel2.ResumeLayout(False)
        Me.splitVerticalAssignPlots.ResumeLayout(False)
        CType(Me.dtgAvailableMacroPlots, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpButtons.ResumeLayout(False)
        CType(Me.dtgAssignedMacroPlots, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxFilterPlots As System.Windows.Forms.GroupBox
    Friend WithEvents splitVerticalAssignPlots As System.Windows.Forms.SplitContainer
    Friend WithEvents tlpButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAssignSelectedMacroPlots As System.Windows.Forms.Button
    Friend WithEvents btnAssignAllMacroPlots As System.Windows.Forms.Button
    Friend WithEvents lblAvailableMacroPlots As System.Windows.Forms.Label
    Friend WithEvents btnRemoveSelectedMacroPlots As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAllMacroPlots As System.Windows.Forms.Button
    Friend WithEvents lblAssignedMacroPlots As System.Windows.Forms.Label
    Friend WithEvents dtgAvailableMacroPlots As System.Windows.Forms.DataGridView
    Friend WithEvents dtgAssignedMacroPlots As System.Windows.Forms.DataGridView
    Friend WithEvents pnlNameLike As System.Windows.Forms.Panel
    Friend WithEvents txtNameLike As System.Windows.Forms.TextBox
    Friend WithEvents lblNameLike As System.Windows.Forms.Label
    Friend WithEvents pnlSampleEvents As System.Windows.Forms.Panel
    Friend WithEvents cboSampleEvents As System.Windows.Forms.ComboBox
    Friend WithEvents lblSampleEvents As System.Windows.Forms.Label
    Friend WithEvents pnlMonitoringStatus As System.Windows.Forms.Panel
    Friend WithEvents cboMonitoringStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonitoringStatus As System.Windows.Forms.Label
    Friend WithEvents pnlProjectUnit As System.Windows.Forms.Panel
    Friend WithEvents cboProjectUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblProjectUnit As System.Windows.Forms.Label
    Friend WithEvents tlpFilterPlots As System.Windows.Forms.TableLayoutPanel

End Class
End Namespace
