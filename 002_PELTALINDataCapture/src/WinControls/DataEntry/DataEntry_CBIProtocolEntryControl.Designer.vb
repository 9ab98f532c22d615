Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_CBIProtocolEntryControl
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
        Me.mnbCsvImport = New TD.SandBar.ButtonItem
        Me.mnbCsvExport = New TD.SandBar.ButtonItem
        Dim pnlCBIMethods As System.Windows.Forms.Panel
        Me.gbxCBIf = New System.Windows.Forms.GroupBox
        Me.gbxCBIe = New System.Windows.Forms.GroupBox
        Me.gbxCBId = New System.Windows.Forms.GroupBox
        Me.gbxCBIc = New System.Windows.Forms.GroupBox
        Me.gbxCBIb = New System.Windows.Forms.GroupBox
        Me.gbxCBIa = New System.Windows.Forms.GroupBox
        Me.gbxCBIInfo = New System.Windows.Forms.GroupBox
        Me.pnlCBIInfo = New System.Windows.Forms.Panel
        Me.spltHorizontalCBISampMethAttr = New System.Windows.Forms.SplitContainer
        Me.spltVertCBIInfoMethAttr = New System.Windows.Forms.SplitContainer
        Me.pnlCBIInfoMethAttr1 = New System.Windows.Forms.Panel
        Me.pnlCBIInfoMethAttr2 = New System.Windows.Forms.Panel
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator5 = New TD.SandBar.LabelItem
        Me.tbrDetail = New TD.SandBar.ToolBar
        Me.mnbSave = New TD.SandBar.ButtonItem
        Me.mnbCancel = New TD.SandBar.ButtonItem
        Me.mnbDelete = New TD.SandBar.ButtonItem
        Me.btnClearMethod = New TD.SandBar.ButtonItem
        Me.btnBeginCollection = New TD.SandBar.ButtonItem
        Me._CBIaSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me._CBIbSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._CBIcSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._CBIdSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._CBIeSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._CBIfSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.pnlVisited = New System.Windows.Forms.Panel
        Me.chkVisited = New PELTALIN.ClassLibrary.WinControls.CheckStateCheckBox ' Mono: its Checked setter raises no CheckStateChanged, which sets the caption
        Me.lblVisited = New System.Windows.Forms.Label
        Me._CBIInfoSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._CBIInfoMethodBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.spltVertSampAttr = New System.Windows.Forms.SplitContainer
        Me.pnlSampAttr = New System.Windows.Forms.Panel
        Me.pnlSampAttr1 = New System.Windows.Forms.Panel
        pnlCBIMethods = New System.Windows.Forms.Panel
        pnlCBIMethods.SuspendLayout()
        Me.gbxCBIInfo.SuspendLayout()
        Me.pnlCBIInfo.SuspendLayout()
        Me.spltHorizontalCBISampMethAttr.Panel1.SuspendLayout()
        Me.spltHorizontalCBISampMethAttr.Panel2.SuspendLayout()
        Me.spltHorizontalCBISampMethAttr.SuspendLayout()
        Me.spltVertCBIInfoMethAttr.Panel1.SuspendLayout()
        Me.spltVertCBIInfoMethAttr.Panel2.SuspendLayout()
        Me.spltVertCBIInfoMethAttr.SuspendLayout()
        CType(Me._CBIaSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CBIbSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CBIcSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CBIdSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CBIeSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CBIfSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVisited.SuspendLayout()
        CType(Me._CBIInfoSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._CBIInfoMethodBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltVertSampAttr.Panel1.SuspendLayout()
        Me.spltVertSampAttr.Panel2.SuspendLayout()
        Me.spltVertSampAttr.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCBIMethods
        '
        pnlCBIMethods.AutoScroll = True
        pnlCBIMethods.Controls.Add(Me.gbxCBIf)
        pnlCBIMethods.Controls.Add(Me.gbxCBIe)
        pnlCBIMethods.Controls.Add(Me.gbxCBId)
        pnlCBIMethods.Controls.Add(Me.gbxCBIc)
        pnlCBIMethods.Controls.Add(Me.gbxCBIb)
        pnlCBIMethods.Controls.Add(Me.gbxCBIa)
        pnlCBIMethods.Controls.Add(Me.gbxCBIInfo)
        pnlCBIMethods.Dock = System.Windows.Forms.DockStyle.Fill
        pnlCBIMethods.Location = New System.Drawing.Point(0, 54)
        pnlCBIMethods.Name = "pnlCBIMethods"
        pnlCBIMethods.Size = New System.Drawing.Size(453, 588)
        pnlCBIMethods.TabIndex = 0
        '
        'gbxCBIf
        '
        Me.gbxCBIf.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCBIf.Enabled = False
        Me.gbxCBIf.Location = New System.Drawing.Point(0, 530)
        Me.gbxCBIf.Name = "gbxCBIf"
        Me.gbxCBIf.Size = New System.Drawing.Size(453, 57)
        Me.gbxCBIf.TabIndex = 8
        Me.gbxCBIf.TabStop = False
        Me.gbxCBIf.Text = "F. Summary"
        '
        'gbxCBIe
        '
        Me.gbxCBIe.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCBIe.Enabled = False
        Me.gbxCBIe.Location = New System.Drawing.Point(0, 482)
        Me.gbxCBIe.Name = "gbxCBIe"
        Me.gbxCBIe.Size = New System.Drawing.Size(453, 48)
        Me.gbxCBIe.TabIndex = 7
        Me.gbxCBIe.TabStop = False
        Me.gbxCBIe.Text = "E. Big Trees (Upper Canopy, Dominant, Codominant Trees)"
        '
        'gbxCBId
        '
        Me.gbxCBId.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCBId.Enabled = False
        Me.gbxCBId.Location = New System.Drawing.Point(0, 441)
        Me.gbxCBId.Name = "gbxCBId"
        Me.gbxCBId.Size = New System.Drawing.Size(453, 41)
        Me.gbxCBId.TabIndex = 6
        Me.gbxCBId.TabStop = False
        Me.gbxCBId.Text = "D. Intermediate Trees (Subcanopy, Pole-Sized Trees)"
        '
        'gbxCBIc
        '
        Me.gbxCBIc.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCBIc.Enabled = False
        Me.gbxCBIc.Location = New System.Drawing.Point(0, 401)
        Me.gbxCBIc.Name = "gbxCBIc"
        Me.gbxCBIc.Size = New System.Drawing.Size(453, 40)
        Me.gbxCBIc.TabIndex = 5
        Me.gbxCBIc.TabStop = False
        Me.gbxCBIc.Text = "C. Tall Shrubs and Trees 3 to 16 Feet (1 to 5 Meters)"
        '
        'gbxCBIb
        '
        Me.gbxCBIb.Cursor = System.Windows.Forms.Cursors.Default
        Me.gbxCBIb.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCBIb.Enabled = False
        Me.gbxCBIb.Location = New System.Drawing.Point(0, 371)
        Me.gbxCBIb.Name = "gbxCBIb"
        Me.gbxCBIb.Size = New System.Drawing.Size(453, 30)
        Me.gbxCBIb.TabIndex = 4
        Me.gbxCBIb.TabStop = False
        Me.gbxCBIb.Text = "B. Herbs, Low Shrubs and Trees Less Than 3 Feet (1 Meter)"
        '
        'gbxCBIa
        '
        Me.gbxCBIa.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCBIa.Enabled = False
        Me.gbxCBIa.Location = New System.Drawing.Point(0, 333)
        Me.gbxCBIa.Name = "gbxCBIa"
        Me.gbxCBIa.Size = New System.Drawing.Size(453, 38)
        Me.gbxCBIa.TabIndex = 3
        Me.gbxCBIa.TabStop = False
        Me.gbxCBIa.Text = "A. Substrates"
        '
        'gbxCBIInfo
        '
        Me.gbxCBIInfo.Controls.Add(Me.pnlCBIInfo)
        Me.gbxCBIInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCBIInfo.Location = New System.Drawing.Point(0, 0)
        Me.gbxCBIInfo.Name = "gbxCBIInfo"
        Me.gbxCBIInfo.Size = New System.Drawing.Size(453, 333)
        Me.gbxCBIInfo.TabIndex = 2
        Me.gbxCBIInfo.TabStop = False
        Me.gbxCBIInfo.Text = "CBI Plot Info"
        '
        'pnlCBIInfo
        '
        Me.pnlCBIInfo.Controls.Add(Me.spltHorizontalCBISampMethAttr)
        Me.pnlCBIInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCBIInfo.Location = New System.Drawing.Point(3, 16)
        Me.pnlCBIInfo.Name = "pnlCBIInfo"
        Me.pnlCBIInfo.Size = New System.Drawing.Size(447, 314)
        Me.pnlCBIInfo.TabIndex = 0
        '
        'spltHorizontalCBISampMethAttr
        '
        Me.spltHorizontalCBISampMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorizontalCBISampMethAttr.Location = New System.Drawing.Point(0, 0)
        Me.spltHorizontalCBISampMethAttr.Name = "spltHorizontalCBISampMethAttr"
        Me.spltHorizontalCBISampMethAttr.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorizontalCBISampMethAttr.Panel1
        '
        Me.spltHorizontalCBISampMethAttr.Panel1.Controls.Add(Me.spltVertSampAttr)
        '
        'spltHorizontalCBISampMethAttr.Panel2
        '
        Me.spltHorizontalCBISampMethAttr.Panel2.Controls.Add(Me.spltVertCBIInfoMethAttr)
        Me.spltHorizontalCBISampMethAttr.Size = New System.Drawing.Size(447, 314)
        Me.spltHorizontalCBISampMethAttr.SplitterDistance = 75
        Me.spltHorizontalCBISampMethAttr.TabIndex = 0
        Me.spltHorizontalCBISampMethAttr.TabStop = False
        '
        'spltVertCBIInfoMethAttr
        '
        Me.spltVertCBIInfoMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltVertCBIInfoMethAttr.Location = New System.Drawing.Point(0, 0)
        Me.spltVertCBIInfoMethAttr.Name = "spltVertCBIInfoMethAttr"
        '
        'spltVertCBIInfoMethAttr.Panel1
        '
        Me.spltVertCBIInfoMethAttr.Panel1.Controls.Add(Me.pnlCBIInfoMethAttr1)
        '
        'spltVertCBIInfoMethAttr.Panel2
        '
        Me.spltVertCBIInfoMethAttr.Panel2.Controls.Add(Me.pnlCBIInfoMethAttr2)
        Me.spltVertCBIInfoMethAttr.Size = New System.Drawing.Size(447, 235)
        Me.spltVertCBIInfoMethAttr.SplitterDistance = 215
        Me.spltVertCBIInfoMethAttr.TabIndex = 0
        Me.spltVertCBIInfoMethAttr.TabStop = False
        '
        'pnlCBIInfoMethAttr1
        '
        Me.pnlCBIInfoMethAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCBIInfoMethAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlCBIInfoMethAttr1.Name = "pnlCBIInfoMethAttr1"
        Me.pnlCBIInfoMethAttr1.Size = New System.Drawing.Size(215, 235)
        Me.pnlCBIInfoMethAttr1.TabIndex = 0
        '
        'pnlCBIInfoMethAttr2
        '
        Me.pnlCBIInfoMethAttr2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCBIInfoMethAttr2.Location = New System.Drawing.Point(0, 0)
        Me.pnlCBIInfoMethAttr2.Name = "pnlCBIInfoMethAttr2"
        Me.pnlCBIInfoMethAttr2.Size = New System.Drawing.Size(228, 235)
        Me.pnlCBIInfoMethAttr2.TabIndex = 0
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
        'tbrDetail
        '
        Me.tbrDetail.Guid = New System.Guid("459f8d3d-edb6-47cc-b679-415b641bc576")
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.lblMainToolBarSeparator3, Me.btnClearMethod, Me.lblMainToolBarSeparator4, Me.mnbCsvImport, Me.lblMainToolBarSeparator5, Me.mnbCsvExport})
        Me.tbrDetail.Location = New System.Drawing.Point(0, 0)
        Me.tbrDetail.Name = "tbrDetail"
        Me.tbrDetail.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrDetail.Size = New System.Drawing.Size(453, 30)
        Me.tbrDetail.TabIndex = 0
        Me.tbrDetail.Text = ""
        '
        'mnbSave
        '
        Me.mnbSave.Text = "SAVE"
        '
        'mnbCancel
        '
        Me.mnbCancel.Text = "CANCEL"
        '
        'mnbDelete
        '
        Me.mnbDelete.Text = "DELETE"
        '
        'btnClearMethod
        '
        Me.btnClearMethod.Text = "DELETE VISIT"
        '
        'mnbCsvImport
        '
        Me.mnbCsvImport.Text = "IMPORT CSV"
        '
        'mnbCsvExport
        '
        Me.mnbCsvExport.Text = "EXPORT CSV"
        '
        'btnBeginCollection
        '
        Me.btnBeginCollection.AutoToggle = TD.SandBar.AutoToggleType.CheckBox
        Me.btnBeginCollection.Text = "BEGIN COLLECTION"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'pnlVisited
        '
        Me.pnlVisited.AutoScroll = True
        Me.pnlVisited.AutoSize = True
        Me.pnlVisited.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlVisited.Controls.Add(Me.chkVisited)
        Me.pnlVisited.Controls.Add(Me.lblVisited)
        Me.pnlVisited.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlVisited.Location = New System.Drawing.Point(0, 21)
        Me.pnlVisited.Name = "pnlVisited"
        Me.pnlVisited.Padding = New System.Windows.Forms.Padding(0, 5, 15, 5)
        Me.pnlVisited.Size = New System.Drawing.Size(453, 33)
        Me.pnlVisited.TabIndex = 0
        '
        'chkVisited
        '
        Me.chkVisited.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkVisited.AutoSize = True
        Me.chkVisited.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkVisited.Location = New System.Drawing.Point(100, 5)
        Me.chkVisited.Name = "chkVisited"
        Me.chkVisited.Size = New System.Drawing.Size(338, 23)
        Me.chkVisited.TabIndex = 1
        Me.chkVisited.Text = "No"
        Me.chkVisited.UseVisualStyleBackColor = True
        '
        'lblVisited
        '
        Me.lblVisited.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblVisited.Location = New System.Drawing.Point(0, 5)
        Me.lblVisited.Name = "lblVisited"
        Me.lblVisited.Size = New System.Drawing.Size(100, 23)
        Me.lblVisited.TabIndex = 0
        Me.lblVisited.Text = "Visited:"
        Me.lblVisited.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.spltVertSampAttr.Size = New System.Drawing.Size(447, 75)
        Me.spltVertSampAttr.SplitterDistance = 215
        Me.spltVertSampAttr.TabIndex = 0
        Me.spltVertSampAttr.TabStop = False
        '
        'pnlSampAttr
        '
        Me.pnlSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlSampAttr.Name = "pnlSampAttr"
        Me.pnlSampAttr.Size = New System.Drawing.Size(215, 75)
        Me.pnlSampAttr.TabIndex = 0
        '
        'pnlSampAttr1
        '
        Me.pnlSampAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSampAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlSampAttr1.Name = "pnlSampAttr1"
        Me.pnlSampAttr1.Size = New System.Drawing.Size(228, 75)
        Me.pnlSampAttr1.TabIndex = 0
        '
        'DataEntry_CBIProtocolEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(pnlCBIMethods)
        Me.Controls.Add(Me.pnlVisited)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_CBIProtocolEntryControl"
        Me.Size = New System.Drawing.Size(453, 642)
        pnlCBIMethods.ResumeLayout(False)
        Me.gbxCBIInfo.ResumeLayout(False)
        Me.pnlCBIInfo.ResumeLayout(False)
        Me.spltHorizontalCBISampMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorizontalCBISampMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorizontalCBISampMethAttr.ResumeLayout(False)
        Me.spltVertCBIInfoMethAttr.Panel1.ResumeLayout(False)
        Me.spltVertCBIInfoMethAttr.Panel2.ResumeLayout(False)
        Me.spltVertCBIInfoMethAttr.ResumeLayout(False)
        CType(Me._CBIaSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CBIbSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CBIcSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CBIdSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CBIeSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CBIfSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        CType(Me._CBIInfoSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._CBIInfoMethodBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltVertSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertSampAttr.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnbCsvImport As TD.SandBar.ButtonItem
    Friend WithEvents mnbCsvExport As TD.SandBar.ButtonItem
    Friend WithEvents gbxCBIf As System.Windows.Forms.GroupBox
    Friend WithEvents gbxCBIe As System.Windows.Forms.GroupBox
    Friend WithEvents gbxCBId As System.Windows.Forms.GroupBox
    Friend WithEvents gbxCBIc As System.Windows.Forms.GroupBox
    Friend WithEvents gbxCBIb As System.Windows.Forms.GroupBox
    Friend WithEvents gbxCBIa As System.Windows.Forms.GroupBox
    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator5 As TD.SandBar.LabelItem
    Protected WithEvents tbrDetail As TD.SandBar.ToolBar
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
    Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
    Friend WithEvents _CBIaSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents _CBIbSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _CBIcSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _CBIdSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _CBIeSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _CBIfSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents pnlVisited As System.Windows.Forms.Panel
    Friend WithEvents chkVisited As System.Windows.Forms.CheckBox
    Friend WithEvents lblVisited As System.Windows.Forms.Label
    Friend WithEvents _CBIInfoSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gbxCBIInfo As System.Windows.Forms.GroupBox
    Friend WithEvents pnlCBIInfo As System.Windows.Forms.Panel
    Friend WithEvents spltHorizontalCBISampMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertCBIInfoMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlCBIInfoMethAttr1 As System.Windows.Forms.Panel
    Friend WithEvents pnlCBIInfoMethAttr2 As System.Windows.Forms.Panel
    Friend WithEvents _CBIInfoMethodBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents spltVertSampAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlSampAttr1 As System.Windows.Forms.Panel

End Class
End Namespace
