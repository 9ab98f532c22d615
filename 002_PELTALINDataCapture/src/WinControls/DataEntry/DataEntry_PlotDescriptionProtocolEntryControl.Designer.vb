Namespace WinControls.DataEntry
Partial Class DataEntry_PlotDescriptionProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.gbxVegComp = New System.Windows.Forms.GroupBox
        Me.spltVertVegComp = New System.Windows.Forms.SplitContainer
        Me.pnlVegComp1 = New System.Windows.Forms.Panel
        Me.pnlVegComp2 = New System.Windows.Forms.Panel
        Me.pnlShrubHerbCov2 = New System.Windows.Forms.Panel
        Me.pnlShrubHerbCov1 = New System.Windows.Forms.Panel
        Me.pnlMethAttr1 = New System.Windows.Forms.Panel
        Me.spltVertMethAttr1 = New System.Windows.Forms.SplitContainer
        Me.gbxLFGeol = New System.Windows.Forms.GroupBox
        Me.spltVertLFGeol = New System.Windows.Forms.SplitContainer
        Me.pnlLFGeol1 = New System.Windows.Forms.Panel
        Me.pnlLFGeol2 = New System.Windows.Forms.Panel
        Me.gbxTreeCover = New System.Windows.Forms.GroupBox
        Me.spltVertTreeCov = New System.Windows.Forms.SplitContainer
        Me.pnlTreeCov1 = New System.Windows.Forms.Panel
        Me.pnlTreeCov2 = New System.Windows.Forms.Panel
        Me.spltVertShrubHerbCov = New System.Windows.Forms.SplitContainer
        Me.pnlFire1 = New System.Windows.Forms.Panel
        Me.spltVertFire = New System.Windows.Forms.SplitContainer
        Me.pnlFire2 = New System.Windows.Forms.Panel
        Me.gbxFireFuels = New System.Windows.Forms.GroupBox
        Me.gbxShrubHerbCover = New System.Windows.Forms.GroupBox
        Me.spltVertMethAttr2 = New System.Windows.Forms.SplitContainer
        Me.pnlMethAtrr2 = New System.Windows.Forms.Panel
        Me.pnlVisited = New System.Windows.Forms.Panel
        Me.chkVisited = New PELTALIN.ClassLibrary.WinControls.CheckStateCheckBox ' Mono: its Checked setter raises no CheckStateChanged, which sets the caption
        Me.lblVisited = New System.Windows.Forms.Label
        Me._PDInfoMethodBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._PDInfoSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnlPDData = New System.Windows.Forms.Panel
        Me.pnlMethAttr4 = New System.Windows.Forms.Panel
        Me.spltVertMethAttr4 = New System.Windows.Forms.SplitContainer
        Me.gbxPhotos = New System.Windows.Forms.GroupBox
        Me.spltVertPhotos = New System.Windows.Forms.SplitContainer
        Me.pnlPhoto1 = New System.Windows.Forms.Panel
        Me.pnlPhoto2 = New System.Windows.Forms.Panel
        Me.gbxComments = New System.Windows.Forms.GroupBox
        Me.pnlComments = New System.Windows.Forms.Panel
        Me.gbxUserVar = New System.Windows.Forms.GroupBox
        Me.spltVertUvar = New System.Windows.Forms.SplitContainer
        Me.pnlUVar1 = New System.Windows.Forms.Panel
        Me.pnlUVar2 = New System.Windows.Forms.Panel
        Me.pnlMethAttr3 = New System.Windows.Forms.Panel
        Me.spltVertMethAttr3 = New System.Windows.Forms.SplitContainer
        Me.gbxGroundCov = New System.Windows.Forms.GroupBox
        Me.spltVertGroundCov = New System.Windows.Forms.SplitContainer
        Me.pnlGroundCov1 = New System.Windows.Forms.Panel
        Me.pnlGroundCov2 = New System.Windows.Forms.Panel
        Me.pnlSampAttr = New System.Windows.Forms.Panel
        Me.spltVertSampAttr = New System.Windows.Forms.SplitContainer
        Me.pnlSA1 = New System.Windows.Forms.Panel
        Me.pnlSA2 = New System.Windows.Forms.Panel
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem
        Me.mnbCancel = New TD.SandBar.ButtonItem
        Me.mnbSave = New TD.SandBar.ButtonItem
        Me.tbrDetail = New TD.SandBar.ToolBar
        Me.btnBeginCollection = New TD.SandBar.ButtonItem
        Me.mnbDelete = New TD.SandBar.ButtonItem
        Me.btnClearMethod = New TD.SandBar.ButtonItem
        Me.gbxVegComp.SuspendLayout()
        Me.spltVertVegComp.Panel1.SuspendLayout()
        Me.spltVertVegComp.Panel2.SuspendLayout()
        Me.spltVertVegComp.SuspendLayout()
        Me.pnlMethAttr1.SuspendLayout()
        Me.spltVertMethAttr1.Panel1.SuspendLayout()
        Me.spltVertMethAttr1.Panel2.SuspendLayout()
        Me.spltVertMethAttr1.SuspendLayout()
        Me.gbxLFGeol.SuspendLayout()
        Me.spltVertLFGeol.Panel1.SuspendLayout()
        Me.spltVertLFGeol.Panel2.SuspendLayout()
        Me.spltVertLFGeol.SuspendLayout()
        Me.gbxTreeCover.SuspendLayout()
        Me.spltVertTreeCov.Panel1.SuspendLayout()
        Me.spltVertTreeCov.Panel2.SuspendLayout()
        Me.spltVertTreeCov.SuspendLayout()
        Me.spltVertShrubHerbCov.Panel1.SuspendLayout()
        Me.spltVertShrubHerbCov.Panel2.SuspendLayout()
        Me.spltVertShrubHerbCov.SuspendLayout()
        Me.spltVertFire.Panel1.SuspendLayout()
        Me.spltVertFire.Panel2.SuspendLayout()
        Me.spltVertFire.SuspendLayout()
        Me.gbxFireFuels.SuspendLayout()
        Me.gbxShrubHerbCover.SuspendLayout()
        Me.spltVertMethAttr2.Panel1.SuspendLayout()
        Me.spltVertMethAttr2.Panel2.SuspendLayout()
        Me.spltVertMethAttr2.SuspendLayout()
        Me.pnlMethAtrr2.SuspendLayout()
        Me.pnlVisited.SuspendLayout()
        CType(Me._PDInfoMethodBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PDInfoSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPDData.SuspendLayout()
        Me.pnlMethAttr4.SuspendLayout()
        Me.spltVertMethAttr4.Panel1.SuspendLayout()
        Me.spltVertMethAttr4.Panel2.SuspendLayout()
        Me.spltVertMethAttr4.SuspendLayout()
        Me.gbxPhotos.SuspendLayout()
        Me.spltVertPhotos.Panel1.SuspendLayout()
        Me.spltVertPhotos.Panel2.SuspendLayout()
        Me.spltVertPhotos.SuspendLayout()
        Me.gbxComments.SuspendLayout()
        Me.gbxUserVar.SuspendLayout()
        Me.spltVertUvar.Panel1.SuspendLayout()
        Me.spltVertUvar.Panel2.SuspendLayout()
        Me.spltVertUvar.SuspendLayout()
        Me.pnlMethAttr3.SuspendLayout()
        Me.spltVertMethAttr3.Panel1.SuspendLayout()
        Me.spltVertMethAttr3.Panel2.SuspendLayout()
        Me.spltVertMethAttr3.SuspendLayout()
        Me.gbxGroundCov.SuspendLayout()
        Me.spltVertGroundCov.Panel1.SuspendLayout()
        Me.spltVertGroundCov.Panel2.SuspendLayout()
        Me.spltVertGroundCov.SuspendLayout()
        Me.pnlSampAttr.SuspendLayout()
        Me.spltVertSampAttr.Panel1.SuspendLayout()
        Me.spltVertSampAttr.Panel2.SuspendLayout()
        Me.spltVertSampAttr.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxVegComp
        '
        Me.gbxVegComp.Controls.Add(Me.spltVertVegComp)
        Me.gbxVegComp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxVegComp.Location = New System.Drawing.Point(0, 0)
        Me.gbxVegComp.Name = "gbxVegComp"
        Me.gbxVegComp.Size = New System.Drawing.Size(433, 120)
        Me.gbxVegComp.TabIndex = 2
        Me.gbxVegComp.TabStop = False
        Me.gbxVegComp.Text = "Vegetation - Composition"
        '
        'spltVertVegComp
        '
        Me.spltVertVegComp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertVegComp.Location = New System.Drawing.Point(3, 16)
        Me.spltVertVegComp.Name = "spltVertVegComp"
        '
        'spltVertVegComp.Panel1
        '
        Me.spltVertVegComp.Panel1.Controls.Add(Me.pnlVegComp1)
        '
        'spltVertVegComp.Panel2
        '
        Me.spltVertVegComp.Panel2.Controls.Add(Me.pnlVegComp2)
        Me.spltVertVegComp.Size = New System.Drawing.Size(427, 101)
        Me.spltVertVegComp.SplitterDistance = 213
        Me.spltVertVegComp.TabIndex = 0
        Me.spltVertVegComp.TabStop = False
        '
        'pnlVegComp1
        '
        Me.pnlVegComp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlVegComp1.Location = New System.Drawing.Point(0, 0)
        Me.pnlVegComp1.Name = "pnlVegComp1"
        Me.pnlVegComp1.Size = New System.Drawing.Size(213, 101)
        Me.pnlVegComp1.TabIndex = 0
        '
        'pnlVegComp2
        '
        Me.pnlVegComp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlVegComp2.Location = New System.Drawing.Point(0, 0)
        Me.pnlVegComp2.Name = "pnlVegComp2"
        Me.pnlVegComp2.Size = New System.Drawing.Size(210, 101)
        Me.pnlVegComp2.TabIndex = 0
        '
        'pnlShrubHerbCov2
        '
        Me.pnlShrubHerbCov2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlShrubHerbCov2.Location = New System.Drawing.Point(0, 0)
        Me.pnlShrubHerbCov2.Name = "pnlShrubHerbCov2"
        Me.pnlShrubHerbCov2.Size = New System.Drawing.Size(219, 101)
        Me.pnlShrubHerbCov2.TabIndex = 0
        '
        'pnlShrubHerbCov1
        '
        Me.pnlShrubHerbCov1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlShrubHerbCov1.Location = New System.Drawing.Point(0, 0)
        Me.pnlShrubHerbCov1.Name = "pnlShrubHerbCov1"
        Me.pnlShrubHerbCov1.Size = New System.Drawing.Size(218, 101)
        Me.pnlShrubHerbCov1.TabIndex = 0
        '
        'pnlMethAttr1
        '
        Me.pnlMethAttr1.Controls.Add(Me.spltVertMethAttr1)
        Me.pnlMethAttr1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMethAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlMethAttr1.Name = "pnlMethAttr1"
        Me.pnlMethAttr1.Size = New System.Drawing.Size(884, 120)
        Me.pnlMethAttr1.TabIndex = 0
        '
        'spltVertMethAttr1
        '
        Me.spltVertMethAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertMethAttr1.Location = New System.Drawing.Point(0, 0)
        Me.spltVertMethAttr1.Name = "spltVertMethAttr1"
        '
        'spltVertMethAttr1.Panel1
        '
        Me.spltVertMethAttr1.Panel1.Controls.Add(Me.gbxLFGeol)
        '
        'spltVertMethAttr1.Panel2
        '
        Me.spltVertMethAttr1.Panel2.Controls.Add(Me.gbxTreeCover)
        Me.spltVertMethAttr1.Size = New System.Drawing.Size(884, 120)
        Me.spltVertMethAttr1.SplitterDistance = 447
        Me.spltVertMethAttr1.TabIndex = 0
        Me.spltVertMethAttr1.TabStop = False
        '
        'gbxLFGeol
        '
        Me.gbxLFGeol.Controls.Add(Me.spltVertLFGeol)
        Me.gbxLFGeol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxLFGeol.Location = New System.Drawing.Point(0, 0)
        Me.gbxLFGeol.Name = "gbxLFGeol"
        Me.gbxLFGeol.Size = New System.Drawing.Size(447, 120)
        Me.gbxLFGeol.TabIndex = 1
        Me.gbxLFGeol.TabStop = False
        Me.gbxLFGeol.Text = "Landform, Geology, Soils"
        '
        'spltVertLFGeol
        '
        Me.spltVertLFGeol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertLFGeol.Location = New System.Drawing.Point(3, 16)
        Me.spltVertLFGeol.Name = "spltVertLFGeol"
        '
        'spltVertLFGeol.Panel1
        '
        Me.spltVertLFGeol.Panel1.Controls.Add(Me.pnlLFGeol1)
        '
        'spltVertLFGeol.Panel2
        '
        Me.spltVertLFGeol.Panel2.Controls.Add(Me.pnlLFGeol2)
        Me.spltVertLFGeol.Size = New System.Drawing.Size(441, 101)
        Me.spltVertLFGeol.SplitterDistance = 218
        Me.spltVertLFGeol.TabIndex = 0
        Me.spltVertLFGeol.TabStop = False
        '
        'pnlLFGeol1
        '
        Me.pnlLFGeol1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLFGeol1.Location = New System.Drawing.Point(0, 0)
        Me.pnlLFGeol1.Name = "pnlLFGeol1"
        Me.pnlLFGeol1.Size = New System.Drawing.Size(218, 101)
        Me.pnlLFGeol1.TabIndex = 0
        '
        'pnlLFGeol2
        '
        Me.pnlLFGeol2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLFGeol2.Location = New System.Drawing.Point(0, 0)
        Me.pnlLFGeol2.Name = "pnlLFGeol2"
        Me.pnlLFGeol2.Size = New System.Drawing.Size(219, 101)
        Me.pnlLFGeol2.TabIndex = 1
        '
        'gbxTreeCover
        '
        Me.gbxTreeCover.Controls.Add(Me.spltVertTreeCov)
        Me.gbxTreeCover.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxTreeCover.Location = New System.Drawing.Point(0, 0)
        Me.gbxTreeCover.Name = "gbxTreeCover"
        Me.gbxTreeCover.Size = New System.Drawing.Size(433, 120)
        Me.gbxTreeCover.TabIndex = 1
        Me.gbxTreeCover.TabStop = False
        Me.gbxTreeCover.Text = "Vegetation - Tree Cover"
        '
        'spltVertTreeCov
        '
        Me.spltVertTreeCov.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertTreeCov.Location = New System.Drawing.Point(3, 16)
        Me.spltVertTreeCov.Name = "spltVertTreeCov"
        '
        'spltVertTreeCov.Panel1
        '
        Me.spltVertTreeCov.Panel1.Controls.Add(Me.pnlTreeCov1)
        '
        'spltVertTreeCov.Panel2
        '
        Me.spltVertTreeCov.Panel2.Controls.Add(Me.pnlTreeCov2)
        Me.spltVertTreeCov.Size = New System.Drawing.Size(427, 101)
        Me.spltVertTreeCov.SplitterDistance = 213
        Me.spltVertTreeCov.TabIndex = 0
        Me.spltVertTreeCov.TabStop = False
        '
        'pnlTreeCov1
        '
        Me.pnlTreeCov1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTreeCov1.Location = New System.Drawing.Point(0, 0)
        Me.pnlTreeCov1.Name = "pnlTreeCov1"
        Me.pnlTreeCov1.Size = New System.Drawing.Size(213, 101)
        Me.pnlTreeCov1.TabIndex = 1
        '
        'pnlTreeCov2
        '
        Me.pnlTreeCov2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTreeCov2.Location = New System.Drawing.Point(0, 0)
        Me.pnlTreeCov2.Name = "pnlTreeCov2"
        Me.pnlTreeCov2.Size = New System.Drawing.Size(210, 101)
        Me.pnlTreeCov2.TabIndex = 1
        '
        'spltVertShrubHerbCov
        '
        Me.spltVertShrubHerbCov.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertShrubHerbCov.Location = New System.Drawing.Point(3, 16)
        Me.spltVertShrubHerbCov.Name = "spltVertShrubHerbCov"
        '
        'spltVertShrubHerbCov.Panel1
        '
        Me.spltVertShrubHerbCov.Panel1.Controls.Add(Me.pnlShrubHerbCov1)
        Me.spltVertShrubHerbCov.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'spltVertShrubHerbCov.Panel2
        '
        Me.spltVertShrubHerbCov.Panel2.Controls.Add(Me.pnlShrubHerbCov2)
        Me.spltVertShrubHerbCov.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spltVertShrubHerbCov.Size = New System.Drawing.Size(441, 101)
        Me.spltVertShrubHerbCov.SplitterDistance = 218
        Me.spltVertShrubHerbCov.TabIndex = 0
        Me.spltVertShrubHerbCov.TabStop = False
        '
        'pnlFire1
        '
        Me.pnlFire1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFire1.Location = New System.Drawing.Point(0, 0)
        Me.pnlFire1.Name = "pnlFire1"
        Me.pnlFire1.Size = New System.Drawing.Size(211, 161)
        Me.pnlFire1.TabIndex = 1
        '
        'spltVertFire
        '
        Me.spltVertFire.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertFire.Location = New System.Drawing.Point(3, 16)
        Me.spltVertFire.Name = "spltVertFire"
        '
        'spltVertFire.Panel1
        '
        Me.spltVertFire.Panel1.Controls.Add(Me.pnlFire1)
        '
        'spltVertFire.Panel2
        '
        Me.spltVertFire.Panel2.Controls.Add(Me.pnlFire2)
        Me.spltVertFire.Size = New System.Drawing.Size(427, 161)
        Me.spltVertFire.SplitterDistance = 211
        Me.spltVertFire.TabIndex = 1
        Me.spltVertFire.TabStop = False
        '
        'pnlFire2
        '
        Me.pnlFire2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFire2.Location = New System.Drawing.Point(0, 0)
        Me.pnlFire2.Name = "pnlFire2"
        Me.pnlFire2.Size = New System.Drawing.Size(212, 161)
        Me.pnlFire2.TabIndex = 1
        '
        'gbxFireFuels
        '
        Me.gbxFireFuels.Controls.Add(Me.spltVertFire)
        Me.gbxFireFuels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxFireFuels.Location = New System.Drawing.Point(0, 0)
        Me.gbxFireFuels.Name = "gbxFireFuels"
        Me.gbxFireFuels.Size = New System.Drawing.Size(433, 180)
        Me.gbxFireFuels.TabIndex = 2
        Me.gbxFireFuels.TabStop = False
        Me.gbxFireFuels.Text = "Fire Behavior and Fuels"
        '
        'gbxShrubHerbCover
        '
        Me.gbxShrubHerbCover.Controls.Add(Me.spltVertShrubHerbCov)
        Me.gbxShrubHerbCover.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxShrubHerbCover.Location = New System.Drawing.Point(0, 0)
        Me.gbxShrubHerbCover.Name = "gbxShrubHerbCover"
        Me.gbxShrubHerbCover.Size = New System.Drawing.Size(447, 120)
        Me.gbxShrubHerbCover.TabIndex = 2
        Me.gbxShrubHerbCover.TabStop = False
        Me.gbxShrubHerbCover.Text = "Vegetation - Shrub and Herbaceous Cover"
        '
        'spltVertMethAttr2
        '
        Me.spltVertMethAttr2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertMethAttr2.Location = New System.Drawing.Point(0, 0)
        Me.spltVertMethAttr2.Name = "spltVertMethAttr2"
        '
        'spltVertMethAttr2.Panel1
        '
        Me.spltVertMethAttr2.Panel1.Controls.Add(Me.gbxShrubHerbCover)
        '
        'spltVertMethAttr2.Panel2
        '
        Me.spltVertMethAttr2.Panel2.Controls.Add(Me.gbxVegComp)
        Me.spltVertMethAttr2.Size = New System.Drawing.Size(884, 120)
        Me.spltVertMethAttr2.SplitterDistance = 447
        Me.spltVertMethAttr2.TabIndex = 0
        Me.spltVertMethAttr2.TabStop = False
        '
        'pnlMethAtrr2
        '
        Me.pnlMethAtrr2.Controls.Add(Me.spltVertMethAttr2)
        Me.pnlMethAtrr2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMethAtrr2.Location = New System.Drawing.Point(0, 120)
        Me.pnlMethAtrr2.Name = "pnlMethAtrr2"
        Me.pnlMethAtrr2.Size = New System.Drawing.Size(884, 120)
        Me.pnlMethAtrr2.TabIndex = 1
        '
        'pnlVisited
        '
        Me.pnlVisited.Controls.Add(Me.chkVisited)
        Me.pnlVisited.Controls.Add(Me.lblVisited)
        Me.pnlVisited.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlVisited.Location = New System.Drawing.Point(0, 21)
        Me.pnlVisited.Name = "pnlVisited"
        Me.pnlVisited.Padding = New System.Windows.Forms.Padding(0, 5, 15, 5)
        Me.pnlVisited.Size = New System.Drawing.Size(900, 35)
        Me.pnlVisited.TabIndex = 13
        '
        'chkVisited
        '
        Me.chkVisited.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkVisited.AutoSize = True
        Me.chkVisited.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkVisited.Location = New System.Drawing.Point(100, 5)
        Me.chkVisited.Name = "chkVisited"
        Me.chkVisited.Size = New System.Drawing.Size(785, 25)
        Me.chkVisited.TabIndex = 0
        Me.chkVisited.Text = "No"
        Me.chkVisited.UseVisualStyleBackColor = True
        '
        'lblVisited
        '
        Me.lblVisited.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblVisited.Location = New System.Drawing.Point(0, 5)
        Me.lblVisited.Name = "lblVisited"
        Me.lblVisited.Size = New System.Drawing.Size(100, 25)
        Me.lblVisited.TabIndex = 0
        Me.lblVisited.Text = "Visited:"
        Me.lblVisited.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'pnlPDData
        '
        Me.pnlPDData.AutoScroll = True
        Me.pnlPDData.Controls.Add(Me.pnlMethAttr4)
        Me.pnlPDData.Controls.Add(Me.pnlMethAttr3)
        Me.pnlPDData.Controls.Add(Me.pnlMethAtrr2)
        Me.pnlPDData.Controls.Add(Me.pnlMethAttr1)
        Me.pnlPDData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPDData.Location = New System.Drawing.Point(0, 186)
        Me.pnlPDData.Name = "pnlPDData"
        Me.pnlPDData.Size = New System.Drawing.Size(900, 814)
        Me.pnlPDData.TabIndex = 15
        '
        'pnlMethAttr4
        '
        Me.pnlMethAttr4.Controls.Add(Me.spltVertMethAttr4)
        Me.pnlMethAttr4.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMethAttr4.Location = New System.Drawing.Point(0, 420)
        Me.pnlMethAttr4.Name = "pnlMethAttr4"
        Me.pnlMethAttr4.Size = New System.Drawing.Size(884, 406)
        Me.pnlMethAttr4.TabIndex = 3
        '
        'spltVertMethAttr4
        '
        Me.spltVertMethAttr4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertMethAttr4.Location = New System.Drawing.Point(0, 0)
        Me.spltVertMethAttr4.Name = "spltVertMethAttr4"
        '
        'spltVertMethAttr4.Panel1
        '
        Me.spltVertMethAttr4.Panel1.Controls.Add(Me.gbxPhotos)
        '
        'spltVertMethAttr4.Panel2
        '
        Me.spltVertMethAttr4.Panel2.Controls.Add(Me.gbxComments)
        Me.spltVertMethAttr4.Panel2.Controls.Add(Me.gbxUserVar)
        Me.spltVertMethAttr4.Size = New System.Drawing.Size(884, 406)
        Me.spltVertMethAttr4.SplitterDistance = 447
        Me.spltVertMethAttr4.TabIndex = 0
        Me.spltVertMethAttr4.TabStop = False
        '
        'gbxPhotos
        '
        Me.gbxPhotos.Controls.Add(Me.spltVertPhotos)
        Me.gbxPhotos.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxPhotos.Location = New System.Drawing.Point(0, 0)
        Me.gbxPhotos.Name = "gbxPhotos"
        Me.gbxPhotos.Size = New System.Drawing.Size(447, 405)
        Me.gbxPhotos.TabIndex = 1
        Me.gbxPhotos.TabStop = False
        Me.gbxPhotos.Text = "Plot Photos"
        '
        'spltVertPhotos
        '
        Me.spltVertPhotos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertPhotos.Location = New System.Drawing.Point(3, 16)
        Me.spltVertPhotos.Name = "spltVertPhotos"
        '
        'spltVertPhotos.Panel1
        '
        Me.spltVertPhotos.Panel1.Controls.Add(Me.pnlPhoto1)
        '
        'spltVertPhotos.Panel2
        '
        Me.spltVertPhotos.Panel2.Controls.Add(Me.pnlPhoto2)
        Me.spltVertPhotos.Size = New System.Drawing.Size(441, 386)
        Me.spltVertPhotos.SplitterDistance = 217
        Me.spltVertPhotos.TabIndex = 0
        Me.spltVertPhotos.TabStop = False
        '
        'pnlPhoto1
        '
        Me.pnlPhoto1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPhoto1.Location = New System.Drawing.Point(0, 0)
        Me.pnlPhoto1.Name = "pnlPhoto1"
        Me.pnlPhoto1.Size = New System.Drawing.Size(217, 386)
        Me.pnlPhoto1.TabIndex = 0
        '
        'pnlPhoto2
        '
        Me.pnlPhoto2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPhoto2.Location = New System.Drawing.Point(0, 0)
        Me.pnlPhoto2.Name = "pnlPhoto2"
        Me.pnlPhoto2.Size = New System.Drawing.Size(220, 386)
        Me.pnlPhoto2.TabIndex = 1
        '
        'gbxComments
        '
        Me.gbxComments.Controls.Add(Me.pnlComments)
        Me.gbxComments.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxComments.Location = New System.Drawing.Point(0, 70)
        Me.gbxComments.Name = "gbxComments"
        Me.gbxComments.Size = New System.Drawing.Size(433, 335)
        Me.gbxComments.TabIndex = 2
        Me.gbxComments.TabStop = False
        Me.gbxComments.Text = "Comments"
        '
        'pnlComments
        '
        Me.pnlComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlComments.Location = New System.Drawing.Point(3, 16)
        Me.pnlComments.Name = "pnlComments"
        Me.pnlComments.Size = New System.Drawing.Size(427, 316)
        Me.pnlComments.TabIndex = 0
        '
        'gbxUserVar
        '
        Me.gbxUserVar.Controls.Add(Me.spltVertUvar)
        Me.gbxUserVar.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxUserVar.Location = New System.Drawing.Point(0, 0)
        Me.gbxUserVar.Name = "gbxUserVar"
        Me.gbxUserVar.Size = New System.Drawing.Size(433, 70)
        Me.gbxUserVar.TabIndex = 1
        Me.gbxUserVar.TabStop = False
        Me.gbxUserVar.Text = "User Variables"
        '
        'spltVertUvar
        '
        Me.spltVertUvar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertUvar.Location = New System.Drawing.Point(3, 16)
        Me.spltVertUvar.Name = "spltVertUvar"
        '
        'spltVertUvar.Panel1
        '
        Me.spltVertUvar.Panel1.Controls.Add(Me.pnlUVar1)
        '
        'spltVertUvar.Panel2
        '
        Me.spltVertUvar.Panel2.Controls.Add(Me.pnlUVar2)
        Me.spltVertUvar.Size = New System.Drawing.Size(427, 51)
        Me.spltVertUvar.SplitterDistance = 213
        Me.spltVertUvar.TabIndex = 0
        Me.spltVertUvar.TabStop = False
        '
        'pnlUVar1
        '
        Me.pnlUVar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUVar1.Location = New System.Drawing.Point(0, 0)
        Me.pnlUVar1.Name = "pnlUVar1"
        Me.pnlUVar1.Size = New System.Drawing.Size(213, 51)
        Me.pnlUVar1.TabIndex = 0
        '
        'pnlUVar2
        '
        Me.pnlUVar2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUVar2.Location = New System.Drawing.Point(0, 0)
        Me.pnlUVar2.Name = "pnlUVar2"
        Me.pnlUVar2.Size = New System.Drawing.Size(210, 51)
        Me.pnlUVar2.TabIndex = 0
        '
        'pnlMethAttr3
        '
        Me.pnlMethAttr3.Controls.Add(Me.spltVertMethAttr3)
        Me.pnlMethAttr3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMethAttr3.Location = New System.Drawing.Point(0, 240)
        Me.pnlMethAttr3.Name = "pnlMethAttr3"
        Me.pnlMethAttr3.Size = New System.Drawing.Size(884, 180)
        Me.pnlMethAttr3.TabIndex = 2
        '
        'spltVertMethAttr3
        '
        Me.spltVertMethAttr3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertMethAttr3.Location = New System.Drawing.Point(0, 0)
        Me.spltVertMethAttr3.Name = "spltVertMethAttr3"
        '
        'spltVertMethAttr3.Panel1
        '
        Me.spltVertMethAttr3.Panel1.Controls.Add(Me.gbxGroundCov)
        '
        'spltVertMethAttr3.Panel2
        '
        Me.spltVertMethAttr3.Panel2.Controls.Add(Me.gbxFireFuels)
        Me.spltVertMethAttr3.Size = New System.Drawing.Size(884, 180)
        Me.spltVertMethAttr3.SplitterDistance = 447
        Me.spltVertMethAttr3.TabIndex = 0
        Me.spltVertMethAttr3.TabStop = False
        '
        'gbxGroundCov
        '
        Me.gbxGroundCov.Controls.Add(Me.spltVertGroundCov)
        Me.gbxGroundCov.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxGroundCov.Location = New System.Drawing.Point(0, 0)
        Me.gbxGroundCov.Name = "gbxGroundCov"
        Me.gbxGroundCov.Size = New System.Drawing.Size(447, 180)
        Me.gbxGroundCov.TabIndex = 1
        Me.gbxGroundCov.TabStop = False
        Me.gbxGroundCov.Text = "Ground Cover"
        '
        'spltVertGroundCov
        '
        Me.spltVertGroundCov.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertGroundCov.Location = New System.Drawing.Point(3, 16)
        Me.spltVertGroundCov.Name = "spltVertGroundCov"
        '
        'spltVertGroundCov.Panel1
        '
        Me.spltVertGroundCov.Panel1.Controls.Add(Me.pnlGroundCov1)
        '
        'spltVertGroundCov.Panel2
        '
        Me.spltVertGroundCov.Panel2.Controls.Add(Me.pnlGroundCov2)
        Me.spltVertGroundCov.Size = New System.Drawing.Size(441, 161)
        Me.spltVertGroundCov.SplitterDistance = 218
        Me.spltVertGroundCov.TabIndex = 0
        Me.spltVertGroundCov.TabStop = False
        '
        'pnlGroundCov1
        '
        Me.pnlGroundCov1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGroundCov1.Location = New System.Drawing.Point(0, 0)
        Me.pnlGroundCov1.Name = "pnlGroundCov1"
        Me.pnlGroundCov1.Size = New System.Drawing.Size(218, 161)
        Me.pnlGroundCov1.TabIndex = 0
        '
        'pnlGroundCov2
        '
        Me.pnlGroundCov2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGroundCov2.Location = New System.Drawing.Point(0, 0)
        Me.pnlGroundCov2.Name = "pnlGroundCov2"
        Me.pnlGroundCov2.Size = New System.Drawing.Size(219, 161)
        Me.pnlGroundCov2.TabIndex = 1
        '
        'pnlSampAttr
        '
        Me.pnlSampAttr.Controls.Add(Me.spltVertSampAttr)
        Me.pnlSampAttr.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSampAttr.Location = New System.Drawing.Point(0, 56)
        Me.pnlSampAttr.Name = "pnlSampAttr"
        Me.pnlSampAttr.Size = New System.Drawing.Size(900, 130)
        Me.pnlSampAttr.TabIndex = 14
        '
        'spltVertSampAttr
        '
        Me.spltVertSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.spltVertSampAttr.Name = "spltVertSampAttr"
        '
        'spltVertSampAttr.Panel1
        '
        Me.spltVertSampAttr.Panel1.Controls.Add(Me.pnlSA1)
        '
        'spltVertSampAttr.Panel2
        '
        Me.spltVertSampAttr.Panel2.Controls.Add(Me.pnlSA2)
        Me.spltVertSampAttr.Size = New System.Drawing.Size(900, 130)
        Me.spltVertSampAttr.SplitterDistance = 446
        Me.spltVertSampAttr.TabIndex = 0
        Me.spltVertSampAttr.TabStop = False
        '
        'pnlSA1
        '
        Me.pnlSA1.AutoScroll = True
        Me.pnlSA1.AutoSize = True
        Me.pnlSA1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSA1.Location = New System.Drawing.Point(0, 0)
        Me.pnlSA1.Name = "pnlSA1"
        Me.pnlSA1.Size = New System.Drawing.Size(446, 130)
        Me.pnlSA1.TabIndex = 1
        '
        'pnlSA2
        '
        Me.pnlSA2.AutoScroll = True
        Me.pnlSA2.AutoSize = True
        Me.pnlSA2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSA2.Location = New System.Drawing.Point(0, 0)
        Me.pnlSA2.Name = "pnlSA2"
        Me.pnlSA2.Size = New System.Drawing.Size(450, 130)
        Me.pnlSA2.TabIndex = 1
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
        'lblMainToolBarSeparator4
        '
        Me.lblMainToolBarSeparator4.Text = "  | "
        '
        'mnbCancel
        '
        Me.mnbCancel.Text = "CANCEL"
        '
        'mnbSave
        '
        Me.mnbSave.Text = "SAVE"
        '
        'tbrDetail
        '
        Me.tbrDetail.Guid = New System.Guid("459f8d3d-edb6-47cc-b679-415b641bc576")
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.lblMainToolBarSeparator3, Me.btnClearMethod})
        Me.tbrDetail.Location = New System.Drawing.Point(0, 0)
        Me.tbrDetail.Name = "tbrDetail"
        Me.tbrDetail.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrDetail.Size = New System.Drawing.Size(900, 21)
        Me.tbrDetail.TabIndex = 12
        Me.tbrDetail.Text = ""
        Me.tbrDetail.Visible = True
        '
        'btnBeginCollection
        '
        Me.btnBeginCollection.AutoToggle = CType(2, TD.SandBar.AutoToggleType)
        Me.btnBeginCollection.Text = "BEGIN COLLECTION"
        '
        'mnbDelete
        '
        Me.mnbDelete.Text = "DELETE"
        '
        'btnClearMethod
        '
        Me.btnClearMethod.Text = "DELETE VISIT"
        '
        'DataEntry_PlotDescriptionProtocolEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlPDData)
        Me.Controls.Add(Me.pnlSampAttr)
        Me.Controls.Add(Me.pnlVisited)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_PlotDescriptionProtocolEntryControl"
        Me.Size = New System.Drawing.Size(900, 1000)
        Me.gbxVegComp.ResumeLayout(False)
        Me.spltVertVegComp.Panel1.ResumeLayout(False)
        Me.spltVertVegComp.Panel2.ResumeLayout(False)
        Me.spltVertVegComp.ResumeLayout(False)
        Me.pnlMethAttr1.ResumeLayout(False)
        Me.spltVertMethAttr1.Panel1.ResumeLayout(False)
        Me.spltVertMethAttr1.Panel2.ResumeLayout(False)
        Me.spltVertMethAttr1.ResumeLayout(False)
        Me.gbxLFGeol.ResumeLayout(False)
        Me.spltVertLFGeol.Panel1.ResumeLayout(False)
        Me.spltVertLFGeol.Panel2.ResumeLayout(False)
        Me.spltVertLFGeol.ResumeLayout(False)
        Me.gbxTreeCover.ResumeLayout(False)
        Me.spltVertTreeCov.Panel1.ResumeLayout(False)
        Me.spltVertTreeCov.Panel2.ResumeLayout(False)
        Me.spltVertTreeCov.ResumeLayout(False)
        Me.spltVertShrubHerbCov.Panel1.ResumeLayout(False)
        Me.spltVertShrubHerbCov.Panel2.ResumeLayout(False)
        Me.spltVertShrubHerbCov.ResumeLayout(False)
        Me.spltVertFire.Panel1.ResumeLayout(False)
        Me.spltVertFire.Panel2.ResumeLayout(False)
        Me.spltVertFire.ResumeLayout(False)
        Me.gbxFireFuels.ResumeLayout(False)
        Me.gbxShrubHerbCover.ResumeLayout(False)
        Me.spltVertMethAttr2.Panel1.ResumeLayout(False)
        Me.spltVertMethAttr2.Panel2.ResumeLayout(False)
        Me.spltVertMethAttr2.ResumeLayout(False)
        Me.pnlMethAtrr2.ResumeLayout(False)
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        CType(Me._PDInfoMethodBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PDInfoSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPDData.ResumeLayout(False)
        Me.pnlMethAttr4.ResumeLayout(False)
        Me.spltVertMethAttr4.Panel1.ResumeLayout(False)
        Me.spltVertMethAttr4.Panel2.ResumeLayout(False)
        Me.spltVertMethAttr4.ResumeLayout(False)
        Me.gbxPhotos.ResumeLayout(False)
        Me.spltVertPhotos.Panel1.ResumeLayout(False)
        Me.spltVertPhotos.Panel2.ResumeLayout(False)
        Me.spltVertPhotos.ResumeLayout(False)
        Me.gbxComments.ResumeLayout(False)
        Me.gbxUserVar.ResumeLayout(False)
        Me.spltVertUvar.Panel1.ResumeLayout(False)
        Me.spltVertUvar.Panel2.ResumeLayout(False)
        Me.spltVertUvar.ResumeLayout(False)
        Me.pnlMethAttr3.ResumeLayout(False)
        Me.spltVertMethAttr3.Panel1.ResumeLayout(False)
        Me.spltVertMethAttr3.Panel2.ResumeLayout(False)
        Me.spltVertMethAttr3.ResumeLayout(False)
        Me.gbxGroundCov.ResumeLayout(False)
        Me.spltVertGroundCov.Panel1.ResumeLayout(False)
        Me.spltVertGroundCov.Panel2.ResumeLayout(False)
        Me.spltVertGroundCov.ResumeLayout(False)
        Me.pnlSampAttr.ResumeLayout(False)
        Me.spltVertSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertSampAttr.Panel1.PerformLayout()
        Me.spltVertSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertSampAttr.Panel2.PerformLayout()
        Me.spltVertSampAttr.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
End Namespace
