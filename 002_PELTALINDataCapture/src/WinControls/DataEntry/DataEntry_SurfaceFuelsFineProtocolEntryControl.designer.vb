Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_SurfaceFuelsFineProtocolEntryControl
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
        Me._FineSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.pnlMacroPlotSize = New System.Windows.Forms.Panel
        Me.chkVisited = New PELTALIN.ClassLibrary.WinControls.CheckStateCheckBox ' Mono: its Checked setter raises no CheckStateChanged, which sets the caption
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator5 = New TD.SandBar.LabelItem
        Me.mnbCsvImport = New TD.SandBar.ButtonItem
        Me.mnbCsvExport = New TD.SandBar.ButtonItem
        Me.mnbDelete = New TD.SandBar.ButtonItem
        Me.btnBeginCollection = New TD.SandBar.ButtonItem
        Me.lblVisited = New System.Windows.Forms.Label
        Me.mnbCancel = New TD.SandBar.ButtonItem
        Me.pnlVisited = New System.Windows.Forms.Panel
        Me.tbrDetail = New TD.SandBar.ToolBar
        Me.mnbSave = New TD.SandBar.ButtonItem
        Me.btnClearMethod = New TD.SandBar.ButtonItem
        Me.mnbFuelConstants = New TD.SandBar.DropDownMenuItem
        Me.mnbFuelConstantsFWD_Edit = New TD.SandBar.MenuButtonItem
        Me.mnbFuelContstantsCWD_Edit = New TD.SandBar.MenuButtonItem
        Me.mnbFuelConstantsDL_Edit = New TD.SandBar.MenuButtonItem
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pnlSampleAttributes = New System.Windows.Forms.Panel
        Me.gbxFine = New System.Windows.Forms.GroupBox
        Me.spltHorizFWDSampMethAttr = New System.Windows.Forms.SplitContainer
        Me.spltVertFWDSampleAttr = New System.Windows.Forms.SplitContainer
        Me.pnlFWD_SampleAttr = New System.Windows.Forms.Panel
        Me.pnlFWD_SampleAttr1 = New System.Windows.Forms.Panel
        Me.pnlFine = New System.Windows.Forms.Panel
        Me.splitHorizontalFine = New System.Windows.Forms.SplitContainer
        CType(Me._FineSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVisited.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSampleAttributes.SuspendLayout()
        Me.gbxFine.SuspendLayout()
        Me.spltHorizFWDSampMethAttr.Panel1.SuspendLayout()
        Me.spltHorizFWDSampMethAttr.Panel2.SuspendLayout()
        Me.spltHorizFWDSampMethAttr.SuspendLayout()
        Me.spltVertFWDSampleAttr.Panel1.SuspendLayout()
        Me.spltVertFWDSampleAttr.Panel2.SuspendLayout()
        Me.spltVertFWDSampleAttr.SuspendLayout()
        Me.splitHorizontalFine.Panel1.SuspendLayout()
        Me.splitHorizontalFine.SuspendLayout()
        Me.SuspendLayout()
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
        'mnbDelete
        '
        Me.mnbDelete.Enabled = False
        Me.mnbDelete.Text = "DELETE"
        Me.mnbDelete.Visible = False
        '
        'btnBeginCollection
        '
        Me.btnBeginCollection.AutoToggle = TD.SandBar.AutoToggleType.[Check]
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
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.lblMainToolBarSeparator2, Me.mnbFuelConstants, Me.mnbDelete, Me.lblMainToolBarSeparator3, Me.btnClearMethod, Me.lblMainToolBarSeparator4, Me.mnbCsvImport, Me.lblMainToolBarSeparator5, Me.mnbCsvExport})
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
        Me.pnlSampleAttributes.TabIndex = 6
        '
        'gbxFine
        '
        Me.gbxFine.Controls.Add(Me.spltHorizFWDSampMethAttr)
        Me.gbxFine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxFine.Location = New System.Drawing.Point(0, 0)
        Me.gbxFine.Name = "gbxFine"
        Me.gbxFine.Size = New System.Drawing.Size(453, 413)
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
        Me.spltHorizFWDSampMethAttr.Size = New System.Drawing.Size(447, 394)
        Me.spltHorizFWDSampMethAttr.SplitterDistance = 117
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
        Me.spltVertFWDSampleAttr.Size = New System.Drawing.Size(447, 117)
        Me.spltVertFWDSampleAttr.SplitterDistance = 220
        Me.spltVertFWDSampleAttr.TabIndex = 0
        Me.spltVertFWDSampleAttr.TabStop = False
        '
        'pnlFWD_SampleAttr
        '
        Me.pnlFWD_SampleAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFWD_SampleAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlFWD_SampleAttr.Name = "pnlFWD_SampleAttr"
        Me.pnlFWD_SampleAttr.Size = New System.Drawing.Size(220, 117)
        Me.pnlFWD_SampleAttr.TabIndex = 0
        '
        'pnlFWD_SampleAttr1
        '
        Me.pnlFWD_SampleAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFWD_SampleAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlFWD_SampleAttr1.Name = "pnlFWD_SampleAttr1"
        Me.pnlFWD_SampleAttr1.Size = New System.Drawing.Size(223, 117)
        Me.pnlFWD_SampleAttr1.TabIndex = 0
        '
        'pnlFine
        '
        Me.pnlFine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFine.Location = New System.Drawing.Point(0, 0)
        Me.pnlFine.Name = "pnlFine"
        Me.pnlFine.Size = New System.Drawing.Size(447, 273)
        Me.pnlFine.TabIndex = 0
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
        Me.splitHorizontalFine.Panel2Collapsed = True
        Me.splitHorizontalFine.Panel2MinSize = 50
        Me.splitHorizontalFine.Size = New System.Drawing.Size(453, 413)
        Me.splitHorizontalFine.SplitterDistance = 358
        Me.splitHorizontalFine.TabIndex = 7
        Me.splitHorizontalFine.TabStop = False
        '
        'DataEntry_SurfaceFuelsFineProtocolEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitHorizontalFine)
        Me.Controls.Add(Me.pnlSampleAttributes)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_SurfaceFuelsFineProtocolEntryControl"
        Me.Size = New System.Drawing.Size(453, 469)
        CType(Me._FineSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSampleAttributes.ResumeLayout(False)
        Me.gbxFine.ResumeLayout(False)
        Me.spltHorizFWDSampMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorizFWDSampMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorizFWDSampMethAttr.ResumeLayout(False)
        Me.spltVertFWDSampleAttr.Panel1.ResumeLayout(False)
        Me.spltVertFWDSampleAttr.Panel2.ResumeLayout(False)
        Me.spltVertFWDSampleAttr.ResumeLayout(False)
        Me.splitHorizontalFine.Panel1.ResumeLayout(False)
        Me.splitHorizontalFine.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _FineSampleBindingSource As System.Windows.Forms.BindingSource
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
    Friend WithEvents lblMainToolBarSeparator5 As TD.SandBar.LabelItem
    Friend WithEvents mnbCsvImport As TD.SandBar.ButtonItem
    Friend WithEvents mnbCsvExport As TD.SandBar.ButtonItem
    Protected WithEvents tbrDetail As TD.SandBar.ToolBar
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents pnlSampleAttributes As System.Windows.Forms.Panel
    Friend WithEvents mnbFuelConstants As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbFuelConstantsFWD_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbFuelContstantsCWD_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbFuelConstantsDL_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents splitHorizontalFine As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxFine As System.Windows.Forms.GroupBox
    Friend WithEvents spltHorizFWDSampMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertFWDSampleAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlFWD_SampleAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlFWD_SampleAttr1 As System.Windows.Forms.Panel
    Friend WithEvents pnlFine As System.Windows.Forms.Panel

End Class
End Namespace
