Namespace WinControls.SampleEvent
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SampleEvents_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SampleEvents_Builder))
        Me.SampleEventsErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnlDate = New System.Windows.Forms.Panel
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblUV3 = New System.Windows.Forms.Label
        Me.lblUV1 = New System.Windows.Forms.Label
        Me.lblUV2 = New System.Windows.Forms.Label
        Me.hdcIdentity = New TD.Eyefinder.HeaderControl
        Me.pnlLegacyMonitoringStatus = New System.Windows.Forms.Panel
        Me.txtLegacyMonitoringStatus = New System.Windows.Forms.TextBox
        Me.lblLegacyMonitoringStatus = New System.Windows.Forms.Label
        Me.pnlTreatmentUnit = New System.Windows.Forms.Panel
        Me.txtTreatmentUnit = New System.Windows.Forms.TextBox
        Me.lblTreatmentUnit = New System.Windows.Forms.Label
        Me.pnlAssignedMonitoringStatus = New System.Windows.Forms.Panel
        Me.cboAssignedMonitoringStatus = New System.Windows.Forms.ComboBox
        Me.lblAssignedMonitoringStatus = New System.Windows.Forms.Label
        Me.pnlMacroPlot = New System.Windows.Forms.Panel
        Me.txtMacroPlot = New System.Windows.Forms.TextBox
        Me.lblMacroPlot = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.hdcProperties = New TD.Eyefinder.HeaderControl
        Me.pnlProperties = New System.Windows.Forms.Panel
        Me.tabcProperties = New System.Windows.Forms.TabControl
        Me.tabProtocols = New System.Windows.Forms.TabPage
        Me.lstProtocols = New System.Windows.Forms.ListView
        Me.colhName = New System.Windows.Forms.ColumnHeader
        Me.colhDescription = New System.Windows.Forms.ColumnHeader
        Me.tbrProtocols = New TD.SandBar.ToolBar
        Me.mnbChooseProtocols = New TD.SandBar.ButtonItem
        Me.mnbCopyPreviousSampleEvent = New TD.SandBar.ButtonItem
        Me.tabTeam = New System.Windows.Forms.TabPage
        Me.txtTeam = New System.Windows.Forms.TextBox
        Me.tabComments = New System.Windows.Forms.TabPage
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.TabImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.gbxUserVariables = New System.Windows.Forms.GroupBox
        Me.pnlUV3 = New System.Windows.Forms.Panel
        Me.txtUV3 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlUV2 = New System.Windows.Forms.Panel
        Me.txtUV2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlUV1 = New System.Windows.Forms.Panel
        Me.txtUV1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SampleEventBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ProtocolBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LegacyMonitoringStatus_BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.SampleEventsErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDate.SuspendLayout()
        Me.hdcIdentity.SuspendLayout()
        Me.pnlLegacyMonitoringStatus.SuspendLayout()
        Me.pnlTreatmentUnit.SuspendLayout()
        Me.pnlAssignedMonitoringStatus.SuspendLayout()
        Me.pnlMacroPlot.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hdcProperties.SuspendLayout()
        Me.pnlProperties.SuspendLayout()
        Me.tabcProperties.SuspendLayout()
        Me.tabProtocols.SuspendLayout()
        Me.tabTeam.SuspendLayout()
        Me.tabComments.SuspendLayout()
        Me.gbxUserVariables.SuspendLayout()
        Me.pnlUV3.SuspendLayout()
        Me.pnlUV2.SuspendLayout()
        Me.pnlUV1.SuspendLayout()
        CType(Me.SampleEventBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProtocolBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LegacyMonitoringStatus_BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SampleEventsErrorProvider
        '
        Me.SampleEventsErrorProvider.ContainerControl = Me
        '
        'pnlDate
        '
        Me.pnlDate.Controls.Add(Me.dtpDate)
        Me.pnlDate.Controls.Add(Me.lblDate)
        Me.pnlDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDate.Location = New System.Drawing.Point(50, 19)
        Me.pnlDate.Name = "pnlDate"
        Me.pnlDate.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlDate.Size = New System.Drawing.Size(419, 24)
        Me.pnlDate.TabIndex = 0
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = ""
        Me.dtpDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(142, 2)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(260, 20)
        Me.dtpDate.TabIndex = 1
        '
        'lblDate
        '
        Me.lblDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDate.Location = New System.Drawing.Point(2, 2)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(140, 20)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "Date:"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUV3
        '
        Me.lblUV3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV3.Location = New System.Drawing.Point(2, 2)
        Me.lblUV3.Name = "lblUV3"
        Me.lblUV3.Size = New System.Drawing.Size(66, 74)
        Me.lblUV3.TabIndex = 0
        Me.lblUV3.Text = "UV3:"
        Me.lblUV3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUV1
        '
        Me.lblUV1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV1.Location = New System.Drawing.Point(2, 2)
        Me.lblUV1.Name = "lblUV1"
        Me.lblUV1.Size = New System.Drawing.Size(66, 73)
        Me.lblUV1.TabIndex = 0
        Me.lblUV1.Text = "UV1:"
        Me.lblUV1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUV2
        '
        Me.lblUV2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV2.Location = New System.Drawing.Point(2, 2)
        Me.lblUV2.Name = "lblUV2"
        Me.lblUV2.Size = New System.Drawing.Size(66, 73)
        Me.lblUV2.TabIndex = 0
        Me.lblUV2.Text = "UV2:"
        Me.lblUV2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'hdcIdentity
        '
        Me.hdcIdentity.Controls.Add(Me.pnlLegacyMonitoringStatus)
        Me.hdcIdentity.Controls.Add(Me.pnlTreatmentUnit)
        Me.hdcIdentity.Controls.Add(Me.pnlAssignedMonitoringStatus)
        Me.hdcIdentity.Controls.Add(Me.pnlMacroPlot)
        Me.hdcIdentity.Controls.Add(Me.pnlDate)
        Me.hdcIdentity.Controls.Add(Me.PictureBox1)
        Me.hdcIdentity.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdcIdentity.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcIdentity.HeaderStyle = TD.Eyefinder.HeaderStyle.Standard
        Me.hdcIdentity.Location = New System.Drawing.Point(0, 0)
        Me.hdcIdentity.Name = "hdcIdentity"
        Me.hdcIdentity.Size = New System.Drawing.Size(469, 144)
        Me.hdcIdentity.TabIndex = 0
        Me.hdcIdentity.Text = "Identity"
        '
        'pnlLegacyMonitoringStatus
        '
        Me.pnlLegacyMonitoringStatus.Controls.Add(Me.txtLegacyMonitoringStatus)
        Me.pnlLegacyMonitoringStatus.Controls.Add(Me.lblLegacyMonitoringStatus)
        Me.pnlLegacyMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLegacyMonitoringStatus.Location = New System.Drawing.Point(50, 118)
        Me.pnlLegacyMonitoringStatus.Name = "pnlLegacyMonitoringStatus"
        Me.pnlLegacyMonitoringStatus.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlLegacyMonitoringStatus.Size = New System.Drawing.Size(419, 25)
        Me.pnlLegacyMonitoringStatus.TabIndex = 5
        '
        'txtLegacyMonitoringStatus
        '
        Me.txtLegacyMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLegacyMonitoringStatus.Location = New System.Drawing.Point(142, 2)
        Me.txtLegacyMonitoringStatus.Name = "txtLegacyMonitoringStatus"
        Me.txtLegacyMonitoringStatus.Size = New System.Drawing.Size(260, 20)
        Me.txtLegacyMonitoringStatus.TabIndex = 1
        '
        'lblLegacyMonitoringStatus
        '
        Me.lblLegacyMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLegacyMonitoringStatus.Location = New System.Drawing.Point(2, 2)
        Me.lblLegacyMonitoringStatus.Name = "lblLegacyMonitoringStatus"
        Me.lblLegacyMonitoringStatus.Size = New System.Drawing.Size(140, 21)
        Me.lblLegacyMonitoringStatus.TabIndex = 0
        Me.lblLegacyMonitoringStatus.Text = "Legacy Monitoring Status:"
        Me.lblLegacyMonitoringStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlTreatmentUnit
        '
        Me.pnlTreatmentUnit.Controls.Add(Me.txtTreatmentUnit)
        Me.pnlTreatmentUnit.Controls.Add(Me.lblTreatmentUnit)
        Me.pnlTreatmentUnit.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTreatmentUnit.Location = New System.Drawing.Point(50, 93)
        Me.pnlTreatmentUnit.Name = "pnlTreatmentUnit"
        Me.pnlTreatmentUnit.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlTreatmentUnit.Size = New System.Drawing.Size(419, 25)
        Me.pnlTreatmentUnit.TabIndex = 4
        '
        'txtTreatmentUnit
        '
        Me.txtTreatmentUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTreatmentUnit.Location = New System.Drawing.Point(142, 2)
        Me.txtTreatmentUnit.Name = "txtTreatmentUnit"
        Me.txtTreatmentUnit.Size = New System.Drawing.Size(260, 20)
        Me.txtTreatmentUnit.TabIndex = 1
        '
        'lblTreatmentUnit
        '
        Me.lblTreatmentUnit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTreatmentUnit.Location = New System.Drawing.Point(2, 2)
        Me.lblTreatmentUnit.Name = "lblTreatmentUnit"
        Me.lblTreatmentUnit.Size = New System.Drawing.Size(140, 21)
        Me.lblTreatmentUnit.TabIndex = 0
        Me.lblTreatmentUnit.Text = "Burn/Treatment Unit:"
        Me.lblTreatmentUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlAssignedMonitoringStatus
        '
        Me.pnlAssignedMonitoringStatus.Controls.Add(Me.cboAssignedMonitoringStatus)
        Me.pnlAssignedMonitoringStatus.Controls.Add(Me.lblAssignedMonitoringStatus)
        Me.pnlAssignedMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAssignedMonitoringStatus.Location = New System.Drawing.Point(50, 68)
        Me.pnlAssignedMonitoringStatus.Name = "pnlAssignedMonitoringStatus"
        Me.pnlAssignedMonitoringStatus.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlAssignedMonitoringStatus.Size = New System.Drawing.Size(419, 25)
        Me.pnlAssignedMonitoringStatus.TabIndex = 3
        '
        'cboAssignedMonitoringStatus
        '
        Me.cboAssignedMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboAssignedMonitoringStatus.Location = New System.Drawing.Point(142, 2)
        Me.cboAssignedMonitoringStatus.Name = "cboAssignedMonitoringStatus"
        Me.cboAssignedMonitoringStatus.Size = New System.Drawing.Size(260, 20)
        Me.cboAssignedMonitoringStatus.TabIndex = 1
        Me.cboAssignedMonitoringStatus.AutoCompleteMode = AutoCompleteMode.Suggest
        Me.cboAssignedMonitoringStatus.AutoCompleteSource = AutoCompleteSource.ListItems
        Me.cboAssignedMonitoringStatus.FormattingEnabled = True
        '
        'lblAssignedMonitoringStatus
        '
        Me.lblAssignedMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAssignedMonitoringStatus.Location = New System.Drawing.Point(2, 2)
        Me.lblAssignedMonitoringStatus.Name = "lblAssignedMonitoringStatus"
        Me.lblAssignedMonitoringStatus.Size = New System.Drawing.Size(140, 21)
        Me.lblAssignedMonitoringStatus.TabIndex = 0
        Me.lblAssignedMonitoringStatus.Text = "Assigned Monitoring Status:"
        Me.lblAssignedMonitoringStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlMacroPlot
        '
        Me.pnlMacroPlot.Controls.Add(Me.txtMacroPlot)
        Me.pnlMacroPlot.Controls.Add(Me.lblMacroPlot)
        Me.pnlMacroPlot.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMacroPlot.Location = New System.Drawing.Point(50, 43)
        Me.pnlMacroPlot.Name = "pnlMacroPlot"
        Me.pnlMacroPlot.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlMacroPlot.Size = New System.Drawing.Size(419, 25)
        Me.pnlMacroPlot.TabIndex = 1
        '
        'txtMacroPlot
        '
        Me.txtMacroPlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMacroPlot.Location = New System.Drawing.Point(142, 2)
        Me.txtMacroPlot.Name = "txtMacroPlot"
        Me.txtMacroPlot.ReadOnly = True
        Me.txtMacroPlot.Size = New System.Drawing.Size(260, 20)
        Me.txtMacroPlot.TabIndex = 2
        Me.txtMacroPlot.TabStop = False
        '
        'lblMacroPlot
        '
        Me.lblMacroPlot.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblMacroPlot.Location = New System.Drawing.Point(2, 2)
        Me.lblMacroPlot.Name = "lblMacroPlot"
        Me.lblMacroPlot.Size = New System.Drawing.Size(140, 21)
        Me.lblMacroPlot.TabIndex = 0
        Me.lblMacroPlot.Text = "Macro Plot:"
        Me.lblMacroPlot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = My.Resources.Resources.SampleEventBig
        Me.PictureBox1.Location = New System.Drawing.Point(0, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 125)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'hdcProperties
        '
        Me.hdcProperties.Controls.Add(Me.pnlProperties)
        Me.hdcProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcProperties.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcProperties.HeaderStyle = TD.Eyefinder.HeaderStyle.Standard
        Me.hdcProperties.Location = New System.Drawing.Point(0, 144)
        Me.hdcProperties.Name = "hdcProperties"
        Me.hdcProperties.Size = New System.Drawing.Size(469, 179)
        Me.hdcProperties.TabIndex = 1
        Me.hdcProperties.Text = "Properties"
        '
        'pnlProperties
        '
        Me.pnlProperties.AutoScroll = True
        Me.pnlProperties.AutoScrollMinSize = New System.Drawing.Size(0, 227)
        Me.pnlProperties.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlProperties.Controls.Add(Me.tabcProperties)
        Me.pnlProperties.Controls.Add(Me.gbxUserVariables)
        Me.pnlProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProperties.Location = New System.Drawing.Point(0, 19)
        Me.pnlProperties.Name = "pnlProperties"
        Me.pnlProperties.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlProperties.Size = New System.Drawing.Size(469, 160)
        Me.pnlProperties.TabIndex = 0
        '
        'tabcProperties
        '
        Me.tabcProperties.Controls.Add(Me.tabProtocols)
        Me.tabcProperties.Controls.Add(Me.tabTeam)
        Me.tabcProperties.Controls.Add(Me.tabComments)
        Me.tabcProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabcProperties.ImageList = Me.TabImageList
        Me.tabcProperties.ItemSize = New System.Drawing.Size(130, 20)
        Me.tabcProperties.Location = New System.Drawing.Point(4, 94)
        Me.tabcProperties.Name = "tabcProperties"
        Me.tabcProperties.SelectedIndex = 0
        Me.tabcProperties.Size = New System.Drawing.Size(440, 129)
        Me.tabcProperties.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabcProperties.TabIndex = 1
        '
        'tabProtocols
        '
        Me.tabProtocols.Controls.Add(Me.lstProtocols)
        Me.tabProtocols.Controls.Add(Me.tbrProtocols)
        Me.tabProtocols.ImageIndex = 0
        Me.tabProtocols.Location = New System.Drawing.Point(4, 24)
        Me.tabProtocols.Name = "tabProtocols"
        Me.tabProtocols.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProtocols.Size = New System.Drawing.Size(432, 101)
        Me.tabProtocols.TabIndex = 0
        Me.tabProtocols.Text = "Protocols"
        Me.tabProtocols.UseVisualStyleBackColor = True
        '
        'lstProtocols
        '
        Me.lstProtocols.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colhName, Me.colhDescription})
        Me.lstProtocols.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstProtocols.Location = New System.Drawing.Point(3, 3)
        Me.lstProtocols.Name = "lstProtocols"
        Me.lstProtocols.Size = New System.Drawing.Size(426, 95)
        Me.lstProtocols.TabIndex = 1
        Me.lstProtocols.UseCompatibleStateImageBehavior = False
        Me.lstProtocols.View = System.Windows.Forms.View.Details
        '
        'colhName
        '
        Me.colhName.Text = "Name"
        Me.colhName.Width = 181
        '
        'colhDescription
        '
        Me.colhDescription.Text = "Description"
        Me.colhDescription.Width = 360
        '
        'tbrProtocols
        '
        Me.tbrProtocols.Guid = New System.Guid("fa6b195a-add5-4e48-9668-d6a196126688")
        Me.tbrProtocols.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbChooseProtocols, Me.mnbCopyPreviousSampleEvent})
        Me.tbrProtocols.Location = New System.Drawing.Point(3, 3)
        Me.tbrProtocols.Name = "tbrProtocols"
        Me.tbrProtocols.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrProtocols.Size = New System.Drawing.Size(426, 21)
        Me.tbrProtocols.TabIndex = 0
        Me.tbrProtocols.Text = ""
        '
        'mnbChooseProtocols
        '
        Me.mnbChooseProtocols.Text = "Add/Remove Protocols"
        '
        'mnbCopyPreviousSampleEvent
        '
        Me.mnbCopyPreviousSampleEvent.Text = "Copy Protocol/Tree Data From Previous Visit"
        '
        'tabTeam
        '
        Me.tabTeam.Controls.Add(Me.txtTeam)
        Me.tabTeam.ImageIndex = 0
        Me.tabTeam.Location = New System.Drawing.Point(4, 24)
        Me.tabTeam.Name = "tabTeam"
        Me.tabTeam.Size = New System.Drawing.Size(432, 105)
        Me.tabTeam.TabIndex = 2
        Me.tabTeam.Text = "Team"
        Me.tabTeam.UseVisualStyleBackColor = True
        '
        'txtTeam
        '
        Me.txtTeam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTeam.Location = New System.Drawing.Point(0, 0)
        Me.txtTeam.MaxLength = 500
        Me.txtTeam.Multiline = True
        Me.txtTeam.Name = "txtTeam"
        Me.txtTeam.Size = New System.Drawing.Size(432, 105)
        Me.txtTeam.TabIndex = 2
        '
        'tabComments
        '
        Me.tabComments.Controls.Add(Me.txtComment)
        Me.tabComments.ImageIndex = 0
        Me.tabComments.Location = New System.Drawing.Point(4, 24)
        Me.tabComments.Name = "tabComments"
        Me.tabComments.Size = New System.Drawing.Size(432, 105)
        Me.tabComments.TabIndex = 3
        Me.tabComments.Text = "Comments"
        Me.tabComments.UseVisualStyleBackColor = True
        '
        'txtComment
        '
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.Location = New System.Drawing.Point(0, 0)
        Me.txtComment.MaxLength = 4000
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(432, 105)
        Me.txtComment.TabIndex = 1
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
        'gbxUserVariables
        '
        Me.gbxUserVariables.Controls.Add(Me.pnlUV3)
        Me.gbxUserVariables.Controls.Add(Me.pnlUV2)
        Me.gbxUserVariables.Controls.Add(Me.pnlUV1)
        Me.gbxUserVariables.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxUserVariables.Location = New System.Drawing.Point(4, 4)
        Me.gbxUserVariables.Name = "gbxUserVariables"
        Me.gbxUserVariables.Size = New System.Drawing.Size(440, 90)
        Me.gbxUserVariables.TabIndex = 0
        Me.gbxUserVariables.TabStop = False
        Me.gbxUserVariables.Text = "User Variables"
        '
        'pnlUV3
        '
        Me.pnlUV3.Controls.Add(Me.txtUV3)
        Me.pnlUV3.Controls.Add(Me.Label1)
        Me.pnlUV3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV3.Location = New System.Drawing.Point(3, 64)
        Me.pnlUV3.Name = "pnlUV3"
        Me.pnlUV3.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV3.Size = New System.Drawing.Size(434, 24)
        Me.pnlUV3.TabIndex = 2
        '
        'txtUV3
        '
        Me.txtUV3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV3.Location = New System.Drawing.Point(109, 2)
        Me.txtUV3.MaxLength = 255
        Me.txtUV3.Name = "txtUV3"
        Me.txtUV3.Size = New System.Drawing.Size(308, 20)
        Me.txtUV3.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(2, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "UV3:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV2
        '
        Me.pnlUV2.Controls.Add(Me.txtUV2)
        Me.pnlUV2.Controls.Add(Me.Label3)
        Me.pnlUV2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV2.Location = New System.Drawing.Point(3, 40)
        Me.pnlUV2.Name = "pnlUV2"
        Me.pnlUV2.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV2.Size = New System.Drawing.Size(434, 24)
        Me.pnlUV2.TabIndex = 1
        '
        'txtUV2
        '
        Me.txtUV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV2.Location = New System.Drawing.Point(109, 2)
        Me.txtUV2.MaxLength = 255
        Me.txtUV2.Name = "txtUV2"
        Me.txtUV2.Size = New System.Drawing.Size(308, 20)
        Me.txtUV2.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(2, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "UV2:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV1
        '
        Me.pnlUV1.Controls.Add(Me.txtUV1)
        Me.pnlUV1.Controls.Add(Me.Label2)
        Me.pnlUV1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV1.Location = New System.Drawing.Point(3, 16)
        Me.pnlUV1.Name = "pnlUV1"
        Me.pnlUV1.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV1.Size = New System.Drawing.Size(434, 24)
        Me.pnlUV1.TabIndex = 0
        '
        'txtUV1
        '
        Me.txtUV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV1.Location = New System.Drawing.Point(109, 2)
        Me.txtUV1.MaxLength = 255
        Me.txtUV1.Name = "txtUV1"
        Me.txtUV1.Size = New System.Drawing.Size(308, 20)
        Me.txtUV1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(2, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "UV1:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SampleEvents_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.hdcProperties)
        Me.Controls.Add(Me.hdcIdentity)
        Me.Name = "SampleEvents_Builder"
        Me.Size = New System.Drawing.Size(469, 323)
        CType(Me.SampleEventsErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDate.ResumeLayout(False)
        Me.hdcIdentity.ResumeLayout(False)
        Me.pnlLegacyMonitoringStatus.ResumeLayout(False)
        Me.pnlLegacyMonitoringStatus.PerformLayout()
        Me.pnlTreatmentUnit.ResumeLayout(False)
        Me.pnlTreatmentUnit.PerformLayout()
        Me.pnlAssignedMonitoringStatus.ResumeLayout(False)
        Me.pnlAssignedMonitoringStatus.PerformLayout()
        Me.pnlMacroPlot.ResumeLayout(False)
        Me.pnlMacroPlot.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hdcProperties.ResumeLayout(False)
        Me.pnlProperties.ResumeLayout(False)
        Me.tabcProperties.ResumeLayout(False)
        Me.tabProtocols.ResumeLayout(False)
        Me.tabTeam.ResumeLayout(False)
        Me.tabTeam.PerformLayout()
        Me.tabComments.ResumeLayout(False)
        Me.tabComments.PerformLayout()
        Me.gbxUserVariables.ResumeLayout(False)
        Me.pnlUV3.ResumeLayout(False)
        Me.pnlUV3.PerformLayout()
        Me.pnlUV2.ResumeLayout(False)
        Me.pnlUV2.PerformLayout()
        Me.pnlUV1.ResumeLayout(False)
        Me.pnlUV1.PerformLayout()
        CType(Me.SampleEventBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProtocolBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LegacyMonitoringStatus_BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SampleEventsErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents pnlDate As System.Windows.Forms.Panel
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblUV3 As System.Windows.Forms.Label
    Friend WithEvents lblUV1 As System.Windows.Forms.Label
    Friend WithEvents lblUV2 As System.Windows.Forms.Label
    Friend WithEvents hdcIdentity As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcProperties As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlProperties As System.Windows.Forms.Panel
    Friend WithEvents gbxUserVariables As System.Windows.Forms.GroupBox
    Friend WithEvents pnlUV3 As System.Windows.Forms.Panel
    Friend WithEvents txtUV3 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlUV2 As System.Windows.Forms.Panel
    Friend WithEvents txtUV2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlUV1 As System.Windows.Forms.Panel
    Friend WithEvents txtUV1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabcProperties As System.Windows.Forms.TabControl
    Friend WithEvents tabProtocols As System.Windows.Forms.TabPage
    Friend WithEvents tabTeam As System.Windows.Forms.TabPage
    Friend WithEvents txtTeam As System.Windows.Forms.TextBox
    Friend WithEvents tabComments As System.Windows.Forms.TabPage
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents mnbChooseProtocols As TD.SandBar.ButtonItem
    Friend WithEvents SampleEventBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents pnlMacroPlot As System.Windows.Forms.Panel
    Friend WithEvents txtMacroPlot As System.Windows.Forms.TextBox
    Friend WithEvents lblMacroPlot As System.Windows.Forms.Label
    Friend WithEvents TabImageList As System.Windows.Forms.ImageList
    Friend WithEvents ProtocolBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lstProtocols As System.Windows.Forms.ListView
    Friend WithEvents colhName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlAssignedMonitoringStatus As System.Windows.Forms.Panel
    Friend WithEvents lblAssignedMonitoringStatus As System.Windows.Forms.Label
    Friend WithEvents cboAssignedMonitoringStatus As System.Windows.Forms.ComboBox
    Friend WithEvents mnbCopyPreviousSampleEvent As TD.SandBar.ButtonItem
    Friend WithEvents LegacyMonitoringStatus_BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents pnlTreatmentUnit As System.Windows.Forms.Panel
    Friend WithEvents txtTreatmentUnit As System.Windows.Forms.TextBox
    Friend WithEvents lblTreatmentUnit As System.Windows.Forms.Label
    Private WithEvents tbrProtocols As TD.SandBar.ToolBar
    Friend WithEvents pnlLegacyMonitoringStatus As System.Windows.Forms.Panel
    Friend WithEvents txtLegacyMonitoringStatus As System.Windows.Forms.TextBox
    Friend WithEvents lblLegacyMonitoringStatus As System.Windows.Forms.Label

End Class
End Namespace
