Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_TreeDataMetricProtocolEntryControl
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
        Me.gbxIndividuals = New System.Windows.Forms.GroupBox()
        Me.spltHorizSampleAttIndividuals = New System.Windows.Forms.SplitContainer()
        Me.spltHorizSampleAttributes = New System.Windows.Forms.SplitContainer()
        Me.spltVertTreesSampAttr = New System.Windows.Forms.SplitContainer()
        Me.pnlTreesSampAttr = New System.Windows.Forms.Panel()
        Me.pnlTreesSampAttr1 = New System.Windows.Forms.Panel()
        Me.pnlIndividuals = New System.Windows.Forms.Panel()
        Me.gbxHeight = New System.Windows.Forms.GroupBox()
        Me.spltHorizHtSampMethAtt = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.pnlHeightSampAttr = New System.Windows.Forms.Panel()
        Me.pnlHeightSampAttr1 = New System.Windows.Forms.Panel()
        Me.pnlHeight = New System.Windows.Forms.Panel()
        Me.spltVerticalDiaHt = New System.Windows.Forms.SplitContainer()
        Me.gbxDiameter = New System.Windows.Forms.GroupBox()
        Me.spltHorizDiaSampMethAtt = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.pnlDiaSampAttr = New System.Windows.Forms.Panel()
        Me.pnlDiaSampAttr1 = New System.Windows.Forms.Panel()
        Me.pnlDiameter = New System.Windows.Forms.Panel()
        Me.btnBeginCollection = New TD.SandBar.ButtonItem()
        Me.pnlVisited = New System.Windows.Forms.Panel()
        Me.chkVisited = New System.Windows.Forms.CheckBox()
        Me.lblVisited = New System.Windows.Forms.Label()
        Me.btnVerifyAll = New System.Windows.Forms.Button()
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem()
        Me.mnbCancel = New TD.SandBar.ButtonItem()
        Me.mnbSave = New TD.SandBar.ButtonItem()
        Me.mnbDelete = New TD.SandBar.ButtonItem()
        Me.splitHorizontalInd = New System.Windows.Forms.SplitContainer()
        Me.tbrDetail = New TD.SandBar.ToolBar()
        Me.btnClearMethod = New TD.SandBar.ButtonItem()
        Me.pnlSampleAttributes = New System.Windows.Forms.Panel()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me._DiameterSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._HeightSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._IndividualSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gbxIndividuals.SuspendLayout()
        Me.spltHorizSampleAttIndividuals.Panel1.SuspendLayout()
        Me.spltHorizSampleAttIndividuals.Panel2.SuspendLayout()
        Me.spltHorizSampleAttIndividuals.SuspendLayout()
        Me.spltHorizSampleAttributes.Panel2.SuspendLayout()
        Me.spltHorizSampleAttributes.SuspendLayout()
        Me.spltVertTreesSampAttr.Panel1.SuspendLayout()
        Me.spltVertTreesSampAttr.Panel2.SuspendLayout()
        Me.spltVertTreesSampAttr.SuspendLayout()
        Me.gbxHeight.SuspendLayout()
        Me.spltHorizHtSampMethAtt.Panel1.SuspendLayout()
        Me.spltHorizHtSampMethAtt.Panel2.SuspendLayout()
        Me.spltHorizHtSampMethAtt.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.spltVerticalDiaHt.Panel1.SuspendLayout()
        Me.spltVerticalDiaHt.Panel2.SuspendLayout()
        Me.spltVerticalDiaHt.SuspendLayout()
        Me.gbxDiameter.SuspendLayout()
        Me.spltHorizDiaSampMethAtt.Panel1.SuspendLayout()
        Me.spltHorizDiaSampMethAtt.Panel2.SuspendLayout()
        Me.spltHorizDiaSampMethAtt.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.pnlVisited.SuspendLayout()
        Me.splitHorizontalInd.Panel1.SuspendLayout()
        Me.splitHorizontalInd.Panel2.SuspendLayout()
        Me.splitHorizontalInd.SuspendLayout()
        Me.pnlSampleAttributes.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._DiameterSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._HeightSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._IndividualSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxIndividuals
        '
        Me.gbxIndividuals.Controls.Add(Me.spltHorizSampleAttIndividuals)
        Me.gbxIndividuals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxIndividuals.Location = New System.Drawing.Point(0, 0)
        Me.gbxIndividuals.Name = "gbxIndividuals"
        Me.gbxIndividuals.Size = New System.Drawing.Size(453, 200)
        Me.gbxIndividuals.TabIndex = 0
        Me.gbxIndividuals.TabStop = False
        Me.gbxIndividuals.Text = "Single Trees"
        '
        'spltHorizSampleAttIndividuals
        '
        Me.spltHorizSampleAttIndividuals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorizSampleAttIndividuals.Location = New System.Drawing.Point(3, 16)
        Me.spltHorizSampleAttIndividuals.Name = "spltHorizSampleAttIndividuals"
        Me.spltHorizSampleAttIndividuals.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorizSampleAttIndividuals.Panel1
        '
        Me.spltHorizSampleAttIndividuals.Panel1.Controls.Add(Me.spltHorizSampleAttributes)
        '
        'spltHorizSampleAttIndividuals.Panel2
        '
        Me.spltHorizSampleAttIndividuals.Panel2.Controls.Add(Me.pnlIndividuals)
        Me.spltHorizSampleAttIndividuals.Size = New System.Drawing.Size(447, 181)
        Me.spltHorizSampleAttIndividuals.SplitterDistance = 60
        Me.spltHorizSampleAttIndividuals.TabIndex = 0
        Me.spltHorizSampleAttIndividuals.TabStop = False
        '
        'spltHorizSampleAttributes
        '
        Me.spltHorizSampleAttributes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorizSampleAttributes.Location = New System.Drawing.Point(0, 0)
        Me.spltHorizSampleAttributes.Name = "spltHorizSampleAttributes"
        Me.spltHorizSampleAttributes.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.spltHorizSampleAttributes.Panel1Collapsed = True
        Me.spltHorizSampleAttributes.Panel1MinSize = 10
        '
        'spltHorizSampleAttributes.Panel2
        '
        Me.spltHorizSampleAttributes.Panel2.Controls.Add(Me.spltVertTreesSampAttr)
        Me.spltHorizSampleAttributes.Panel2MinSize = 10
        Me.spltHorizSampleAttributes.Size = New System.Drawing.Size(447, 60)
        Me.spltHorizSampleAttributes.SplitterDistance = 12
        Me.spltHorizSampleAttributes.TabIndex = 0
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
        'gbxHeight
        '
        Me.gbxHeight.Controls.Add(Me.spltHorizHtSampMethAtt)
        Me.gbxHeight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxHeight.Location = New System.Drawing.Point(0, 0)
        Me.gbxHeight.Name = "gbxHeight"
        Me.gbxHeight.Size = New System.Drawing.Size(223, 209)
        Me.gbxHeight.TabIndex = 0
        Me.gbxHeight.TabStop = False
        Me.gbxHeight.Text = "Trees by Height Class (Seedlings)"
        '
        'spltHorizHtSampMethAtt
        '
        Me.spltHorizHtSampMethAtt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorizHtSampMethAtt.Location = New System.Drawing.Point(3, 16)
        Me.spltHorizHtSampMethAtt.Name = "spltHorizHtSampMethAtt"
        Me.spltHorizHtSampMethAtt.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorizHtSampMethAtt.Panel1
        '
        Me.spltHorizHtSampMethAtt.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'spltHorizHtSampMethAtt.Panel2
        '
        Me.spltHorizHtSampMethAtt.Panel2.Controls.Add(Me.pnlHeight)
        Me.spltHorizHtSampMethAtt.Size = New System.Drawing.Size(217, 190)
        Me.spltHorizHtSampMethAtt.SplitterDistance = 60
        Me.spltHorizHtSampMethAtt.TabIndex = 0
        Me.spltHorizHtSampMethAtt.TabStop = False
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.pnlHeightSampAttr)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.pnlHeightSampAttr1)
        Me.SplitContainer3.Size = New System.Drawing.Size(217, 60)
        Me.SplitContainer3.SplitterDistance = 108
        Me.SplitContainer3.TabIndex = 0
        Me.SplitContainer3.TabStop = False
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
        Me.gbxDiameter.Controls.Add(Me.spltHorizDiaSampMethAtt)
        Me.gbxDiameter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxDiameter.Location = New System.Drawing.Point(0, 0)
        Me.gbxDiameter.Name = "gbxDiameter"
        Me.gbxDiameter.Size = New System.Drawing.Size(226, 209)
        Me.gbxDiameter.TabIndex = 0
        Me.gbxDiameter.TabStop = False
        Me.gbxDiameter.Text = "Trees by Diameter Class (Saplings)"
        '
        'spltHorizDiaSampMethAtt
        '
        Me.spltHorizDiaSampMethAtt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorizDiaSampMethAtt.Location = New System.Drawing.Point(3, 16)
        Me.spltHorizDiaSampMethAtt.Name = "spltHorizDiaSampMethAtt"
        Me.spltHorizDiaSampMethAtt.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorizDiaSampMethAtt.Panel1
        '
        Me.spltHorizDiaSampMethAtt.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'spltHorizDiaSampMethAtt.Panel2
        '
        Me.spltHorizDiaSampMethAtt.Panel2.Controls.Add(Me.pnlDiameter)
        Me.spltHorizDiaSampMethAtt.Size = New System.Drawing.Size(220, 190)
        Me.spltHorizDiaSampMethAtt.SplitterDistance = 60
        Me.spltHorizDiaSampMethAtt.TabIndex = 0
        Me.spltHorizDiaSampMethAtt.TabStop = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.pnlDiaSampAttr)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.pnlDiaSampAttr1)
        Me.SplitContainer2.Size = New System.Drawing.Size(220, 60)
        Me.SplitContainer2.SplitterDistance = 110
        Me.SplitContainer2.TabIndex = 0
        Me.SplitContainer2.TabStop = False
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
        'btnBeginCollection
        '
        Me.btnBeginCollection.AutoToggle = TD.SandBar.AutoToggleType.CheckOnClick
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
        Me.chkVisited.Location = New System.Drawing.Point(140, 5)
        Me.chkVisited.Name = "chkVisited"
        Me.chkVisited.Size = New System.Drawing.Size(298, 25)
        Me.chkVisited.TabIndex = 5
        Me.chkVisited.Text = "No"
        Me.chkVisited.UseVisualStyleBackColor = True
        '
        'lblVisited
        '
        Me.lblVisited.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblVisited.Location = New System.Drawing.Point(77, 5)
        Me.lblVisited.Name = "lblVisited"
        Me.lblVisited.Size = New System.Drawing.Size(63, 25)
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
        Me.btnVerifyAll.Size = New System.Drawing.Size(77, 25)
        Me.btnVerifyAll.TabIndex = 3
        Me.btnVerifyAll.Text = "Verify All"
        Me.btnVerifyAll.UseVisualStyleBackColor = True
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
        'mnbDelete
        '
        Me.mnbDelete.Enabled = False
        Me.mnbDelete.Text = "DELETE"
        Me.mnbDelete.Visible = False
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
        Me.splitHorizontalInd.TabIndex = 7
        Me.splitHorizontalInd.TabStop = False
        '
        'tbrDetail
        '
        Me.tbrDetail.Guid = New System.Guid("459f8d3d-edb6-47cc-b679-415b641bc576")
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.mnbDelete, Me.lblMainToolBarSeparator2, Me.btnClearMethod})
        Me.tbrDetail.Location = New System.Drawing.Point(0, 0)
        Me.tbrDetail.Name = "tbrDetail"
        Me.tbrDetail.Renderer = New TD.SandBar.WhidbeyRenderer()
        Me.tbrDetail.Size = New System.Drawing.Size(453, 30)
        Me.tbrDetail.TabIndex = 5
        Me.tbrDetail.Text = ""
        '
        'btnClearMethod
        '
        Me.btnClearMethod.Text = "DELETE VISIT"
        '
        'pnlSampleAttributes
        '
        Me.pnlSampleAttributes.Controls.Add(Me.pnlVisited)
        Me.pnlSampleAttributes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSampleAttributes.Location = New System.Drawing.Point(0, 21)
        Me.pnlSampleAttributes.Name = "pnlSampleAttributes"
        Me.pnlSampleAttributes.Size = New System.Drawing.Size(453, 35)
        Me.pnlSampleAttributes.TabIndex = 6
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'DataEntry_TreeDataMetricProtocolEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitHorizontalInd)
        Me.Controls.Add(Me.pnlSampleAttributes)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_TreeDataMetricProtocolEntryControl"
        Me.Size = New System.Drawing.Size(453, 469)
        Me.gbxIndividuals.ResumeLayout(False)
        Me.spltHorizSampleAttIndividuals.Panel1.ResumeLayout(False)
        Me.spltHorizSampleAttIndividuals.Panel2.ResumeLayout(False)
        Me.spltHorizSampleAttIndividuals.ResumeLayout(False)
        Me.spltHorizSampleAttributes.Panel2.ResumeLayout(False)
        Me.spltHorizSampleAttributes.ResumeLayout(False)
        Me.spltVertTreesSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertTreesSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertTreesSampAttr.ResumeLayout(False)
        Me.gbxHeight.ResumeLayout(False)
        Me.spltHorizHtSampMethAtt.Panel1.ResumeLayout(False)
        Me.spltHorizHtSampMethAtt.Panel2.ResumeLayout(False)
        Me.spltHorizHtSampMethAtt.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.spltVerticalDiaHt.Panel1.ResumeLayout(False)
        Me.spltVerticalDiaHt.Panel2.ResumeLayout(False)
        Me.spltVerticalDiaHt.ResumeLayout(False)
        Me.gbxDiameter.ResumeLayout(False)
        Me.spltHorizDiaSampMethAtt.Panel1.ResumeLayout(False)
        Me.spltHorizDiaSampMethAtt.Panel2.ResumeLayout(False)
        Me.spltHorizDiaSampMethAtt.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        Me.splitHorizontalInd.Panel1.ResumeLayout(False)
        Me.splitHorizontalInd.Panel2.ResumeLayout(False)
        Me.splitHorizontalInd.ResumeLayout(False)
        Me.pnlSampleAttributes.ResumeLayout(False)
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._DiameterSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._HeightSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._IndividualSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxIndividuals As System.Windows.Forms.GroupBox
    Friend WithEvents gbxHeight As System.Windows.Forms.GroupBox
    Friend WithEvents spltVerticalDiaHt As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxDiameter As System.Windows.Forms.GroupBox
    Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
    Friend WithEvents pnlVisited As System.Windows.Forms.Panel
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
    Friend WithEvents _DiameterSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents splitHorizontalInd As System.Windows.Forms.SplitContainer
    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem
    Protected WithEvents tbrDetail As TD.SandBar.ToolBar
    Friend WithEvents _HeightSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents pnlSampleAttributes As System.Windows.Forms.Panel
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents _IndividualSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents lblVisited As System.Windows.Forms.Label
    Friend WithEvents btnVerifyAll As System.Windows.Forms.Button
    Friend WithEvents chkVisited As System.Windows.Forms.CheckBox
    Friend WithEvents spltHorizSampleAttIndividuals As System.Windows.Forms.SplitContainer
    Friend WithEvents spltHorizSampleAttributes As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlIndividuals As System.Windows.Forms.Panel
    Friend WithEvents spltHorizHtSampMethAtt As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlHeight As System.Windows.Forms.Panel
    Friend WithEvents spltHorizDiaSampMethAtt As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlDiameter As System.Windows.Forms.Panel
    Friend WithEvents spltVertTreesSampAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlTreesSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlTreesSampAttr1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlHeightSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlHeightSampAttr1 As System.Windows.Forms.Panel
    Friend WithEvents pnlDiaSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlDiaSampAttr1 As System.Windows.Forms.Panel

End Class
End Namespace
