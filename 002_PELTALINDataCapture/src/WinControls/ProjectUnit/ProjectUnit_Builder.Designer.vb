Namespace WinControls.ProjectUnit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectUnit_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectUnit_Builder))
        Me.tabcProjectUnit = New System.Windows.Forms.TabControl
        Me.tabObjective = New System.Windows.Forms.TabPage
        Me.txtObjective = New System.Windows.Forms.TextBox
        Me.tabDescription = New System.Windows.Forms.TabPage
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.tabComment = New System.Windows.Forms.TabPage
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.tabCreateCode = New System.Windows.Forms.TabPage
        Me.txtCreateCode = New System.Windows.Forms.TextBox
        Me.lblCreateCode = New System.Windows.Forms.Label
        Me.tabMacroPlots = New System.Windows.Forms.TabPage
        Me.lstvMacroplots = New System.Windows.Forms.ListView
        Me.colhMacroplotName = New System.Windows.Forms.ColumnHeader
        Me.colhMacroplotType = New System.Windows.Forms.ColumnHeader
        Me.colhMacroplotPurpose = New System.Windows.Forms.ColumnHeader
        Me.tbrMacroPlots = New TD.SandBar.ToolBar
        Me.mnbChoosePlots = New TD.SandBar.ButtonItem
        Me.tabMonitoringStatus = New System.Windows.Forms.TabPage
        Me.lstvMonitoringStatus = New System.Windows.Forms.ListView
        Me.colhMonitoringStatus_Name = New System.Windows.Forms.ColumnHeader
        Me.colhMonitoringStatus_Order = New System.Windows.Forms.ColumnHeader
        Me.colhMonitoringStatus_Comment = New System.Windows.Forms.ColumnHeader
        Me.tbrMonitoringStatus = New TD.SandBar.ToolBar
        Me.mnbMonitoringStatus_Add = New TD.SandBar.ButtonItem
        Me.mnbMonitoringStatus_Edit = New TD.SandBar.ButtonItem
        Me.mnbMonitoringStatus_Delete = New TD.SandBar.ButtonItem
        Me.mnbMonitoringStatus_MoveUp = New TD.SandBar.ButtonItem
        Me.mnbMonitoringStatus_MoveDown = New TD.SandBar.ButtonItem
        Me.ctmMonitoringStatus = New TD.SandBar.ContextMenuBarItem
        Me.cmbMonitoringStatus_Add = New TD.SandBar.MenuButtonItem
        Me.cmbMonitoringStatus_Edit = New TD.SandBar.MenuButtonItem
        Me.cmbMonitoringStatus_Delete = New TD.SandBar.MenuButtonItem
        Me.cmbMonitoringStatus_MoveUp = New TD.SandBar.MenuButtonItem
        Me.cmbMonitoringStatus_MoveDown = New TD.SandBar.MenuButtonItem
        Me.tabCandidatePlots = New System.Windows.Forms.TabPage
        Me.lstvCandidatePlots = New System.Windows.Forms.ListView
        Me.clmnName = New System.Windows.Forms.ColumnHeader
        Me.clmnCreateDate = New System.Windows.Forms.ColumnHeader
        Me.clmnUTM_X = New System.Windows.Forms.ColumnHeader
        Me.clmnUTM_Y = New System.Windows.Forms.ColumnHeader
        Me.clmnUTM_Zone = New System.Windows.Forms.ColumnHeader
        Me.clmnDNBR_Point = New System.Windows.Forms.ColumnHeader
        Me.clmnDNBR_Mean = New System.Windows.Forms.ColumnHeader
        Me.clmnDNBR_Min = New System.Windows.Forms.ColumnHeader
        Me.clmnDNBR_Max = New System.Windows.Forms.ColumnHeader
        Me.clmnComment = New System.Windows.Forms.ColumnHeader
        Me.clmnAccepted = New System.Windows.Forms.ColumnHeader
        Me.clmnRejected = New System.Windows.Forms.ColumnHeader
        Me.clmnRejectedWhy = New System.Windows.Forms.ColumnHeader
        Me.clmnUV1 = New System.Windows.Forms.ColumnHeader
        Me.clmnUV2 = New System.Windows.Forms.ColumnHeader
        Me.clmnUV3 = New System.Windows.Forms.ColumnHeader
        Me.tbrCandidatePlot = New TD.SandBar.ToolBar
        Me.mnbCandidatePlot_Add = New TD.SandBar.ButtonItem
        Me.mnbCandidatePlot_Edit = New TD.SandBar.ButtonItem
        Me.mnbCandidatePlot_Delete = New TD.SandBar.ButtonItem
        Me.mnbCandidatePlot_Promote = New TD.SandBar.ButtonItem
        Me.mnbCandidatePlot_Reject = New TD.SandBar.ButtonItem
        Me.tabMetadata = New System.Windows.Forms.TabPage
        Me.lstMetadata = New System.Windows.Forms.ListView
        Me.colhDate = New System.Windows.Forms.ColumnHeader
        Me.colhName = New System.Windows.Forms.ColumnHeader
        Me.tbrMetadata = New TD.SandBar.ToolBar
        Me.mnbMetadata_New = New TD.SandBar.ButtonItem
        Me.mnbMetadata_Edit = New TD.SandBar.ButtonItem
        Me.TabImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ProjectUnitErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.hdcProperties = New TD.Eyefinder.HeaderControl
        Me.pnlProperties = New System.Windows.Forms.Panel
        Me.gbxUserVariables = New System.Windows.Forms.GroupBox
        Me.pnlUV3 = New System.Windows.Forms.Panel
        Me.txtUV3 = New System.Windows.Forms.TextBox
        Me.lblUV3 = New System.Windows.Forms.Label
        Me.pnlUV2 = New System.Windows.Forms.Panel
        Me.txtUV2 = New System.Windows.Forms.TextBox
        Me.lblUV2 = New System.Windows.Forms.Label
        Me.pnlUV1 = New System.Windows.Forms.Panel
        Me.txtUV1 = New System.Windows.Forms.TextBox
        Me.lblUV1 = New System.Windows.Forms.Label
        Me.pnlArea = New System.Windows.Forms.Panel
        Me.txtArea = New System.Windows.Forms.TextBox
        Me.lblAreaUnits = New System.Windows.Forms.Label
        Me.cboAreaUnits = New System.Windows.Forms.ComboBox
        Me.lblArea = New System.Windows.Forms.Label
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.txtGrid = New System.Windows.Forms.TextBox
        Me.lblGrid = New System.Windows.Forms.Label
        Me.pnlAgency = New System.Windows.Forms.Panel
        Me.txtAgency = New System.Windows.Forms.TextBox
        Me.lblAgency = New System.Windows.Forms.Label
        Me.hdcIdentity = New TD.Eyefinder.HeaderControl
        Me.pnlDateIn = New System.Windows.Forms.Panel
        Me.dtpDateIn = New System.Windows.Forms.DateTimePicker
        Me.lblDateIn = New System.Windows.Forms.Label
        Me.pnlName = New System.Windows.Forms.Panel
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ProjectUnitBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MacroPlotBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MonitoringStatusBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CandidatePlotBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tabcProjectUnit.SuspendLayout()
        Me.tabObjective.SuspendLayout()
        Me.tabDescription.SuspendLayout()
        Me.tabComment.SuspendLayout()
        Me.tabCreateCode.SuspendLayout()
        Me.tabMacroPlots.SuspendLayout()
        Me.tabMonitoringStatus.SuspendLayout()
        Me.tabCandidatePlots.SuspendLayout()
        Me.tabMetadata.SuspendLayout()
        CType(Me.ProjectUnitErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hdcProperties.SuspendLayout()
        Me.pnlProperties.SuspendLayout()
        Me.gbxUserVariables.SuspendLayout()
        Me.pnlUV3.SuspendLayout()
        Me.pnlUV2.SuspendLayout()
        Me.pnlUV1.SuspendLayout()
        Me.pnlArea.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        Me.pnlAgency.SuspendLayout()
        Me.hdcIdentity.SuspendLayout()
        Me.pnlDateIn.SuspendLayout()
        Me.pnlName.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectUnitBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MacroPlotBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonitoringStatusBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CandidatePlotBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabcProjectUnit
        '
        Me.tabcProjectUnit.Controls.Add(Me.tabObjective)
        Me.tabcProjectUnit.Controls.Add(Me.tabDescription)
        Me.tabcProjectUnit.Controls.Add(Me.tabComment)
        Me.tabcProjectUnit.Controls.Add(Me.tabMacroPlots)
        Me.tabcProjectUnit.Controls.Add(Me.tabMonitoringStatus)
        Me.tabcProjectUnit.Controls.Add(Me.tabCandidatePlots)
        Me.tabcProjectUnit.Controls.Add(Me.tabMetadata)
        Me.tabcProjectUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabcProjectUnit.ImageList = Me.TabImageList
        Me.tabcProjectUnit.ItemSize = New System.Drawing.Size(130, 20)
        Me.tabcProjectUnit.Location = New System.Drawing.Point(4, 167)
        Me.tabcProjectUnit.Multiline = True
        Me.tabcProjectUnit.Name = "tabcProjectUnit"
        Me.tabcProjectUnit.SelectedIndex = 0
        Me.tabcProjectUnit.Size = New System.Drawing.Size(586, 270)
        Me.tabcProjectUnit.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabcProjectUnit.TabIndex = 4
        '
        'tabObjective
        '
        Me.tabObjective.Controls.Add(Me.txtObjective)
        Me.tabObjective.ImageIndex = 0
        Me.tabObjective.Location = New System.Drawing.Point(4, 44)
        Me.tabObjective.Name = "tabObjective"
        Me.tabObjective.Padding = New System.Windows.Forms.Padding(3)
        Me.tabObjective.Size = New System.Drawing.Size(578, 222)
        Me.tabObjective.TabIndex = 4
        Me.tabObjective.Text = "Objectives"
        Me.tabObjective.UseVisualStyleBackColor = True
        '
        'txtObjective
        '
        Me.txtObjective.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtObjective.Location = New System.Drawing.Point(3, 3)
        Me.txtObjective.Multiline = True
        Me.txtObjective.Name = "txtObjective"
        Me.txtObjective.Size = New System.Drawing.Size(572, 216)
        Me.txtObjective.TabIndex = 0
        '
        'tabDescription
        '
        Me.tabDescription.Controls.Add(Me.txtDescription)
        Me.tabDescription.ImageIndex = 0
        Me.tabDescription.Location = New System.Drawing.Point(4, 44)
        Me.tabDescription.Name = "tabDescription"
        Me.tabDescription.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDescription.Size = New System.Drawing.Size(578, 222)
        Me.tabDescription.TabIndex = 3
        Me.tabDescription.Text = "Description"
        Me.tabDescription.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescription.Location = New System.Drawing.Point(3, 3)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(572, 216)
        Me.txtDescription.TabIndex = 1
        '
        'tabComment
        '
        Me.tabComment.Controls.Add(Me.txtComment)
        Me.tabComment.ImageIndex = 0
        Me.tabComment.Location = New System.Drawing.Point(4, 44)
        Me.tabComment.Name = "tabComment"
        Me.tabComment.Padding = New System.Windows.Forms.Padding(3)
        Me.tabComment.Size = New System.Drawing.Size(578, 222)
        Me.tabComment.TabIndex = 1
        Me.tabComment.Text = "Comment"
        Me.tabComment.UseVisualStyleBackColor = True
        '
        'txtComment
        '
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.Location = New System.Drawing.Point(3, 3)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(572, 216)
        Me.txtComment.TabIndex = 0
        '
        'tabCreateCode
        '
        Me.tabCreateCode.Controls.Add(Me.txtCreateCode)
        Me.tabCreateCode.Controls.Add(Me.lblCreateCode)
        Me.tabCreateCode.ImageIndex = 0
        Me.tabCreateCode.Location = New System.Drawing.Point(4, 44)
        Me.tabCreateCode.Name = "tabCreateCode"
        Me.tabCreateCode.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCreateCode.Size = New System.Drawing.Size(578, 222)
        Me.tabCreateCode.TabIndex = 0
        Me.tabCreateCode.Text = "GIS Code"
        Me.tabCreateCode.ToolTipText = "Create Code comes from the spatial module and is read-only here. It lists the GIS layers and values that defined a Project Unit."
        Me.tabCreateCode.UseVisualStyleBackColor = True
        '
        'txtCreateCode
        '
        Me.txtCreateCode.BackColor = System.Drawing.SystemColors.Info
        Me.txtCreateCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCreateCode.Location = New System.Drawing.Point(3, 3)
        Me.txtCreateCode.Multiline = True
        Me.txtCreateCode.Name = "txtCreateCode"
        Me.txtCreateCode.ReadOnly = True
        Me.txtCreateCode.Size = New System.Drawing.Size(572, 190)
        Me.txtCreateCode.TabIndex = 0
        '
        'lblCreateCode
        '
        Me.lblCreateCode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCreateCode.Location = New System.Drawing.Point(3, 193)
        Me.lblCreateCode.Name = "lblCreateCode"
        Me.lblCreateCode.Size = New System.Drawing.Size(572, 26)
        Me.lblCreateCode.TabIndex = 1
        Me.lblCreateCode.Text = "GIS Code comes from the spatial module and is read-only here. It lists the GIS layers and values that defined a Project Unit."
        '
        'tabMacroPlots
        '
        Me.tabMacroPlots.Controls.Add(Me.lstvMacroplots)
        Me.tabMacroPlots.Controls.Add(Me.tbrMacroPlots)
        Me.tabMacroPlots.Location = New System.Drawing.Point(4, 44)
        Me.tabMacroPlots.Name = "tabMacroPlots"
        Me.tabMacroPlots.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMacroPlots.Size = New System.Drawing.Size(578, 222)
        Me.tabMacroPlots.TabIndex = 5
        Me.tabMacroPlots.Text = "Macro Plots"
        Me.tabMacroPlots.UseVisualStyleBackColor = True
        '
        'lstvMacroplots
        '
        Me.lstvMacroplots.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colhMacroplotName, Me.colhMacroplotType, Me.colhMacroplotPurpose})
        Me.lstvMacroplots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstvMacroplots.FullRowSelect = True
        Me.lstvMacroplots.Location = New System.Drawing.Point(3, 24)
        Me.lstvMacroplots.Name = "lstvMacroplots"
        Me.lstvMacroplots.Size = New System.Drawing.Size(572, 195)
        Me.lstvMacroplots.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstvMacroplots.TabIndex = 2
        Me.lstvMacroplots.UseCompatibleStateImageBehavior = False
        Me.lstvMacroplots.View = System.Windows.Forms.View.Details
        '
        'colhMacroplotName
        '
        Me.colhMacroplotName.Text = "Name"
        Me.colhMacroplotName.Width = 75
        '
        'colhMacroplotType
        '
        Me.colhMacroplotType.Text = "Type"
        Me.colhMacroplotType.Width = 157
        '
        'colhMacroplotPurpose
        '
        Me.colhMacroplotPurpose.Text = "Purpose"
        Me.colhMacroplotPurpose.Width = 257
        '
        'tbrMacroPlots
        '
        Me.tbrMacroPlots.Guid = New System.Guid("c8341546-a6c4-4b9f-8b94-0d5f27ee872c")
        Me.tbrMacroPlots.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbChoosePlots})
        Me.tbrMacroPlots.Location = New System.Drawing.Point(3, 3)
        Me.tbrMacroPlots.Name = "tbrMacroPlots"
        Me.tbrMacroPlots.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrMacroPlots.Size = New System.Drawing.Size(572, 21)
        Me.tbrMacroPlots.TabIndex = 1
        Me.tbrMacroPlots.Text = ""
        '
        'mnbChoosePlots
        '
        Me.mnbChoosePlots.Text = "Assign Macro Plots"
        '
        'tabMonitoringStatus
        '
        Me.tabMonitoringStatus.Controls.Add(Me.lstvMonitoringStatus)
        Me.tabMonitoringStatus.Controls.Add(Me.tbrMonitoringStatus)
        Me.tabMonitoringStatus.ImageIndex = 0
        Me.tabMonitoringStatus.Location = New System.Drawing.Point(4, 44)
        Me.tabMonitoringStatus.Name = "tabMonitoringStatus"
        Me.tabMonitoringStatus.Size = New System.Drawing.Size(578, 222)
        Me.tabMonitoringStatus.TabIndex = 6
        Me.tabMonitoringStatus.Text = "Monitoring Status"
        Me.tabMonitoringStatus.UseVisualStyleBackColor = True
        '
        'lstvMonitoringStatus
        '
        Me.lstvMonitoringStatus.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colhMonitoringStatus_Name, Me.colhMonitoringStatus_Order, Me.colhMonitoringStatus_Comment})
        Me.lstvMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstvMonitoringStatus.FullRowSelect = True
        Me.lstvMonitoringStatus.Location = New System.Drawing.Point(0, 21)
        Me.lstvMonitoringStatus.Name = "lstvMonitoringStatus"
        Me.lstvMonitoringStatus.Size = New System.Drawing.Size(578, 201)
        Me.lstvMonitoringStatus.TabIndex = 5
        Me.lstvMonitoringStatus.UseCompatibleStateImageBehavior = False
        Me.lstvMonitoringStatus.View = System.Windows.Forms.View.Details
        '
        'colhMonitoringStatus_Name
        '
        Me.colhMonitoringStatus_Name.Text = "Name"
        Me.colhMonitoringStatus_Name.Width = 196
        '
        'colhMonitoringStatus_Order
        '
        Me.colhMonitoringStatus_Order.Text = "Order"
        '
        'colhMonitoringStatus_Comment
        '
        Me.colhMonitoringStatus_Comment.Text = "Comment"
        Me.colhMonitoringStatus_Comment.Width = 318
        '
        'tbrMonitoringStatus
        '
        Me.tbrMonitoringStatus.Guid = New System.Guid("df4ca7a9-4d4d-41d1-b4a8-df0db99decdb")
        Me.tbrMonitoringStatus.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbMonitoringStatus_Add, Me.mnbMonitoringStatus_Edit, Me.mnbMonitoringStatus_Delete, Me.mnbMonitoringStatus_MoveUp, Me.mnbMonitoringStatus_MoveDown, Me.ctmMonitoringStatus})
        Me.tbrMonitoringStatus.Location = New System.Drawing.Point(0, 0)
        Me.tbrMonitoringStatus.Name = "tbrMonitoringStatus"
        Me.tbrMonitoringStatus.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrMonitoringStatus.Size = New System.Drawing.Size(578, 21)
        Me.tbrMonitoringStatus.TabIndex = 4
        Me.tbrMonitoringStatus.Text = ""
        '
        'mnbMonitoringStatus_Add
        '
        Me.mnbMonitoringStatus_Add.Text = "Add"
        '
        'mnbMonitoringStatus_Edit
        '
        Me.mnbMonitoringStatus_Edit.Text = "Edit"
        '
        'mnbMonitoringStatus_Delete
        '
        Me.mnbMonitoringStatus_Delete.Text = "Delete"
        '
        'mnbMonitoringStatus_MoveUp
        '
        Me.mnbMonitoringStatus_MoveUp.BeginGroup = True
        Me.mnbMonitoringStatus_MoveUp.Text = "Up"
        '
        'mnbMonitoringStatus_MoveDown
        '
        Me.mnbMonitoringStatus_MoveDown.Text = "Down"
        '
        'ctmMonitoringStatus
        '
        Me.ctmMonitoringStatus.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.cmbMonitoringStatus_Add, Me.cmbMonitoringStatus_Edit, Me.cmbMonitoringStatus_Delete, Me.cmbMonitoringStatus_MoveUp, Me.cmbMonitoringStatus_MoveDown})
        '
        'cmbMonitoringStatus_Add
        '
        Me.cmbMonitoringStatus_Add.Text = "add"
        '
        'cmbMonitoringStatus_Edit
        '
        Me.cmbMonitoringStatus_Edit.Text = "Edit"
        '
        'cmbMonitoringStatus_Delete
        '
        Me.cmbMonitoringStatus_Delete.Text = "Delete"
        '
        'cmbMonitoringStatus_MoveUp
        '
        Me.cmbMonitoringStatus_MoveUp.BeginGroup = True
        Me.cmbMonitoringStatus_MoveUp.Text = "Move Up"
        '
        'cmbMonitoringStatus_MoveDown
        '
        Me.cmbMonitoringStatus_MoveDown.Text = "Move Down"
        '
        'tabCandidatePlots
        '
        Me.tabCandidatePlots.Controls.Add(Me.lstvCandidatePlots)
        Me.tabCandidatePlots.Controls.Add(Me.tbrCandidatePlot)
        Me.tabCandidatePlots.ImageIndex = 0
        Me.tabCandidatePlots.Location = New System.Drawing.Point(4, 44)
        Me.tabCandidatePlots.Name = "tabCandidatePlots"
        Me.tabCandidatePlots.Size = New System.Drawing.Size(578, 222)
        Me.tabCandidatePlots.TabIndex = 7
        Me.tabCandidatePlots.Text = "Candidate Plots"
        Me.tabCandidatePlots.UseVisualStyleBackColor = True
        '
        'lstvCandidatePlots
        '
        Me.lstvCandidatePlots.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmnName, Me.clmnCreateDate, Me.clmnUTM_X, Me.clmnUTM_Y, Me.clmnUTM_Zone, Me.clmnDNBR_Point, Me.clmnDNBR_Mean, Me.clmnDNBR_Min, Me.clmnDNBR_Max, Me.clmnComment, Me.clmnAccepted, Me.clmnRejected, Me.clmnRejectedWhy, Me.clmnUV1, Me.clmnUV2, Me.clmnUV3})
        Me.lstvCandidatePlots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstvCandidatePlots.FullRowSelect = True
        Me.lstvCandidatePlots.Location = New System.Drawing.Point(0, 21)
        Me.lstvCandidatePlots.Name = "lstvCandidatePlots"
        Me.lstvCandidatePlots.Size = New System.Drawing.Size(578, 201)
        Me.lstvCandidatePlots.TabIndex = 6
        Me.lstvCandidatePlots.UseCompatibleStateImageBehavior = False
        Me.lstvCandidatePlots.View = System.Windows.Forms.View.Details
        '
        'clmnName
        '
        Me.clmnName.Text = "Name"
        Me.clmnName.Width = 100
        '
        'clmnCreateDate
        '
        Me.clmnCreateDate.Text = "Create Date"
        Me.clmnCreateDate.Width = 100
        '
        'clmnUTM_X
        '
        Me.clmnUTM_X.Text = "UTM X"
        Me.clmnUTM_X.Width = 100
        '
        'clmnUTM_Y
        '
        Me.clmnUTM_Y.Text = "UTM Y"
        Me.clmnUTM_Y.Width = 100
        '
        'clmnUTM_Zone
        '
        Me.clmnUTM_Zone.Text = "UTM Zone"
        Me.clmnUTM_Zone.Width = 100
        '
        'clmnDNBR_Point
        '
        Me.clmnDNBR_Point.Text = "DNBR Point"
        Me.clmnDNBR_Point.Width = 100
        '
        'clmnDNBR_Mean
        '
        Me.clmnDNBR_Mean.Text = "DNBR Mean"
        Me.clmnDNBR_Mean.Width = 100
        '
        'clmnDNBR_Min
        '
        Me.clmnDNBR_Min.Text = "DNBR Min"
        Me.clmnDNBR_Min.Width = 100
        '
        'clmnDNBR_Max
        '
        Me.clmnDNBR_Max.Text = "DNBR Max"
        Me.clmnDNBR_Max.Width = 100
        '
        'clmnComment
        '
        Me.clmnComment.Text = "Comment"
        Me.clmnComment.Width = 100
        '
        'clmnAccepted
        '
        Me.clmnAccepted.Text = "Accepted"
        Me.clmnAccepted.Width = 100
        '
        'clmnRejected
        '
        Me.clmnRejected.Text = "Rejected"
        Me.clmnRejected.Width = 100
        '
        'clmnRejectedWhy
        '
        Me.clmnRejectedWhy.Text = "Rejection Reason"
        Me.clmnRejectedWhy.Width = 100
        '
        'clmnUV1
        '
        Me.clmnUV1.Text = "UV1"
        Me.clmnUV1.Width = 100
        '
        'clmnUV2
        '
        Me.clmnUV2.Text = "UV2"
        Me.clmnUV2.Width = 100
        '
        'clmnUV3
        '
        Me.clmnUV3.Text = "UV3"
        Me.clmnUV3.Width = 100
        '
        'tbrCandidatePlot
        '
        Me.tbrCandidatePlot.Guid = New System.Guid("b5e88939-afb6-41e7-a8af-18856302b9f5")
        Me.tbrCandidatePlot.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbCandidatePlot_Add, Me.mnbCandidatePlot_Edit, Me.mnbCandidatePlot_Delete, Me.mnbCandidatePlot_Promote, Me.mnbCandidatePlot_Reject})
        Me.tbrCandidatePlot.Location = New System.Drawing.Point(0, 0)
        Me.tbrCandidatePlot.Name = "tbrCandidatePlot"
        Me.tbrCandidatePlot.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrCandidatePlot.Size = New System.Drawing.Size(578, 21)
        Me.tbrCandidatePlot.TabIndex = 0
        Me.tbrCandidatePlot.Text = ""
        '
        'mnbCandidatePlot_Add
        '
        Me.mnbCandidatePlot_Add.Text = "Add"
        '
        'mnbCandidatePlot_Edit
        '
        Me.mnbCandidatePlot_Edit.Text = "Edit"
        '
        'mnbCandidatePlot_Delete
        '
        Me.mnbCandidatePlot_Delete.Text = "Delete"
        '
        'mnbCandidatePlot_Promote
        '
        Me.mnbCandidatePlot_Promote.Text = "Promote "
        '
        'mnbCandidatePlot_Reject
        '
        Me.mnbCandidatePlot_Reject.Text = "Reject"
        '
        'tabMetadata
        '
        Me.tabMetadata.Controls.Add(Me.lstMetadata)
        Me.tabMetadata.Controls.Add(Me.tbrMetadata)
        Me.tabMetadata.ImageIndex = 0
        Me.tabMetadata.Location = New System.Drawing.Point(4, 44)
        Me.tabMetadata.Name = "tabMetadata"
        Me.tabMetadata.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMetadata.Size = New System.Drawing.Size(578, 222)
        Me.tabMetadata.TabIndex = 8
        Me.tabMetadata.Text = "Metadata"
        Me.tabMetadata.UseVisualStyleBackColor = True
        '
        'lstMetadata
        '
        Me.lstMetadata.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colhDate, Me.colhName})
        Me.lstMetadata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMetadata.FullRowSelect = True
        Me.lstMetadata.Location = New System.Drawing.Point(3, 24)
        Me.lstMetadata.MultiSelect = False
        Me.lstMetadata.Name = "lstMetadata"
        Me.lstMetadata.Size = New System.Drawing.Size(572, 195)
        Me.lstMetadata.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstMetadata.TabIndex = 1
        Me.lstMetadata.UseCompatibleStateImageBehavior = False
        Me.lstMetadata.View = System.Windows.Forms.View.Details
        '
        'colhDate
        '
        Me.colhDate.Text = "Date"
        Me.colhDate.Width = 100
        '
        'colhName
        '
        Me.colhName.Text = "Name"
        Me.colhName.Width = 255
        '
        'tbrMetadata
        '
        Me.tbrMetadata.Guid = New System.Guid("21ea43d6-4c65-43cc-a886-fc5360e94ea4")
        Me.tbrMetadata.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbMetadata_New, Me.mnbMetadata_Edit})
        Me.tbrMetadata.Location = New System.Drawing.Point(3, 3)
        Me.tbrMetadata.Name = "tbrMetadata"
        Me.tbrMetadata.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrMetadata.Size = New System.Drawing.Size(572, 21)
        Me.tbrMetadata.TabIndex = 0
        Me.tbrMetadata.Text = ""
        '
        'mnbMetadata_New
        '
        Me.mnbMetadata_New.Text = "New"
        '
        'mnbMetadata_Edit
        '
        Me.mnbMetadata_Edit.Text = "Edit"
        '
        'TabImageList
        '
        Me.TabImageList.ImageStream = CType(resources.GetObject("TabImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.TabImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.TabImageList.Images.SetKeyName(0, "TabEmpty.gif")
        Me.TabImageList.Images.SetKeyName(1, "TabContent.gif")
        Me.TabImageList.Images.SetKeyName(2, "TabError.gif")
        Me.TabImageList.Images.SetKeyName(3, "TabContentError.gif")
        '
        'ProjectUnitErrorProvider
        '
        Me.ProjectUnitErrorProvider.ContainerControl = Me
        '
        'hdcProperties
        '
        Me.hdcProperties.AutoScroll = True
        Me.hdcProperties.Controls.Add(Me.pnlProperties)
        Me.hdcProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcProperties.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcProperties.HeaderStyle = CType(1, TD.Eyefinder.HeaderStyle)
        Me.hdcProperties.Location = New System.Drawing.Point(0, 68)
        Me.hdcProperties.Name = "hdcProperties"
        Me.hdcProperties.Size = New System.Drawing.Size(598, 464)
        Me.hdcProperties.TabIndex = 1
        Me.hdcProperties.Text = "Properties"
        '
        'pnlProperties
        '
        Me.pnlProperties.AutoScroll = True
        Me.pnlProperties.AutoScrollMinSize = New System.Drawing.Size(350, 320)
        Me.pnlProperties.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlProperties.Controls.Add(Me.tabcProjectUnit)
        Me.pnlProperties.Controls.Add(Me.gbxUserVariables)
        Me.pnlProperties.Controls.Add(Me.pnlArea)
        Me.pnlProperties.Controls.Add(Me.pnlGrid)
        Me.pnlProperties.Controls.Add(Me.pnlAgency)
        Me.pnlProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProperties.Location = New System.Drawing.Point(0, 19)
        Me.pnlProperties.Name = "pnlProperties"
        Me.pnlProperties.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlProperties.Size = New System.Drawing.Size(598, 445)
        Me.pnlProperties.TabIndex = 0
        '
        'gbxUserVariables
        '
        Me.gbxUserVariables.Controls.Add(Me.pnlUV3)
        Me.gbxUserVariables.Controls.Add(Me.pnlUV2)
        Me.gbxUserVariables.Controls.Add(Me.pnlUV1)
        Me.gbxUserVariables.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxUserVariables.Location = New System.Drawing.Point(4, 76)
        Me.gbxUserVariables.Name = "gbxUserVariables"
        Me.gbxUserVariables.Size = New System.Drawing.Size(586, 91)
        Me.gbxUserVariables.TabIndex = 3
        Me.gbxUserVariables.TabStop = False
        Me.gbxUserVariables.Text = "User Variables"
        '
        'pnlUV3
        '
        Me.pnlUV3.Controls.Add(Me.txtUV3)
        Me.pnlUV3.Controls.Add(Me.lblUV3)
        Me.pnlUV3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV3.Location = New System.Drawing.Point(3, 64)
        Me.pnlUV3.Name = "pnlUV3"
        Me.pnlUV3.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV3.Size = New System.Drawing.Size(580, 24)
        Me.pnlUV3.TabIndex = 2
        '
        'txtUV3
        '
        Me.txtUV3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV3.Location = New System.Drawing.Point(97, 2)
        Me.txtUV3.MaxLength = 255
        Me.txtUV3.Name = "txtUV3"
        Me.txtUV3.Size = New System.Drawing.Size(466, 20)
        Me.txtUV3.TabIndex = 1
        '
        'lblUV3
        '
        Me.lblUV3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV3.Location = New System.Drawing.Point(2, 2)
        Me.lblUV3.Name = "lblUV3"
        Me.lblUV3.Size = New System.Drawing.Size(95, 20)
        Me.lblUV3.TabIndex = 0
        Me.lblUV3.Text = "UV3:"
        Me.lblUV3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV2
        '
        Me.pnlUV2.Controls.Add(Me.txtUV2)
        Me.pnlUV2.Controls.Add(Me.lblUV2)
        Me.pnlUV2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV2.Location = New System.Drawing.Point(3, 40)
        Me.pnlUV2.Name = "pnlUV2"
        Me.pnlUV2.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV2.Size = New System.Drawing.Size(580, 24)
        Me.pnlUV2.TabIndex = 1
        '
        'txtUV2
        '
        Me.txtUV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV2.Location = New System.Drawing.Point(97, 2)
        Me.txtUV2.MaxLength = 255
        Me.txtUV2.Name = "txtUV2"
        Me.txtUV2.Size = New System.Drawing.Size(466, 20)
        Me.txtUV2.TabIndex = 1
        '
        'lblUV2
        '
        Me.lblUV2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV2.Location = New System.Drawing.Point(2, 2)
        Me.lblUV2.Name = "lblUV2"
        Me.lblUV2.Size = New System.Drawing.Size(95, 20)
        Me.lblUV2.TabIndex = 0
        Me.lblUV2.Text = "UV2:"
        Me.lblUV2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV1
        '
        Me.pnlUV1.Controls.Add(Me.txtUV1)
        Me.pnlUV1.Controls.Add(Me.lblUV1)
        Me.pnlUV1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV1.Location = New System.Drawing.Point(3, 16)
        Me.pnlUV1.Name = "pnlUV1"
        Me.pnlUV1.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV1.Size = New System.Drawing.Size(580, 24)
        Me.pnlUV1.TabIndex = 0
        '
        'txtUV1
        '
        Me.txtUV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV1.Location = New System.Drawing.Point(97, 2)
        Me.txtUV1.MaxLength = 255
        Me.txtUV1.Name = "txtUV1"
        Me.txtUV1.Size = New System.Drawing.Size(466, 20)
        Me.txtUV1.TabIndex = 1
        '
        'lblUV1
        '
        Me.lblUV1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV1.Location = New System.Drawing.Point(2, 2)
        Me.lblUV1.Name = "lblUV1"
        Me.lblUV1.Size = New System.Drawing.Size(95, 20)
        Me.lblUV1.TabIndex = 0
        Me.lblUV1.Text = "UV1:"
        Me.lblUV1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlArea
        '
        Me.pnlArea.Controls.Add(Me.txtArea)
        Me.pnlArea.Controls.Add(Me.lblAreaUnits)
        Me.pnlArea.Controls.Add(Me.cboAreaUnits)
        Me.pnlArea.Controls.Add(Me.lblArea)
        Me.pnlArea.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlArea.Location = New System.Drawing.Point(4, 52)
        Me.pnlArea.Name = "pnlArea"
        Me.pnlArea.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlArea.Size = New System.Drawing.Size(586, 24)
        Me.pnlArea.TabIndex = 2
        '
        'txtArea
        '
        Me.txtArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtArea.Location = New System.Drawing.Point(97, 2)
        Me.txtArea.MaxLength = 50
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(303, 20)
        Me.txtArea.TabIndex = 1
        '
        'lblAreaUnits
        '
        Me.lblAreaUnits.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblAreaUnits.Location = New System.Drawing.Point(400, 2)
        Me.lblAreaUnits.Name = "lblAreaUnits"
        Me.lblAreaUnits.Size = New System.Drawing.Size(66, 20)
        Me.lblAreaUnits.TabIndex = 2
        Me.lblAreaUnits.Text = "Units:"
        Me.lblAreaUnits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAreaUnits
        '
        Me.cboAreaUnits.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboAreaUnits.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAreaUnits.Dock = System.Windows.Forms.DockStyle.Right
        Me.cboAreaUnits.FormattingEnabled = True
        Me.cboAreaUnits.Items.AddRange(New Object() {"Acres", "Hectares"})
        Me.cboAreaUnits.Location = New System.Drawing.Point(466, 2)
        Me.cboAreaUnits.Name = "cboAreaUnits"
        Me.cboAreaUnits.Size = New System.Drawing.Size(103, 21)
        Me.cboAreaUnits.TabIndex = 3
        '
        'lblArea
        '
        Me.lblArea.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblArea.Location = New System.Drawing.Point(2, 2)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(95, 20)
        Me.lblArea.TabIndex = 0
        Me.lblArea.Text = "Area:"
        Me.lblArea.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.txtGrid)
        Me.pnlGrid.Controls.Add(Me.lblGrid)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlGrid.Location = New System.Drawing.Point(4, 28)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlGrid.Size = New System.Drawing.Size(586, 24)
        Me.pnlGrid.TabIndex = 1
        '
        'txtGrid
        '
        Me.txtGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGrid.Location = New System.Drawing.Point(97, 2)
        Me.txtGrid.MaxLength = 255
        Me.txtGrid.Name = "txtGrid"
        Me.txtGrid.Size = New System.Drawing.Size(472, 20)
        Me.txtGrid.TabIndex = 1
        '
        'lblGrid
        '
        Me.lblGrid.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblGrid.Location = New System.Drawing.Point(2, 2)
        Me.lblGrid.Name = "lblGrid"
        Me.lblGrid.Size = New System.Drawing.Size(95, 20)
        Me.lblGrid.TabIndex = 0
        Me.lblGrid.Text = "GRID file location:"
        Me.lblGrid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlAgency
        '
        Me.pnlAgency.Controls.Add(Me.txtAgency)
        Me.pnlAgency.Controls.Add(Me.lblAgency)
        Me.pnlAgency.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAgency.Location = New System.Drawing.Point(4, 4)
        Me.pnlAgency.Name = "pnlAgency"
        Me.pnlAgency.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlAgency.Size = New System.Drawing.Size(586, 24)
        Me.pnlAgency.TabIndex = 0
        '
        'txtAgency
        '
        Me.txtAgency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAgency.Location = New System.Drawing.Point(97, 2)
        Me.txtAgency.MaxLength = 50
        Me.txtAgency.Name = "txtAgency"
        Me.txtAgency.Size = New System.Drawing.Size(472, 20)
        Me.txtAgency.TabIndex = 1
        '
        'lblAgency
        '
        Me.lblAgency.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAgency.Location = New System.Drawing.Point(2, 2)
        Me.lblAgency.Name = "lblAgency"
        Me.lblAgency.Size = New System.Drawing.Size(95, 20)
        Me.lblAgency.TabIndex = 0
        Me.lblAgency.Text = "Agency:"
        Me.lblAgency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'hdcIdentity
        '
        Me.hdcIdentity.Controls.Add(Me.pnlDateIn)
        Me.hdcIdentity.Controls.Add(Me.pnlName)
        Me.hdcIdentity.Controls.Add(Me.PictureBox1)
        Me.hdcIdentity.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdcIdentity.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcIdentity.HeaderStyle = CType(1, TD.Eyefinder.HeaderStyle)
        Me.hdcIdentity.Location = New System.Drawing.Point(0, 0)
        Me.hdcIdentity.Name = "hdcIdentity"
        Me.hdcIdentity.Size = New System.Drawing.Size(598, 68)
        Me.hdcIdentity.TabIndex = 0
        Me.hdcIdentity.Text = "Identity"
        '
        'pnlDateIn
        '
        Me.pnlDateIn.Controls.Add(Me.dtpDateIn)
        Me.pnlDateIn.Controls.Add(Me.lblDateIn)
        Me.pnlDateIn.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDateIn.Location = New System.Drawing.Point(56, 43)
        Me.pnlDateIn.Name = "pnlDateIn"
        Me.pnlDateIn.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlDateIn.Size = New System.Drawing.Size(542, 24)
        Me.pnlDateIn.TabIndex = 1
        '
        'dtpDateIn
        '
        Me.dtpDateIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpDateIn.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDateIn.Location = New System.Drawing.Point(47, 2)
        Me.dtpDateIn.Name = "dtpDateIn"
        Me.dtpDateIn.Size = New System.Drawing.Size(478, 20)
        Me.dtpDateIn.TabIndex = 1
        '
        'lblDateIn
        '
        Me.lblDateIn.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDateIn.Location = New System.Drawing.Point(2, 2)
        Me.lblDateIn.Name = "lblDateIn"
        Me.lblDateIn.Size = New System.Drawing.Size(45, 20)
        Me.lblDateIn.TabIndex = 0
        Me.lblDateIn.Text = "Date:"
        Me.lblDateIn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.txtName)
        Me.pnlName.Controls.Add(Me.lblName)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.Location = New System.Drawing.Point(56, 19)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlName.Size = New System.Drawing.Size(542, 24)
        Me.pnlName.TabIndex = 0
        '
        'txtName
        '
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(47, 2)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(478, 20)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(2, 2)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(45, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = My.Resources.Resources.ProjectUnitBig
        Me.PictureBox1.Location = New System.Drawing.Point(0, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 49)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'ProjectUnit_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.hdcProperties)
        Me.Controls.Add(Me.hdcIdentity)
        Me.Name = "ProjectUnit_Builder"
        Me.Size = New System.Drawing.Size(598, 532)
        Me.tabcProjectUnit.ResumeLayout(False)
        Me.tabObjective.ResumeLayout(False)
        Me.tabObjective.PerformLayout()
        Me.tabDescription.ResumeLayout(False)
        Me.tabDescription.PerformLayout()
        Me.tabComment.ResumeLayout(False)
        Me.tabComment.PerformLayout()
        Me.tabCreateCode.ResumeLayout(False)
        Me.tabCreateCode.PerformLayout()
        Me.tabMacroPlots.ResumeLayout(False)
        Me.tabMonitoringStatus.ResumeLayout(False)
        Me.tabCandidatePlots.ResumeLayout(False)
        Me.tabMetadata.ResumeLayout(False)
        CType(Me.ProjectUnitErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hdcProperties.ResumeLayout(False)
        Me.pnlProperties.ResumeLayout(False)
        Me.gbxUserVariables.ResumeLayout(False)
        Me.pnlUV3.ResumeLayout(False)
        Me.pnlUV3.PerformLayout()
        Me.pnlUV2.ResumeLayout(False)
        Me.pnlUV2.PerformLayout()
        Me.pnlUV1.ResumeLayout(False)
        Me.pnlUV1.PerformLayout()
        Me.pnlArea.ResumeLayout(False)
        Me.pnlArea.PerformLayout()
        Me.pnlGrid.ResumeLayout(False)
        Me.pnlGrid.PerformLayout()
        Me.pnlAgency.ResumeLayout(False)
        Me.pnlAgency.PerformLayout()
        Me.hdcIdentity.ResumeLayout(False)
        Me.pnlDateIn.ResumeLayout(False)
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectUnitBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MacroPlotBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonitoringStatusBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CandidatePlotBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents tabcProjectUnit As System.Windows.Forms.TabControl
    Friend WithEvents tabCreateCode As System.Windows.Forms.TabPage
    Friend WithEvents txtCreateCode As System.Windows.Forms.TextBox
    Friend WithEvents tabComment As System.Windows.Forms.TabPage
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents ProjectUnitErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ProjectUnitBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents tabDescription As System.Windows.Forms.TabPage
    Friend WithEvents TabImageList As System.Windows.Forms.ImageList
    Friend WithEvents tabObjective As System.Windows.Forms.TabPage
    Friend WithEvents txtObjective As System.Windows.Forms.TextBox
    Friend WithEvents tabMacroPlots As System.Windows.Forms.TabPage
    Friend WithEvents mnbChoosePlots As TD.SandBar.ButtonItem
    Friend WithEvents MacroPlotBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents hdcProperties As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcIdentity As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlProperties As System.Windows.Forms.Panel
    Friend WithEvents gbxUserVariables As System.Windows.Forms.GroupBox
    Friend WithEvents pnlUV3 As System.Windows.Forms.Panel
    Friend WithEvents txtUV3 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV3 As System.Windows.Forms.Label
    Friend WithEvents pnlUV2 As System.Windows.Forms.Panel
    Friend WithEvents txtUV2 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV2 As System.Windows.Forms.Label
    Friend WithEvents pnlUV1 As System.Windows.Forms.Panel
    Friend WithEvents txtUV1 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV1 As System.Windows.Forms.Label
    Friend WithEvents pnlArea As System.Windows.Forms.Panel
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents lblAreaUnits As System.Windows.Forms.Label
    Friend WithEvents cboAreaUnits As System.Windows.Forms.ComboBox
    Friend WithEvents lblArea As System.Windows.Forms.Label
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents txtGrid As System.Windows.Forms.TextBox
    Friend WithEvents lblGrid As System.Windows.Forms.Label
    Friend WithEvents pnlAgency As System.Windows.Forms.Panel
    Friend WithEvents txtAgency As System.Windows.Forms.TextBox
    Friend WithEvents lblAgency As System.Windows.Forms.Label
    Friend WithEvents pnlDateIn As System.Windows.Forms.Panel
    Friend WithEvents dtpDateIn As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDateIn As System.Windows.Forms.Label
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents tabMonitoringStatus As System.Windows.Forms.TabPage
    Friend WithEvents MonitoringStatusBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents tabCandidatePlots As System.Windows.Forms.TabPage
    Friend WithEvents CandidatePlotBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents mnbCandidatePlot_Promote As TD.SandBar.ButtonItem
    Friend WithEvents tabMetadata As System.Windows.Forms.TabPage
    Friend WithEvents lstMetadata As System.Windows.Forms.ListView
    Friend WithEvents mnbMetadata_New As TD.SandBar.ButtonItem
    Friend WithEvents mnbMetadata_Edit As TD.SandBar.ButtonItem
    Friend WithEvents colhDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lstvMacroplots As System.Windows.Forms.ListView
    Friend WithEvents colhMacroplotName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhMacroplotType As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhMacroplotPurpose As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnbMonitoringStatus_Add As TD.SandBar.ButtonItem
    Friend WithEvents mnbMonitoringStatus_Edit As TD.SandBar.ButtonItem
    Friend WithEvents mnbMonitoringStatus_Delete As TD.SandBar.ButtonItem
    Friend WithEvents lstvMonitoringStatus As System.Windows.Forms.ListView
    Friend WithEvents colhMonitoringStatus_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctmMonitoringStatus As TD.SandBar.ContextMenuBarItem
    Friend WithEvents cmbMonitoringStatus_Add As TD.SandBar.MenuButtonItem
    Friend WithEvents cmbMonitoringStatus_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents cmbMonitoringStatus_Delete As TD.SandBar.MenuButtonItem
    Friend WithEvents colhMonitoringStatus_Order As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhMonitoringStatus_Comment As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnbMonitoringStatus_MoveUp As TD.SandBar.ButtonItem
    Friend WithEvents mnbMonitoringStatus_MoveDown As TD.SandBar.ButtonItem
    Friend WithEvents cmbMonitoringStatus_MoveUp As TD.SandBar.MenuButtonItem
    Friend WithEvents cmbMonitoringStatus_MoveDown As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbCandidatePlot_Add As TD.SandBar.ButtonItem
    Friend WithEvents mnbCandidatePlot_Edit As TD.SandBar.ButtonItem
    Friend WithEvents mnbCandidatePlot_Delete As TD.SandBar.ButtonItem
    Friend WithEvents mnbCandidatePlot_Reject As TD.SandBar.ButtonItem
    Friend WithEvents lstvCandidatePlots As System.Windows.Forms.ListView
    Friend WithEvents clmnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnCreateDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnComment As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnRejected As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnUTM_X As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnUTM_Y As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnUTM_Zone As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnDNBR_Point As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnDNBR_Mean As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnDNBR_Min As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnUV1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnUV2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnUV3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnRejectedWhy As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnDNBR_Max As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmnAccepted As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblCreateCode As System.Windows.Forms.Label
    Friend WithEvents colhName As System.Windows.Forms.ColumnHeader
    Private WithEvents tbrMacroPlots As TD.SandBar.ToolBar
    Private WithEvents tbrCandidatePlot As TD.SandBar.ToolBar
    Private WithEvents tbrMetadata As TD.SandBar.ToolBar
    Private WithEvents tbrMonitoringStatus As TD.SandBar.ToolBar
End Class
End Namespace
