Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_SurfaceFuelsProtocolEntryControl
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
        Me.components = New System.ComponentModel.Container()
        Dim spltVerticalDuffLittCWD As System.Windows.Forms.SplitContainer
        Me.gbxCWD = New System.Windows.Forms.GroupBox()
        Me.spltHorzCWDSampMethAttr = New System.Windows.Forms.SplitContainer()
        Me.spltVertCWDSampAttr = New System.Windows.Forms.SplitContainer()
        Me.pnlCWDNumTran = New System.Windows.Forms.Panel()
        Me.pnlCWDTranLen = New System.Windows.Forms.Panel()
        Me.pnl1000Hr = New System.Windows.Forms.Panel()
        Me.gbxDuffLitt = New System.Windows.Forms.GroupBox()
        Me.spltHorzDuffLittSampMethAttr = New System.Windows.Forms.SplitContainer()
        Me.spltVertDuffLittSampAttr = New System.Windows.Forms.SplitContainer()
        Me.pnlDuffLittSampAttr = New System.Windows.Forms.Panel()
        Me.pnlDuffLittSampAttr1 = New System.Windows.Forms.Panel()
        Me.pnlDuffLitt = New System.Windows.Forms.Panel()
        Me._DuffLittSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._FineSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._1000HrSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.pnlMacroPlotSize = New System.Windows.Forms.Panel()
        Me.chkVisited = New PELTALIN.ClassLibrary.WinControls.CheckStateCheckBox ' Mono: its Checked setter raises no CheckStateChanged, which sets the caption
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem()
        Me.mnbDelete = New TD.SandBar.ButtonItem()
        Me.btnBeginCollection = New TD.SandBar.ButtonItem()
        Me.lblVisited = New System.Windows.Forms.Label()
        Me.mnbCancel = New TD.SandBar.ButtonItem()
        Me.pnlVisited = New System.Windows.Forms.Panel()
        Me.tbrDetail = New TD.SandBar.ToolBar()
        Me.mnbSave = New TD.SandBar.ButtonItem()
        Me.btnClearMethod = New TD.SandBar.ButtonItem()
        Me.mnbFuelConstants = New TD.SandBar.DropDownMenuItem()
        Me.mnbFuelConstantsFWD_Edit = New TD.SandBar.MenuButtonItem()
        Me.mnbFuelContstantsCWD_Edit = New TD.SandBar.MenuButtonItem()
        Me.mnbFuelConstantsDL_Edit = New TD.SandBar.MenuButtonItem()
        Me.gbxFine = New System.Windows.Forms.GroupBox()
        Me.spltHorizFWDSampMethAttr = New System.Windows.Forms.SplitContainer()
        Me.spltVertFWDSampleAttr = New System.Windows.Forms.SplitContainer()
        Me.pnlFWD_SampleAttr = New System.Windows.Forms.Panel()
        Me.pnlFWD_SampleAttr1 = New System.Windows.Forms.Panel()
        Me.pnlFine = New System.Windows.Forms.Panel()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.splitHorizontalFine = New System.Windows.Forms.SplitContainer()
        Me.pnlSampleAttributes = New System.Windows.Forms.Panel()
        spltVerticalDuffLittCWD = New System.Windows.Forms.SplitContainer()
        spltVerticalDuffLittCWD.Panel1.SuspendLayout()
        spltVerticalDuffLittCWD.Panel2.SuspendLayout()
        spltVerticalDuffLittCWD.SuspendLayout()
        Me.gbxCWD.SuspendLayout()
        Me.spltHorzCWDSampMethAttr.Panel1.SuspendLayout()
        Me.spltHorzCWDSampMethAttr.Panel2.SuspendLayout()
        Me.spltHorzCWDSampMethAttr.SuspendLayout()
        Me.spltVertCWDSampAttr.Panel1.SuspendLayout()
        Me.spltVertCWDSampAttr.Panel2.SuspendLayout()
        Me.spltVertCWDSampAttr.SuspendLayout()
        Me.gbxDuffLitt.SuspendLayout()
        Me.spltHorzDuffLittSampMethAttr.Panel1.SuspendLayout()
        Me.spltHorzDuffLittSampMethAttr.Panel2.SuspendLayout()
        Me.spltHorzDuffLittSampMethAttr.SuspendLayout()
        Me.spltVertDuffLittSampAttr.Panel1.SuspendLayout()
        Me.spltVertDuffLittSampAttr.Panel2.SuspendLayout()
        Me.spltVertDuffLittSampAttr.SuspendLayout()
        CType(Me._DuffLittSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._FineSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._1000HrSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVisited.SuspendLayout()
        Me.gbxFine.SuspendLayout()
        Me.spltHorizFWDSampMethAttr.Panel1.SuspendLayout()
        Me.spltHorizFWDSampMethAttr.Panel2.SuspendLayout()
        Me.spltHorizFWDSampMethAttr.SuspendLayout()
        Me.spltVertFWDSampleAttr.Panel1.SuspendLayout()
        Me.spltVertFWDSampleAttr.Panel2.SuspendLayout()
        Me.spltVertFWDSampleAttr.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitHorizontalFine.Panel1.SuspendLayout()
        Me.splitHorizontalFine.Panel2.SuspendLayout()
        Me.splitHorizontalFine.SuspendLayout()
        Me.pnlSampleAttributes.SuspendLayout()
        Me.SuspendLayout()
        '
        'spltVerticalDuffLittCWD
        '
        spltVerticalDuffLittCWD.Dock = System.Windows.Forms.DockStyle.Fill
        spltVerticalDuffLittCWD.Location = New System.Drawing.Point(0, 0)
        spltVerticalDuffLittCWD.Name = "spltVerticalDuffLittCWD"
        '
        'spltVerticalDuffLittCWD.Panel1
        '
        spltVerticalDuffLittCWD.Panel1.Controls.Add(Me.gbxCWD)
        '
        'spltVerticalDuffLittCWD.Panel2
        '
        spltVerticalDuffLittCWD.Panel2.Controls.Add(Me.gbxDuffLitt)
        spltVerticalDuffLittCWD.Size = New System.Drawing.Size(453, 189)
        spltVerticalDuffLittCWD.SplitterDistance = 226
        spltVerticalDuffLittCWD.TabIndex = 0
        spltVerticalDuffLittCWD.TabStop = False
        '
        'gbxCWD
        '
        Me.gbxCWD.Controls.Add(Me.spltHorzCWDSampMethAttr)
        Me.gbxCWD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxCWD.Location = New System.Drawing.Point(0, 0)
        Me.gbxCWD.Name = "gbxCWD"
        Me.gbxCWD.Size = New System.Drawing.Size(226, 189)
        Me.gbxCWD.TabIndex = 0
        Me.gbxCWD.TabStop = False
        Me.gbxCWD.Text = "Coarse Woody Debris"
        '
        'spltHorzCWDSampMethAttr
        '
        Me.spltHorzCWDSampMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorzCWDSampMethAttr.Location = New System.Drawing.Point(3, 16)
        Me.spltHorzCWDSampMethAttr.Name = "spltHorzCWDSampMethAttr"
        Me.spltHorzCWDSampMethAttr.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorzCWDSampMethAttr.Panel1
        '
        Me.spltHorzCWDSampMethAttr.Panel1.Controls.Add(Me.spltVertCWDSampAttr)
        '
        'spltHorzCWDSampMethAttr.Panel2
        '
        Me.spltHorzCWDSampMethAttr.Panel2.Controls.Add(Me.pnl1000Hr)
        Me.spltHorzCWDSampMethAttr.Size = New System.Drawing.Size(220, 170)
        Me.spltHorzCWDSampMethAttr.SplitterDistance = 80
        Me.spltHorzCWDSampMethAttr.TabIndex = 0
        Me.spltHorzCWDSampMethAttr.TabStop = False
        '
        'spltVertCWDSampAttr
        '
        Me.spltVertCWDSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertCWDSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.spltVertCWDSampAttr.Name = "spltVertCWDSampAttr"
        '
        'spltVertCWDSampAttr.Panel1
        '
        Me.spltVertCWDSampAttr.Panel1.Controls.Add(Me.pnlCWDNumTran)
        '
        'spltVertCWDSampAttr.Panel2
        '
        Me.spltVertCWDSampAttr.Panel2.Controls.Add(Me.pnlCWDTranLen)
        Me.spltVertCWDSampAttr.Size = New System.Drawing.Size(220, 80)
        Me.spltVertCWDSampAttr.SplitterDistance = 116
        Me.spltVertCWDSampAttr.TabIndex = 0
        Me.spltVertCWDSampAttr.TabStop = False
        '
        'pnlCWDNumTran
        '
        Me.pnlCWDNumTran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCWDNumTran.Location = New System.Drawing.Point(0, 0)
        Me.pnlCWDNumTran.Name = "pnlCWDNumTran"
        Me.pnlCWDNumTran.Size = New System.Drawing.Size(116, 80)
        Me.pnlCWDNumTran.TabIndex = 0
        '
        'pnlCWDTranLen
        '
        Me.pnlCWDTranLen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCWDTranLen.Location = New System.Drawing.Point(0, 0)
        Me.pnlCWDTranLen.Name = "pnlCWDTranLen"
        Me.pnlCWDTranLen.Size = New System.Drawing.Size(100, 80)
        Me.pnlCWDTranLen.TabIndex = 0
        '
        'pnl1000Hr
        '
        Me.pnl1000Hr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl1000Hr.Location = New System.Drawing.Point(0, 0)
        Me.pnl1000Hr.Name = "pnl1000Hr"
        Me.pnl1000Hr.Size = New System.Drawing.Size(220, 86)
        Me.pnl1000Hr.TabIndex = 0
        '
        'gbxDuffLitt
        '
        Me.gbxDuffLitt.Controls.Add(Me.spltHorzDuffLittSampMethAttr)
        Me.gbxDuffLitt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxDuffLitt.Location = New System.Drawing.Point(0, 0)
        Me.gbxDuffLitt.Name = "gbxDuffLitt"
        Me.gbxDuffLitt.Size = New System.Drawing.Size(223, 189)
        Me.gbxDuffLitt.TabIndex = 0
        Me.gbxDuffLitt.TabStop = False
        Me.gbxDuffLitt.Text = "Duff and Litter"
        '
        'spltHorzDuffLittSampMethAttr
        '
        Me.spltHorzDuffLittSampMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorzDuffLittSampMethAttr.Location = New System.Drawing.Point(3, 16)
        Me.spltHorzDuffLittSampMethAttr.Name = "spltHorzDuffLittSampMethAttr"
        Me.spltHorzDuffLittSampMethAttr.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorzDuffLittSampMethAttr.Panel1
        '
        Me.spltHorzDuffLittSampMethAttr.Panel1.Controls.Add(Me.spltVertDuffLittSampAttr)
        '
        'spltHorzDuffLittSampMethAttr.Panel2
        '
        Me.spltHorzDuffLittSampMethAttr.Panel2.Controls.Add(Me.pnlDuffLitt)
        Me.spltHorzDuffLittSampMethAttr.Size = New System.Drawing.Size(217, 170)
        Me.spltHorzDuffLittSampMethAttr.SplitterDistance = 70
        Me.spltHorzDuffLittSampMethAttr.TabIndex = 0
        Me.spltHorzDuffLittSampMethAttr.TabStop = False
        '
        'spltVertDuffLittSampAttr
        '
        Me.spltVertDuffLittSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertDuffLittSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.spltVertDuffLittSampAttr.Name = "spltVertDuffLittSampAttr"
        '
        'spltVertDuffLittSampAttr.Panel1
        '
        Me.spltVertDuffLittSampAttr.Panel1.Controls.Add(Me.pnlDuffLittSampAttr)
        '
        'spltVertDuffLittSampAttr.Panel2
        '
        Me.spltVertDuffLittSampAttr.Panel2.Controls.Add(Me.pnlDuffLittSampAttr1)
        Me.spltVertDuffLittSampAttr.Size = New System.Drawing.Size(217, 70)
        Me.spltVertDuffLittSampAttr.SplitterDistance = 106
        Me.spltVertDuffLittSampAttr.TabIndex = 0
        Me.spltVertDuffLittSampAttr.TabStop = False
        '
        'pnlDuffLittSampAttr
        '
        Me.pnlDuffLittSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDuffLittSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlDuffLittSampAttr.Name = "pnlDuffLittSampAttr"
        Me.pnlDuffLittSampAttr.Size = New System.Drawing.Size(106, 70)
        Me.pnlDuffLittSampAttr.TabIndex = 0
        '
        'pnlDuffLittSampAttr1
        '
        Me.pnlDuffLittSampAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDuffLittSampAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlDuffLittSampAttr1.Name = "pnlDuffLittSampAttr1"
        Me.pnlDuffLittSampAttr1.Size = New System.Drawing.Size(107, 70)
        Me.pnlDuffLittSampAttr1.TabIndex = 0
        '
        'pnlDuffLitt
        '
        Me.pnlDuffLitt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDuffLitt.Location = New System.Drawing.Point(0, 0)
        Me.pnlDuffLitt.Name = "pnlDuffLitt"
        Me.pnlDuffLitt.Size = New System.Drawing.Size(217, 96)
        Me.pnlDuffLitt.TabIndex = 0
        '
        'pnlMacroPlotSize
        '
        Me.pnlMacroPlotSize.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMacroPlotSize.Location = New System.Drawing.Point(0, 35)
        Me.pnlMacroPlotSize.Name = "pnlMacroPlotSize"
        Me.pnlMacroPlotSize.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.pnlMacroPlotSize.Size = New System.Drawing.Size(453, 20)
        Me.pnlMacroPlotSize.TabIndex = 1
        Me.pnlMacroPlotSize.Visible = False
        '
        'chkVisited
        '
        Me.chkVisited.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkVisited.AutoSize = True
        Me.chkVisited.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkVisited.Location = New System.Drawing.Point(100, 5)
        Me.chkVisited.Name = "chkVisited"
        Me.chkVisited.Size = New System.Drawing.Size(338, 25)
        Me.chkVisited.TabIndex = 1
        Me.chkVisited.Text = "No"
        Me.chkVisited.UseVisualStyleBackColor = True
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
        'mnbDelete
        '
        Me.mnbDelete.Enabled = False
        Me.mnbDelete.Text = "DELETE"
        Me.mnbDelete.Visible = False
        '
        'btnBeginCollection
        '
        Me.btnBeginCollection.AutoToggle = TD.SandBar.AutoToggleType.Checked
        Me.btnBeginCollection.Text = "BEGIN COLLECTION"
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
        'mnbCancel
        '
        Me.mnbCancel.Text = "CANCEL"
        '
        'pnlVisited
        '
        Me.pnlVisited.Controls.Add(Me.chkVisited)
        Me.pnlVisited.Controls.Add(Me.lblVisited)
        Me.pnlVisited.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlVisited.Location = New System.Drawing.Point(0, 0)
        Me.pnlVisited.Name = "pnlVisited"
        Me.pnlVisited.Padding = New System.Windows.Forms.Padding(0, 5, 15, 5)
        Me.pnlVisited.Size = New System.Drawing.Size(453, 35)
        Me.pnlVisited.TabIndex = 0
        '
        'tbrDetail
        '
        Me.tbrDetail.Guid = New System.Guid("459f8d3d-edb6-47cc-b679-415b641bc576")
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.lblMainToolBarSeparator2, Me.mnbFuelConstants, Me.mnbDelete, Me.lblMainToolBarSeparator3, Me.btnClearMethod})
        Me.tbrDetail.Location = New System.Drawing.Point(0, 0)
        Me.tbrDetail.Name = "tbrDetail"
        Me.tbrDetail.Renderer = New TD.SandBar.WhidbeyRenderer()
        Me.tbrDetail.Size = New System.Drawing.Size(453, 30)
        Me.tbrDetail.TabIndex = 0
        Me.tbrDetail.Text = ""
        '
        'mnbSave
        '
        Me.mnbSave.Text = "SAVE"
        '
        'btnClearMethod
        '
        Me.btnClearMethod.Text = "DELETE VISIT"
        '
        'mnbFuelConstants
        '
        Me.mnbFuelConstants.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbFuelConstantsFWD_Edit, Me.mnbFuelContstantsCWD_Edit, Me.mnbFuelConstantsDL_Edit})
        Me.mnbFuelConstants.Text = "FUEL CONSTANTS"
        '
        'mnbFuelConstantsFWD_Edit
        '
        Me.mnbFuelConstantsFWD_Edit.Text = "FWD CONSTANTS"
        '
        'mnbFuelContstantsCWD_Edit
        '
        Me.mnbFuelContstantsCWD_Edit.Text = "CWD CONSTANTS"
        '
        'mnbFuelConstantsDL_Edit
        '
        Me.mnbFuelConstantsDL_Edit.Text = "DL CONSTANTS"
        '
        'gbxFine
        '
        Me.gbxFine.Controls.Add(Me.spltHorizFWDSampMethAttr)
        Me.gbxFine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxFine.Location = New System.Drawing.Point(0, 0)
        Me.gbxFine.Name = "gbxFine"
        Me.gbxFine.Size = New System.Drawing.Size(453, 220)
        Me.gbxFine.TabIndex = 0
        Me.gbxFine.TabStop = False
        Me.gbxFine.Text = "Fine Woody Debris"
        '
        'spltHorizFWDSampMethAttr
        '
        Me.spltHorizFWDSampMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorizFWDSampMethAttr.Location = New System.Drawing.Point(3, 16)
        Me.spltHorizFWDSampMethAttr.Name = "spltHorizFWDSampMethAttr"
        Me.spltHorizFWDSampMethAttr.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorizFWDSampMethAttr.Panel1
        '
        Me.spltHorizFWDSampMethAttr.Panel1.Controls.Add(Me.spltVertFWDSampleAttr)
        '
        'spltHorizFWDSampMethAttr.Panel2
        '
        Me.spltHorizFWDSampMethAttr.Panel2.Controls.Add(Me.pnlFine)
        Me.spltHorizFWDSampMethAttr.Size = New System.Drawing.Size(447, 201)
        Me.spltHorizFWDSampMethAttr.SplitterDistance = 90
        Me.spltHorizFWDSampMethAttr.TabIndex = 0
        Me.spltHorizFWDSampMethAttr.TabStop = False
        '
        'spltVertFWDSampleAttr
        '
        Me.spltVertFWDSampleAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertFWDSampleAttr.Location = New System.Drawing.Point(0, 0)
        Me.spltVertFWDSampleAttr.Name = "spltVertFWDSampleAttr"
        '
        'spltVertFWDSampleAttr.Panel1
        '
        Me.spltVertFWDSampleAttr.Panel1.Controls.Add(Me.pnlFWD_SampleAttr)
        '
        'spltVertFWDSampleAttr.Panel2
        '
        Me.spltVertFWDSampleAttr.Panel2.Controls.Add(Me.pnlFWD_SampleAttr1)
        Me.spltVertFWDSampleAttr.Size = New System.Drawing.Size(447, 90)
        Me.spltVertFWDSampleAttr.SplitterDistance = 220
        Me.spltVertFWDSampleAttr.TabIndex = 0
        Me.spltVertFWDSampleAttr.TabStop = False
        '
        'pnlFWD_SampleAttr
        '
        Me.pnlFWD_SampleAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFWD_SampleAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlFWD_SampleAttr.Name = "pnlFWD_SampleAttr"
        Me.pnlFWD_SampleAttr.Size = New System.Drawing.Size(220, 90)
        Me.pnlFWD_SampleAttr.TabIndex = 0
        '
        'pnlFWD_SampleAttr1
        '
        Me.pnlFWD_SampleAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFWD_SampleAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlFWD_SampleAttr1.Name = "pnlFWD_SampleAttr1"
        Me.pnlFWD_SampleAttr1.Size = New System.Drawing.Size(223, 90)
        Me.pnlFWD_SampleAttr1.TabIndex = 0
        '
        'pnlFine
        '
        Me.pnlFine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFine.Location = New System.Drawing.Point(0, 0)
        Me.pnlFine.Name = "pnlFine"
        Me.pnlFine.Size = New System.Drawing.Size(447, 107)
        Me.pnlFine.TabIndex = 0
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'splitHorizontalFine
        '
        Me.splitHorizontalFine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitHorizontalFine.Location = New System.Drawing.Point(0, 56)
        Me.splitHorizontalFine.Name = "splitHorizontalFine"
        Me.splitHorizontalFine.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitHorizontalFine.Panel1
        '
        Me.splitHorizontalFine.Panel1.Controls.Add(Me.gbxFine)
        Me.splitHorizontalFine.Panel1MinSize = 50
        '
        'splitHorizontalFine.Panel2
        '
        Me.splitHorizontalFine.Panel2.Controls.Add(spltVerticalDuffLittCWD)
        Me.splitHorizontalFine.Panel2MinSize = 50
        Me.splitHorizontalFine.Size = New System.Drawing.Size(453, 413)
        Me.splitHorizontalFine.SplitterDistance = 220
        Me.splitHorizontalFine.TabIndex = 7
        Me.splitHorizontalFine.TabStop = False
        '
        'pnlSampleAttributes
        '
        Me.pnlSampleAttributes.Controls.Add(Me.pnlMacroPlotSize)
        Me.pnlSampleAttributes.Controls.Add(Me.pnlVisited)
        Me.pnlSampleAttributes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSampleAttributes.Location = New System.Drawing.Point(0, 21)
        Me.pnlSampleAttributes.Name = "pnlSampleAttributes"
        Me.pnlSampleAttributes.Size = New System.Drawing.Size(453, 35)
        Me.pnlSampleAttributes.TabIndex = 6
        '
        'DataEntry_SurfaceFuelsProtocolEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitHorizontalFine)
        Me.Controls.Add(Me.pnlSampleAttributes)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_SurfaceFuelsProtocolEntryControl"
        Me.Size = New System.Drawing.Size(453, 469)
        spltVerticalDuffLittCWD.Panel1.ResumeLayout(False)
        spltVerticalDuffLittCWD.Panel2.ResumeLayout(False)
        spltVerticalDuffLittCWD.ResumeLayout(False)
        Me.gbxCWD.ResumeLayout(False)
        Me.spltHorzCWDSampMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorzCWDSampMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorzCWDSampMethAttr.ResumeLayout(False)
        Me.spltVertCWDSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertCWDSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertCWDSampAttr.ResumeLayout(False)
        Me.gbxDuffLitt.ResumeLayout(False)
        Me.spltHorzDuffLittSampMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorzDuffLittSampMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorzDuffLittSampMethAttr.ResumeLayout(False)
        Me.spltVertDuffLittSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertDuffLittSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertDuffLittSampAttr.ResumeLayout(False)
        CType(Me._DuffLittSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._FineSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._1000HrSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        Me.gbxFine.ResumeLayout(False)
        Me.spltHorizFWDSampMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorizFWDSampMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorizFWDSampMethAttr.ResumeLayout(False)
        Me.spltVertFWDSampleAttr.Panel1.ResumeLayout(False)
        Me.spltVertFWDSampleAttr.Panel2.ResumeLayout(False)
        Me.spltVertFWDSampleAttr.ResumeLayout(False)
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitHorizontalFine.Panel1.ResumeLayout(False)
        Me.splitHorizontalFine.Panel2.ResumeLayout(False)
        Me.splitHorizontalFine.ResumeLayout(False)
        Me.pnlSampleAttributes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxCWD As System.Windows.Forms.GroupBox
    Friend WithEvents gbxDuffLitt As System.Windows.Forms.GroupBox
    Friend WithEvents _DuffLittSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _FineSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _1000HrSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents pnlMacroPlotSize As System.Windows.Forms.Panel
    Friend WithEvents chkVisited As System.Windows.Forms.CheckBox
    Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
    Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
    Friend WithEvents lblVisited As System.Windows.Forms.Label
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents pnlVisited As System.Windows.Forms.Panel
    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem
    Protected WithEvents tbrDetail As TD.SandBar.ToolBar
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Friend WithEvents gbxFine As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents splitHorizontalFine As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSampleAttributes As System.Windows.Forms.Panel
    Friend WithEvents mnbFuelConstants As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbFuelConstantsFWD_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbFuelContstantsCWD_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbFuelConstantsDL_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents spltHorizFWDSampMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertFWDSampleAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlFWD_SampleAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlFWD_SampleAttr1 As System.Windows.Forms.Panel
    Friend WithEvents pnlFine As System.Windows.Forms.Panel
    Friend WithEvents spltHorzCWDSampMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertCWDSampAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlCWDNumTran As System.Windows.Forms.Panel
    Friend WithEvents pnlCWDTranLen As System.Windows.Forms.Panel
    Friend WithEvents pnl1000Hr As System.Windows.Forms.Panel
    Friend WithEvents spltHorzDuffLittSampMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertDuffLittSampAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlDuffLittSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlDuffLittSampAttr1 As System.Windows.Forms.Panel
    Friend WithEvents pnlDuffLitt As System.Windows.Forms.Panel

End Class
End Namespace
