Namespace WinControls.MacroPlot
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CandidatePlotPicker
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
        Me.components = New System.ComponentModel.Container
        Me.ErrorProviderCandidatePlotPicker = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tbrCandidatePlotPicker = New TD.SandBar.ToolBar
        Me.pnlProjectUnit = New System.Windows.Forms.Panel
        Me.cboProjectUnit = New System.Windows.Forms.ComboBox
        Me.lblProjectUnit = New System.Windows.Forms.Label
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.gbxShowAll = New System.Windows.Forms.GroupBox
        Me.radAll = New System.Windows.Forms.RadioButton
        Me.radAvailable = New System.Windows.Forms.RadioButton
        Me.pnlCandidatePlotList = New System.Windows.Forms.Panel
        Me.dtgCandidatePlots = New System.Windows.Forms.DataGridView
        Me.lblCandidatePlotList = New System.Windows.Forms.Label
        Me.spltVerticaCandidatePlots = New System.Windows.Forms.SplitContainer
        Me.tabcCandidatePlotDetail = New System.Windows.Forms.TabControl
        Me.tabLocation = New System.Windows.Forms.TabPage
        Me.hdcLocationInfo = New TD.Eyefinder.HeaderControl
        Me.pnlUTMzone = New System.Windows.Forms.Panel
        Me.txtUTMzone = New System.Windows.Forms.TextBox
        Me.lblUTMzone = New System.Windows.Forms.Label
        Me.pnlUTM_Y = New System.Windows.Forms.Panel
        Me.txtUTMY = New System.Windows.Forms.TextBox
        Me.lblUTM_Y = New System.Windows.Forms.Label
        Me.pnlUTM_X = New System.Windows.Forms.Panel
        Me.txtUTM_X = New System.Windows.Forms.TextBox
        Me.lblUTMX = New System.Windows.Forms.Label
        Me.pnlCreateDate = New System.Windows.Forms.Panel
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.lblCreateDate = New System.Windows.Forms.Label
        Me.pnlName = New System.Windows.Forms.Panel
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.hdcDNBRvalues = New TD.Eyefinder.HeaderControl
        Me.pnlDNBRmax = New System.Windows.Forms.Panel
        Me.txtDNBRmax = New System.Windows.Forms.TextBox
        Me.lblDNBRmax = New System.Windows.Forms.Label
        Me.pnlDNBRmin = New System.Windows.Forms.Panel
        Me.txtDNBRmin = New System.Windows.Forms.TextBox
        Me.lblDNBRmin = New System.Windows.Forms.Label
        Me.pnlDNBRmean = New System.Windows.Forms.Panel
        Me.txtDNBRmean = New System.Windows.Forms.TextBox
        Me.lblDNBRmean = New System.Windows.Forms.Label
        Me.pnlDNBRpoint = New System.Windows.Forms.Panel
        Me.txtDNBRpoint = New System.Windows.Forms.TextBox
        Me.lblDNBRpoint = New System.Windows.Forms.Label
        Me.tabAcceptance = New System.Windows.Forms.TabPage
        Me.gbxComment = New System.Windows.Forms.GroupBox
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.gbxRejectWhy = New System.Windows.Forms.GroupBox
        Me.txtRejectWhy = New System.Windows.Forms.TextBox
        Me.pnlStatus = New System.Windows.Forms.Panel
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.tabUV = New System.Windows.Forms.TabPage
        Me.tlpUV = New System.Windows.Forms.TableLayoutPanel
        Me.pnlUV1 = New System.Windows.Forms.Panel
        Me.txtUV1 = New System.Windows.Forms.TextBox
        Me.lblUV1 = New System.Windows.Forms.Label
        Me.pnlUV3 = New System.Windows.Forms.Panel
        Me.txtUV3 = New System.Windows.Forms.TextBox
        Me.lblUV3 = New System.Windows.Forms.Label
        Me.pnlUV2 = New System.Windows.Forms.Panel
        Me.txtUV2 = New System.Windows.Forms.TextBox
        Me.lblUV2 = New System.Windows.Forms.Label
        CType(Me.ErrorProviderCandidatePlotPicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProjectUnit.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.gbxShowAll.SuspendLayout()
        Me.pnlCandidatePlotList.SuspendLayout()
        CType(Me.dtgCandidatePlots, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltVerticaCandidatePlots.Panel1.SuspendLayout()
        Me.spltVerticaCandidatePlots.Panel2.SuspendLayout()
        Me.spltVerticaCandidatePlots.SuspendLayout()
        Me.tabcCandidatePlotDetail.SuspendLayout()
        Me.tabLocation.SuspendLayout()
        CType(Me.hdcLocationInfo, System.Windows.Forms.Control).SuspendLayout()
        Me.pnlUTMzone.SuspendLayout()
        Me.pnlUTM_Y.SuspendLayout()
        Me.pnlUTM_X.SuspendLayout()
        Me.pnlCreateDate.SuspendLayout()
        Me.pnlName.SuspendLayout()
        CType(Me.hdcDNBRvalues, System.Windows.Forms.Control).SuspendLayout()
        Me.pnlDNBRmax.SuspendLayout()
        Me.pnlDNBRmin.SuspendLayout()
        Me.pnlDNBRmean.SuspendLayout()
        Me.pnlDNBRpoint.SuspendLayout()
        Me.tabAcceptance.SuspendLayout()
        Me.gbxComment.SuspendLayout()
        Me.gbxRejectWhy.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.tabUV.SuspendLayout()
        Me.tlpUV.SuspendLayout()
        Me.pnlUV1.SuspendLayout()
        Me.pnlUV3.SuspendLayout()
        Me.pnlUV2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ErrorProviderCandidatePlotPicker
        '
        Me.ErrorProviderCandidatePlotPicker.ContainerControl = Me
        '
        'tbrCandidatePlotPicker
        '
        Me.tbrCandidatePlotPicker.Guid = New System.Guid("5eebee07-c6ff-4d57-bf5f-9ad4b03e3e7b")
        Me.tbrCandidatePlotPicker.Location = New System.Drawing.Point(0, 0)
        Me.tbrCandidatePlotPicker.Name = "tbrCandidatePlotPicker"
        Me.tbrCandidatePlotPicker.Size = New System.Drawing.Size(606, 18)
        Me.tbrCandidatePlotPicker.TabIndex = 0
        Me.tbrCandidatePlotPicker.Text = "ToolBar1"
        '
        'pnlProjectUnit
        '
        Me.pnlProjectUnit.Controls.Add(Me.cboProjectUnit)
        Me.pnlProjectUnit.Controls.Add(Me.lblProjectUnit)
        Me.pnlProjectUnit.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlProjectUnit.Location = New System.Drawing.Point(0, 0)
        Me.pnlProjectUnit.Name = "pnlProjectUnit"
        Me.pnlProjectUnit.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlProjectUnit.Size = New System.Drawing.Size(304, 34)
        Me.pnlProjectUnit.TabIndex = 1
        '
        'cboProjectUnit
        '
        Me.cboProjectUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboProjectUnit.FormattingEnabled = True
        Me.cboProjectUnit.Location = New System.Drawing.Point(71, 2)
        Me.cboProjectUnit.Name = "cboProjectUnit"
        Me.cboProjectUnit.Size = New System.Drawing.Size(216, 21)
        Me.cboProjectUnit.TabIndex = 1
        '
        'lblProjectUnit
        '
        Me.lblProjectUnit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblProjectUnit.Location = New System.Drawing.Point(2, 2)
        Me.lblProjectUnit.Name = "lblProjectUnit"
        Me.lblProjectUnit.Size = New System.Drawing.Size(69, 30)
        Me.lblProjectUnit.TabIndex = 0
        Me.lblProjectUnit.Text = "Project Unit:"
        Me.lblProjectUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.gbxShowAll)
        Me.pnlTop.Controls.Add(Me.pnlProjectUnit)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 18)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(606, 34)
        Me.pnlTop.TabIndex = 2
        '
        'gbxShowAll
        '
        Me.gbxShowAll.Controls.Add(Me.radAll)
        Me.gbxShowAll.Controls.Add(Me.radAvailable)
        Me.gbxShowAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.gbxShowAll.Location = New System.Drawing.Point(304, 0)
        Me.gbxShowAll.Name = "gbxShowAll"
        Me.gbxShowAll.Size = New System.Drawing.Size(163, 34)
        Me.gbxShowAll.TabIndex = 2
        Me.gbxShowAll.TabStop = False
        Me.gbxShowAll.Text = "Show"
        '
        'radAll
        '
        Me.radAll.AutoSize = True
        Me.radAll.Location = New System.Drawing.Point(121, 10)
        Me.radAll.Name = "radAll"
        Me.radAll.Size = New System.Drawing.Size(36, 17)
        Me.radAll.TabIndex = 1
        Me.radAll.TabStop = True
        Me.radAll.Text = "All"
        Me.radAll.UseVisualStyleBackColor = True
        '
        'radAvailable
        '
        Me.radAvailable.AutoSize = True
        Me.radAvailable.Location = New System.Drawing.Point(46, 11)
        Me.radAvailable.Name = "radAvailable"
        Me.radAvailable.Size = New System.Drawing.Size(68, 17)
        Me.radAvailable.TabIndex = 0
        Me.radAvailable.TabStop = True
        Me.radAvailable.Text = "Available"
        Me.radAvailable.UseVisualStyleBackColor = True
        '
        'pnlCandidatePlotList
        '
        Me.pnlCandidatePlotList.Controls.Add(Me.dtgCandidatePlots)
        Me.pnlCandidatePlotList.Controls.Add(Me.lblCandidatePlotList)
        Me.pnlCandidatePlotList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCandidatePlotList.Location = New System.Drawing.Point(0, 0)
        Me.pnlCandidatePlotList.Name = "pnlCandidatePlotList"
        Me.pnlCandidatePlotList.Size = New System.Drawing.Size(109, 462)
        Me.pnlCandidatePlotList.TabIndex = 3
        '
        'dtgCandidatePlots
        '
        Me.dtgCandidatePlots.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgCandidatePlots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgCandidatePlots.Location = New System.Drawing.Point(0, 13)
        Me.dtgCandidatePlots.Name = "dtgCandidatePlots"
        Me.dtgCandidatePlots.Size = New System.Drawing.Size(109, 449)
        Me.dtgCandidatePlots.TabIndex = 1
        '
        'lblCandidatePlotList
        '
        Me.lblCandidatePlotList.BackColor = System.Drawing.SystemColors.Window
        Me.lblCandidatePlotList.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCandidatePlotList.Location = New System.Drawing.Point(0, 0)
        Me.lblCandidatePlotList.Name = "lblCandidatePlotList"
        Me.lblCandidatePlotList.Size = New System.Drawing.Size(109, 13)
        Me.lblCandidatePlotList.TabIndex = 0
        Me.lblCandidatePlotList.Text = "Candidate Plots"
        Me.lblCandidatePlotList.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'spltVerticaCandidatePlots
        '
        Me.spltVerticaCandidatePlots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVerticaCandidatePlots.Location = New System.Drawing.Point(0, 52)
        Me.spltVerticaCandidatePlots.Name = "spltVerticaCandidatePlots"
        '
        'spltVerticaCandidatePlots.Panel1
        '
        Me.spltVerticaCandidatePlots.Panel1.Controls.Add(Me.pnlCandidatePlotList)
        '
        'spltVerticaCandidatePlots.Panel2
        '
        Me.spltVerticaCandidatePlots.Panel2.Controls.Add(Me.tabcCandidatePlotDetail)
        Me.spltVerticaCandidatePlots.Size = New System.Drawing.Size(606, 462)
        Me.spltVerticaCandidatePlots.SplitterDistance = 109
        Me.spltVerticaCandidatePlots.TabIndex = 4
        '
        'tabcCandidatePlotDetail
        '
        Me.tabcCandidatePlotDetail.Controls.Add(Me.tabLocation)
        Me.tabcCandidatePlotDetail.Controls.Add(Me.tabAcceptance)
        Me.tabcCandidatePlotDetail.Controls.Add(Me.tabUV)
        Me.tabcCandidatePlotDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabcCandidatePlotDetail.Location = New System.Drawing.Point(0, 0)
        Me.tabcCandidatePlotDetail.Name = "tabcCandidatePlotDetail"
        Me.tabcCandidatePlotDetail.SelectedIndex = 0
        Me.tabcCandidatePlotDetail.Size = New System.Drawing.Size(493, 462)
        Me.tabcCandidatePlotDetail.TabIndex = 11
        '
        'tabLocation
        '
        Me.tabLocation.Controls.Add(Me.hdcLocationInfo)
        Me.tabLocation.Controls.Add(Me.hdcDNBRvalues)
        Me.tabLocation.Location = New System.Drawing.Point(4, 22)
        Me.tabLocation.Name = "tabLocation"
        Me.tabLocation.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLocation.Size = New System.Drawing.Size(485, 436)
        Me.tabLocation.TabIndex = 0
        Me.tabLocation.Text = "Location"
        Me.tabLocation.UseVisualStyleBackColor = True
        '
        'hdcLocationInfo
        '
        Me.hdcLocationInfo.Controls.Add(Me.pnlUTMzone)
        Me.hdcLocationInfo.Controls.Add(Me.pnlUTM_Y)
        Me.hdcLocationInfo.Controls.Add(Me.pnlUTM_X)
        Me.hdcLocationInfo.Controls.Add(Me.pnlCreateDate)
        Me.hdcLocationInfo.Controls.Add(Me.pnlName)
        Me.hdcLocationInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdcLocationInfo.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcLocationInfo.HeaderStyle = TD.Eyefinder.HeaderStyle.Accent1
        Me.hdcLocationInfo.Location = New System.Drawing.Point(3, 119)
        Me.hdcLocationInfo.Name = "hdcLocationInfo"
        Me.hdcLocationInfo.Size = New System.Drawing.Size(479, 141)
        Me.hdcLocationInfo.TabIndex = 12
        Me.hdcLocationInfo.Text = "Location Info"
        '
        'pnlUTMzone
        '
        Me.pnlUTMzone.Controls.Add(Me.txtUTMzone)
        Me.pnlUTMzone.Controls.Add(Me.lblUTMzone)
        Me.pnlUTMzone.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUTMzone.Location = New System.Drawing.Point(0, 115)
        Me.pnlUTMzone.Name = "pnlUTMzone"
        Me.pnlUTMzone.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUTMzone.Size = New System.Drawing.Size(479, 24)
        Me.pnlUTMzone.TabIndex = 4
        '
        'txtUTMzone
        '
        Me.txtUTMzone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUTMzone.Location = New System.Drawing.Point(68, 2)
        Me.txtUTMzone.Name = "txtUTMzone"
        Me.txtUTMzone.Size = New System.Drawing.Size(394, 20)
        Me.txtUTMzone.TabIndex = 1
        '
        'lblUTMzone
        '
        Me.lblUTMzone.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUTMzone.Location = New System.Drawing.Point(2, 2)
        Me.lblUTMzone.Name = "lblUTMzone"
        Me.lblUTMzone.Size = New System.Drawing.Size(66, 20)
        Me.lblUTMzone.TabIndex = 0
        Me.lblUTMzone.Text = "UTM zone:"
        Me.lblUTMzone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUTM_Y
        '
        Me.pnlUTM_Y.Controls.Add(Me.txtUTMY)
        Me.pnlUTM_Y.Controls.Add(Me.lblUTM_Y)
        Me.pnlUTM_Y.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUTM_Y.Location = New System.Drawing.Point(0, 91)
        Me.pnlUTM_Y.Name = "pnlUTM_Y"
        Me.pnlUTM_Y.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUTM_Y.Size = New System.Drawing.Size(479, 24)
        Me.pnlUTM_Y.TabIndex = 3
        '
        'txtUTMY
        '
        Me.txtUTMY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUTMY.Location = New System.Drawing.Point(68, 2)
        Me.txtUTMY.Name = "txtUTMY"
        Me.txtUTMY.Size = New System.Drawing.Size(394, 20)
        Me.txtUTMY.TabIndex = 1
        '
        'lblUTM_Y
        '
        Me.lblUTM_Y.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUTM_Y.Location = New System.Drawing.Point(2, 2)
        Me.lblUTM_Y.Name = "lblUTM_Y"
        Me.lblUTM_Y.Size = New System.Drawing.Size(66, 20)
        Me.lblUTM_Y.TabIndex = 0
        Me.lblUTM_Y.Text = "UTM Y:"
        Me.lblUTM_Y.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUTM_X
        '
        Me.pnlUTM_X.Controls.Add(Me.txtUTM_X)
        Me.pnlUTM_X.Controls.Add(Me.lblUTMX)
        Me.pnlUTM_X.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUTM_X.Location = New System.Drawing.Point(0, 67)
        Me.pnlUTM_X.Name = "pnlUTM_X"
        Me.pnlUTM_X.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUTM_X.Size = New System.Drawing.Size(479, 24)
        Me.pnlUTM_X.TabIndex = 2
        '
        'txtUTM_X
        '
        Me.txtUTM_X.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUTM_X.Location = New System.Drawing.Point(68, 2)
        Me.txtUTM_X.Name = "txtUTM_X"
        Me.txtUTM_X.Size = New System.Drawing.Size(394, 20)
        Me.txtUTM_X.TabIndex = 1
        '
        'lblUTMX
        '
        Me.lblUTMX.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUTMX.Location = New System.Drawing.Point(2, 2)
        Me.lblUTMX.Name = "lblUTMX"
        Me.lblUTMX.Size = New System.Drawing.Size(66, 20)
        Me.lblUTMX.TabIndex = 0
        Me.lblUTMX.Text = "UTM X:"
        Me.lblUTMX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlCreateDate
        '
        Me.pnlCreateDate.Controls.Add(Me.txtDate)
        Me.pnlCreateDate.Controls.Add(Me.lblCreateDate)
        Me.pnlCreateDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCreateDate.Location = New System.Drawing.Point(0, 43)
        Me.pnlCreateDate.Name = "pnlCreateDate"
        Me.pnlCreateDate.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlCreateDate.Size = New System.Drawing.Size(479, 24)
        Me.pnlCreateDate.TabIndex = 1
        '
        'txtDate
        '
        Me.txtDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDate.Location = New System.Drawing.Point(68, 2)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(394, 20)
        Me.txtDate.TabIndex = 1
        '
        'lblCreateDate
        '
        Me.lblCreateDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCreateDate.Location = New System.Drawing.Point(2, 2)
        Me.lblCreateDate.Name = "lblCreateDate"
        Me.lblCreateDate.Size = New System.Drawing.Size(66, 20)
        Me.lblCreateDate.TabIndex = 0
        Me.lblCreateDate.Text = "Date:"
        Me.lblCreateDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.txtName)
        Me.pnlName.Controls.Add(Me.lblName)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.Location = New System.Drawing.Point(0, 19)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlName.Size = New System.Drawing.Size(479, 24)
        Me.pnlName.TabIndex = 0
        '
        'txtName
        '
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(68, 2)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(394, 20)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(2, 2)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(66, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'hdcDNBRvalues
        '
        Me.hdcDNBRvalues.Controls.Add(Me.pnlDNBRmax)
        Me.hdcDNBRvalues.Controls.Add(Me.pnlDNBRmin)
        Me.hdcDNBRvalues.Controls.Add(Me.pnlDNBRmean)
        Me.hdcDNBRvalues.Controls.Add(Me.pnlDNBRpoint)
        Me.hdcDNBRvalues.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdcDNBRvalues.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcDNBRvalues.HeaderStyle = TD.Eyefinder.HeaderStyle.Accent1
        Me.hdcDNBRvalues.Location = New System.Drawing.Point(3, 3)
        Me.hdcDNBRvalues.Name = "hdcDNBRvalues"
        Me.hdcDNBRvalues.Size = New System.Drawing.Size(479, 116)
        Me.hdcDNBRvalues.TabIndex = 9
        Me.hdcDNBRvalues.Text = "DNBR Values"
        '
        'pnlDNBRmax
        '
        Me.pnlDNBRmax.Controls.Add(Me.txtDNBRmax)
        Me.pnlDNBRmax.Controls.Add(Me.lblDNBRmax)
        Me.pnlDNBRmax.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDNBRmax.Location = New System.Drawing.Point(0, 91)
        Me.pnlDNBRmax.Name = "pnlDNBRmax"
        Me.pnlDNBRmax.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlDNBRmax.Size = New System.Drawing.Size(479, 24)
        Me.pnlDNBRmax.TabIndex = 3
        '
        'txtDNBRmax
        '
        Me.txtDNBRmax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDNBRmax.Location = New System.Drawing.Point(68, 2)
        Me.txtDNBRmax.Name = "txtDNBRmax"
        Me.txtDNBRmax.Size = New System.Drawing.Size(394, 20)
        Me.txtDNBRmax.TabIndex = 1
        '
        'lblDNBRmax
        '
        Me.lblDNBRmax.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDNBRmax.Location = New System.Drawing.Point(2, 2)
        Me.lblDNBRmax.Name = "lblDNBRmax"
        Me.lblDNBRmax.Size = New System.Drawing.Size(66, 20)
        Me.lblDNBRmax.TabIndex = 0
        Me.lblDNBRmax.Text = "Maximum:"
        Me.lblDNBRmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlDNBRmin
        '
        Me.pnlDNBRmin.Controls.Add(Me.txtDNBRmin)
        Me.pnlDNBRmin.Controls.Add(Me.lblDNBRmin)
        Me.pnlDNBRmin.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDNBRmin.Location = New System.Drawing.Point(0, 67)
        Me.pnlDNBRmin.Name = "pnlDNBRmin"
        Me.pnlDNBRmin.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlDNBRmin.Size = New System.Drawing.Size(479, 24)
        Me.pnlDNBRmin.TabIndex = 2
        '
        'txtDNBRmin
        '
        Me.txtDNBRmin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDNBRmin.Location = New System.Drawing.Point(68, 2)
        Me.txtDNBRmin.Name = "txtDNBRmin"
        Me.txtDNBRmin.Size = New System.Drawing.Size(394, 20)
        Me.txtDNBRmin.TabIndex = 1
        '
        'lblDNBRmin
        '
        Me.lblDNBRmin.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDNBRmin.Location = New System.Drawing.Point(2, 2)
        Me.lblDNBRmin.Name = "lblDNBRmin"
        Me.lblDNBRmin.Size = New System.Drawing.Size(66, 20)
        Me.lblDNBRmin.TabIndex = 0
        Me.lblDNBRmin.Text = "Minimum:"
        Me.lblDNBRmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlDNBRmean
        '
        Me.pnlDNBRmean.Controls.Add(Me.txtDNBRmean)
        Me.pnlDNBRmean.Controls.Add(Me.lblDNBRmean)
        Me.pnlDNBRmean.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDNBRmean.Location = New System.Drawing.Point(0, 43)
        Me.pnlDNBRmean.Name = "pnlDNBRmean"
        Me.pnlDNBRmean.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlDNBRmean.Size = New System.Drawing.Size(479, 24)
        Me.pnlDNBRmean.TabIndex = 1
        '
        'txtDNBRmean
        '
        Me.txtDNBRmean.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDNBRmean.Location = New System.Drawing.Point(68, 2)
        Me.txtDNBRmean.Name = "txtDNBRmean"
        Me.txtDNBRmean.Size = New System.Drawing.Size(394, 20)
        Me.txtDNBRmean.TabIndex = 1
        '
        'lblDNBRmean
        '
        Me.lblDNBRmean.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDNBRmean.Location = New System.Drawing.Point(2, 2)
        Me.lblDNBRmean.Name = "lblDNBRmean"
        Me.lblDNBRmean.Size = New System.Drawing.Size(66, 20)
        Me.lblDNBRmean.TabIndex = 0
        Me.lblDNBRmean.Text = "Mean:"
        Me.lblDNBRmean.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlDNBRpoint
        '
        Me.pnlDNBRpoint.Controls.Add(Me.txtDNBRpoint)
        Me.pnlDNBRpoint.Controls.Add(Me.lblDNBRpoint)
        Me.pnlDNBRpoint.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDNBRpoint.Location = New System.Drawing.Point(0, 19)
        Me.pnlDNBRpoint.Name = "pnlDNBRpoint"
        Me.pnlDNBRpoint.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlDNBRpoint.Size = New System.Drawing.Size(479, 24)
        Me.pnlDNBRpoint.TabIndex = 0
        '
        'txtDNBRpoint
        '
        Me.txtDNBRpoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDNBRpoint.Location = New System.Drawing.Point(68, 2)
        Me.txtDNBRpoint.Name = "txtDNBRpoint"
        Me.txtDNBRpoint.Size = New System.Drawing.Size(394, 20)
        Me.txtDNBRpoint.TabIndex = 1
        '
        'lblDNBRpoint
        '
        Me.lblDNBRpoint.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDNBRpoint.Location = New System.Drawing.Point(2, 2)
        Me.lblDNBRpoint.Name = "lblDNBRpoint"
        Me.lblDNBRpoint.Size = New System.Drawing.Size(66, 20)
        Me.lblDNBRpoint.TabIndex = 0
        Me.lblDNBRpoint.Text = "Point:"
        Me.lblDNBRpoint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabAcceptance
        '
        Me.tabAcceptance.Controls.Add(Me.gbxComment)
        Me.tabAcceptance.Controls.Add(Me.gbxRejectWhy)
        Me.tabAcceptance.Controls.Add(Me.pnlStatus)
        Me.tabAcceptance.Location = New System.Drawing.Point(4, 22)
        Me.tabAcceptance.Name = "tabAcceptance"
        Me.tabAcceptance.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAcceptance.Size = New System.Drawing.Size(485, 436)
        Me.tabAcceptance.TabIndex = 1
        Me.tabAcceptance.Text = "Acceptance"
        Me.tabAcceptance.UseVisualStyleBackColor = True
        '
        'gbxComment
        '
        Me.gbxComment.Controls.Add(Me.txtComment)
        Me.gbxComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxComment.Location = New System.Drawing.Point(3, 127)
        Me.gbxComment.Name = "gbxComment"
        Me.gbxComment.Size = New System.Drawing.Size(479, 306)
        Me.gbxComment.TabIndex = 7
        Me.gbxComment.TabStop = False
        Me.gbxComment.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.Location = New System.Drawing.Point(3, 16)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(473, 287)
        Me.txtComment.TabIndex = 0
        '
        'gbxRejectWhy
        '
        Me.gbxRejectWhy.Controls.Add(Me.txtRejectWhy)
        Me.gbxRejectWhy.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxRejectWhy.Location = New System.Drawing.Point(3, 27)
        Me.gbxRejectWhy.Name = "gbxRejectWhy"
        Me.gbxRejectWhy.Size = New System.Drawing.Size(479, 100)
        Me.gbxRejectWhy.TabIndex = 6
        Me.gbxRejectWhy.TabStop = False
        Me.gbxRejectWhy.Text = "Rejected Because"
        '
        'txtRejectWhy
        '
        Me.txtRejectWhy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRejectWhy.Location = New System.Drawing.Point(3, 16)
        Me.txtRejectWhy.Multiline = True
        Me.txtRejectWhy.Name = "txtRejectWhy"
        Me.txtRejectWhy.Size = New System.Drawing.Size(473, 81)
        Me.txtRejectWhy.TabIndex = 0
        '
        'pnlStatus
        '
        Me.pnlStatus.Controls.Add(Me.txtStatus)
        Me.pnlStatus.Controls.Add(Me.lblStatus)
        Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlStatus.Location = New System.Drawing.Point(3, 3)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlStatus.Size = New System.Drawing.Size(479, 24)
        Me.pnlStatus.TabIndex = 5
        '
        'txtStatus
        '
        Me.txtStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStatus.Location = New System.Drawing.Point(68, 2)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(394, 20)
        Me.txtStatus.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblStatus.Location = New System.Drawing.Point(2, 2)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(66, 20)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Status:"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabUV
        '
        Me.tabUV.Controls.Add(Me.tlpUV)
        Me.tabUV.Location = New System.Drawing.Point(4, 22)
        Me.tabUV.Name = "tabUV"
        Me.tabUV.Size = New System.Drawing.Size(485, 436)
        Me.tabUV.TabIndex = 2
        Me.tabUV.Text = "User Variables"
        Me.tabUV.UseVisualStyleBackColor = True
        '
        'tlpUV
        '
        Me.tlpUV.ColumnCount = 1
        Me.tlpUV.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpUV.Controls.Add(Me.pnlUV1, 0, 0)
        Me.tlpUV.Controls.Add(Me.pnlUV3, 0, 2)
        Me.tlpUV.Controls.Add(Me.pnlUV2, 0, 1)
        Me.tlpUV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpUV.Location = New System.Drawing.Point(0, 0)
        Me.tlpUV.Name = "tlpUV"
        Me.tlpUV.RowCount = 3
        Me.tlpUV.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpUV.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpUV.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpUV.Size = New System.Drawing.Size(485, 436)
        Me.tlpUV.TabIndex = 6
        '
        'pnlUV1
        '
        Me.pnlUV1.Controls.Add(Me.txtUV1)
        Me.pnlUV1.Controls.Add(Me.lblUV1)
        Me.pnlUV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUV1.Location = New System.Drawing.Point(3, 3)
        Me.pnlUV1.Name = "pnlUV1"
        Me.pnlUV1.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV1.Size = New System.Drawing.Size(479, 139)
        Me.pnlUV1.TabIndex = 3
        '
        'txtUV1
        '
        Me.txtUV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV1.Location = New System.Drawing.Point(68, 2)
        Me.txtUV1.Multiline = True
        Me.txtUV1.Name = "txtUV1"
        Me.txtUV1.Size = New System.Drawing.Size(394, 135)
        Me.txtUV1.TabIndex = 1
        '
        'lblUV1
        '
        Me.lblUV1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV1.Location = New System.Drawing.Point(2, 2)
        Me.lblUV1.Name = "lblUV1"
        Me.lblUV1.Size = New System.Drawing.Size(66, 135)
        Me.lblUV1.TabIndex = 0
        Me.lblUV1.Text = "UV1:"
        Me.lblUV1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV3
        '
        Me.pnlUV3.Controls.Add(Me.txtUV3)
        Me.pnlUV3.Controls.Add(Me.lblUV3)
        Me.pnlUV3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUV3.Location = New System.Drawing.Point(3, 293)
        Me.pnlUV3.Name = "pnlUV3"
        Me.pnlUV3.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV3.Size = New System.Drawing.Size(479, 140)
        Me.pnlUV3.TabIndex = 5
        '
        'txtUV3
        '
        Me.txtUV3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV3.Location = New System.Drawing.Point(68, 2)
        Me.txtUV3.Multiline = True
        Me.txtUV3.Name = "txtUV3"
        Me.txtUV3.Size = New System.Drawing.Size(394, 136)
        Me.txtUV3.TabIndex = 1
        '
        'lblUV3
        '
        Me.lblUV3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV3.Location = New System.Drawing.Point(2, 2)
        Me.lblUV3.Name = "lblUV3"
        Me.lblUV3.Size = New System.Drawing.Size(66, 136)
        Me.lblUV3.TabIndex = 0
        Me.lblUV3.Text = "UV3:"
        Me.lblUV3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV2
        '
        Me.pnlUV2.Controls.Add(Me.txtUV2)
        Me.pnlUV2.Controls.Add(Me.lblUV2)
        Me.pnlUV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUV2.Location = New System.Drawing.Point(3, 148)
        Me.pnlUV2.Name = "pnlUV2"
        Me.pnlUV2.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV2.Size = New System.Drawing.Size(479, 139)
        Me.pnlUV2.TabIndex = 4
        '
        'txtUV2
        '
        Me.txtUV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV2.Location = New System.Drawing.Point(68, 2)
        Me.txtUV2.Multiline = True
        Me.txtUV2.Name = "txtUV2"
        Me.txtUV2.Size = New System.Drawing.Size(394, 135)
        Me.txtUV2.TabIndex = 1
        '
        'lblUV2
        '
        Me.lblUV2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV2.Location = New System.Drawing.Point(2, 2)
        Me.lblUV2.Name = "lblUV2"
        Me.lblUV2.Size = New System.Drawing.Size(66, 135)
        Me.lblUV2.TabIndex = 0
        Me.lblUV2.Text = "UV2:"
        Me.lblUV2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CandidatePlotPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.spltVerticaCandidatePlots)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.tbrCandidatePlotPicker)
        Me.Name = "CandidatePlotPicker"
        Me.Size = New System.Drawing.Size(606, 514)
        CType(Me.ErrorProviderCandidatePlotPicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProjectUnit.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.gbxShowAll.ResumeLayout(False)
        Me.gbxShowAll.PerformLayout()
        Me.pnlCandidatePlotList.ResumeLayout(False)
        CType(Me.dtgCandidatePlots, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltVerticaCandidatePlots.Panel1.ResumeLayout(False)
        Me.spltVerticaCandidatePlots.Panel2.ResumeLayout(False)
        Me.spltVerticaCandidatePlots.ResumeLayout(False)
        Me.tabcCandidatePlotDetail.ResumeLayout(False)
        Me.tabLocation.ResumeLayout(False)
        CType(Me.hdcLocationInfo, System.Windows.Forms.Control).ResumeLayout(False)
        Me.pnlUTMzone.ResumeLayout(False)
        Me.pnlUTMzone.PerformLayout()
        Me.pnlUTM_Y.ResumeLayout(False)
        Me.pnlUTM_Y.PerformLayout()
        Me.pnlUTM_X.ResumeLayout(False)
        Me.pnlUTM_X.PerformLayout()
        Me.pnlCreateDate.ResumeLayout(False)
        Me.pnlCreateDate.PerformLayout()
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        CType(Me.hdcDNBRvalues, System.Windows.Forms.Control).ResumeLayout(False)
        Me.pnlDNBRmax.ResumeLayout(False)
        Me.pnlDNBRmax.PerformLayout()
        Me.pnlDNBRmin.ResumeLayout(False)
        Me.pnlDNBRmin.PerformLayout()
        Me.pnlDNBRmean.ResumeLayout(False)
        Me.pnlDNBRmean.PerformLayout()
        Me.pnlDNBRpoint.ResumeLayout(False)
        Me.pnlDNBRpoint.PerformLayout()
        Me.tabAcceptance.ResumeLayout(False)
        Me.gbxComment.ResumeLayout(False)
        Me.gbxComment.PerformLayout()
        Me.gbxRejectWhy.ResumeLayout(False)
        Me.gbxRejectWhy.PerformLayout()
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlStatus.PerformLayout()
        Me.tabUV.ResumeLayout(False)
        Me.tlpUV.ResumeLayout(False)
        Me.pnlUV1.ResumeLayout(False)
        Me.pnlUV1.PerformLayout()
        Me.pnlUV3.ResumeLayout(False)
        Me.pnlUV3.PerformLayout()
        Me.pnlUV2.ResumeLayout(False)
        Me.pnlUV2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ErrorProviderCandidatePlotPicker As System.Windows.Forms.ErrorProvider
    Friend WithEvents tbrCandidatePlotPicker As TD.SandBar.ToolBar
    Friend WithEvents pnlProjectUnit As System.Windows.Forms.Panel
    Friend WithEvents lblProjectUnit As System.Windows.Forms.Label
    Friend WithEvents cboProjectUnit As System.Windows.Forms.ComboBox
    Friend WithEvents pnlCandidatePlotList As System.Windows.Forms.Panel
    Friend WithEvents dtgCandidatePlots As System.Windows.Forms.DataGridView
    Friend WithEvents lblCandidatePlotList As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents spltVerticaCandidatePlots As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxShowAll As System.Windows.Forms.GroupBox
    Friend WithEvents radAvailable As System.Windows.Forms.RadioButton
    Friend WithEvents radAll As System.Windows.Forms.RadioButton
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents pnlUTM_Y As System.Windows.Forms.Panel
    Friend WithEvents txtUTMY As System.Windows.Forms.TextBox
    Friend WithEvents lblUTM_Y As System.Windows.Forms.Label
    Friend WithEvents pnlUTM_X As System.Windows.Forms.Panel
    Friend WithEvents txtUTM_X As System.Windows.Forms.TextBox
    Friend WithEvents lblUTMX As System.Windows.Forms.Label
    Friend WithEvents pnlCreateDate As System.Windows.Forms.Panel
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents lblCreateDate As System.Windows.Forms.Label
    Friend WithEvents pnlUTMzone As System.Windows.Forms.Panel
    Friend WithEvents txtUTMzone As System.Windows.Forms.TextBox
    Friend WithEvents lblUTMzone As System.Windows.Forms.Label
    Friend WithEvents hdcDNBRvalues As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlDNBRmax As System.Windows.Forms.Panel
    Friend WithEvents txtDNBRmax As System.Windows.Forms.TextBox
    Friend WithEvents lblDNBRmax As System.Windows.Forms.Label
    Friend WithEvents pnlDNBRmin As System.Windows.Forms.Panel
    Friend WithEvents txtDNBRmin As System.Windows.Forms.TextBox
    Friend WithEvents lblDNBRmin As System.Windows.Forms.Label
    Friend WithEvents pnlDNBRmean As System.Windows.Forms.Panel
    Friend WithEvents txtDNBRmean As System.Windows.Forms.TextBox
    Friend WithEvents lblDNBRmean As System.Windows.Forms.Label
    Friend WithEvents pnlDNBRpoint As System.Windows.Forms.Panel
    Friend WithEvents txtDNBRpoint As System.Windows.Forms.TextBox
    Friend WithEvents lblDNBRpoint As System.Windows.Forms.Label
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents gbxComment As System.Windows.Forms.GroupBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents gbxRejectWhy As System.Windows.Forms.GroupBox
    Friend WithEvents txtRejectWhy As System.Windows.Forms.TextBox
    Friend WithEvents tabcCandidatePlotDetail As System.Windows.Forms.TabControl
    Friend WithEvents tabLocation As System.Windows.Forms.TabPage
    Friend WithEvents tabAcceptance As System.Windows.Forms.TabPage
    Friend WithEvents tabUV As System.Windows.Forms.TabPage
    Friend WithEvents hdcLocationInfo As TD.Eyefinder.HeaderControl
    Friend WithEvents tlpUV As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlUV1 As System.Windows.Forms.Panel
    Friend WithEvents txtUV1 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV1 As System.Windows.Forms.Label
    Friend WithEvents pnlUV3 As System.Windows.Forms.Panel
    Friend WithEvents txtUV3 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV3 As System.Windows.Forms.Label
    Friend WithEvents pnlUV2 As System.Windows.Forms.Panel
    Friend WithEvents txtUV2 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV2 As System.Windows.Forms.Label

End Class
End Namespace
