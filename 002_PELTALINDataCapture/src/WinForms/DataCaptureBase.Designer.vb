Namespace WinForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataCaptureBase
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
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpenDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBackupDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteUsers = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuErrorLog = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDebugWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.spcMain = New System.Windows.Forms.SplitContainer
        Me.mainNavigationbar = New System.Windows.Forms.TabControl
        Me.nvpProjectManagement = New System.Windows.Forms.TabPage
        Me.nvpDataCapture = New System.Windows.Forms.TabPage
        Me.nvpFieldCoordination = New System.Windows.Forms.TabPage
        Me.nvpQuerying = New System.Windows.Forms.TabPage
        Me.nvpAnalysis = New System.Windows.Forms.TabPage
        Me.nvpSpeciesManagement = New System.Windows.Forms.TabPage
        Me.nvpToolbox = New System.Windows.Forms.TabPage
        Me.hdcDetail = New TD.Eyefinder.HeaderControl
        Me.mnuMain.SuspendLayout()
        Me.spcMain.Panel1.SuspendLayout()
        Me.spcMain.Panel2.SuspendLayout()
        Me.spcMain.SuspendLayout()
        Me.mainNavigationbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1016, 24)
        Me.mnuMain.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpenDatabase, Me.mnuBackupDatabase, Me.mnuDeleteUsers, Me.mnuErrorLog, Me.mnuDebugWindow, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuOpenDatabase
        '
        Me.mnuOpenDatabase.Name = "mnuOpenDatabase"
        Me.mnuOpenDatabase.Text = "&Open Project Database..."
        '
        'mnuBackupDatabase
        '
        Me.mnuBackupDatabase.Name = "mnuBackupDatabase"
        Me.mnuBackupDatabase.Text = "&Back Up Database..."
        '
        'mnuDeleteUsers
        '
        Me.mnuDeleteUsers.Name = "mnuDeleteUsers"
        Me.mnuDeleteUsers.Text = "&Delete Database Users..."
        '
        'mnuErrorLog
        '
        Me.mnuErrorLog.Name = "mnuErrorLog"
        Me.mnuErrorLog.Text = "View &Error Log"
        '
        'mnuDebugWindow
        '
        Me.mnuDebugWindow.Name = "mnuDebugWindow"
        Me.mnuDebugWindow.Text = "Debug &Window"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "&About PELTALIN"
        '
        'spcMain
        '
        Me.spcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcMain.Location = New System.Drawing.Point(0, 24)
        Me.spcMain.Name = "spcMain"
        '
        'spcMain.Panel1
        '
        Me.spcMain.Panel1.Controls.Add(Me.mainNavigationbar)
        '
        'spcMain.Panel2
        '
        Me.spcMain.Panel2.Controls.Add(Me.hdcDetail)
        Me.spcMain.Size = New System.Drawing.Size(1016, 690)
        Me.spcMain.SplitterDistance = 310
        Me.spcMain.TabIndex = 1
        '
        'mainNavigationbar
        '
        Me.mainNavigationbar.Controls.Add(Me.nvpProjectManagement)
        Me.mainNavigationbar.Controls.Add(Me.nvpDataCapture)
        Me.mainNavigationbar.Controls.Add(Me.nvpFieldCoordination)
        Me.mainNavigationbar.Controls.Add(Me.nvpQuerying)
        Me.mainNavigationbar.Controls.Add(Me.nvpAnalysis)
        Me.mainNavigationbar.Controls.Add(Me.nvpSpeciesManagement)
        Me.mainNavigationbar.Controls.Add(Me.nvpToolbox)
        Me.mainNavigationbar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainNavigationbar.Multiline = True
        Me.mainNavigationbar.Name = "mainNavigationbar"
        Me.mainNavigationbar.SelectedIndex = 0
        Me.mainNavigationbar.TabIndex = 0
        '
        'nvpProjectManagement
        '
        Me.nvpProjectManagement.Name = "nvpProjectManagement"
        Me.nvpProjectManagement.Text = "Project Management"
        '
        'nvpDataCapture
        '
        Me.nvpDataCapture.Name = "nvpDataCapture"
        Me.nvpDataCapture.Text = "Data Entry"
        '
        'nvpFieldCoordination
        '
        Me.nvpFieldCoordination.Name = "nvpFieldCoordination"
        Me.nvpFieldCoordination.Text = "Field Coordination"
        '
        'nvpQuerying
        '
        Me.nvpQuerying.Name = "nvpQuerying"
        Me.nvpQuerying.Text = "Query"
        '
        'nvpAnalysis
        '
        Me.nvpAnalysis.Name = "nvpAnalysis"
        Me.nvpAnalysis.Text = "Reports and Analysis"
        '
        'nvpSpeciesManagement
        '
        Me.nvpSpeciesManagement.Name = "nvpSpeciesManagement"
        Me.nvpSpeciesManagement.Text = "Species Management"
        '
        'nvpToolbox
        '
        Me.nvpToolbox.Name = "nvpToolbox"
        Me.nvpToolbox.Text = "Toolbox"
        '
        'hdcDetail
        '
        Me.hdcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcDetail.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcDetail.Name = "hdcDetail"
        Me.hdcDetail.TabIndex = 0
        Me.hdcDetail.Text = "Project Management"
        '
        'DataCaptureBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 714)
        Me.Controls.Add(Me.spcMain)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "DataCaptureBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PELTALIN"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.spcMain.Panel1.ResumeLayout(False)
        Me.spcMain.Panel2.ResumeLayout(False)
        Me.spcMain.ResumeLayout(False)
        Me.mainNavigationbar.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBackupDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteUsers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuErrorLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebugWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents spcMain As System.Windows.Forms.SplitContainer
    Friend WithEvents mainNavigationbar As System.Windows.Forms.TabControl
    Friend WithEvents nvpProjectManagement As System.Windows.Forms.TabPage
    Friend WithEvents nvpDataCapture As System.Windows.Forms.TabPage
    Friend WithEvents nvpFieldCoordination As System.Windows.Forms.TabPage
    Friend WithEvents nvpQuerying As System.Windows.Forms.TabPage
    Friend WithEvents nvpAnalysis As System.Windows.Forms.TabPage
    Friend WithEvents nvpSpeciesManagement As System.Windows.Forms.TabPage
    Friend WithEvents nvpToolbox As System.Windows.Forms.TabPage
    Friend WithEvents hdcDetail As TD.Eyefinder.HeaderControl
    Friend uctProjectManagementMaster As WinControls.BaseControls.ProjectManagementMaster
    Friend uctProjectManagementDetail As WinControls.BaseControls.ProjectManagementDetail
    Friend uctDataCaptureMaster As WinControls.BaseControls.DataCaptureMaster
    Friend uctDataCaptureDetail As WinControls.BaseControls.DataCaptureDetail
    Friend uctFieldCoordinationMaster As WinControls.BaseControls.FieldCoordinationMaster
    Friend uctFieldCoordinationDetail As WinControls.BaseControls.FieldCoordinationDetail
    Friend uctQueryingMaster As WinControls.BaseControls.QueryingMaster
    Friend uctQueryingDetail As WinControls.BaseControls.QueryingDetail
    Friend uctAnalysisMaster As WinControls.BaseControls.AnalysisMaster
    Friend uctAnalysisDetail As WinControls.BaseControls.AnalysisDetail
    Friend uctSpeciesManagementMaster As WinControls.BaseControls.SpeciesManagementMaster
    Friend uctSpeciesManagementDetail As WinControls.BaseControls.SpeciesManagementDetail
    Friend uctToolboxMaster As WinControls.BaseControls.ToolboxMaster
    Friend uctToolboxDetail As WinControls.BaseControls.ToolboxDetail
End Class
End Namespace
