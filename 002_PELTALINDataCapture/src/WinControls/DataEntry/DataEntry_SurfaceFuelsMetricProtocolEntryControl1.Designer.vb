Namespace WinControls.DataEntry
<CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_SurfaceFuelsMetricProtocolEntryControl1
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
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator5 = New TD.SandBar.LabelItem
        Me.mnbCsvImport = New TD.SandBar.ButtonItem
        Me.mnbCsvExport = New TD.SandBar.ButtonItem
        Me.mnbSave = New TD.SandBar.ButtonItem
        Me.mnbFuelConstants = New TD.SandBar.DropDownMenuItem
        Me.mnbFuelConstantsFWD_Edit = New TD.SandBar.MenuButtonItem
        Me.mnbFuelContstantsCWD_Edit = New TD.SandBar.MenuButtonItem
        Me.mnbFuelConstantsDL_Edit = New TD.SandBar.MenuButtonItem
        Me.pnlVisited = New System.Windows.Forms.Panel
        Me.chkVisited = New PELTALIN.ClassLibrary.WinControls.CheckStateCheckBox ' Mono: its Checked setter raises no CheckStateChanged, which sets the caption
        Me.lblVisited = New System.Windows.Forms.Label
        Me.mnbCancel = New TD.SandBar.ButtonItem
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnlSampleAttributes = New System.Windows.Forms.Panel
        Me.pnlMacroPlotSize = New System.Windows.Forms.Panel
        Me.tbrDetail = New TD.SandBar.ToolBar
        Me.mnbDelete = New TD.SandBar.ButtonItem
        Me.btnClearMethod = New TD.SandBar.ButtonItem
        Me.btnBeginCollection = New TD.SandBar.ButtonItem
        Me._DuffLittSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._1000HrSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._FineSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tabCtrlSurfaceFuelsMetric = New System.Windows.Forms.TabControl
        Me.FWD = New System.Windows.Forms.TabPage
        Me.gbxFine = New System.Windows.Forms.GroupBox
        Me.spltHorzFWDSampleMethAttr = New System.Windows.Forms.SplitContainer
        Me.spltVertFWDSampleAttr = New System.Windows.Forms.SplitContainer
        Me.pnlFWD_SampleAttr = New System.Windows.Forms.Panel
        Me.pnlFWD_SampleAttr1 = New System.Windows.Forms.Panel
        Me.pnlFine = New System.Windows.Forms.Panel
        Me.CWD = New System.Windows.Forms.TabPage
        Me.gbxCWD = New System.Windows.Forms.GroupBox
        Me.spltHorzCWDSampleMethAttr = New System.Windows.Forms.SplitContainer
        Me.spltVertCWDSampleAttr = New System.Windows.Forms.SplitContainer
        Me.pnlCWDNumTran = New System.Windows.Forms.Panel
        Me.pnlCWDTranLen = New System.Windows.Forms.Panel
        Me.pnl1000Hr = New System.Windows.Forms.Panel
        Me.DuffLitt = New System.Windows.Forms.TabPage
        Me.gbxDuffLitt = New System.Windows.Forms.GroupBox
        Me.spltHorzDuffLittSampMethAttr = New System.Windows.Forms.SplitContainer
        Me.spltVertDuffLittSampAttr = New System.Windows.Forms.SplitContainer
        Me.pnlDuffLittSampAttr = New System.Windows.Forms.Panel
        Me.pnlDuffLittSampAttr1 = New System.Windows.Forms.Panel
        Me.pnlDuffLitt = New System.Windows.Forms.Panel
        Me.pnlVisited.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSampleAttributes.SuspendLayout()
        CType(Me._DuffLittSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._1000HrSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._FineSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCtrlSurfaceFuelsMetric.SuspendLayout()
        Me.FWD.SuspendLayout()
        Me.gbxFine.SuspendLayout()
        Me.spltHorzFWDSampleMethAttr.Panel1.SuspendLayout()
        Me.spltHorzFWDSampleMethAttr.Panel2.SuspendLayout()
        Me.spltHorzFWDSampleMethAttr.SuspendLayout()
        Me.spltVertFWDSampleAttr.Panel1.SuspendLayout()
        Me.spltVertFWDSampleAttr.Panel2.SuspendLayout()
        Me.spltVertFWDSampleAttr.SuspendLayout()
        Me.CWD.SuspendLayout()
        Me.gbxCWD.SuspendLayout()
        Me.spltHorzCWDSampleMethAttr.Panel1.SuspendLayout()
        Me.spltHorzCWDSampleMethAttr.Panel2.SuspendLayout()
        Me.spltHorzCWDSampleMethAttr.SuspendLayout()
        Me.spltVertCWDSampleAttr.Panel1.SuspendLayout()
        Me.spltVertCWDSampleAttr.Panel2.SuspendLayout()
        Me.spltVertCWDSampleAttr.SuspendLayout()
        Me.DuffLitt.SuspendLayout()
        Me.gbxDuffLitt.SuspendLayout()
        Me.spltHorzDuffLittSampMethAttr.Panel1.SuspendLayout()
        Me.spltHorzDuffLittSampMethAttr.Panel2.SuspendLayout()
        Me.spltHorzDuffLittSampMethAttr.SuspendLayout()
        Me.spltVertDuffLittSampAttr.Panel1.SuspendLayout()
        Me.spltVertDuffLittSampAttr.Panel2.SuspendLayout()
        Me.spltVertDuffLittSampAttr.SuspendLayout()
        Me.SuspendLayout()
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
        'lblMainToolBarSeparator5
        '
        Me.lblMainToolBarSeparator5.Text = "  | "
        '
        'mnbSave
        '
        Me.mnbSave.Text = "SAVE"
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
        'mnbCsvImport
        '
        Me.mnbCsvImport.Text = "IMPORT CSV"
        '
        'mnbCsvExport
        '
        Me.mnbCsvExport.Text = "EXPORT CSV"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'pnlSampleAttributes
        '
        Me.pnlSampleAttributes.Controls.Add(Me.pnlMacroPlotSize)
        Me.pnlSampleAttributes.Controls.Add(Me.pnlVisited)
        Me.pnlSampleAttributes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSampleAttributes.Location = New System.Drawing.Point(0, 21)
        Me.pnlSampleAttributes.Name = "pnlSampleAttributes"
        Me.pnlSampleAttributes.Size = New System.Drawing.Size(453, 35)
        Me.pnlSampleAttributes.TabIndex = 9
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
        'tbrDetail
        '
        Me.tbrDetail.Guid = New System.Guid("459f8d3d-edb6-47cc-b679-415b641bc576")
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.lblMainToolBarSeparator2, Me.mnbFuelConstants, Me.mnbDelete, Me.lblMainToolBarSeparator3, Me.btnClearMethod, Me.lblMainToolBarSeparator4, Me.mnbCsvImport, Me.lblMainToolBarSeparator5, Me.mnbCsvExport})
        Me.tbrDetail.Location = New System.Drawing.Point(0, 0)
        Me.tbrDetail.Name = "tbrDetail"
        Me.tbrDetail.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrDetail.Size = New System.Drawing.Size(453, 30)
        Me.tbrDetail.TabIndex = 0
        Me.tbrDetail.Text = ""
        '
        'mnbDelete
        '
        Me.mnbDelete.Enabled = False
        Me.mnbDelete.Text = "DELETE"
        Me.mnbDelete.Visible = False
        '
        'btnClearMethod
        '
        Me.btnClearMethod.Text = "DELETE VISIT"
        '
        'btnBeginCollection
        '
        Me.btnBeginCollection.AutoToggle = CType(2, TD.SandBar.AutoToggleType)
        Me.btnBeginCollection.Text = "BEGIN COLLECTION"
        '
        'tabCtrlSurfaceFuelsMetric
        '
        Me.tabCtrlSurfaceFuelsMetric.Controls.Add(Me.FWD)
        Me.tabCtrlSurfaceFuelsMetric.Controls.Add(Me.CWD)
        Me.tabCtrlSurfaceFuelsMetric.Controls.Add(Me.DuffLitt)
        Me.tabCtrlSurfaceFuelsMetric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtrlSurfaceFuelsMetric.Location = New System.Drawing.Point(0, 56)
        Me.tabCtrlSurfaceFuelsMetric.Name = "tabCtrlSurfaceFuelsMetric"
        Me.tabCtrlSurfaceFuelsMetric.SelectedIndex = 0
        Me.tabCtrlSurfaceFuelsMetric.Size = New System.Drawing.Size(453, 413)
        Me.tabCtrlSurfaceFuelsMetric.TabIndex = 10
        '
        'FWD
        '
        Me.FWD.Controls.Add(Me.gbxFine)
        Me.FWD.Location = New System.Drawing.Point(4, 22)
        Me.FWD.Name = "FWD"
        Me.FWD.Padding = New System.Windows.Forms.Padding(3)
        Me.FWD.Size = New System.Drawing.Size(445, 387)
        Me.FWD.TabIndex = 0
        Me.FWD.Text = "          FWD          "
        Me.FWD.UseVisualStyleBackColor = True
        '
        'gbxFine
        '
        Me.gbxFine.Controls.Add(Me.spltHorzFWDSampleMethAttr)
        Me.gbxFine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxFine.Location = New System.Drawing.Point(3, 3)
        Me.gbxFine.Name = "gbxFine"
        Me.gbxFine.Size = New System.Drawing.Size(439, 381)
        Me.gbxFine.TabIndex = 1
        Me.gbxFine.TabStop = False
        Me.gbxFine.Text = "Fine Woody Debris"
        '
        'spltHorzFWDSampleMethAttr
        '
        Me.spltHorzFWDSampleMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorzFWDSampleMethAttr.Location = New System.Drawing.Point(3, 16)
        Me.spltHorzFWDSampleMethAttr.Name = "spltHorzFWDSampleMethAttr"
        Me.spltHorzFWDSampleMethAttr.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorzFWDSampleMethAttr.Panel1
        '
        Me.spltHorzFWDSampleMethAttr.Panel1.Controls.Add(Me.spltVertFWDSampleAttr)
        '
        'spltHorzFWDSampleMethAttr.Panel2
        '
        Me.spltHorzFWDSampleMethAttr.Panel2.Controls.Add(Me.pnlFine)
        Me.spltHorzFWDSampleMethAttr.Size = New System.Drawing.Size(433, 362)
        Me.spltHorzFWDSampleMethAttr.SplitterDistance = 100
        Me.spltHorzFWDSampleMethAttr.TabIndex = 0
        Me.spltHorzFWDSampleMethAttr.TabStop = False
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
        Me.spltVertFWDSampleAttr.Size = New System.Drawing.Size(433, 100)
        Me.spltVertFWDSampleAttr.SplitterDistance = 214
        Me.spltVertFWDSampleAttr.TabIndex = 0
        Me.spltVertFWDSampleAttr.TabStop = False
        '
        'pnlFWD_SampleAttr
        '
        Me.pnlFWD_SampleAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFWD_SampleAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlFWD_SampleAttr.Name = "pnlFWD_SampleAttr"
        Me.pnlFWD_SampleAttr.Size = New System.Drawing.Size(214, 100)
        Me.pnlFWD_SampleAttr.TabIndex = 0
        '
        'pnlFWD_SampleAttr1
        '
        Me.pnlFWD_SampleAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFWD_SampleAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlFWD_SampleAttr1.Name = "pnlFWD_SampleAttr1"
        Me.pnlFWD_SampleAttr1.Size = New System.Drawing.Size(215, 100)
        Me.pnlFWD_SampleAttr1.TabIndex = 0
        '
        'pnlFine
        '
        Me.pnlFine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFine.Location = New System.Drawing.Point(0, 0)
        Me.pnlFine.Name = "pnlFine"
        Me.pnlFine.Size = New System.Drawing.Size(433, 258)
        Me.pnlFine.TabIndex = 0
        '
        'CWD
        '
        Me.CWD.Controls.Add(Me.gbxCWD)
        Me.CWD.Location = New System.Drawing.Point(4, 22)
        Me.CWD.Name = "CWD"
        Me.CWD.Padding = New System.Windows.Forms.Padding(3)
        Me.CWD.Size = New System.Drawing.Size(445, 387)
        Me.CWD.TabIndex = 1
        Me.CWD.Text = "          CWD          "
        Me.CWD.UseVisualStyleBackColor = True
        '
        'gbxCWD
        '
        Me.gbxCWD.Controls.Add(Me.spltHorzCWDSampleMethAttr)
        Me.gbxCWD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxCWD.Location = New System.Drawing.Point(3, 3)
        Me.gbxCWD.Name = "gbxCWD"
        Me.gbxCWD.Size = New System.Drawing.Size(439, 381)
        Me.gbxCWD.TabIndex = 1
        Me.gbxCWD.TabStop = False
        Me.gbxCWD.Text = "Coarse Woody Debris"
        '
        'spltHorzCWDSampleMethAttr
        '
        Me.spltHorzCWDSampleMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorzCWDSampleMethAttr.Location = New System.Drawing.Point(3, 16)
        Me.spltHorzCWDSampleMethAttr.Name = "spltHorzCWDSampleMethAttr"
        Me.spltHorzCWDSampleMethAttr.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorzCWDSampleMethAttr.Panel1
        '
        Me.spltHorzCWDSampleMethAttr.Panel1.Controls.Add(Me.spltVertCWDSampleAttr)
        '
        'spltHorzCWDSampleMethAttr.Panel2
        '
        Me.spltHorzCWDSampleMethAttr.Panel2.Controls.Add(Me.pnl1000Hr)
        Me.spltHorzCWDSampleMethAttr.Size = New System.Drawing.Size(433, 362)
        Me.spltHorzCWDSampleMethAttr.SplitterDistance = 80
        Me.spltHorzCWDSampleMethAttr.TabIndex = 0
        Me.spltHorzCWDSampleMethAttr.TabStop = False
        '
        'spltVertCWDSampleAttr
        '
        Me.spltVertCWDSampleAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertCWDSampleAttr.Location = New System.Drawing.Point(0, 0)
        Me.spltVertCWDSampleAttr.Name = "spltVertCWDSampleAttr"
        '
        'spltVertCWDSampleAttr.Panel1
        '
        Me.spltVertCWDSampleAttr.Panel1.Controls.Add(Me.pnlCWDNumTran)
        '
        'spltVertCWDSampleAttr.Panel2
        '
        Me.spltVertCWDSampleAttr.Panel2.Controls.Add(Me.pnlCWDTranLen)
        Me.spltVertCWDSampleAttr.Size = New System.Drawing.Size(433, 80)
        Me.spltVertCWDSampleAttr.SplitterDistance = 216
        Me.spltVertCWDSampleAttr.TabIndex = 0
        Me.spltVertCWDSampleAttr.TabStop = False
        '
        'pnlCWDNumTran
        '
        Me.pnlCWDNumTran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCWDNumTran.Location = New System.Drawing.Point(0, 0)
        Me.pnlCWDNumTran.Name = "pnlCWDNumTran"
        Me.pnlCWDNumTran.Size = New System.Drawing.Size(216, 80)
        Me.pnlCWDNumTran.TabIndex = 0
        '
        'pnlCWDTranLen
        '
        Me.pnlCWDTranLen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCWDTranLen.Location = New System.Drawing.Point(0, 0)
        Me.pnlCWDTranLen.Name = "pnlCWDTranLen"
        Me.pnlCWDTranLen.Size = New System.Drawing.Size(213, 80)
        Me.pnlCWDTranLen.TabIndex = 0
        '
        'pnl1000Hr
        '
        Me.pnl1000Hr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl1000Hr.Location = New System.Drawing.Point(0, 0)
        Me.pnl1000Hr.Name = "pnl1000Hr"
        Me.pnl1000Hr.Size = New System.Drawing.Size(433, 278)
        Me.pnl1000Hr.TabIndex = 0
        '
        'DuffLitt
        '
        Me.DuffLitt.Controls.Add(Me.gbxDuffLitt)
        Me.DuffLitt.Location = New System.Drawing.Point(4, 22)
        Me.DuffLitt.Name = "DuffLitt"
        Me.DuffLitt.Size = New System.Drawing.Size(445, 387)
        Me.DuffLitt.TabIndex = 2
        Me.DuffLitt.Text = "       Duff/Litt       "
        Me.DuffLitt.UseVisualStyleBackColor = True
        '
        'gbxDuffLitt
        '
        Me.gbxDuffLitt.Controls.Add(Me.spltHorzDuffLittSampMethAttr)
        Me.gbxDuffLitt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxDuffLitt.Location = New System.Drawing.Point(0, 0)
        Me.gbxDuffLitt.Name = "gbxDuffLitt"
        Me.gbxDuffLitt.Size = New System.Drawing.Size(445, 387)
        Me.gbxDuffLitt.TabIndex = 1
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
        Me.spltHorzDuffLittSampMethAttr.Size = New System.Drawing.Size(439, 368)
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
        Me.spltVertDuffLittSampAttr.Size = New System.Drawing.Size(439, 70)
        Me.spltVertDuffLittSampAttr.SplitterDistance = 205
        Me.spltVertDuffLittSampAttr.TabIndex = 0
        Me.spltVertDuffLittSampAttr.TabStop = False
        '
        'pnlDuffLittSampAttr
        '
        Me.pnlDuffLittSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDuffLittSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlDuffLittSampAttr.Name = "pnlDuffLittSampAttr"
        Me.pnlDuffLittSampAttr.Size = New System.Drawing.Size(205, 70)
        Me.pnlDuffLittSampAttr.TabIndex = 0
        '
        'pnlDuffLittSampAttr1
        '
        Me.pnlDuffLittSampAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDuffLittSampAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlDuffLittSampAttr1.Name = "pnlDuffLittSampAttr1"
        Me.pnlDuffLittSampAttr1.Size = New System.Drawing.Size(230, 70)
        Me.pnlDuffLittSampAttr1.TabIndex = 0
        '
        'pnlDuffLitt
        '
        Me.pnlDuffLitt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDuffLitt.Location = New System.Drawing.Point(0, 0)
        Me.pnlDuffLitt.Name = "pnlDuffLitt"
        Me.pnlDuffLitt.Size = New System.Drawing.Size(439, 294)
        Me.pnlDuffLitt.TabIndex = 0
        '
        'DataEntry_SurfaceFuelsMetricProtocolEntryControl1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabCtrlSurfaceFuelsMetric)
        Me.Controls.Add(Me.pnlSampleAttributes)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_SurfaceFuelsMetricProtocolEntryControl1"
        Me.Size = New System.Drawing.Size(453, 469)
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSampleAttributes.ResumeLayout(False)
        CType(Me._DuffLittSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._1000HrSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._FineSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCtrlSurfaceFuelsMetric.ResumeLayout(False)
        Me.FWD.ResumeLayout(False)
        Me.gbxFine.ResumeLayout(False)
        Me.spltHorzFWDSampleMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorzFWDSampleMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorzFWDSampleMethAttr.ResumeLayout(False)
        Me.spltVertFWDSampleAttr.Panel1.ResumeLayout(False)
        Me.spltVertFWDSampleAttr.Panel2.ResumeLayout(False)
        Me.spltVertFWDSampleAttr.ResumeLayout(False)
        Me.CWD.ResumeLayout(False)
        Me.gbxCWD.ResumeLayout(False)
        Me.spltHorzCWDSampleMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorzCWDSampleMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorzCWDSampleMethAttr.ResumeLayout(False)
        Me.spltVertCWDSampleAttr.Panel1.ResumeLayout(False)
        Me.spltVertCWDSampleAttr.Panel2.ResumeLayout(False)
        Me.spltVertCWDSampleAttr.ResumeLayout(False)
        Me.DuffLitt.ResumeLayout(False)
        Me.gbxDuffLitt.ResumeLayout(False)
        Me.spltHorzDuffLittSampMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorzDuffLittSampMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorzDuffLittSampMethAttr.ResumeLayout(False)
        Me.spltVertDuffLittSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertDuffLittSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertDuffLittSampAttr.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Friend WithEvents mnbFuelConstants As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbFuelConstantsFWD_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbFuelContstantsCWD_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbFuelConstantsDL_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents pnlVisited As System.Windows.Forms.Panel
    Friend WithEvents chkVisited As System.Windows.Forms.CheckBox
    Friend WithEvents lblVisited As System.Windows.Forms.Label
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents pnlSampleAttributes As System.Windows.Forms.Panel
    Friend WithEvents pnlMacroPlotSize As System.Windows.Forms.Panel
    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator5 As TD.SandBar.LabelItem
    Friend WithEvents mnbCsvImport As TD.SandBar.ButtonItem
    Friend WithEvents mnbCsvExport As TD.SandBar.ButtonItem
    Protected WithEvents tbrDetail As TD.SandBar.ToolBar
    Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
    Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
    Friend WithEvents _DuffLittSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _1000HrSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _FineSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents tabCtrlSurfaceFuelsMetric As System.Windows.Forms.TabControl
    Friend WithEvents FWD As System.Windows.Forms.TabPage
    Friend WithEvents CWD As System.Windows.Forms.TabPage
    Friend WithEvents DuffLitt As System.Windows.Forms.TabPage
    Friend WithEvents gbxFine As System.Windows.Forms.GroupBox
    Friend WithEvents spltHorzFWDSampleMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertFWDSampleAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlFWD_SampleAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlFWD_SampleAttr1 As System.Windows.Forms.Panel
    Friend WithEvents pnlFine As System.Windows.Forms.Panel
    Friend WithEvents gbxCWD As System.Windows.Forms.GroupBox
    Friend WithEvents spltHorzCWDSampleMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertCWDSampleAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlCWDNumTran As System.Windows.Forms.Panel
    Friend WithEvents pnlCWDTranLen As System.Windows.Forms.Panel
    Friend WithEvents pnl1000Hr As System.Windows.Forms.Panel
    Friend WithEvents gbxDuffLitt As System.Windows.Forms.GroupBox
    Friend WithEvents spltHorzDuffLittSampMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertDuffLittSampAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlDuffLittSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlDuffLittSampAttr1 As System.Windows.Forms.Panel
    Friend WithEvents pnlDuffLitt As System.Windows.Forms.Panel

End Class
End Namespace
