Namespace WinControls.MacroPlot
Partial Class Macroplot_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MacroPlotErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.hdcIdentity = New TD.Eyefinder.HeaderControl()
        Me.gbxProjectUntis = New System.Windows.Forms.GroupBox()
        Me.txtProjectUnits = New System.Windows.Forms.TextBox()
        Me.btnProjectUnitAssign = New System.Windows.Forms.Button()
        Me.pnlPurpose = New System.Windows.Forms.Panel()
        Me.txtPurpose = New System.Windows.Forms.TextBox()
        Me.lblPurpose = New System.Windows.Forms.Label()
        Me.pnlType = New System.Windows.Forms.Panel()
        Me.cboPlotType = New System.Windows.Forms.ComboBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.picMacroplot = New System.Windows.Forms.PictureBox()
        Me.hdcProperties = New TD.Eyefinder.HeaderControl()
        Me.pnlProperties = New System.Windows.Forms.Panel()
        Me.tabcMacroPlot = New System.Windows.Forms.TabControl()
        Me.tabDirections = New System.Windows.Forms.TabPage()
        Me.gbxDirections = New System.Windows.Forms.GroupBox()
        Me.txtDirections = New System.Windows.Forms.TextBox()
        Me.gbxStartPoint = New System.Windows.Forms.GroupBox()
        Me.txtStartPoint = New System.Windows.Forms.TextBox()
        Me.tabMetadata = New System.Windows.Forms.TabPage()
        Me.txtMetaData = New System.Windows.Forms.TextBox()
        Me.tabComments = New System.Windows.Forms.TabPage()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.tabUserVariables = New System.Windows.Forms.TabPage()
        Me.pnlUV8 = New System.Windows.Forms.Panel()
        Me.txtUV8 = New System.Windows.Forms.TextBox()
        Me.lblUV8 = New System.Windows.Forms.Label()
        Me.pnlUV7 = New System.Windows.Forms.Panel()
        Me.txtUV7 = New System.Windows.Forms.TextBox()
        Me.lblUV7 = New System.Windows.Forms.Label()
        Me.pnlUV6 = New System.Windows.Forms.Panel()
        Me.txtUV6 = New System.Windows.Forms.TextBox()
        Me.lblUV6 = New System.Windows.Forms.Label()
        Me.pnlUV5 = New System.Windows.Forms.Panel()
        Me.txtUV5 = New System.Windows.Forms.TextBox()
        Me.lblUV5 = New System.Windows.Forms.Label()
        Me.pnlUV4 = New System.Windows.Forms.Panel()
        Me.txtUV4 = New System.Windows.Forms.TextBox()
        Me.lblUV4 = New System.Windows.Forms.Label()
        Me.pnlUV3 = New System.Windows.Forms.Panel()
        Me.txtUV3 = New System.Windows.Forms.TextBox()
        Me.lblUV3 = New System.Windows.Forms.Label()
        Me.pnlUV2 = New System.Windows.Forms.Panel()
        Me.txtUV2 = New System.Windows.Forms.TextBox()
        Me.lblUV2 = New System.Windows.Forms.Label()
        Me.pnlUV1 = New System.Windows.Forms.Panel()
        Me.txtUV1 = New System.Windows.Forms.TextBox()
        Me.lblUV1 = New System.Windows.Forms.Label()
        Me.gbxInstallation = New System.Windows.Forms.GroupBox()
        Me.pnlLocatedBy = New System.Windows.Forms.Panel()
        Me.txtLocatedBy = New System.Windows.Forms.TextBox()
        Me.lblLocatedBy = New System.Windows.Forms.Label()
        Me.pnlRetireDate = New System.Windows.Forms.Panel()
        Me.txtDateOut = New System.Windows.Forms.TextBox()
        Me.lblDateOut = New System.Windows.Forms.Label()
        Me.pnlFutureVisit = New System.Windows.Forms.Panel()
        Me.txtFutureVisit = New System.Windows.Forms.TextBox()
        Me.lblFutureVisit = New System.Windows.Forms.Label()
        Me.pnlDateIn = New System.Windows.Forms.Panel()
        Me.txtDateIn = New System.Windows.Forms.TextBox()
        Me.lblDateIn = New System.Windows.Forms.Label()
        Me.gbxLocation = New System.Windows.Forms.GroupBox()
        Me.pnlLatitude = New System.Windows.Forms.Panel()
        Me.txtDD_Lat = New System.Windows.Forms.TextBox()
        Me.lblDD_Lat = New System.Windows.Forms.Label()
        Me.pnlLongitude = New System.Windows.Forms.Panel()
        Me.txtDD_Long = New System.Windows.Forms.TextBox()
        Me.lblDD_Long = New System.Windows.Forms.Label()
        Me.pnlPDOP = New System.Windows.Forms.Panel()
        Me.txtPDOP = New System.Windows.Forms.TextBox()
        Me.lblPDOP = New System.Windows.Forms.Label()
        Me.pnlPrecision = New System.Windows.Forms.Panel()
        Me.txtPrecision = New System.Windows.Forms.TextBox()
        Me.lblPrecision = New System.Windows.Forms.Label()
        Me.pnlDatum = New System.Windows.Forms.Panel()
        Me.txtDatum = New System.Windows.Forms.TextBox()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.pnlUMTZone = New System.Windows.Forms.Panel()
        Me.txtUTMZone = New System.Windows.Forms.TextBox()
        Me.lblUTMZone = New System.Windows.Forms.Label()
        Me.pnlUTMY = New System.Windows.Forms.Panel()
        Me.txtUTMY = New System.Windows.Forms.TextBox()
        Me.lblUTMY = New System.Windows.Forms.Label()
        Me.pnlUTMX = New System.Windows.Forms.Panel()
        Me.txtUTMX = New System.Windows.Forms.TextBox()
        Me.lblUTMX = New System.Windows.Forms.Label()
        Me.gbxSiteCharacteristics = New System.Windows.Forms.GroupBox()
        Me.pnlTransect = New System.Windows.Forms.Panel()
        Me.txtSlopeTransect = New System.Windows.Forms.TextBox()
        Me.lblSlopeTransect = New System.Windows.Forms.Label()
        Me.pnlHillSlope = New System.Windows.Forms.Panel()
        Me.txtSlopeHill = New System.Windows.Forms.TextBox()
        Me.lblSlopeHill = New System.Windows.Forms.Label()
        Me.pnlAspect = New System.Windows.Forms.Panel()
        Me.txtAspect = New System.Windows.Forms.TextBox()
        Me.lblAspect = New System.Windows.Forms.Label()
        Me.pnlAzimuth = New System.Windows.Forms.Panel()
        Me.txtAzimuth = New System.Windows.Forms.TextBox()
        Me.lblAzimuth = New System.Windows.Forms.Label()
        Me.pnlElevationUnits = New System.Windows.Forms.Panel()
        Me.cboElevationUnits = New System.Windows.Forms.ComboBox()
        Me.lblElevationUnits = New System.Windows.Forms.Label()
        Me.pnlElevation = New System.Windows.Forms.Panel()
        Me.txtElevation = New System.Windows.Forms.TextBox()
        Me.lblElevation = New System.Windows.Forms.Label()
        Me.MacroPlotBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.MacroPlotErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hdcIdentity.SuspendLayout()
        Me.gbxProjectUntis.SuspendLayout()
        Me.pnlPurpose.SuspendLayout()
        Me.pnlType.SuspendLayout()
        Me.pnlName.SuspendLayout()
        CType(Me.picMacroplot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hdcProperties.SuspendLayout()
        Me.pnlProperties.SuspendLayout()
        Me.tabcMacroPlot.SuspendLayout()
        Me.tabDirections.SuspendLayout()
        Me.gbxDirections.SuspendLayout()
        Me.gbxStartPoint.SuspendLayout()
        Me.tabMetadata.SuspendLayout()
        Me.tabComments.SuspendLayout()
        Me.tabUserVariables.SuspendLayout()
        Me.pnlUV8.SuspendLayout()
        Me.pnlUV7.SuspendLayout()
        Me.pnlUV6.SuspendLayout()
        Me.pnlUV5.SuspendLayout()
        Me.pnlUV4.SuspendLayout()
        Me.pnlUV3.SuspendLayout()
        Me.pnlUV2.SuspendLayout()
        Me.pnlUV1.SuspendLayout()
        Me.gbxInstallation.SuspendLayout()
        Me.pnlLocatedBy.SuspendLayout()
        Me.pnlRetireDate.SuspendLayout()
        Me.pnlFutureVisit.SuspendLayout()
        Me.pnlDateIn.SuspendLayout()
        Me.gbxLocation.SuspendLayout()
        Me.pnlLatitude.SuspendLayout()
        Me.pnlLongitude.SuspendLayout()
        Me.pnlPDOP.SuspendLayout()
        Me.pnlPrecision.SuspendLayout()
        Me.pnlDatum.SuspendLayout()
        Me.pnlUMTZone.SuspendLayout()
        Me.pnlUTMY.SuspendLayout()
        Me.pnlUTMX.SuspendLayout()
        Me.gbxSiteCharacteristics.SuspendLayout()
        Me.pnlTransect.SuspendLayout()
        Me.pnlHillSlope.SuspendLayout()
        Me.pnlAspect.SuspendLayout()
        Me.pnlAzimuth.SuspendLayout()
        Me.pnlElevationUnits.SuspendLayout()
        Me.pnlElevation.SuspendLayout()
        CType(Me.MacroPlotBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MacroPlotErrorProvider
        '
        Me.MacroPlotErrorProvider.ContainerControl = Me
        '
        'TabImageList
        '
        Me.TabImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.TabImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.TabImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'hdcIdentity
        '
        Me.hdcIdentity.Controls.Add(Me.gbxProjectUntis)
        Me.hdcIdentity.Controls.Add(Me.pnlPurpose)
        Me.hdcIdentity.Controls.Add(Me.pnlType)
        Me.hdcIdentity.Controls.Add(Me.pnlName)
        Me.hdcIdentity.Controls.Add(Me.picMacroplot)
        Me.hdcIdentity.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdcIdentity.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcIdentity.HeaderStyle = TD.Eyefinder.HeaderStyle.Style1
        Me.hdcIdentity.Location = New System.Drawing.Point(0, 0)
        Me.hdcIdentity.Name = "hdcIdentity"
        Me.hdcIdentity.Size = New System.Drawing.Size(516, 159)
        Me.hdcIdentity.TabIndex = 0
        Me.hdcIdentity.Text = "Identity"
        '
        'gbxProjectUntis
        '
        Me.gbxProjectUntis.Controls.Add(Me.txtProjectUnits)
        Me.gbxProjectUntis.Controls.Add(Me.btnProjectUnitAssign)
        Me.gbxProjectUntis.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxProjectUntis.Location = New System.Drawing.Point(57, 91)
        Me.gbxProjectUntis.Name = "gbxProjectUntis"
        Me.gbxProjectUntis.Size = New System.Drawing.Size(459, 67)
        Me.gbxProjectUntis.TabIndex = 4
        Me.gbxProjectUntis.TabStop = False
        Me.gbxProjectUntis.Text = "Project Units"
        '
        'txtProjectUnits
        '
        Me.txtProjectUnits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProjectUnits.Location = New System.Drawing.Point(3, 16)
        Me.txtProjectUnits.Multiline = True
        Me.txtProjectUnits.Name = "txtProjectUnits"
        Me.txtProjectUnits.ReadOnly = True
        Me.txtProjectUnits.Size = New System.Drawing.Size(368, 48)
        Me.txtProjectUnits.TabIndex = 0
        Me.txtProjectUnits.TabStop = False
        '
        'btnProjectUnitAssign
        '
        Me.btnProjectUnitAssign.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnProjectUnitAssign.Location = New System.Drawing.Point(371, 16)
        Me.btnProjectUnitAssign.Name = "btnProjectUnitAssign"
        Me.btnProjectUnitAssign.Size = New System.Drawing.Size(85, 48)
        Me.btnProjectUnitAssign.TabIndex = 1
        Me.btnProjectUnitAssign.TabStop = False
        Me.btnProjectUnitAssign.Text = "Assign to Project Units"
        Me.btnProjectUnitAssign.UseVisualStyleBackColor = True
        '
        'pnlPurpose
        '
        Me.pnlPurpose.Controls.Add(Me.txtPurpose)
        Me.pnlPurpose.Controls.Add(Me.lblPurpose)
        Me.pnlPurpose.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPurpose.Location = New System.Drawing.Point(57, 67)
        Me.pnlPurpose.Name = "pnlPurpose"
        Me.pnlPurpose.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlPurpose.Size = New System.Drawing.Size(459, 24)
        Me.pnlPurpose.TabIndex = 3
        '
        'txtPurpose
        '
        Me.txtPurpose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPurpose.Location = New System.Drawing.Point(60, 2)
        Me.txtPurpose.MaxLength = 50
        Me.txtPurpose.Name = "txtPurpose"
        Me.txtPurpose.Size = New System.Drawing.Size(382, 20)
        Me.txtPurpose.TabIndex = 3
        '
        'lblPurpose
        '
        Me.lblPurpose.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPurpose.Location = New System.Drawing.Point(2, 2)
        Me.lblPurpose.Name = "lblPurpose"
        Me.lblPurpose.Size = New System.Drawing.Size(58, 20)
        Me.lblPurpose.TabIndex = 2
        Me.lblPurpose.Text = "Purpose:"
        Me.lblPurpose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlType
        '
        Me.pnlType.Controls.Add(Me.cboPlotType)
        Me.pnlType.Controls.Add(Me.lblType)
        Me.pnlType.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlType.Location = New System.Drawing.Point(57, 43)
        Me.pnlType.Name = "pnlType"
        Me.pnlType.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlType.Size = New System.Drawing.Size(459, 24)
        Me.pnlType.TabIndex = 2
        '
        'cboPlotType
        '
        Me.cboPlotType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboPlotType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPlotType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPlotType.FormattingEnabled = True
        Me.cboPlotType.Location = New System.Drawing.Point(60, 2)
        Me.cboPlotType.Name = "cboPlotType"
        Me.cboPlotType.Size = New System.Drawing.Size(382, 21)
        Me.cboPlotType.TabIndex = 3
        '
        'lblType
        '
        Me.lblType.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblType.Location = New System.Drawing.Point(2, 2)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(58, 20)
        Me.lblType.TabIndex = 2
        Me.lblType.Text = "Type:"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.txtName)
        Me.pnlName.Controls.Add(Me.lblName)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.Location = New System.Drawing.Point(57, 19)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlName.Size = New System.Drawing.Size(459, 24)
        Me.pnlName.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(60, 2)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(382, 20)
        Me.txtName.TabIndex = 2
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(2, 2)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(58, 20)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picMacroplot
        '
        Me.picMacroplot.Dock = System.Windows.Forms.DockStyle.Left
        Me.picMacroplot.Image = My.Resources.Resources.MacroplotBig
        Me.picMacroplot.Location = New System.Drawing.Point(0, 19)
        Me.picMacroplot.Name = "picMacroplot"
        Me.picMacroplot.Size = New System.Drawing.Size(57, 140)
        Me.picMacroplot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMacroplot.TabIndex = 0
        Me.picMacroplot.TabStop = False
        '
        'hdcProperties
        '
        Me.hdcProperties.AutoScroll = True
        Me.hdcProperties.Controls.Add(Me.pnlProperties)
        Me.hdcProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcProperties.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcProperties.HeaderStyle = TD.Eyefinder.HeaderStyle.Style1
        Me.hdcProperties.Location = New System.Drawing.Point(0, 159)
        Me.hdcProperties.Name = "hdcProperties"
        Me.hdcProperties.Size = New System.Drawing.Size(516, 751)
        Me.hdcProperties.TabIndex = 1
        Me.hdcProperties.Text = "Properties"
        '
        'pnlProperties
        '
        Me.pnlProperties.AutoScroll = True
        Me.pnlProperties.Controls.Add(Me.tabcMacroPlot)
        Me.pnlProperties.Controls.Add(Me.gbxInstallation)
        Me.pnlProperties.Controls.Add(Me.gbxLocation)
        Me.pnlProperties.Controls.Add(Me.gbxSiteCharacteristics)
        Me.pnlProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProperties.Location = New System.Drawing.Point(0, 19)
        Me.pnlProperties.Name = "pnlProperties"
        Me.pnlProperties.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlProperties.Size = New System.Drawing.Size(516, 732)
        Me.pnlProperties.TabIndex = 0
        '
        'tabcMacroPlot
        '
        Me.tabcMacroPlot.Controls.Add(Me.tabDirections)
        Me.tabcMacroPlot.Controls.Add(Me.tabMetadata)
        Me.tabcMacroPlot.Controls.Add(Me.tabComments)
        Me.tabcMacroPlot.Controls.Add(Me.tabUserVariables)
        Me.tabcMacroPlot.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabcMacroPlot.ImageList = Me.TabImageList
        Me.tabcMacroPlot.Location = New System.Drawing.Point(4, 501)
        Me.tabcMacroPlot.Name = "tabcMacroPlot"
        Me.tabcMacroPlot.SelectedIndex = 0
        Me.tabcMacroPlot.Size = New System.Drawing.Size(508, 225)
        Me.tabcMacroPlot.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabcMacroPlot.TabIndex = 3
        '
        'tabDirections
        '
        Me.tabDirections.Controls.Add(Me.gbxDirections)
        Me.tabDirections.Controls.Add(Me.gbxStartPoint)
        Me.tabDirections.Location = New System.Drawing.Point(4, 23)
        Me.tabDirections.Name = "tabDirections"
        Me.tabDirections.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDirections.Size = New System.Drawing.Size(500, 198)
        Me.tabDirections.TabIndex = 0
        Me.tabDirections.Text = "Directions"
        Me.tabDirections.UseVisualStyleBackColor = True
        '
        'gbxDirections
        '
        Me.gbxDirections.Controls.Add(Me.txtDirections)
        Me.gbxDirections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxDirections.Location = New System.Drawing.Point(3, 98)
        Me.gbxDirections.Name = "gbxDirections"
        Me.gbxDirections.Size = New System.Drawing.Size(494, 97)
        Me.gbxDirections.TabIndex = 1
        Me.gbxDirections.TabStop = False
        Me.gbxDirections.Text = "Directions"
        '
        'txtDirections
        '
        Me.txtDirections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDirections.Location = New System.Drawing.Point(3, 16)
        Me.txtDirections.Multiline = True
        Me.txtDirections.Name = "txtDirections"
        Me.txtDirections.Size = New System.Drawing.Size(488, 78)
        Me.txtDirections.TabIndex = 0
        '
        'gbxStartPoint
        '
        Me.gbxStartPoint.Controls.Add(Me.txtStartPoint)
        Me.gbxStartPoint.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxStartPoint.Location = New System.Drawing.Point(3, 3)
        Me.gbxStartPoint.Name = "gbxStartPoint"
        Me.gbxStartPoint.Size = New System.Drawing.Size(494, 95)
        Me.gbxStartPoint.TabIndex = 0
        Me.gbxStartPoint.TabStop = False
        Me.gbxStartPoint.Text = "Start Point"
        '
        'txtStartPoint
        '
        Me.txtStartPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStartPoint.Location = New System.Drawing.Point(3, 16)
        Me.txtStartPoint.Multiline = True
        Me.txtStartPoint.Name = "txtStartPoint"
        Me.txtStartPoint.Size = New System.Drawing.Size(488, 76)
        Me.txtStartPoint.TabIndex = 0
        '
        'tabMetadata
        '
        Me.tabMetadata.Controls.Add(Me.txtMetaData)
        Me.tabMetadata.Location = New System.Drawing.Point(4, 23)
        Me.tabMetadata.Name = "tabMetadata"
        Me.tabMetadata.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMetadata.Size = New System.Drawing.Size(500, 198)
        Me.tabMetadata.TabIndex = 1
        Me.tabMetadata.Text = "Metadata"
        Me.tabMetadata.UseVisualStyleBackColor = True
        '
        'txtMetaData
        '
        Me.txtMetaData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMetaData.Location = New System.Drawing.Point(3, 3)
        Me.txtMetaData.Multiline = True
        Me.txtMetaData.Name = "txtMetaData"
        Me.txtMetaData.Size = New System.Drawing.Size(494, 192)
        Me.txtMetaData.TabIndex = 0
        '
        'tabComments
        '
        Me.tabComments.Controls.Add(Me.txtComment)
        Me.tabComments.Location = New System.Drawing.Point(4, 23)
        Me.tabComments.Name = "tabComments"
        Me.tabComments.Size = New System.Drawing.Size(500, 198)
        Me.tabComments.TabIndex = 2
        Me.tabComments.Text = "Comments"
        Me.tabComments.UseVisualStyleBackColor = True
        '
        'txtComment
        '
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.Location = New System.Drawing.Point(0, 0)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(500, 198)
        Me.txtComment.TabIndex = 0
        '
        'tabUserVariables
        '
        Me.tabUserVariables.Controls.Add(Me.pnlUV8)
        Me.tabUserVariables.Controls.Add(Me.pnlUV7)
        Me.tabUserVariables.Controls.Add(Me.pnlUV6)
        Me.tabUserVariables.Controls.Add(Me.pnlUV5)
        Me.tabUserVariables.Controls.Add(Me.pnlUV4)
        Me.tabUserVariables.Controls.Add(Me.pnlUV3)
        Me.tabUserVariables.Controls.Add(Me.pnlUV2)
        Me.tabUserVariables.Controls.Add(Me.pnlUV1)
        Me.tabUserVariables.Location = New System.Drawing.Point(4, 23)
        Me.tabUserVariables.Name = "tabUserVariables"
        Me.tabUserVariables.Size = New System.Drawing.Size(500, 198)
        Me.tabUserVariables.TabIndex = 3
        Me.tabUserVariables.Text = "User Variables"
        Me.tabUserVariables.UseVisualStyleBackColor = True
        '
        'pnlUV8
        '
        Me.pnlUV8.Controls.Add(Me.txtUV8)
        Me.pnlUV8.Controls.Add(Me.lblUV8)
        Me.pnlUV8.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV8.Location = New System.Drawing.Point(0, 168)
        Me.pnlUV8.Name = "pnlUV8"
        Me.pnlUV8.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV8.Size = New System.Drawing.Size(500, 24)
        Me.pnlUV8.TabIndex = 18
        '
        'txtUV8
        '
        Me.txtUV8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV8.Location = New System.Drawing.Point(102, 2)
        Me.txtUV8.MaxLength = 50
        Me.txtUV8.Name = "txtUV8"
        Me.txtUV8.Size = New System.Drawing.Size(381, 20)
        Me.txtUV8.TabIndex = 2
        '
        'lblUV8
        '
        Me.lblUV8.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV8.Location = New System.Drawing.Point(2, 2)
        Me.lblUV8.Name = "lblUV8"
        Me.lblUV8.Size = New System.Drawing.Size(100, 20)
        Me.lblUV8.TabIndex = 1
        Me.lblUV8.Text = "UV 8:"
        Me.lblUV8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV7
        '
        Me.pnlUV7.Controls.Add(Me.txtUV7)
        Me.pnlUV7.Controls.Add(Me.lblUV7)
        Me.pnlUV7.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV7.Location = New System.Drawing.Point(0, 144)
        Me.pnlUV7.Name = "pnlUV7"
        Me.pnlUV7.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV7.Size = New System.Drawing.Size(500, 24)
        Me.pnlUV7.TabIndex = 17
        '
        'txtUV7
        '
        Me.txtUV7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV7.Location = New System.Drawing.Point(102, 2)
        Me.txtUV7.MaxLength = 50
        Me.txtUV7.Name = "txtUV7"
        Me.txtUV7.Size = New System.Drawing.Size(381, 20)
        Me.txtUV7.TabIndex = 2
        '
        'lblUV7
        '
        Me.lblUV7.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV7.Location = New System.Drawing.Point(2, 2)
        Me.lblUV7.Name = "lblUV7"
        Me.lblUV7.Size = New System.Drawing.Size(100, 20)
        Me.lblUV7.TabIndex = 1
        Me.lblUV7.Text = "UV 7:"
        Me.lblUV7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV6
        '
        Me.pnlUV6.Controls.Add(Me.txtUV6)
        Me.pnlUV6.Controls.Add(Me.lblUV6)
        Me.pnlUV6.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV6.Location = New System.Drawing.Point(0, 120)
        Me.pnlUV6.Name = "pnlUV6"
        Me.pnlUV6.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV6.Size = New System.Drawing.Size(500, 24)
        Me.pnlUV6.TabIndex = 16
        '
        'txtUV6
        '
        Me.txtUV6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV6.Location = New System.Drawing.Point(102, 2)
        Me.txtUV6.MaxLength = 50
        Me.txtUV6.Name = "txtUV6"
        Me.txtUV6.Size = New System.Drawing.Size(381, 20)
        Me.txtUV6.TabIndex = 2
        '
        'lblUV6
        '
        Me.lblUV6.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV6.Location = New System.Drawing.Point(2, 2)
        Me.lblUV6.Name = "lblUV6"
        Me.lblUV6.Size = New System.Drawing.Size(100, 20)
        Me.lblUV6.TabIndex = 1
        Me.lblUV6.Text = "UV 6:"
        Me.lblUV6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV5
        '
        Me.pnlUV5.Controls.Add(Me.txtUV5)
        Me.pnlUV5.Controls.Add(Me.lblUV5)
        Me.pnlUV5.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV5.Location = New System.Drawing.Point(0, 96)
        Me.pnlUV5.Name = "pnlUV5"
        Me.pnlUV5.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV5.Size = New System.Drawing.Size(500, 24)
        Me.pnlUV5.TabIndex = 15
        '
        'txtUV5
        '
        Me.txtUV5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV5.Location = New System.Drawing.Point(102, 2)
        Me.txtUV5.MaxLength = 50
        Me.txtUV5.Name = "txtUV5"
        Me.txtUV5.Size = New System.Drawing.Size(381, 20)
        Me.txtUV5.TabIndex = 2
        '
        'lblUV5
        '
        Me.lblUV5.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV5.Location = New System.Drawing.Point(2, 2)
        Me.lblUV5.Name = "lblUV5"
        Me.lblUV5.Size = New System.Drawing.Size(100, 20)
        Me.lblUV5.TabIndex = 1
        Me.lblUV5.Text = "UV 5:"
        Me.lblUV5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV4
        '
        Me.pnlUV4.Controls.Add(Me.txtUV4)
        Me.pnlUV4.Controls.Add(Me.lblUV4)
        Me.pnlUV4.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV4.Location = New System.Drawing.Point(0, 72)
        Me.pnlUV4.Name = "pnlUV4"
        Me.pnlUV4.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV4.Size = New System.Drawing.Size(500, 24)
        Me.pnlUV4.TabIndex = 14
        '
        'txtUV4
        '
        Me.txtUV4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV4.Location = New System.Drawing.Point(102, 2)
        Me.txtUV4.MaxLength = 50
        Me.txtUV4.Name = "txtUV4"
        Me.txtUV4.Size = New System.Drawing.Size(381, 20)
        Me.txtUV4.TabIndex = 2
        '
        'lblUV4
        '
        Me.lblUV4.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV4.Location = New System.Drawing.Point(2, 2)
        Me.lblUV4.Name = "lblUV4"
        Me.lblUV4.Size = New System.Drawing.Size(100, 20)
        Me.lblUV4.TabIndex = 1
        Me.lblUV4.Text = "UV 4:"
        Me.lblUV4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV3
        '
        Me.pnlUV3.Controls.Add(Me.txtUV3)
        Me.pnlUV3.Controls.Add(Me.lblUV3)
        Me.pnlUV3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV3.Location = New System.Drawing.Point(0, 48)
        Me.pnlUV3.Name = "pnlUV3"
        Me.pnlUV3.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV3.Size = New System.Drawing.Size(500, 24)
        Me.pnlUV3.TabIndex = 13
        '
        'txtUV3
        '
        Me.txtUV3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV3.Location = New System.Drawing.Point(102, 2)
        Me.txtUV3.MaxLength = 50
        Me.txtUV3.Name = "txtUV3"
        Me.txtUV3.Size = New System.Drawing.Size(381, 20)
        Me.txtUV3.TabIndex = 2
        '
        'lblUV3
        '
        Me.lblUV3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV3.Location = New System.Drawing.Point(2, 2)
        Me.lblUV3.Name = "lblUV3"
        Me.lblUV3.Size = New System.Drawing.Size(100, 20)
        Me.lblUV3.TabIndex = 1
        Me.lblUV3.Text = "UV 3:"
        Me.lblUV3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV2
        '
        Me.pnlUV2.Controls.Add(Me.txtUV2)
        Me.pnlUV2.Controls.Add(Me.lblUV2)
        Me.pnlUV2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV2.Location = New System.Drawing.Point(0, 24)
        Me.pnlUV2.Name = "pnlUV2"
        Me.pnlUV2.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV2.Size = New System.Drawing.Size(500, 24)
        Me.pnlUV2.TabIndex = 12
        '
        'txtUV2
        '
        Me.txtUV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV2.Location = New System.Drawing.Point(102, 2)
        Me.txtUV2.MaxLength = 50
        Me.txtUV2.Name = "txtUV2"
        Me.txtUV2.Size = New System.Drawing.Size(381, 20)
        Me.txtUV2.TabIndex = 2
        '
        'lblUV2
        '
        Me.lblUV2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV2.Location = New System.Drawing.Point(2, 2)
        Me.lblUV2.Name = "lblUV2"
        Me.lblUV2.Size = New System.Drawing.Size(100, 20)
        Me.lblUV2.TabIndex = 1
        Me.lblUV2.Text = "UV 2:"
        Me.lblUV2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV1
        '
        Me.pnlUV1.Controls.Add(Me.txtUV1)
        Me.pnlUV1.Controls.Add(Me.lblUV1)
        Me.pnlUV1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV1.Location = New System.Drawing.Point(0, 0)
        Me.pnlUV1.Name = "pnlUV1"
        Me.pnlUV1.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV1.Size = New System.Drawing.Size(500, 24)
        Me.pnlUV1.TabIndex = 11
        '
        'txtUV1
        '
        Me.txtUV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV1.Location = New System.Drawing.Point(102, 2)
        Me.txtUV1.MaxLength = 50
        Me.txtUV1.Name = "txtUV1"
        Me.txtUV1.Size = New System.Drawing.Size(381, 20)
        Me.txtUV1.TabIndex = 2
        '
        'lblUV1
        '
        Me.lblUV1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV1.Location = New System.Drawing.Point(2, 2)
        Me.lblUV1.Name = "lblUV1"
        Me.lblUV1.Size = New System.Drawing.Size(100, 20)
        Me.lblUV1.TabIndex = 1
        Me.lblUV1.Text = "UV 1:"
        Me.lblUV1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbxInstallation
        '
        Me.gbxInstallation.Controls.Add(Me.pnlLocatedBy)
        Me.gbxInstallation.Controls.Add(Me.pnlRetireDate)
        Me.gbxInstallation.Controls.Add(Me.pnlFutureVisit)
        Me.gbxInstallation.Controls.Add(Me.pnlDateIn)
        Me.gbxInstallation.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxInstallation.Location = New System.Drawing.Point(4, 383)
        Me.gbxInstallation.Name = "gbxInstallation"
        Me.gbxInstallation.Size = New System.Drawing.Size(508, 118)
        Me.gbxInstallation.TabIndex = 2
        Me.gbxInstallation.TabStop = False
        Me.gbxInstallation.Text = "Installation"
        '
        'pnlLocatedBy
        '
        Me.pnlLocatedBy.Controls.Add(Me.txtLocatedBy)
        Me.pnlLocatedBy.Controls.Add(Me.lblLocatedBy)
        Me.pnlLocatedBy.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLocatedBy.Location = New System.Drawing.Point(3, 88)
        Me.pnlLocatedBy.Name = "pnlLocatedBy"
        Me.pnlLocatedBy.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlLocatedBy.Size = New System.Drawing.Size(502, 24)
        Me.pnlLocatedBy.TabIndex = 11
        '
        'txtLocatedBy
        '
        Me.txtLocatedBy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocatedBy.Location = New System.Drawing.Point(163, 2)
        Me.txtLocatedBy.MaxLength = 50
        Me.txtLocatedBy.Name = "txtLocatedBy"
        Me.txtLocatedBy.Size = New System.Drawing.Size(322, 20)
        Me.txtLocatedBy.TabIndex = 2
        '
        'lblLocatedBy
        '
        Me.lblLocatedBy.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLocatedBy.Location = New System.Drawing.Point(2, 2)
        Me.lblLocatedBy.Name = "lblLocatedBy"
        Me.lblLocatedBy.Size = New System.Drawing.Size(161, 20)
        Me.lblLocatedBy.TabIndex = 1
        Me.lblLocatedBy.Text = "Located by:"
        Me.lblLocatedBy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlRetireDate
        '
        Me.pnlRetireDate.Controls.Add(Me.txtDateOut)
        Me.pnlRetireDate.Controls.Add(Me.lblDateOut)
        Me.pnlRetireDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRetireDate.Location = New System.Drawing.Point(3, 64)
        Me.pnlRetireDate.Name = "pnlRetireDate"
        Me.pnlRetireDate.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlRetireDate.Size = New System.Drawing.Size(502, 24)
        Me.pnlRetireDate.TabIndex = 4
        '
        'txtDateOut
        '
        Me.txtDateOut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDateOut.Location = New System.Drawing.Point(163, 2)
        Me.txtDateOut.Name = "txtDateOut"
        Me.txtDateOut.Size = New System.Drawing.Size(322, 20)
        Me.txtDateOut.TabIndex = 1
        '
        'lblDateOut
        '
        Me.lblDateOut.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDateOut.Location = New System.Drawing.Point(2, 2)
        Me.lblDateOut.Name = "lblDateOut"
        Me.lblDateOut.Size = New System.Drawing.Size(161, 20)
        Me.lblDateOut.TabIndex = 0
        Me.lblDateOut.Text = "Retire date (mm/dd/yyyy):"
        Me.lblDateOut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlFutureVisit
        '
        Me.pnlFutureVisit.Controls.Add(Me.txtFutureVisit)
        Me.pnlFutureVisit.Controls.Add(Me.lblFutureVisit)
        Me.pnlFutureVisit.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFutureVisit.Location = New System.Drawing.Point(3, 40)
        Me.pnlFutureVisit.Name = "pnlFutureVisit"
        Me.pnlFutureVisit.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlFutureVisit.Size = New System.Drawing.Size(502, 24)
        Me.pnlFutureVisit.TabIndex = 3
        '
        'txtFutureVisit
        '
        Me.txtFutureVisit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFutureVisit.Location = New System.Drawing.Point(163, 2)
        Me.txtFutureVisit.Name = "txtFutureVisit"
        Me.txtFutureVisit.Size = New System.Drawing.Size(322, 20)
        Me.txtFutureVisit.TabIndex = 1
        '
        'lblFutureVisit
        '
        Me.lblFutureVisit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblFutureVisit.Location = New System.Drawing.Point(2, 2)
        Me.lblFutureVisit.Name = "lblFutureVisit"
        Me.lblFutureVisit.Size = New System.Drawing.Size(161, 20)
        Me.lblFutureVisit.TabIndex = 0
        Me.lblFutureVisit.Text = "Future visit date (mm/dd/yyyy):"
        Me.lblFutureVisit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlDateIn
        '
        Me.pnlDateIn.Controls.Add(Me.txtDateIn)
        Me.pnlDateIn.Controls.Add(Me.lblDateIn)
        Me.pnlDateIn.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDateIn.Location = New System.Drawing.Point(3, 16)
        Me.pnlDateIn.Name = "pnlDateIn"
        Me.pnlDateIn.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlDateIn.Size = New System.Drawing.Size(502, 24)
        Me.pnlDateIn.TabIndex = 2
        '
        'txtDateIn
        '
        Me.txtDateIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDateIn.Location = New System.Drawing.Point(163, 2)
        Me.txtDateIn.Name = "txtDateIn"
        Me.txtDateIn.Size = New System.Drawing.Size(322, 20)
        Me.txtDateIn.TabIndex = 1
        '
        'lblDateIn
        '
        Me.lblDateIn.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDateIn.Location = New System.Drawing.Point(2, 2)
        Me.lblDateIn.Name = "lblDateIn"
        Me.lblDateIn.Size = New System.Drawing.Size(161, 20)
        Me.lblDateIn.TabIndex = 0
        Me.lblDateIn.Text = "Install date (mm/dd/yyyy):"
        Me.lblDateIn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbxLocation
        '
        Me.gbxLocation.Controls.Add(Me.pnlLatitude)
        Me.gbxLocation.Controls.Add(Me.pnlLongitude)
        Me.gbxLocation.Controls.Add(Me.pnlPDOP)
        Me.gbxLocation.Controls.Add(Me.pnlPrecision)
        Me.gbxLocation.Controls.Add(Me.pnlDatum)
        Me.gbxLocation.Controls.Add(Me.pnlUMTZone)
        Me.gbxLocation.Controls.Add(Me.pnlUTMY)
        Me.gbxLocation.Controls.Add(Me.pnlUTMX)
        Me.gbxLocation.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxLocation.Location = New System.Drawing.Point(4, 170)
        Me.gbxLocation.Name = "gbxLocation"
        Me.gbxLocation.Size = New System.Drawing.Size(508, 213)
        Me.gbxLocation.TabIndex = 1
        Me.gbxLocation.TabStop = False
        Me.gbxLocation.Text = "Location"
        '
        'pnlLatitude
        '
        Me.pnlLatitude.Controls.Add(Me.txtDD_Lat)
        Me.pnlLatitude.Controls.Add(Me.lblDD_Lat)
        Me.pnlLatitude.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLatitude.Location = New System.Drawing.Point(3, 184)
        Me.pnlLatitude.Name = "pnlLatitude"
        Me.pnlLatitude.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlLatitude.Size = New System.Drawing.Size(502, 24)
        Me.pnlLatitude.TabIndex = 10
        '
        'txtDD_Lat
        '
        Me.txtDD_Lat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDD_Lat.Location = New System.Drawing.Point(163, 2)
        Me.txtDD_Lat.MaxLength = 50
        Me.txtDD_Lat.Name = "txtDD_Lat"
        Me.txtDD_Lat.Size = New System.Drawing.Size(322, 20)
        Me.txtDD_Lat.TabIndex = 2
        '
        'lblDD_Lat
        '
        Me.lblDD_Lat.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDD_Lat.Location = New System.Drawing.Point(2, 2)
        Me.lblDD_Lat.Name = "lblDD_Lat"
        Me.lblDD_Lat.Size = New System.Drawing.Size(161, 20)
        Me.lblDD_Lat.TabIndex = 1
        Me.lblDD_Lat.Text = "Latitude:"
        Me.lblDD_Lat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLongitude
        '
        Me.pnlLongitude.Controls.Add(Me.txtDD_Long)
        Me.pnlLongitude.Controls.Add(Me.lblDD_Long)
        Me.pnlLongitude.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLongitude.Location = New System.Drawing.Point(3, 160)
        Me.pnlLongitude.Name = "pnlLongitude"
        Me.pnlLongitude.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlLongitude.Size = New System.Drawing.Size(502, 24)
        Me.pnlLongitude.TabIndex = 9
        '
        'txtDD_Long
        '
        Me.txtDD_Long.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDD_Long.Location = New System.Drawing.Point(163, 2)
        Me.txtDD_Long.MaxLength = 50
        Me.txtDD_Long.Name = "txtDD_Long"
        Me.txtDD_Long.Size = New System.Drawing.Size(322, 20)
        Me.txtDD_Long.TabIndex = 2
        '
        'lblDD_Long
        '
        Me.lblDD_Long.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDD_Long.Location = New System.Drawing.Point(2, 2)
        Me.lblDD_Long.Name = "lblDD_Long"
        Me.lblDD_Long.Size = New System.Drawing.Size(161, 20)
        Me.lblDD_Long.TabIndex = 1
        Me.lblDD_Long.Text = "Longitude:"
        Me.lblDD_Long.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlPDOP
        '
        Me.pnlPDOP.Controls.Add(Me.txtPDOP)
        Me.pnlPDOP.Controls.Add(Me.lblPDOP)
        Me.pnlPDOP.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPDOP.Location = New System.Drawing.Point(3, 136)
        Me.pnlPDOP.Name = "pnlPDOP"
        Me.pnlPDOP.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlPDOP.Size = New System.Drawing.Size(502, 24)
        Me.pnlPDOP.TabIndex = 8
        '
        'txtPDOP
        '
        Me.txtPDOP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPDOP.Location = New System.Drawing.Point(163, 2)
        Me.txtPDOP.MaxLength = 50
        Me.txtPDOP.Name = "txtPDOP"
        Me.txtPDOP.Size = New System.Drawing.Size(322, 20)
        Me.txtPDOP.TabIndex = 2
        '
        'lblPDOP
        '
        Me.lblPDOP.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPDOP.Location = New System.Drawing.Point(2, 2)
        Me.lblPDOP.Name = "lblPDOP"
        Me.lblPDOP.Size = New System.Drawing.Size(161, 20)
        Me.lblPDOP.TabIndex = 1
        Me.lblPDOP.Text = "PDOP:"
        Me.lblPDOP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlPrecision
        '
        Me.pnlPrecision.Controls.Add(Me.txtPrecision)
        Me.pnlPrecision.Controls.Add(Me.lblPrecision)
        Me.pnlPrecision.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPrecision.Location = New System.Drawing.Point(3, 112)
        Me.pnlPrecision.Name = "pnlPrecision"
        Me.pnlPrecision.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlPrecision.Size = New System.Drawing.Size(502, 24)
        Me.pnlPrecision.TabIndex = 7
        '
        'txtPrecision
        '
        Me.txtPrecision.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrecision.Location = New System.Drawing.Point(163, 2)
        Me.txtPrecision.MaxLength = 50
        Me.txtPrecision.Name = "txtPrecision"
        Me.txtPrecision.Size = New System.Drawing.Size(322, 20)
        Me.txtPrecision.TabIndex = 2
        '
        'lblPrecision
        '
        Me.lblPrecision.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPrecision.Location = New System.Drawing.Point(2, 2)
        Me.lblPrecision.Name = "lblPrecision"
        Me.lblPrecision.Size = New System.Drawing.Size(161, 20)
        Me.lblPrecision.TabIndex = 1
        Me.lblPrecision.Text = "Error (m):"
        Me.lblPrecision.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlDatum
        '
        Me.pnlDatum.Controls.Add(Me.txtDatum)
        Me.pnlDatum.Controls.Add(Me.lblDatum)
        Me.pnlDatum.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDatum.Location = New System.Drawing.Point(3, 88)
        Me.pnlDatum.Name = "pnlDatum"
        Me.pnlDatum.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlDatum.Size = New System.Drawing.Size(502, 24)
        Me.pnlDatum.TabIndex = 6
        '
        'txtDatum
        '
        Me.txtDatum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDatum.Location = New System.Drawing.Point(163, 2)
        Me.txtDatum.MaxLength = 50
        Me.txtDatum.Name = "txtDatum"
        Me.txtDatum.Size = New System.Drawing.Size(322, 20)
        Me.txtDatum.TabIndex = 2
        '
        'lblDatum
        '
        Me.lblDatum.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDatum.Location = New System.Drawing.Point(2, 2)
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.Size = New System.Drawing.Size(161, 20)
        Me.lblDatum.TabIndex = 1
        Me.lblDatum.Text = "Datum:"
        Me.lblDatum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUMTZone
        '
        Me.pnlUMTZone.Controls.Add(Me.txtUTMZone)
        Me.pnlUMTZone.Controls.Add(Me.lblUTMZone)
        Me.pnlUMTZone.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUMTZone.Location = New System.Drawing.Point(3, 64)
        Me.pnlUMTZone.Name = "pnlUMTZone"
        Me.pnlUMTZone.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUMTZone.Size = New System.Drawing.Size(502, 24)
        Me.pnlUMTZone.TabIndex = 5
        '
        'txtUTMZone
        '
        Me.txtUTMZone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUTMZone.Location = New System.Drawing.Point(163, 2)
        Me.txtUTMZone.MaxLength = 50
        Me.txtUTMZone.Name = "txtUTMZone"
        Me.txtUTMZone.Size = New System.Drawing.Size(322, 20)
        Me.txtUTMZone.TabIndex = 2
        '
        'lblUTMZone
        '
        Me.lblUTMZone.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUTMZone.Location = New System.Drawing.Point(2, 2)
        Me.lblUTMZone.Name = "lblUTMZone"
        Me.lblUTMZone.Size = New System.Drawing.Size(161, 20)
        Me.lblUTMZone.TabIndex = 1
        Me.lblUTMZone.Text = "UTM Zone:"
        Me.lblUTMZone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUTMY
        '
        Me.pnlUTMY.Controls.Add(Me.txtUTMY)
        Me.pnlUTMY.Controls.Add(Me.lblUTMY)
        Me.pnlUTMY.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUTMY.Location = New System.Drawing.Point(3, 40)
        Me.pnlUTMY.Name = "pnlUTMY"
        Me.pnlUTMY.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUTMY.Size = New System.Drawing.Size(502, 24)
        Me.pnlUTMY.TabIndex = 4
        '
        'txtUTMY
        '
        Me.txtUTMY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUTMY.Location = New System.Drawing.Point(163, 2)
        Me.txtUTMY.MaxLength = 50
        Me.txtUTMY.Name = "txtUTMY"
        Me.txtUTMY.Size = New System.Drawing.Size(322, 20)
        Me.txtUTMY.TabIndex = 2
        '
        'lblUTMY
        '
        Me.lblUTMY.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUTMY.Location = New System.Drawing.Point(2, 2)
        Me.lblUTMY.Name = "lblUTMY"
        Me.lblUTMY.Size = New System.Drawing.Size(161, 20)
        Me.lblUTMY.TabIndex = 1
        Me.lblUTMY.Text = "UTM Northing (m):"
        Me.lblUTMY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUTMX
        '
        Me.pnlUTMX.Controls.Add(Me.txtUTMX)
        Me.pnlUTMX.Controls.Add(Me.lblUTMX)
        Me.pnlUTMX.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUTMX.Location = New System.Drawing.Point(3, 16)
        Me.pnlUTMX.Name = "pnlUTMX"
        Me.pnlUTMX.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUTMX.Size = New System.Drawing.Size(502, 24)
        Me.pnlUTMX.TabIndex = 3
        '
        'txtUTMX
        '
        Me.txtUTMX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUTMX.Location = New System.Drawing.Point(163, 2)
        Me.txtUTMX.MaxLength = 50
        Me.txtUTMX.Name = "txtUTMX"
        Me.txtUTMX.Size = New System.Drawing.Size(322, 20)
        Me.txtUTMX.TabIndex = 2
        '
        'lblUTMX
        '
        Me.lblUTMX.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUTMX.Location = New System.Drawing.Point(2, 2)
        Me.lblUTMX.Name = "lblUTMX"
        Me.lblUTMX.Size = New System.Drawing.Size(161, 20)
        Me.lblUTMX.TabIndex = 1
        Me.lblUTMX.Text = "UTM Easting (m):"
        Me.lblUTMX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbxSiteCharacteristics
        '
        Me.gbxSiteCharacteristics.Controls.Add(Me.pnlTransect)
        Me.gbxSiteCharacteristics.Controls.Add(Me.pnlHillSlope)
        Me.gbxSiteCharacteristics.Controls.Add(Me.pnlAspect)
        Me.gbxSiteCharacteristics.Controls.Add(Me.pnlAzimuth)
        Me.gbxSiteCharacteristics.Controls.Add(Me.pnlElevationUnits)
        Me.gbxSiteCharacteristics.Controls.Add(Me.pnlElevation)
        Me.gbxSiteCharacteristics.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxSiteCharacteristics.Location = New System.Drawing.Point(4, 4)
        Me.gbxSiteCharacteristics.Name = "gbxSiteCharacteristics"
        Me.gbxSiteCharacteristics.Size = New System.Drawing.Size(508, 166)
        Me.gbxSiteCharacteristics.TabIndex = 0
        Me.gbxSiteCharacteristics.TabStop = False
        Me.gbxSiteCharacteristics.Text = "Site Characteristics"
        '
        'pnlTransect
        '
        Me.pnlTransect.Controls.Add(Me.txtSlopeTransect)
        Me.pnlTransect.Controls.Add(Me.lblSlopeTransect)
        Me.pnlTransect.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTransect.Location = New System.Drawing.Point(3, 136)
        Me.pnlTransect.Name = "pnlTransect"
        Me.pnlTransect.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlTransect.Size = New System.Drawing.Size(502, 24)
        Me.pnlTransect.TabIndex = 7
        '
        'txtSlopeTransect
        '
        Me.txtSlopeTransect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSlopeTransect.Location = New System.Drawing.Point(163, 2)
        Me.txtSlopeTransect.MaxLength = 50
        Me.txtSlopeTransect.Name = "txtSlopeTransect"
        Me.txtSlopeTransect.Size = New System.Drawing.Size(322, 20)
        Me.txtSlopeTransect.TabIndex = 2
        '
        'lblSlopeTransect
        '
        Me.lblSlopeTransect.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSlopeTransect.Location = New System.Drawing.Point(2, 2)
        Me.lblSlopeTransect.Name = "lblSlopeTransect"
        Me.lblSlopeTransect.Size = New System.Drawing.Size(161, 20)
        Me.lblSlopeTransect.TabIndex = 1
        Me.lblSlopeTransect.Text = "Transect Slope (%):"
        Me.lblSlopeTransect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlHillSlope
        '
        Me.pnlHillSlope.Controls.Add(Me.txtSlopeHill)
        Me.pnlHillSlope.Controls.Add(Me.lblSlopeHill)
        Me.pnlHillSlope.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHillSlope.Location = New System.Drawing.Point(3, 112)
        Me.pnlHillSlope.Name = "pnlHillSlope"
        Me.pnlHillSlope.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlHillSlope.Size = New System.Drawing.Size(502, 24)
        Me.pnlHillSlope.TabIndex = 6
        '
        'txtSlopeHill
        '
        Me.txtSlopeHill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSlopeHill.Location = New System.Drawing.Point(163, 2)
        Me.txtSlopeHill.MaxLength = 50
        Me.txtSlopeHill.Name = "txtSlopeHill"
        Me.txtSlopeHill.Size = New System.Drawing.Size(322, 20)
        Me.txtSlopeHill.TabIndex = 2
        '
        'lblSlopeHill
        '
        Me.lblSlopeHill.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSlopeHill.Location = New System.Drawing.Point(2, 2)
        Me.lblSlopeHill.Name = "lblSlopeHill"
        Me.lblSlopeHill.Size = New System.Drawing.Size(161, 20)
        Me.lblSlopeHill.TabIndex = 1
        Me.lblSlopeHill.Text = "Hill Slope (%):"
        Me.lblSlopeHill.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlAspect
        '
        Me.pnlAspect.Controls.Add(Me.txtAspect)
        Me.pnlAspect.Controls.Add(Me.lblAspect)
        Me.pnlAspect.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAspect.Location = New System.Drawing.Point(3, 88)
        Me.pnlAspect.Name = "pnlAspect"
        Me.pnlAspect.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlAspect.Size = New System.Drawing.Size(502, 24)
        Me.pnlAspect.TabIndex = 5
        '
        'txtAspect
        '
        Me.txtAspect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAspect.Location = New System.Drawing.Point(163, 2)
        Me.txtAspect.MaxLength = 50
        Me.txtAspect.Name = "txtAspect"
        Me.txtAspect.Size = New System.Drawing.Size(322, 20)
        Me.txtAspect.TabIndex = 2
        '
        'lblAspect
        '
        Me.lblAspect.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAspect.Location = New System.Drawing.Point(2, 2)
        Me.lblAspect.Name = "lblAspect"
        Me.lblAspect.Size = New System.Drawing.Size(161, 20)
        Me.lblAspect.TabIndex = 1
        Me.lblAspect.Text = "Aspect (deg.):"
        Me.lblAspect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlAzimuth
        '
        Me.pnlAzimuth.Controls.Add(Me.txtAzimuth)
        Me.pnlAzimuth.Controls.Add(Me.lblAzimuth)
        Me.pnlAzimuth.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAzimuth.Location = New System.Drawing.Point(3, 64)
        Me.pnlAzimuth.Name = "pnlAzimuth"
        Me.pnlAzimuth.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlAzimuth.Size = New System.Drawing.Size(502, 24)
        Me.pnlAzimuth.TabIndex = 4
        '
        'txtAzimuth
        '
        Me.txtAzimuth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAzimuth.Location = New System.Drawing.Point(163, 2)
        Me.txtAzimuth.MaxLength = 50
        Me.txtAzimuth.Name = "txtAzimuth"
        Me.txtAzimuth.Size = New System.Drawing.Size(322, 20)
        Me.txtAzimuth.TabIndex = 2
        '
        'lblAzimuth
        '
        Me.lblAzimuth.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAzimuth.Location = New System.Drawing.Point(2, 2)
        Me.lblAzimuth.Name = "lblAzimuth"
        Me.lblAzimuth.Size = New System.Drawing.Size(161, 20)
        Me.lblAzimuth.TabIndex = 1
        Me.lblAzimuth.Text = "Azimuth (deg.):"
        Me.lblAzimuth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlElevationUnits
        '
        Me.pnlElevationUnits.Controls.Add(Me.cboElevationUnits)
        Me.pnlElevationUnits.Controls.Add(Me.lblElevationUnits)
        Me.pnlElevationUnits.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlElevationUnits.Location = New System.Drawing.Point(3, 40)
        Me.pnlElevationUnits.Name = "pnlElevationUnits"
        Me.pnlElevationUnits.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlElevationUnits.Size = New System.Drawing.Size(502, 24)
        Me.pnlElevationUnits.TabIndex = 3
        '
        'cboElevationUnits
        '
        Me.cboElevationUnits.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboElevationUnits.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboElevationUnits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboElevationUnits.FormattingEnabled = True
        Me.cboElevationUnits.Items.AddRange(New Object() {"feet", "meters"})
        Me.cboElevationUnits.Location = New System.Drawing.Point(163, 2)
        Me.cboElevationUnits.Name = "cboElevationUnits"
        Me.cboElevationUnits.Size = New System.Drawing.Size(322, 21)
        Me.cboElevationUnits.TabIndex = 4
        '
        'lblElevationUnits
        '
        Me.lblElevationUnits.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblElevationUnits.Location = New System.Drawing.Point(2, 2)
        Me.lblElevationUnits.Name = "lblElevationUnits"
        Me.lblElevationUnits.Size = New System.Drawing.Size(161, 20)
        Me.lblElevationUnits.TabIndex = 1
        Me.lblElevationUnits.Text = "Elevation Units:"
        Me.lblElevationUnits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlElevation
        '
        Me.pnlElevation.Controls.Add(Me.txtElevation)
        Me.pnlElevation.Controls.Add(Me.lblElevation)
        Me.pnlElevation.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlElevation.Location = New System.Drawing.Point(3, 16)
        Me.pnlElevation.Name = "pnlElevation"
        Me.pnlElevation.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlElevation.Size = New System.Drawing.Size(502, 24)
        Me.pnlElevation.TabIndex = 2
        '
        'txtElevation
        '
        Me.txtElevation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtElevation.Location = New System.Drawing.Point(163, 2)
        Me.txtElevation.MaxLength = 50
        Me.txtElevation.Name = "txtElevation"
        Me.txtElevation.Size = New System.Drawing.Size(322, 20)
        Me.txtElevation.TabIndex = 2
        '
        'lblElevation
        '
        Me.lblElevation.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblElevation.Location = New System.Drawing.Point(2, 2)
        Me.lblElevation.Name = "lblElevation"
        Me.lblElevation.Size = New System.Drawing.Size(161, 20)
        Me.lblElevation.TabIndex = 1
        Me.lblElevation.Text = "Elevation:"
        Me.lblElevation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Macroplot_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.hdcProperties)
        Me.Controls.Add(Me.hdcIdentity)
        Me.Name = "Macroplot_Builder"
        Me.Size = New System.Drawing.Size(516, 910)
        CType(Me.MacroPlotErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hdcIdentity.ResumeLayout(False)
        Me.gbxProjectUntis.ResumeLayout(False)
        Me.gbxProjectUntis.PerformLayout()
        Me.pnlPurpose.ResumeLayout(False)
        Me.pnlPurpose.PerformLayout()
        Me.pnlType.ResumeLayout(False)
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        CType(Me.picMacroplot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hdcProperties.ResumeLayout(False)
        Me.pnlProperties.ResumeLayout(False)
        Me.tabcMacroPlot.ResumeLayout(False)
        Me.tabDirections.ResumeLayout(False)
        Me.gbxDirections.ResumeLayout(False)
        Me.gbxDirections.PerformLayout()
        Me.gbxStartPoint.ResumeLayout(False)
        Me.gbxStartPoint.PerformLayout()
        Me.tabMetadata.ResumeLayout(False)
        Me.tabMetadata.PerformLayout()
        Me.tabComments.ResumeLayout(False)
        Me.tabComments.PerformLayout()
        Me.tabUserVariables.ResumeLayout(False)
        Me.pnlUV8.ResumeLayout(False)
        Me.pnlUV8.PerformLayout()
        Me.pnlUV7.ResumeLayout(False)
        Me.pnlUV7.PerformLayout()
        Me.pnlUV6.ResumeLayout(False)
        Me.pnlUV6.PerformLayout()
        Me.pnlUV5.ResumeLayout(False)
        Me.pnlUV5.PerformLayout()
        Me.pnlUV4.ResumeLayout(False)
        Me.pnlUV4.PerformLayout()
        Me.pnlUV3.ResumeLayout(False)
        Me.pnlUV3.PerformLayout()
        Me.pnlUV2.ResumeLayout(False)
        Me.pnlUV2.PerformLayout()
        Me.pnlUV1.ResumeLayout(False)
        Me.pnlUV1.PerformLayout()
        Me.gbxInstallation.ResumeLayout(False)
        Me.pnlLocatedBy.ResumeLayout(False)
        Me.pnlLocatedBy.PerformLayout()
        Me.pnlRetireDate.ResumeLayout(False)
        Me.pnlRetireDate.PerformLayout()
        Me.pnlFutureVisit.ResumeLayout(False)
        Me.pnlFutureVisit.PerformLayout()
        Me.pnlDateIn.ResumeLayout(False)
        Me.pnlDateIn.PerformLayout()
        Me.gbxLocation.ResumeLayout(False)
        Me.pnlLatitude.ResumeLayout(False)
        Me.pnlLatitude.PerformLayout()
        Me.pnlLongitude.ResumeLayout(False)
        Me.pnlLongitude.PerformLayout()
        Me.pnlPDOP.ResumeLayout(False)
        Me.pnlPDOP.PerformLayout()
        Me.pnlPrecision.ResumeLayout(False)
        Me.pnlPrecision.PerformLayout()
        Me.pnlDatum.ResumeLayout(False)
        Me.pnlDatum.PerformLayout()
        Me.pnlUMTZone.ResumeLayout(False)
        Me.pnlUMTZone.PerformLayout()
        Me.pnlUTMY.ResumeLayout(False)
        Me.pnlUTMY.PerformLayout()
        Me.pnlUTMX.ResumeLayout(False)
        Me.pnlUTMX.PerformLayout()
        Me.gbxSiteCharacteristics.ResumeLayout(False)
        Me.pnlTransect.ResumeLayout(False)
        Me.pnlTransect.PerformLayout()
        Me.pnlHillSlope.ResumeLayout(False)
        Me.pnlHillSlope.PerformLayout()
        Me.pnlAspect.ResumeLayout(False)
        Me.pnlAspect.PerformLayout()
        Me.pnlAzimuth.ResumeLayout(False)
        Me.pnlAzimuth.PerformLayout()
        Me.pnlElevationUnits.ResumeLayout(False)
        Me.pnlElevation.ResumeLayout(False)
        Me.pnlElevation.PerformLayout()
        CType(Me.MacroPlotBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
