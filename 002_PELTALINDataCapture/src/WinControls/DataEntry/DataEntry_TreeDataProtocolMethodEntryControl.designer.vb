Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_TreeDataProtocolMethodEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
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
        Me.mnbCancel = New TD.SandBar.ButtonItem
        Me.mnbSave = New TD.SandBar.ButtonItem
        Me.tbrDetail = New TD.SandBar.ToolBar
        Me.mnbDelete = New TD.SandBar.ButtonItem
        Me.btnClearMethod = New TD.SandBar.ButtonItem
        Me.btnBeginCollection = New TD.SandBar.ButtonItem
        Me.pnlVisited = New System.Windows.Forms.Panel
        Me.chkVisited = New System.Windows.Forms.CheckBox
        Me.lblVisited = New System.Windows.Forms.Label
        Me.btnVerifyAll = New System.Windows.Forms.Button
        Me.pnlSampleAttributes = New System.Windows.Forms.Panel
        Me._IndividualSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._HeightSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._DiameterSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.splitHorizontalInd = New System.Windows.Forms.SplitContainer
        Me.gbxIndividuals = New System.Windows.Forms.GroupBox
        Me.spltHorizSampleAttr1 = New System.Windows.Forms.SplitContainer
        Me.spltHorizTreesSampleAttributes = New System.Windows.Forms.SplitContainer
        Me.spltVertTreesSampAttr = New System.Windows.Forms.SplitContainer
        Me.pnlTreesSampAttr = New System.Windows.Forms.Panel
        Me.pnlTreesSampAttr1 = New System.Windows.Forms.Panel
        Me.pnlIndividuals = New System.Windows.Forms.Panel
        Me.spltVerticalDiaHt = New System.Windows.Forms.SplitContainer
        Me.gbxDiameter = New System.Windows.Forms.GroupBox
        Me.spltHorizDiaClassSampMethAttr = New System.Windows.Forms.SplitContainer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.pnlDiaSampAttr = New System.Windows.Forms.Panel
        Me.pnlDiaSampAttr1 = New System.Windows.Forms.Panel
        Me.pnlDiameter = New System.Windows.Forms.Panel
        Me.gbxHeight = New System.Windows.Forms.GroupBox
        Me.spltHorizHtSampMethAttr = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.pnlHeightSampAttr = New System.Windows.Forms.Panel
        Me.pnlHeightSampAttr1 = New System.Windows.Forms.Panel
        Me.pnlHeight = New System.Windows.Forms.Panel
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnlVisited.SuspendLayout()
        Me.pnlSampleAttributes.SuspendLayout()
        CType(Me._IndividualSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._HeightSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._DiameterSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitHorizontalInd.Panel1.SuspendLayout()
        Me.splitHorizontalInd.Panel2.SuspendLayout()
        Me.splitHorizontalInd.SuspendLayout()
        Me.gbxIndividuals.SuspendLayout()
        Me.spltHorizSampleAttr1.Panel1.SuspendLayout()
        Me.spltHorizSampleAttr1.Panel2.SuspendLayout()
        Me.spltHorizSampleAttr1.SuspendLayout()
        Me.spltHorizTreesSampleAttributes.Panel2.SuspendLayout()
        Me.spltHorizTreesSampleAttributes.SuspendLayout()
        Me.spltVertTreesSampAttr.Panel1.SuspendLayout()
        Me.spltVertTreesSampAttr.Panel2.SuspendLayout()
        Me.spltVertTreesSampAttr.SuspendLayout()
        Me.spltVerticalDiaHt.Panel1.SuspendLayout()
        Me.spltVerticalDiaHt.Panel2.SuspendLayout()
        Me.spltVerticalDiaHt.SuspendLayout()
        Me.gbxDiameter.SuspendLayout()
        Me.spltHorizDiaClassSampMethAttr.Panel1.SuspendLayout()
        Me.spltHorizDiaClassSampMethAttr.Panel2.SuspendLayout()
        Me.spltHorizDiaClassSampMethAttr.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gbxHeight.SuspendLayout()
        Me.spltHorizHtSampMethAttr.Panel1.SuspendLayout()
        Me.spltHorizHtSampMethAttr.Panel2.SuspendLayout()
        Me.spltHorizHtSampMethAttr.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.mnbDelete, Me.lblMainToolBarSeparator2, Me.btnClearMethod})
        Me.tbrDetail.Location = New System.Drawing.Point(0, 0)
        Me.tbrDetail.Name = "tbrDetail"
        Me.tbrDetail.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrDetail.Size = New System.Drawing.Size(453, 30)
        Me.tbrDetail.TabIndex = 1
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
        Me.btnBeginCollection.AutoToggle = TD.SandBar.AutoToggleType.CheckBox
        Me.btnBeginCollection.Text = "BEGIN COLLECTION"
        '
        'pnlVisited
        '
        Me.pnlVisited.Controls.Add(Me.chkVisited)
        Me.pnlVisited.Controls.Add(Me.lblVisited)
        Me.pnlVisited.Controls.Add(Me.btnVerifyAll)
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
        Me.chkVisited.Location = New System.Drawing.Point(150, 5)
        Me.chkVisited.MinimumSize = New System.Drawing.Size(61, 25)
        Me.chkVisited.Name = "chkVisited"
        Me.chkVisited.Size = New System.Drawing.Size(288, 25)
        Me.chkVisited.TabIndex = 3
        Me.chkVisited.Text = "No"
        Me.chkVisited.UseVisualStyleBackColor = True
        '
        'lblVisited
        '
        Me.lblVisited.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblVisited.Location = New System.Drawing.Point(80, 5)
        Me.lblVisited.Name = "lblVisited"
        Me.lblVisited.Size = New System.Drawing.Size(70, 25)
        Me.lblVisited.TabIndex = 4
        Me.lblVisited.Text = "Visited:"
        Me.lblVisited.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnVerifyAll
        '
        Me.btnVerifyAll.AutoSize = True
        Me.btnVerifyAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnVerifyAll.Location = New System.Drawing.Point(0, 5)
        Me.btnVerifyAll.Margin = New System.Windows.Forms.Padding(0)
        Me.btnVerifyAll.Name = "btnVerifyAll"
        Me.btnVerifyAll.Size = New System.Drawing.Size(80, 25)
        Me.btnVerifyAll.TabIndex = 0
        Me.btnVerifyAll.Text = "Verify All"
        Me.btnVerifyAll.UseVisualStyleBackColor = True
        '
        'pnlSampleAttributes
        '
        Me.pnlSampleAttributes.Controls.Add(Me.pnlVisited)
        Me.pnlSampleAttributes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSampleAttributes.Location = New System.Drawing.Point(0, 21)
        Me.pnlSampleAttributes.Name = "pnlSampleAttributes"
        Me.pnlSampleAttributes.Size = New System.Drawing.Size(453, 35)
        Me.pnlSampleAttributes.TabIndex = 2
        '
        'splitHorizontalInd
        '
        Me.splitHorizontalInd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitHorizontalInd.Location = New System.Drawing.Point(0, 56)
        Me.splitHorizontalInd.Name = "splitHorizontalInd"
        Me.splitHorizontalInd.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitHorizontalInd.Panel1
        '
        Me.splitHorizontalInd.Panel1.Controls.Add(Me.gbxIndividuals)
        '
        'splitHorizontalInd.Panel2
        '
        Me.splitHorizontalInd.Panel2.Controls.Add(Me.spltVerticalDiaHt)
        Me.splitHorizontalInd.Size = New System.Drawing.Size(453, 413)
        Me.splitHorizontalInd.SplitterDistance = 200
        Me.splitHorizontalInd.TabIndex = 4
        Me.splitHorizontalInd.TabStop = False
        '
        'gbxIndividuals
        '
        Me.gbxIndividuals.Controls.Add(Me.spltHorizSampleAttr1)
        Me.gbxIndividuals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxIndividuals.Location = New System.Drawing.Point(0, 0)
        Me.gbxIndividuals.Name = "gbxIndividuals"
        Me.gbxIndividuals.Size = New System.Drawing.Size(453, 200)
        Me.gbxIndividuals.TabIndex = 0
        Me.gbxIndividuals.TabStop = False
        Me.gbxIndividuals.Text = "Single Trees"
        '
        'spltHorizSampleAttr1
        '
        Me.spltHorizSampleAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorizSampleAttr1.Location = New System.Drawing.Point(3, 16)
        Me.spltHorizSampleAttr1.Name = "spltHorizSampleAttr1"
        Me.spltHorizSampleAttr1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorizSampleAttr1.Panel1
        '
        Me.spltHorizSampleAttr1.Panel1.Controls.Add(Me.spltHorizTreesSampleAttributes)
        '
        'spltHorizSampleAttr1.Panel2
        '
        Me.spltHorizSampleAttr1.Panel2.Controls.Add(Me.pnlIndividuals)
        Me.spltHorizSampleAttr1.Size = New System.Drawing.Size(447, 181)
        Me.spltHorizSampleAttr1.SplitterDistance = 60
        Me.spltHorizSampleAttr1.TabIndex = 0
        Me.spltHorizSampleAttr1.TabStop = False
        '
        'spltHorizTreesSampleAttributes
        '
        Me.spltHorizTreesSampleAttributes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorizTreesSampleAttributes.Location = New System.Drawing.Point(0, 0)
        Me.spltHorizTreesSampleAttributes.Name = "spltHorizTreesSampleAttributes"
        Me.spltHorizTreesSampleAttributes.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.spltHorizTreesSampleAttributes.Panel1Collapsed = True
        Me.spltHorizTreesSampleAttributes.Panel1MinSize = 10
        '
        'spltHorizTreesSampleAttributes.Panel2
        '
        Me.spltHorizTreesSampleAttributes.Panel2.Controls.Add(Me.spltVertTreesSampAttr)
        Me.spltHorizTreesSampleAttributes.Panel2MinSize = 10
        Me.spltHorizTreesSampleAttributes.Size = New System.Drawing.Size(447, 60)
        Me.spltHorizTreesSampleAttributes.SplitterDistance = 13
        Me.spltHorizTreesSampleAttributes.TabIndex = 0
        '
        'spltVertTreesSampAttr
        '
        Me.spltVertTreesSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertTreesSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.spltVertTreesSampAttr.Name = "spltVertTreesSampAttr"
        '
        'spltVertTreesSampAttr.Panel1
        '
        Me.spltVertTreesSampAttr.Panel1.Controls.Add(Me.pnlTreesSampAttr)
        '
        'spltVertTreesSampAttr.Panel2
        '
        Me.spltVertTreesSampAttr.Panel2.Controls.Add(Me.pnlTreesSampAttr1)
        Me.spltVertTreesSampAttr.Size = New System.Drawing.Size(447, 60)
        Me.spltVertTreesSampAttr.SplitterDistance = 224
        Me.spltVertTreesSampAttr.TabIndex = 0
        Me.spltVertTreesSampAttr.TabStop = False
        '
        'pnlTreesSampAttr
        '
        Me.pnlTreesSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTreesSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlTreesSampAttr.Name = "pnlTreesSampAttr"
        Me.pnlTreesSampAttr.Size = New System.Drawing.Size(224, 60)
        Me.pnlTreesSampAttr.TabIndex = 0
        '
        'pnlTreesSampAttr1
        '
        Me.pnlTreesSampAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTreesSampAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlTreesSampAttr1.Name = "pnlTreesSampAttr1"
        Me.pnlTreesSampAttr1.Size = New System.Drawing.Size(219, 60)
        Me.pnlTreesSampAttr1.TabIndex = 0
        '
        'pnlIndividuals
        '
        Me.pnlIndividuals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIndividuals.Location = New System.Drawing.Point(0, 0)
        Me.pnlIndividuals.Name = "pnlIndividuals"
        Me.pnlIndividuals.Size = New System.Drawing.Size(447, 117)
        Me.pnlIndividuals.TabIndex = 0
        '
        'spltVerticalDiaHt
        '
        Me.spltVerticalDiaHt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVerticalDiaHt.Location = New System.Drawing.Point(0, 0)
        Me.spltVerticalDiaHt.Name = "spltVerticalDiaHt"
        '
        'spltVerticalDiaHt.Panel1
        '
        Me.spltVerticalDiaHt.Panel1.Controls.Add(Me.gbxDiameter)
        '
        'spltVerticalDiaHt.Panel2
        '
        Me.spltVerticalDiaHt.Panel2.Controls.Add(Me.gbxHeight)
        Me.spltVerticalDiaHt.Size = New System.Drawing.Size(453, 209)
        Me.spltVerticalDiaHt.SplitterDistance = 226
        Me.spltVerticalDiaHt.TabIndex = 0
        Me.spltVerticalDiaHt.TabStop = False
        '
        'gbxDiameter
        '
        Me.gbxDiameter.Controls.Add(Me.spltHorizDiaClassSampMethAttr)
        Me.gbxDiameter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxDiameter.Location = New System.Drawing.Point(0, 0)
        Me.gbxDiameter.Name = "gbxDiameter"
        Me.gbxDiameter.Size = New System.Drawing.Size(226, 209)
        Me.gbxDiameter.TabIndex = 0
        Me.gbxDiameter.TabStop = False
        Me.gbxDiameter.Text = "Trees by Diameter Class (Saplings)"
        '
        'spltHorizDiaClassSampMethAttr
        '
        Me.spltHorizDiaClassSampMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorizDiaClassSampMethAttr.Location = New System.Drawing.Point(3, 16)
        Me.spltHorizDiaClassSampMethAttr.Name = "spltHorizDiaClassSampMethAttr"
        Me.spltHorizDiaClassSampMethAttr.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorizDiaClassSampMethAttr.Panel1
        '
        Me.spltHorizDiaClassSampMethAttr.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'spltHorizDiaClassSampMethAttr.Panel2
        '
        Me.spltHorizDiaClassSampMethAttr.Panel2.Controls.Add(Me.pnlDiameter)
        Me.spltHorizDiaClassSampMethAttr.Size = New System.Drawing.Size(220, 190)
        Me.spltHorizDiaClassSampMethAttr.SplitterDistance = 60
        Me.spltHorizDiaClassSampMethAttr.TabIndex = 0
        Me.spltHorizDiaClassSampMethAttr.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlDiaSampAttr)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlDiaSampAttr1)
        Me.SplitContainer1.Size = New System.Drawing.Size(220, 60)
        Me.SplitContainer1.SplitterDistance = 110
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.TabStop = False
        '
        'pnlDiaSampAttr
        '
        Me.pnlDiaSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDiaSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlDiaSampAttr.Name = "pnlDiaSampAttr"
        Me.pnlDiaSampAttr.Size = New System.Drawing.Size(110, 60)
        Me.pnlDiaSampAttr.TabIndex = 0
        '
        'pnlDiaSampAttr1
        '
        Me.pnlDiaSampAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDiaSampAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlDiaSampAttr1.Name = "pnlDiaSampAttr1"
        Me.pnlDiaSampAttr1.Size = New System.Drawing.Size(106, 60)
        Me.pnlDiaSampAttr1.TabIndex = 0
        '
        'pnlDiameter
        '
        Me.pnlDiameter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDiameter.Location = New System.Drawing.Point(0, 0)
        Me.pnlDiameter.Name = "pnlDiameter"
        Me.pnlDiameter.Size = New System.Drawing.Size(220, 126)
        Me.pnlDiameter.TabIndex = 0
        '
        'gbxHeight
        '
        Me.gbxHeight.Controls.Add(Me.spltHorizHtSampMethAttr)
        Me.gbxHeight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxHeight.Location = New System.Drawing.Point(0, 0)
        Me.gbxHeight.Name = "gbxHeight"
        Me.gbxHeight.Size = New System.Drawing.Size(223, 209)
        Me.gbxHeight.TabIndex = 0
        Me.gbxHeight.TabStop = False
        Me.gbxHeight.Text = "Trees by Height Class (Seedlings)"
        '
        'spltHorizHtSampMethAttr
        '
        Me.spltHorizHtSampMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorizHtSampMethAttr.Location = New System.Drawing.Point(3, 16)
        Me.spltHorizHtSampMethAttr.Name = "spltHorizHtSampMethAttr"
        Me.spltHorizHtSampMethAttr.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorizHtSampMethAttr.Panel1
        '
        Me.spltHorizHtSampMethAttr.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'spltHorizHtSampMethAttr.Panel2
        '
        Me.spltHorizHtSampMethAttr.Panel2.Controls.Add(Me.pnlHeight)
        Me.spltHorizHtSampMethAttr.Size = New System.Drawing.Size(217, 190)
        Me.spltHorizHtSampMethAttr.SplitterDistance = 60
        Me.spltHorizHtSampMethAttr.TabIndex = 0
        Me.spltHorizHtSampMethAttr.TabStop = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.pnlHeightSampAttr)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlHeightSampAttr1)
        Me.SplitContainer2.Size = New System.Drawing.Size(217, 60)
        Me.SplitContainer2.SplitterDistance = 108
        Me.SplitContainer2.TabIndex = 0
        Me.SplitContainer2.TabStop = False
        '
        'pnlHeightSampAttr
        '
        Me.pnlHeightSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeightSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeightSampAttr.Name = "pnlHeightSampAttr"
        Me.pnlHeightSampAttr.Size = New System.Drawing.Size(108, 60)
        Me.pnlHeightSampAttr.TabIndex = 0
        '
        'pnlHeightSampAttr1
        '
        Me.pnlHeightSampAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeightSampAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeightSampAttr1.Name = "pnlHeightSampAttr1"
        Me.pnlHeightSampAttr1.Size = New System.Drawing.Size(105, 60)
        Me.pnlHeightSampAttr1.TabIndex = 0
        '
        'pnlHeight
        '
        Me.pnlHeight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeight.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeight.Name = "pnlHeight"
        Me.pnlHeight.Size = New System.Drawing.Size(217, 126)
        Me.pnlHeight.TabIndex = 0
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'DataEntry_TreeDataProtocolMethodEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitHorizontalInd)
        Me.Controls.Add(Me.pnlSampleAttributes)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_TreeDataProtocolMethodEntryControl"
        Me.Size = New System.Drawing.Size(453, 469)
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        Me.pnlSampleAttributes.ResumeLayout(False)
        CType(Me._IndividualSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._HeightSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._DiameterSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitHorizontalInd.Panel1.ResumeLayout(False)
        Me.splitHorizontalInd.Panel2.ResumeLayout(False)
        Me.splitHorizontalInd.ResumeLayout(False)
        Me.gbxIndividuals.ResumeLayout(False)
        Me.spltHorizSampleAttr1.Panel1.ResumeLayout(False)
        Me.spltHorizSampleAttr1.Panel2.ResumeLayout(False)
        Me.spltHorizSampleAttr1.ResumeLayout(False)
        Me.spltHorizTreesSampleAttributes.Panel2.ResumeLayout(False)
        Me.spltHorizTreesSampleAttributes.ResumeLayout(False)
        Me.spltVertTreesSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertTreesSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertTreesSampAttr.ResumeLayout(False)
        Me.spltVerticalDiaHt.Panel1.ResumeLayout(False)
        Me.spltVerticalDiaHt.Panel2.ResumeLayout(False)
        Me.spltVerticalDiaHt.ResumeLayout(False)
        Me.gbxDiameter.ResumeLayout(False)
        Me.spltHorizDiaClassSampMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorizDiaClassSampMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorizDiaClassSampMethAttr.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.gbxHeight.ResumeLayout(False)
        Me.spltHorizHtSampMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorizHtSampMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorizHtSampMethAttr.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Protected WithEvents tbrDetail As TD.SandBar.ToolBar
    Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
    Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
    Friend WithEvents pnlVisited As System.Windows.Forms.Panel
    Friend WithEvents pnlSampleAttributes As System.Windows.Forms.Panel
    Friend WithEvents _IndividualSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _HeightSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _DiameterSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents splitHorizontalInd As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVerticalDiaHt As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxHeight As System.Windows.Forms.GroupBox
    Friend WithEvents gbxIndividuals As System.Windows.Forms.GroupBox
    Friend WithEvents gbxDiameter As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents btnVerifyAll As System.Windows.Forms.Button
    Friend WithEvents chkVisited As System.Windows.Forms.CheckBox
    Friend WithEvents lblVisited As System.Windows.Forms.Label
    Friend WithEvents spltHorizSampleAttr1 As System.Windows.Forms.SplitContainer
    Friend WithEvents spltHorizTreesSampleAttributes As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlIndividuals As System.Windows.Forms.Panel
    Friend WithEvents spltHorizDiaClassSampMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlDiameter As System.Windows.Forms.Panel
    Friend WithEvents spltHorizHtSampMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlHeight As System.Windows.Forms.Panel
    Friend WithEvents spltVertTreesSampAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlDiaSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlDiaSampAttr1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlTreesSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlTreesSampAttr1 As System.Windows.Forms.Panel
    Friend WithEvents pnlHeightSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlHeightSampAttr1 As System.Windows.Forms.Panel
End Class
End Namespace
