Namespace WinControls.DataEntry
Partial Class DataEntry_FireBehaviorMetricProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim pnlFBDataLayout As System.Windows.Forms.Panel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataEntry_FireBehaviorMetricProtocolEntryControl))
        Me.pnlFireBehaveUV = New System.Windows.Forms.Panel
        Me.spltVertMethAttr1 = New System.Windows.Forms.SplitContainer
        Me.gbxFireBehave = New System.Windows.Forms.GroupBox
        Me.spltVertFireBehave = New System.Windows.Forms.SplitContainer
        Me.pnlFireBehave1 = New System.Windows.Forms.Panel
        Me.pnlFireBehave2 = New System.Windows.Forms.Panel
        Me.gbxComments = New System.Windows.Forms.GroupBox
        Me.gbxUVar = New System.Windows.Forms.GroupBox
        Me.spltVertUvar1 = New System.Windows.Forms.SplitContainer
        Me.pnlUVar1 = New System.Windows.Forms.Panel
        Me.pnlUVar2 = New System.Windows.Forms.Panel
        Me.pnlBurnCondFuelMoist = New System.Windows.Forms.Panel
        Me.spltVertMethAttr = New System.Windows.Forms.SplitContainer
        Me.gbxBurnCond = New System.Windows.Forms.GroupBox
        Me.spltVertBurnCond = New System.Windows.Forms.SplitContainer
        Me.pnlBurnCond1 = New System.Windows.Forms.Panel
        Me.pnlBurnCond2 = New System.Windows.Forms.Panel
        Me.gbxFuelMoist = New System.Windows.Forms.GroupBox
        Me.spltVertFuelMoist = New System.Windows.Forms.SplitContainer
        Me.pnlFuelMoist1 = New System.Windows.Forms.Panel
        Me.pnlFuelMoist2 = New System.Windows.Forms.Panel
        Me.gbxLocationInfo = New System.Windows.Forms.GroupBox
        Me.spltVertLoc1 = New System.Windows.Forms.SplitContainer
        Me.pnlLoc1 = New System.Windows.Forms.Panel
        Me.spltVertLoc2 = New System.Windows.Forms.SplitContainer
        Me.pnlLoc2 = New System.Windows.Forms.Panel
        Me.spltVertLoc3 = New System.Windows.Forms.SplitContainer
        Me.pnlLoc3 = New System.Windows.Forms.Panel
        Me.pnlLoc4 = New System.Windows.Forms.Panel
        Me.pnlLocDesc = New System.Windows.Forms.Panel
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton
        Me.bindNavFBInfoMetricMethAttr = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem
        Me.mnbSave = New TD.SandBar.ButtonItem
        Me.mnbCancel = New TD.SandBar.ButtonItem
        Me.chkVisited = New PELTALIN.ClassLibrary.WinControls.CheckStateCheckBox ' Mono: its Checked setter raises no CheckStateChanged, which sets the caption
        Me.lblVisited = New System.Windows.Forms.Label
        Me.btnBeginCollection = New TD.SandBar.ButtonItem
        Me.mnbDelete = New TD.SandBar.ButtonItem
        Me.spltVertDateTime = New System.Windows.Forms.SplitContainer
        Me.pnlDate = New System.Windows.Forms.Panel
        Me.pnlTime = New System.Windows.Forms.Panel
        Me.spltVertNameDate = New System.Windows.Forms.SplitContainer
        Me.spltVertNameRefId = New System.Windows.Forms.SplitContainer
        Me.pnlName = New System.Windows.Forms.Panel
        Me.pnlRefId = New System.Windows.Forms.Panel
        Me._FBInfoMetricMethodBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._FBInfoMetricSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnlNameRefId = New System.Windows.Forms.Panel
        Me.pnlVisited = New System.Windows.Forms.Panel
        Me.tbrDetail = New TD.SandBar.ToolBar
        Me.btnClearMethod = New TD.SandBar.ButtonItem
        Me.pnlBindNav = New System.Windows.Forms.Panel
        Me.pnlFireId = New System.Windows.Forms.Panel
        Me.spltVertSampAttr = New System.Windows.Forms.SplitContainer
        Me.pnlSampAttr = New System.Windows.Forms.Panel
        Me.pnlSampAttr1 = New System.Windows.Forms.Panel
        pnlFBDataLayout = New System.Windows.Forms.Panel
        pnlFBDataLayout.SuspendLayout()
        Me.pnlFireBehaveUV.SuspendLayout()
        Me.spltVertMethAttr1.Panel1.SuspendLayout()
        Me.spltVertMethAttr1.Panel2.SuspendLayout()
        Me.spltVertMethAttr1.SuspendLayout()
        Me.gbxFireBehave.SuspendLayout()
        Me.spltVertFireBehave.Panel1.SuspendLayout()
        Me.spltVertFireBehave.Panel2.SuspendLayout()
        Me.spltVertFireBehave.SuspendLayout()
        Me.gbxUVar.SuspendLayout()
        Me.spltVertUvar1.Panel1.SuspendLayout()
        Me.spltVertUvar1.Panel2.SuspendLayout()
        Me.spltVertUvar1.SuspendLayout()
        Me.pnlBurnCondFuelMoist.SuspendLayout()
        Me.spltVertMethAttr.Panel1.SuspendLayout()
        Me.spltVertMethAttr.Panel2.SuspendLayout()
        Me.spltVertMethAttr.SuspendLayout()
        Me.gbxBurnCond.SuspendLayout()
        Me.spltVertBurnCond.Panel1.SuspendLayout()
        Me.spltVertBurnCond.Panel2.SuspendLayout()
        Me.spltVertBurnCond.SuspendLayout()
        Me.gbxFuelMoist.SuspendLayout()
        Me.spltVertFuelMoist.Panel1.SuspendLayout()
        Me.spltVertFuelMoist.Panel2.SuspendLayout()
        Me.spltVertFuelMoist.SuspendLayout()
        Me.gbxLocationInfo.SuspendLayout()
        Me.spltVertLoc1.Panel1.SuspendLayout()
        Me.spltVertLoc1.Panel2.SuspendLayout()
        Me.spltVertLoc1.SuspendLayout()
        Me.spltVertLoc2.Panel1.SuspendLayout()
        Me.spltVertLoc2.Panel2.SuspendLayout()
        Me.spltVertLoc2.SuspendLayout()
        Me.spltVertLoc3.Panel1.SuspendLayout()
        Me.spltVertLoc3.Panel2.SuspendLayout()
        Me.spltVertLoc3.SuspendLayout()
        CType(Me.bindNavFBInfoMetricMethAttr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bindNavFBInfoMetricMethAttr.SuspendLayout()
        Me.spltVertDateTime.Panel1.SuspendLayout()
        Me.spltVertDateTime.Panel2.SuspendLayout()
        Me.spltVertDateTime.SuspendLayout()
        Me.spltVertNameDate.Panel1.SuspendLayout()
        Me.spltVertNameDate.Panel2.SuspendLayout()
        Me.spltVertNameDate.SuspendLayout()
        Me.spltVertNameRefId.Panel1.SuspendLayout()
        Me.spltVertNameRefId.Panel2.SuspendLayout()
        Me.spltVertNameRefId.SuspendLayout()
        CType(Me._FBInfoMetricMethodBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._FBInfoMetricSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNameRefId.SuspendLayout()
        Me.pnlVisited.SuspendLayout()
        Me.pnlBindNav.SuspendLayout()
        Me.pnlFireId.SuspendLayout()
        Me.spltVertSampAttr.Panel1.SuspendLayout()
        Me.spltVertSampAttr.Panel2.SuspendLayout()
        Me.spltVertSampAttr.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFBDataLayout
        '
        pnlFBDataLayout.AutoScroll = True
        pnlFBDataLayout.Controls.Add(Me.pnlFireBehaveUV)
        pnlFBDataLayout.Controls.Add(Me.pnlBurnCondFuelMoist)
        pnlFBDataLayout.Controls.Add(Me.gbxLocationInfo)
        pnlFBDataLayout.Dock = System.Windows.Forms.DockStyle.Fill
        pnlFBDataLayout.Location = New System.Drawing.Point(0, 186)
        pnlFBDataLayout.Name = "pnlFBData"
        pnlFBDataLayout.Size = New System.Drawing.Size(900, 634)
        pnlFBDataLayout.TabIndex = 5
        '
        'pnlFireBehaveUV
        '
        Me.pnlFireBehaveUV.Controls.Add(Me.spltVertMethAttr1)
        Me.pnlFireBehaveUV.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFireBehaveUV.Location = New System.Drawing.Point(0, 440)
        Me.pnlFireBehaveUV.Name = "pnlFireBehaveUV"
        Me.pnlFireBehaveUV.Size = New System.Drawing.Size(900, 190)
        Me.pnlFireBehaveUV.TabIndex = 6
        '
        'spltVertMethAttr1
        '
        Me.spltVertMethAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertMethAttr1.Location = New System.Drawing.Point(0, 0)
        Me.spltVertMethAttr1.Name = "spltVertMethAttr1"
        '
        'spltVertMethAttr1.Panel1
        '
        Me.spltVertMethAttr1.Panel1.Controls.Add(Me.gbxFireBehave)
        '
        'spltVertMethAttr1.Panel2
        '
        Me.spltVertMethAttr1.Panel2.Controls.Add(Me.gbxComments)
        Me.spltVertMethAttr1.Panel2.Controls.Add(Me.gbxUVar)
        Me.spltVertMethAttr1.Size = New System.Drawing.Size(900, 190)
        Me.spltVertMethAttr1.SplitterDistance = 454
        Me.spltVertMethAttr1.TabIndex = 0
        Me.spltVertMethAttr1.TabStop = False
        '
        'gbxFireBehave
        '
        Me.gbxFireBehave.Controls.Add(Me.spltVertFireBehave)
        Me.gbxFireBehave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxFireBehave.Location = New System.Drawing.Point(0, 0)
        Me.gbxFireBehave.Name = "gbxFireBehave"
        Me.gbxFireBehave.Size = New System.Drawing.Size(454, 190)
        Me.gbxFireBehave.TabIndex = 0
        Me.gbxFireBehave.TabStop = False
        Me.gbxFireBehave.Text = "Fire Behavior"
        '
        'spltVertFireBehave
        '
        Me.spltVertFireBehave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertFireBehave.Location = New System.Drawing.Point(3, 16)
        Me.spltVertFireBehave.Name = "spltVertFireBehave"
        '
        'spltVertFireBehave.Panel1
        '
        Me.spltVertFireBehave.Panel1.Controls.Add(Me.pnlFireBehave1)
        '
        'spltVertFireBehave.Panel2
        '
        Me.spltVertFireBehave.Panel2.Controls.Add(Me.pnlFireBehave2)
        Me.spltVertFireBehave.Size = New System.Drawing.Size(448, 171)
        Me.spltVertFireBehave.SplitterDistance = 222
        Me.spltVertFireBehave.TabIndex = 0
        Me.spltVertFireBehave.TabStop = False
        '
        'pnlFireBehave1
        '
        Me.pnlFireBehave1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFireBehave1.Location = New System.Drawing.Point(0, 0)
        Me.pnlFireBehave1.Name = "pnlFireBehave1"
        Me.pnlFireBehave1.Size = New System.Drawing.Size(222, 171)
        Me.pnlFireBehave1.TabIndex = 0
        '
        'pnlFireBehave2
        '
        Me.pnlFireBehave2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFireBehave2.Location = New System.Drawing.Point(0, 0)
        Me.pnlFireBehave2.Name = "pnlFireBehave2"
        Me.pnlFireBehave2.Size = New System.Drawing.Size(222, 171)
        Me.pnlFireBehave2.TabIndex = 0
        '
        'gbxComments
        '
        Me.gbxComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxComments.Location = New System.Drawing.Point(0, 70)
        Me.gbxComments.Name = "gbxComments"
        Me.gbxComments.Size = New System.Drawing.Size(442, 120)
        Me.gbxComments.TabIndex = 1
        Me.gbxComments.TabStop = False
        Me.gbxComments.Text = "Comments"
        '
        'gbxUVar
        '
        Me.gbxUVar.Controls.Add(Me.spltVertUvar1)
        Me.gbxUVar.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxUVar.Location = New System.Drawing.Point(0, 0)
        Me.gbxUVar.Name = "gbxUVar"
        Me.gbxUVar.Size = New System.Drawing.Size(442, 70)
        Me.gbxUVar.TabIndex = 0
        Me.gbxUVar.TabStop = False
        Me.gbxUVar.Text = "User Variables"
        '
        'spltVertUvar1
        '
        Me.spltVertUvar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertUvar1.Location = New System.Drawing.Point(3, 16)
        Me.spltVertUvar1.Name = "spltVertUvar1"
        '
        'spltVertUvar1.Panel1
        '
        Me.spltVertUvar1.Panel1.Controls.Add(Me.pnlUVar1)
        '
        'spltVertUvar1.Panel2
        '
        Me.spltVertUvar1.Panel2.Controls.Add(Me.pnlUVar2)
        Me.spltVertUvar1.Size = New System.Drawing.Size(436, 51)
        Me.spltVertUvar1.SplitterDistance = 216
        Me.spltVertUvar1.TabIndex = 0
        Me.spltVertUvar1.TabStop = False
        '
        'pnlUVar1
        '
        Me.pnlUVar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUVar1.Location = New System.Drawing.Point(0, 0)
        Me.pnlUVar1.Name = "pnlUVar1"
        Me.pnlUVar1.Size = New System.Drawing.Size(216, 51)
        Me.pnlUVar1.TabIndex = 0
        '
        'pnlUVar2
        '
        Me.pnlUVar2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUVar2.Location = New System.Drawing.Point(0, 0)
        Me.pnlUVar2.Name = "pnlUVar2"
        Me.pnlUVar2.Size = New System.Drawing.Size(216, 51)
        Me.pnlUVar2.TabIndex = 0
        '
        'pnlBurnCondFuelMoist
        '
        Me.pnlBurnCondFuelMoist.Controls.Add(Me.spltVertMethAttr)
        Me.pnlBurnCondFuelMoist.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBurnCondFuelMoist.Location = New System.Drawing.Point(0, 170)
        Me.pnlBurnCondFuelMoist.Name = "pnlBurnCondFuelMoist"
        Me.pnlBurnCondFuelMoist.Size = New System.Drawing.Size(900, 270)
        Me.pnlBurnCondFuelMoist.TabIndex = 5
        '
        'spltVertMethAttr
        '
        Me.spltVertMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertMethAttr.Location = New System.Drawing.Point(0, 0)
        Me.spltVertMethAttr.Name = "spltVertMethAttr"
        '
        'spltVertMethAttr.Panel1
        '
        Me.spltVertMethAttr.Panel1.Controls.Add(Me.gbxBurnCond)
        '
        'spltVertMethAttr.Panel2
        '
        Me.spltVertMethAttr.Panel2.Controls.Add(Me.gbxFuelMoist)
        Me.spltVertMethAttr.Size = New System.Drawing.Size(900, 270)
        Me.spltVertMethAttr.SplitterDistance = 454
        Me.spltVertMethAttr.TabIndex = 0
        Me.spltVertMethAttr.TabStop = False
        '
        'gbxBurnCond
        '
        Me.gbxBurnCond.Controls.Add(Me.spltVertBurnCond)
        Me.gbxBurnCond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxBurnCond.Location = New System.Drawing.Point(0, 0)
        Me.gbxBurnCond.Name = "gbxBurnCond"
        Me.gbxBurnCond.Size = New System.Drawing.Size(454, 270)
        Me.gbxBurnCond.TabIndex = 0
        Me.gbxBurnCond.TabStop = False
        Me.gbxBurnCond.Text = "Weather Conditions"
        '
        'spltVertBurnCond
        '
        Me.spltVertBurnCond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertBurnCond.Location = New System.Drawing.Point(3, 16)
        Me.spltVertBurnCond.Name = "spltVertBurnCond"
        '
        'spltVertBurnCond.Panel1
        '
        Me.spltVertBurnCond.Panel1.Controls.Add(Me.pnlBurnCond1)
        '
        'spltVertBurnCond.Panel2
        '
        Me.spltVertBurnCond.Panel2.Controls.Add(Me.pnlBurnCond2)
        Me.spltVertBurnCond.Size = New System.Drawing.Size(448, 251)
        Me.spltVertBurnCond.SplitterDistance = 222
        Me.spltVertBurnCond.TabIndex = 0
        Me.spltVertBurnCond.TabStop = False
        '
        'pnlBurnCond1
        '
        Me.pnlBurnCond1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBurnCond1.Location = New System.Drawing.Point(0, 0)
        Me.pnlBurnCond1.Name = "pnlBurnCond1"
        Me.pnlBurnCond1.Size = New System.Drawing.Size(222, 251)
        Me.pnlBurnCond1.TabIndex = 0
        '
        'pnlBurnCond2
        '
        Me.pnlBurnCond2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBurnCond2.Location = New System.Drawing.Point(0, 0)
        Me.pnlBurnCond2.Name = "pnlBurnCond2"
        Me.pnlBurnCond2.Size = New System.Drawing.Size(222, 251)
        Me.pnlBurnCond2.TabIndex = 0
        '
        'gbxFuelMoist
        '
        Me.gbxFuelMoist.Controls.Add(Me.spltVertFuelMoist)
        Me.gbxFuelMoist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxFuelMoist.Location = New System.Drawing.Point(0, 0)
        Me.gbxFuelMoist.Name = "gbxFuelMoist"
        Me.gbxFuelMoist.Size = New System.Drawing.Size(442, 270)
        Me.gbxFuelMoist.TabIndex = 0
        Me.gbxFuelMoist.TabStop = False
        Me.gbxFuelMoist.Text = "FuelMoisture"
        '
        'spltVertFuelMoist
        '
        Me.spltVertFuelMoist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertFuelMoist.Location = New System.Drawing.Point(3, 16)
        Me.spltVertFuelMoist.Name = "spltVertFuelMoist"
        '
        'spltVertFuelMoist.Panel1
        '
        Me.spltVertFuelMoist.Panel1.Controls.Add(Me.pnlFuelMoist1)
        '
        'spltVertFuelMoist.Panel2
        '
        Me.spltVertFuelMoist.Panel2.Controls.Add(Me.pnlFuelMoist2)
        Me.spltVertFuelMoist.Size = New System.Drawing.Size(436, 251)
        Me.spltVertFuelMoist.SplitterDistance = 222
        Me.spltVertFuelMoist.TabIndex = 0
        Me.spltVertFuelMoist.TabStop = False
        '
        'pnlFuelMoist1
        '
        Me.pnlFuelMoist1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFuelMoist1.Location = New System.Drawing.Point(0, 0)
        Me.pnlFuelMoist1.Name = "pnlFuelMoist1"
        Me.pnlFuelMoist1.Size = New System.Drawing.Size(222, 251)
        Me.pnlFuelMoist1.TabIndex = 0
        '
        'pnlFuelMoist2
        '
        Me.pnlFuelMoist2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFuelMoist2.Location = New System.Drawing.Point(0, 0)
        Me.pnlFuelMoist2.Name = "pnlFuelMoist2"
        Me.pnlFuelMoist2.Size = New System.Drawing.Size(210, 251)
        Me.pnlFuelMoist2.TabIndex = 0
        '
        'gbxLocationInfo
        '
        Me.gbxLocationInfo.Controls.Add(Me.spltVertLoc1)
        Me.gbxLocationInfo.Controls.Add(Me.pnlLocDesc)
        Me.gbxLocationInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxLocationInfo.Location = New System.Drawing.Point(0, 0)
        Me.gbxLocationInfo.MinimumSize = New System.Drawing.Size(0, 170)
        Me.gbxLocationInfo.Name = "gbxLocationInfo"
        Me.gbxLocationInfo.Size = New System.Drawing.Size(900, 170)
        Me.gbxLocationInfo.TabIndex = 4
        Me.gbxLocationInfo.TabStop = False
        Me.gbxLocationInfo.Text = "Location and Information"
        '
        'spltVertLoc1
        '
        Me.spltVertLoc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertLoc1.Location = New System.Drawing.Point(3, 41)
        Me.spltVertLoc1.Name = "spltVertLoc1"
        '
        'spltVertLoc1.Panel1
        '
        Me.spltVertLoc1.Panel1.Controls.Add(Me.pnlLoc1)
        '
        'spltVertLoc1.Panel2
        '
        Me.spltVertLoc1.Panel2.Controls.Add(Me.spltVertLoc2)
        Me.spltVertLoc1.Size = New System.Drawing.Size(894, 126)
        Me.spltVertLoc1.SplitterDistance = 224
        Me.spltVertLoc1.TabIndex = 1
        Me.spltVertLoc1.TabStop = False
        '
        'pnlLoc1
        '
        Me.pnlLoc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoc1.Location = New System.Drawing.Point(0, 0)
        Me.pnlLoc1.Name = "pnlLoc1"
        Me.pnlLoc1.Size = New System.Drawing.Size(224, 126)
        Me.pnlLoc1.TabIndex = 0
        '
        'spltVertLoc2
        '
        Me.spltVertLoc2.Cursor = System.Windows.Forms.Cursors.Default
        Me.spltVertLoc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertLoc2.Location = New System.Drawing.Point(0, 0)
        Me.spltVertLoc2.Name = "spltVertLoc2"
        '
        'spltVertLoc2.Panel1
        '
        Me.spltVertLoc2.Panel1.Controls.Add(Me.pnlLoc2)
        '
        'spltVertLoc2.Panel2
        '
        Me.spltVertLoc2.Panel2.Controls.Add(Me.spltVertLoc3)
        Me.spltVertLoc2.Size = New System.Drawing.Size(666, 126)
        Me.spltVertLoc2.SplitterDistance = 224
        Me.spltVertLoc2.TabIndex = 0
        Me.spltVertLoc2.TabStop = False
        '
        'pnlLoc2
        '
        Me.pnlLoc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoc2.Location = New System.Drawing.Point(0, 0)
        Me.pnlLoc2.Name = "pnlLoc2"
        Me.pnlLoc2.Size = New System.Drawing.Size(224, 126)
        Me.pnlLoc2.TabIndex = 0
        '
        'spltVertLoc3
        '
        Me.spltVertLoc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertLoc3.Location = New System.Drawing.Point(0, 0)
        Me.spltVertLoc3.Name = "spltVertLoc3"
        '
        'spltVertLoc3.Panel1
        '
        Me.spltVertLoc3.Panel1.Controls.Add(Me.pnlLoc3)
        '
        'spltVertLoc3.Panel2
        '
        Me.spltVertLoc3.Panel2.Controls.Add(Me.pnlLoc4)
        Me.spltVertLoc3.Size = New System.Drawing.Size(438, 126)
        Me.spltVertLoc3.SplitterDistance = 224
        Me.spltVertLoc3.TabIndex = 0
        Me.spltVertLoc3.TabStop = False
        '
        'pnlLoc3
        '
        Me.pnlLoc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoc3.Location = New System.Drawing.Point(0, 0)
        Me.pnlLoc3.Name = "pnlLoc3"
        Me.pnlLoc3.Size = New System.Drawing.Size(224, 126)
        Me.pnlLoc3.TabIndex = 0
        '
        'pnlLoc4
        '
        Me.pnlLoc4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoc4.Location = New System.Drawing.Point(0, 0)
        Me.pnlLoc4.Name = "pnlLoc4"
        Me.pnlLoc4.Size = New System.Drawing.Size(210, 126)
        Me.pnlLoc4.TabIndex = 0
        '
        'pnlLocDesc
        '
        Me.pnlLocDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLocDesc.Location = New System.Drawing.Point(3, 16)
        Me.pnlLocDesc.Name = "pnlLocDesc"
        Me.pnlLocDesc.Size = New System.Drawing.Size(894, 25)
        Me.pnlLocDesc.TabIndex = 0
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(36, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem.Text = "Add new"
        '
        'bindNavFBInfoMetricMethAttr
        '
        Me.bindNavFBInfoMetricMethAttr.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.bindNavFBInfoMetricMethAttr.CountItem = Me.BindingNavigatorCountItem
        Me.bindNavFBInfoMetricMethAttr.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.bindNavFBInfoMetricMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bindNavFBInfoMetricMethAttr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.bindNavFBInfoMetricMethAttr.Location = New System.Drawing.Point(5, 5)
        Me.bindNavFBInfoMetricMethAttr.Margin = New System.Windows.Forms.Padding(3)
        Me.bindNavFBInfoMetricMethAttr.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.bindNavFBInfoMetricMethAttr.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.bindNavFBInfoMetricMethAttr.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.bindNavFBInfoMetricMethAttr.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.bindNavFBInfoMetricMethAttr.Name = "bindNavFBInfoMetricMethAttr"
        Me.bindNavFBInfoMetricMethAttr.Padding = New System.Windows.Forms.Padding(0)
        Me.bindNavFBInfoMetricMethAttr.PositionItem = Me.BindingNavigatorPositionItem
        Me.bindNavFBInfoMetricMethAttr.Size = New System.Drawing.Size(890, 25)
        Me.bindNavFBInfoMetricMethAttr.TabIndex = 0
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorDeleteItem.Text = "Delete"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Move previous"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 21)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Move last"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'mnbSave
        '
        Me.mnbSave.Text = "SAVE"
        '
        'mnbCancel
        '
        Me.mnbCancel.Text = "CANCEL"
        '
        'chkVisited
        '
        Me.chkVisited.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkVisited.AutoSize = True
        Me.chkVisited.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkVisited.Location = New System.Drawing.Point(100, 5)
        Me.chkVisited.Name = "chkVisited"
        Me.chkVisited.Size = New System.Drawing.Size(785, 25)
        Me.chkVisited.TabIndex = 1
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
        'btnBeginCollection
        '
        Me.btnBeginCollection.AutoToggle = TD.SandBar.AutoToggleType.Checked
        Me.btnBeginCollection.Text = "BEGIN COLLECTION"
        '
        'mnbDelete
        '
        Me.mnbDelete.Enabled = False
        Me.mnbDelete.Text = "DELETE"
        Me.mnbDelete.Visible = False
        '
        'spltVertDateTime
        '
        Me.spltVertDateTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertDateTime.Location = New System.Drawing.Point(0, 0)
        Me.spltVertDateTime.Name = "spltVertDateTime"
        '
        'spltVertDateTime.Panel1
        '
        Me.spltVertDateTime.Panel1.Controls.Add(Me.pnlDate)
        '
        'spltVertDateTime.Panel2
        '
        Me.spltVertDateTime.Panel2.Controls.Add(Me.pnlTime)
        Me.spltVertDateTime.Size = New System.Drawing.Size(452, 25)
        Me.spltVertDateTime.SplitterDistance = 223
        Me.spltVertDateTime.TabIndex = 0
        Me.spltVertDateTime.TabStop = False
        '
        'pnlDate
        '
        Me.pnlDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDate.Location = New System.Drawing.Point(0, 0)
        Me.pnlDate.Name = "pnlDate"
        Me.pnlDate.Size = New System.Drawing.Size(223, 25)
        Me.pnlDate.TabIndex = 0
        '
        'pnlTime
        '
        Me.pnlTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTime.Location = New System.Drawing.Point(0, 0)
        Me.pnlTime.Name = "pnlTime"
        Me.pnlTime.Size = New System.Drawing.Size(225, 25)
        Me.pnlTime.TabIndex = 0
        '
        'spltVertNameDate
        '
        Me.spltVertNameDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertNameDate.Location = New System.Drawing.Point(0, 0)
        Me.spltVertNameDate.Name = "spltVertNameDate"
        '
        'spltVertNameDate.Panel1
        '
        Me.spltVertNameDate.Panel1.Controls.Add(Me.spltVertDateTime)
        '
        'spltVertNameDate.Panel2
        '
        Me.spltVertNameDate.Panel2.Controls.Add(Me.spltVertNameRefId)
        Me.spltVertNameDate.Size = New System.Drawing.Size(900, 25)
        Me.spltVertNameDate.SplitterDistance = 452
        Me.spltVertNameDate.TabIndex = 0
        Me.spltVertNameDate.TabStop = False
        '
        'spltVertNameRefId
        '
        Me.spltVertNameRefId.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertNameRefId.Location = New System.Drawing.Point(0, 0)
        Me.spltVertNameRefId.Name = "spltVertNameRefId"
        '
        'spltVertNameRefId.Panel1
        '
        Me.spltVertNameRefId.Panel1.Controls.Add(Me.pnlName)
        '
        'spltVertNameRefId.Panel2
        '
        Me.spltVertNameRefId.Panel2.Controls.Add(Me.pnlRefId)
        Me.spltVertNameRefId.Size = New System.Drawing.Size(444, 25)
        Me.spltVertNameRefId.SplitterDistance = 222
        Me.spltVertNameRefId.TabIndex = 0
        Me.spltVertNameRefId.TabStop = False
        '
        'pnlName
        '
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlName.Location = New System.Drawing.Point(0, 0)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Size = New System.Drawing.Size(222, 25)
        Me.pnlName.TabIndex = 0
        '
        'pnlRefId
        '
        Me.pnlRefId.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRefId.Location = New System.Drawing.Point(0, 0)
        Me.pnlRefId.Name = "pnlRefId"
        Me.pnlRefId.Size = New System.Drawing.Size(218, 25)
        Me.pnlRefId.TabIndex = 0
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'pnlNameRefId
        '
        Me.pnlNameRefId.Controls.Add(Me.spltVertNameDate)
        Me.pnlNameRefId.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlNameRefId.Location = New System.Drawing.Point(0, 161)
        Me.pnlNameRefId.Name = "pnlNameRefId"
        Me.pnlNameRefId.Size = New System.Drawing.Size(900, 25)
        Me.pnlNameRefId.TabIndex = 4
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
        Me.pnlVisited.TabIndex = 1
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
        'tbrDetail
        '
        Me.tbrDetail.Guid = New System.Guid("459f8d3d-edb6-47cc-b679-415b641bc576")
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.mnbDelete, Me.lblMainToolBarSeparator2, Me.btnClearMethod})
        Me.tbrDetail.Location = New System.Drawing.Point(0, 0)
        Me.tbrDetail.Name = "tbrDetail"
        Me.tbrDetail.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrDetail.Size = New System.Drawing.Size(900, 30)
        Me.tbrDetail.TabIndex = 0
        Me.tbrDetail.Text = ""
        '
        'btnClearMethod
        '
        Me.btnClearMethod.Text = "DELETE VISIT"
        '
        'pnlBindNav
        '
        Me.pnlBindNav.Controls.Add(Me.bindNavFBInfoMetricMethAttr)
        Me.pnlBindNav.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBindNav.Location = New System.Drawing.Point(0, 126)
        Me.pnlBindNav.Name = "pnlBindNav"
        Me.pnlBindNav.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlBindNav.Size = New System.Drawing.Size(900, 35)
        Me.pnlBindNav.TabIndex = 3
        '
        'pnlFireId
        '
        Me.pnlFireId.AutoScroll = True
        Me.pnlFireId.Controls.Add(Me.spltVertSampAttr)
        Me.pnlFireId.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFireId.Location = New System.Drawing.Point(0, 56)
        Me.pnlFireId.Name = "pnlFireId"
        Me.pnlFireId.Size = New System.Drawing.Size(900, 70)
        Me.pnlFireId.TabIndex = 2
        '
        'spltVertSampAttr
        '
        Me.spltVertSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.spltVertSampAttr.Name = "spltVertSampAttr"
        '
        'spltVertSampAttr.Panel1
        '
        Me.spltVertSampAttr.Panel1.Controls.Add(Me.pnlSampAttr)
        '
        'spltVertSampAttr.Panel2
        '
        Me.spltVertSampAttr.Panel2.Controls.Add(Me.pnlSampAttr1)
        Me.spltVertSampAttr.Size = New System.Drawing.Size(900, 70)
        Me.spltVertSampAttr.SplitterDistance = 451
        Me.spltVertSampAttr.TabIndex = 0
        Me.spltVertSampAttr.TabStop = False
        '
        'pnlSampAttr
        '
        Me.pnlSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlSampAttr.Name = "pnlSampAttr"
        Me.pnlSampAttr.Size = New System.Drawing.Size(451, 70)
        Me.pnlSampAttr.TabIndex = 0
        '
        'pnlSampAttr1
        '
        Me.pnlSampAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSampAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlSampAttr1.Name = "pnlSampAttr1"
        Me.pnlSampAttr1.Size = New System.Drawing.Size(445, 70)
        Me.pnlSampAttr1.TabIndex = 0
        '
        'DataEntry_FireBehaviorMetricProtocolEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(pnlFBDataLayout)
        Me.Controls.Add(Me.pnlNameRefId)
        Me.Controls.Add(Me.pnlBindNav)
        Me.Controls.Add(Me.pnlFireId)
        Me.Controls.Add(Me.pnlVisited)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_FireBehaviorMetricProtocolEntryControl"
        Me.Size = New System.Drawing.Size(900, 820)
        pnlFBDataLayout.ResumeLayout(False)
        Me.pnlFireBehaveUV.ResumeLayout(False)
        Me.spltVertMethAttr1.Panel1.ResumeLayout(False)
        Me.spltVertMethAttr1.Panel2.ResumeLayout(False)
        Me.spltVertMethAttr1.ResumeLayout(False)
        Me.gbxFireBehave.ResumeLayout(False)
        Me.spltVertFireBehave.Panel1.ResumeLayout(False)
        Me.spltVertFireBehave.Panel2.ResumeLayout(False)
        Me.spltVertFireBehave.ResumeLayout(False)
        Me.gbxUVar.ResumeLayout(False)
        Me.spltVertUvar1.Panel1.ResumeLayout(False)
        Me.spltVertUvar1.Panel2.ResumeLayout(False)
        Me.spltVertUvar1.ResumeLayout(False)
        Me.pnlBurnCondFuelMoist.ResumeLayout(False)
        Me.spltVertMethAttr.Panel1.ResumeLayout(False)
        Me.spltVertMethAttr.Panel2.ResumeLayout(False)
        Me.spltVertMethAttr.ResumeLayout(False)
        Me.gbxBurnCond.ResumeLayout(False)
        Me.spltVertBurnCond.Panel1.ResumeLayout(False)
        Me.spltVertBurnCond.Panel2.ResumeLayout(False)
        Me.spltVertBurnCond.ResumeLayout(False)
        Me.gbxFuelMoist.ResumeLayout(False)
        Me.spltVertFuelMoist.Panel1.ResumeLayout(False)
        Me.spltVertFuelMoist.Panel2.ResumeLayout(False)
        Me.spltVertFuelMoist.ResumeLayout(False)
        Me.gbxLocationInfo.ResumeLayout(False)
        Me.spltVertLoc1.Panel1.ResumeLayout(False)
        Me.spltVertLoc1.Panel2.ResumeLayout(False)
        Me.spltVertLoc1.ResumeLayout(False)
        Me.spltVertLoc2.Panel1.ResumeLayout(False)
        Me.spltVertLoc2.Panel2.ResumeLayout(False)
        Me.spltVertLoc2.ResumeLayout(False)
        Me.spltVertLoc3.Panel1.ResumeLayout(False)
        Me.spltVertLoc3.Panel2.ResumeLayout(False)
        Me.spltVertLoc3.ResumeLayout(False)
        CType(Me.bindNavFBInfoMetricMethAttr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bindNavFBInfoMetricMethAttr.ResumeLayout(False)
        Me.bindNavFBInfoMetricMethAttr.PerformLayout()
        Me.spltVertDateTime.Panel1.ResumeLayout(False)
        Me.spltVertDateTime.Panel2.ResumeLayout(False)
        Me.spltVertDateTime.ResumeLayout(False)
        Me.spltVertNameDate.Panel1.ResumeLayout(False)
        Me.spltVertNameDate.Panel2.ResumeLayout(False)
        Me.spltVertNameDate.ResumeLayout(False)
        Me.spltVertNameRefId.Panel1.ResumeLayout(False)
        Me.spltVertNameRefId.Panel2.ResumeLayout(False)
        Me.spltVertNameRefId.ResumeLayout(False)
        CType(Me._FBInfoMetricMethodBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._FBInfoMetricSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNameRefId.ResumeLayout(False)
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        Me.pnlBindNav.ResumeLayout(False)
        Me.pnlBindNav.PerformLayout()
        Me.pnlFireId.ResumeLayout(False)
        Me.spltVertSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertSampAttr.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
