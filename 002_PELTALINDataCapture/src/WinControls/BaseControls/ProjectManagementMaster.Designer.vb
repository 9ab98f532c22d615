Namespace WinControls.BaseControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectManagementMaster
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseMasterPane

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectManagementMaster))
        Me.mndNew = New TD.SandBar.DropDownMenuItem()
        Me.mnbChangeMonitoringStatusExpandable = New TD.SandBar.MenuButtonItem()
        Me.mnbBatchMacroPlot = New TD.SandBar.MenuButtonItem()
        Me.mnbNewProjectUnit = New TD.SandBar.MenuButtonItem()
        Me.mnbNewMacroPlot = New TD.SandBar.MenuButtonItem()
        Me.mnbNewSampleEvent = New TD.SandBar.MenuButtonItem()
        Me.mnbImportProjectUnits = New TD.SandBar.MenuButtonItem()
        Me.mnbImportMacroPlots = New TD.SandBar.MenuButtonItem()
        Me.mndShow = New TD.SandBar.DropDownMenuItem()
        Me.mnbSampleEventDate = New TD.SandBar.MenuButtonItem()
        Me.mnbSampleEventMonitoringStatus = New TD.SandBar.MenuButtonItem()
        Me.mnbBoth = New TD.SandBar.MenuButtonItem()
        Me.mnbShowUnassignedMonitoringStatuses = New TD.SandBar.MenuButtonItem()
        Me.mnbShowAllMonitoringStatuses = New TD.SandBar.MenuButtonItem()
        Me.mnbSavedQueriesFolder = New TD.SandBar.MenuButtonItem()
        Me.trvProjectNavigation = New PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView()
        Me.imgProjectElements = New System.Windows.Forms.ImageList(Me.components)
        Me.trvAllPlots = New PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView()
        Me.tbcProjectUnitPlot = New System.Windows.Forms.TabControl()
        Me.tabProjectUnits = New System.Windows.Forms.TabPage()
        Me.tabPlots = New System.Windows.Forms.TabPage()
        Me.mndUtilities = New TD.SandBar.DropDownMenuItem()
        Me.mnbImportProtocols = New TD.SandBar.MenuButtonItem()
        Me.mnbExportProjectUnits = New TD.SandBar.MenuButtonItem()
        Me.mnbMacroplotReport = New TD.SandBar.MenuButtonItem()
        Me.mnbPlotReport = New TD.SandBar.MenuButtonItem()
        Me.mnbProjectUnitAssignmentReport = New TD.SandBar.MenuButtonItem()
        Me.mnbChangeMonitoringStatus = New TD.SandBar.MenuButtonItem()
        Me.mnbExportSampleEventsCSV = New TD.SandBar.MenuButtonItem()
        Me.pnlBase.SuspendLayout()
        Me.tbcProjectUnitPlot.SuspendLayout()
        Me.tabProjectUnits.SuspendLayout()
        Me.tabPlots.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbrMaster
        '
        Me.tbrMaster.ImageList = Me.imgProjectElements
        Me.tbrMaster.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mndNew, Me.mndUtilities, Me.mndShow})
        Me.tbrMaster.Size = New System.Drawing.Size(293, 21)
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.tbcProjectUnitPlot)
        Me.pnlBase.Location = New System.Drawing.Point(0, 21)
        Me.pnlBase.Size = New System.Drawing.Size(293, 266)
        '
        'mndNew
        '
        Me.mndNew.BeginGroup = True
        Me.mndNew.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbBatchMacroPlot, Me.mnbNewProjectUnit, Me.mnbNewMacroPlot, Me.mnbNewSampleEvent, Me.mnbChangeMonitoringStatusExpandable})
        Me.mndNew.Text = "New"
        '
        'mnbChangeMonitoringStatusExpandable
        '
        Me.mnbChangeMonitoringStatusExpandable.BeginGroup = True
        Me.mnbChangeMonitoringStatusExpandable.Text = "Change Monitoring Status"
        '
        'mnbBatchMacroPlot
        '
        Me.mnbBatchMacroPlot.ImageIndex = 3
        Me.mnbBatchMacroPlot.Text = "Batch Macro Plot"
        '
        'mnbNewProjectUnit
        '
        Me.mnbNewProjectUnit.ImageIndex = 0
        Me.mnbNewProjectUnit.Text = "Project Unit"
        '
        'mnbNewMacroPlot
        '
        Me.mnbNewMacroPlot.ImageIndex = 1
        Me.mnbNewMacroPlot.Text = "Macro Plot"
        '
        'mnbNewSampleEvent
        '
        Me.mnbNewSampleEvent.ImageIndex = 2
        Me.mnbNewSampleEvent.Text = "Sample Event"
        '
        'mnbImportProjectUnits
        '
        Me.mnbImportProjectUnits.ImageIndex = 0
        Me.mnbImportProjectUnits.Text = "Import Project Units/Macro Plots"
        '
        'mnbImportMacroPlots
        '
        Me.mnbImportMacroPlots.ImageIndex = 1
        Me.mnbImportMacroPlots.Text = "Import Macro Plot(s)"
        '
        'mndShow
        '
        Me.mndShow.BeginGroup = True
        Me.mndShow.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSampleEventDate, Me.mnbSampleEventMonitoringStatus, Me.mnbBoth, Me.mnbShowUnassignedMonitoringStatuses, Me.mnbShowAllMonitoringStatuses})
        Me.mndShow.Text = "Show"
        '
        'mnbSampleEventDate
        '
        Me.mnbSampleEventDate.Text = "Sample Event Date"
        '
        'mnbSampleEventMonitoringStatus
        '
        Me.mnbSampleEventMonitoringStatus.Text = "Sample Event Monitoring Status"
        '
        'mnbBoth
        '
        Me.mnbBoth.Text = "Both (Date and Monitoring Status)"
        '
        'mnbShowUnassignedMonitoringStatuses
        '
        Me.mnbShowUnassignedMonitoringStatuses.BeginGroup = True
        Me.mnbShowUnassignedMonitoringStatuses.Text = "Show Only Unassigned Monitoring Statuses"
        '
        'mnbShowAllMonitoringStatuses
        '
        Me.mnbShowAllMonitoringStatuses.Text = "Show All Monitoring Statuses"
        '
        'mnbSavedQueriesFolder
        '
        Me.mnbSavedQueriesFolder.BeginGroup = True
        Me.mnbSavedQueriesFolder.ImageIndex = 0
        Me.mnbSavedQueriesFolder.Text = "Set Saved Queries Folder"
        '
        'trvProjectNavigation
        '
        Me.trvProjectNavigation.DataSource = Nothing
        Me.trvProjectNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvProjectNavigation.FullRowSelect = True
        Me.trvProjectNavigation.HideSelection = False
        Me.trvProjectNavigation.ImageIndex = 0
        Me.trvProjectNavigation.ImageList = Me.imgProjectElements
        Me.trvProjectNavigation.Location = New System.Drawing.Point(3, 3)
        Me.trvProjectNavigation.Name = "trvProjectNavigation"
        Me.trvProjectNavigation.SelectedDataRowNode = Nothing
        Me.trvProjectNavigation.SelectedImageIndex = 0
        Me.trvProjectNavigation.Size = New System.Drawing.Size(279, 234)
        Me.trvProjectNavigation.TabIndex = 0
        '
        'imgProjectElements
        '
        Me.imgProjectElements.ImageStream = CType(resources.GetObject("imgProjectElements.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgProjectElements.TransparentColor = System.Drawing.Color.Transparent
        Me.imgProjectElements.Images.SetKeyName(0, "ProjectUnit.gif")
        Me.imgProjectElements.Images.SetKeyName(1, "Macroplot.gif")
        Me.imgProjectElements.Images.SetKeyName(2, "SampleEvent.gif")
        Me.imgProjectElements.Images.SetKeyName(3, "MacroplotMedMulti.gif")
        '
        'trvAllPlots
        '
        Me.trvAllPlots.DataSource = Nothing
        Me.trvAllPlots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvAllPlots.FullRowSelect = True
        Me.trvAllPlots.HideSelection = False
        Me.trvAllPlots.ImageIndex = 0
        Me.trvAllPlots.ImageList = Me.imgProjectElements
        Me.trvAllPlots.Location = New System.Drawing.Point(3, 3)
        Me.trvAllPlots.Name = "trvAllPlots"
        Me.trvAllPlots.SelectedDataRowNode = Nothing
        Me.trvAllPlots.SelectedImageIndex = 0
        Me.trvAllPlots.Size = New System.Drawing.Size(136, 79)
        Me.trvAllPlots.TabIndex = 1
        '
        'tbcProjectUnitPlot
        '
        Me.tbcProjectUnitPlot.Controls.Add(Me.tabProjectUnits)
        Me.tbcProjectUnitPlot.Controls.Add(Me.tabPlots)
        Me.tbcProjectUnitPlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcProjectUnitPlot.Location = New System.Drawing.Point(0, 0)
        Me.tbcProjectUnitPlot.Multiline = True
        Me.tbcProjectUnitPlot.Name = "tbcProjectUnitPlot"
        Me.tbcProjectUnitPlot.SelectedIndex = 0
        Me.tbcProjectUnitPlot.Size = New System.Drawing.Size(293, 266)
        Me.tbcProjectUnitPlot.TabIndex = 3
        '
        'tabProjectUnits
        '
        Me.tabProjectUnits.Controls.Add(Me.trvProjectNavigation)
        Me.tabProjectUnits.Location = New System.Drawing.Point(4, 22)
        Me.tabProjectUnits.Name = "tabProjectUnits"
        Me.tabProjectUnits.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProjectUnits.Size = New System.Drawing.Size(285, 240)
        Me.tabProjectUnits.TabIndex = 0
        Me.tabProjectUnits.Text = "All Project Units"
        Me.tabProjectUnits.UseVisualStyleBackColor = True
        '
        'tabPlots
        '
        Me.tabPlots.Controls.Add(Me.trvAllPlots)
        Me.tabPlots.Location = New System.Drawing.Point(4, 40)
        Me.tabPlots.Name = "tabPlots"
        Me.tabPlots.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPlots.Size = New System.Drawing.Size(142, 85)
        Me.tabPlots.TabIndex = 1
        Me.tabPlots.Text = "All Macro Plots"
        Me.tabPlots.UseVisualStyleBackColor = True
        '
        'mndUtilities
        '
        Me.mndUtilities.BeginGroup = True
        Me.mndUtilities.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbImportProtocols, Me.mnbImportProjectUnits, Me.mnbExportProjectUnits, Me.mnbImportMacroPlots, Me.mnbMacroplotReport, Me.mnbPlotReport, Me.mnbProjectUnitAssignmentReport, Me.mnbChangeMonitoringStatus, Me.mnbExportSampleEventsCSV, Me.mnbSavedQueriesFolder})
        Me.mndUtilities.Text = "Utilities"
        '
        'mnbImportProtocols
        '
        Me.mnbImportProtocols.ImageIndex = 0
        Me.mnbImportProtocols.BeginGroup = True
        Me.mnbImportProtocols.Text = "Import Protocols"
        '
        'mnbExportProjectUnits
        '
        Me.mnbExportProjectUnits.ImageIndex = 0
        Me.mnbExportProjectUnits.Text = "Export Project Units/Macro Plots"
        '
        'mnbMacroplotReport
        '
        Me.mnbMacroplotReport.ImageIndex = 0
        Me.mnbMacroplotReport.BeginGroup = True
        Me.mnbMacroplotReport.Text = "Macroplot Report"
        '
        'mnbPlotReport
        '
        Me.mnbPlotReport.ImageIndex = 0
        Me.mnbPlotReport.Text = "Sample Event Report"
        '
        'mnbProjectUnitAssignmentReport
        '
        Me.mnbProjectUnitAssignmentReport.ImageIndex = 0
        Me.mnbProjectUnitAssignmentReport.Text = "Project Unit Assignment Report"
        '
        'mnbChangeMonitoringStatus
        '
        Me.mnbChangeMonitoringStatus.Enabled = False
        Me.mnbChangeMonitoringStatus.BeginGroup = True
        Me.mnbChangeMonitoringStatus.Text = "Change Monitoring Statuses"
        '
        'mnbExportSampleEventsCSV
        '
        Me.mnbExportSampleEventsCSV.BeginGroup = True
        Me.mnbExportSampleEventsCSV.Text = "Export Sample Events to CSV"
        '
        'ProjectManagementMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "ProjectManagementMaster"
        Me.Size = New System.Drawing.Size(293, 287)
        Me.pnlBase.ResumeLayout(False)
        Me.tbcProjectUnitPlot.ResumeLayout(False)
        Me.tabProjectUnits.ResumeLayout(False)
        Me.tabPlots.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mndNew As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbChangeMonitoringStatusExpandable As TD.SandBar.MenuButtonItem
    Friend WithEvents mndShow As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbSampleEventDate As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbSampleEventMonitoringStatus As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbBoth As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbShowUnassignedMonitoringStatuses As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbShowAllMonitoringStatuses As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbSavedQueriesFolder As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbNewProjectUnit As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbNewMacroPlot As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbNewSampleEvent As TD.SandBar.MenuButtonItem
    Friend WithEvents trvProjectNavigation As PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
    Friend WithEvents imgProjectElements As System.Windows.Forms.ImageList
    Friend WithEvents trvAllPlots As PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
    Friend WithEvents tbcProjectUnitPlot As System.Windows.Forms.TabControl
    Friend WithEvents tabProjectUnits As System.Windows.Forms.TabPage
    Friend WithEvents tabPlots As System.Windows.Forms.TabPage
    Friend WithEvents mnbBatchMacroPlot As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbImportMacroPlots As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbImportProjectUnits As TD.SandBar.MenuButtonItem
    Friend WithEvents mndUtilities As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbExportProjectUnits As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbImportProtocols As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbPlotReport As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbChangeMonitoringStatus As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbExportSampleEventsCSV As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbMacroplotReport As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbProjectUnitAssignmentReport As TD.SandBar.MenuButtonItem
End Class
End Namespace
