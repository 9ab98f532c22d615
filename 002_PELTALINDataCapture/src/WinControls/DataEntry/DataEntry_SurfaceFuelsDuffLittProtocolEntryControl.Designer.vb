Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_SurfaceFuelsDuffLittProtocolEntryControl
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
        Me.gbxDuffLitt = New System.Windows.Forms.GroupBox()
        Me.spltHorzDuffLittSampMethAttr = New System.Windows.Forms.SplitContainer()
        Me.spltVertDuffLittSampAttr = New System.Windows.Forms.SplitContainer()
        Me.pnlDuffLittSampAttr = New System.Windows.Forms.Panel()
        Me.pnlDuffLittSampAttr1 = New System.Windows.Forms.Panel()
        Me.pnlDuffLitt = New System.Windows.Forms.Panel()
        Me._DuffLittSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.pnlMacroPlotSize = New System.Windows.Forms.Panel()
        Me.chkVisited = New PELTALIN.ClassLibrary.WinControls.CheckStateCheckBox ' Mono: its Checked setter raises no CheckStateChanged, which sets the caption
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator5 = New TD.SandBar.LabelItem()
        Me.mnbCsvImport = New TD.SandBar.ButtonItem()
        Me.mnbCsvExport = New TD.SandBar.ButtonItem()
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
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.splitHorizontalFine = New System.Windows.Forms.SplitContainer()
        Me.pnlSampleAttributes = New System.Windows.Forms.Panel()
        spltVerticalDuffLittCWD = New System.Windows.Forms.SplitContainer()
        spltVerticalDuffLittCWD.Panel2.SuspendLayout()
        spltVerticalDuffLittCWD.SuspendLayout()
        Me.gbxDuffLitt.SuspendLayout()
        Me.spltHorzDuffLittSampMethAttr.Panel1.SuspendLayout()
        Me.spltHorzDuffLittSampMethAttr.Panel2.SuspendLayout()
        Me.spltHorzDuffLittSampMethAttr.SuspendLayout()
        Me.spltVertDuffLittSampAttr.Panel1.SuspendLayout()
        Me.spltVertDuffLittSampAttr.Panel2.SuspendLayout()
        Me.spltVertDuffLittSampAttr.SuspendLayout()
        CType(Me._DuffLittSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVisited.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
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
        spltVerticalDuffLittCWD.Panel1Collapsed = True
        '
        'spltVerticalDuffLittCWD.Panel2
        '
        spltVerticalDuffLittCWD.Panel2.Controls.Add(Me.gbxDuffLitt)
        spltVerticalDuffLittCWD.Size = New System.Drawing.Size(453, 413)
        spltVerticalDuffLittCWD.SplitterDistance = 226
        spltVerticalDuffLittCWD.TabIndex = 0
        spltVerticalDuffLittCWD.TabStop = False
        '
        'gbxDuffLitt
        '
        Me.gbxDuffLitt.Controls.Add(Me.spltHorzDuffLittSampMethAttr)
        Me.gbxDuffLitt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxDuffLitt.Location = New System.Drawing.Point(0, 0)
        Me.gbxDuffLitt.Name = "gbxDuffLitt"
        Me.gbxDuffLitt.Size = New System.Drawing.Size(453, 413)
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
        Me.spltHorzDuffLittSampMethAttr.Size = New System.Drawing.Size(447, 394)
        Me.spltHorzDuffLittSampMethAttr.SplitterDistance = 88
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
        Me.spltVertDuffLittSampAttr.Size = New System.Drawing.Size(447, 88)
        Me.spltVertDuffLittSampAttr.SplitterDistance = 218
        Me.spltVertDuffLittSampAttr.TabIndex = 0
        Me.spltVertDuffLittSampAttr.TabStop = False
        '
        'pnlDuffLittSampAttr
        '
        Me.pnlDuffLittSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDuffLittSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlDuffLittSampAttr.Name = "pnlDuffLittSampAttr"
        Me.pnlDuffLittSampAttr.Size = New System.Drawing.Size(218, 88)
        Me.pnlDuffLittSampAttr.TabIndex = 0
        '
        'pnlDuffLittSampAttr1
        '
        Me.pnlDuffLittSampAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDuffLittSampAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlDuffLittSampAttr1.Name = "pnlDuffLittSampAttr1"
        Me.pnlDuffLittSampAttr1.Size = New System.Drawing.Size(225, 88)
        Me.pnlDuffLittSampAttr1.TabIndex = 0
        '
        'pnlDuffLitt
        '
        Me.pnlDuffLitt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDuffLitt.Location = New System.Drawing.Point(0, 0)
        Me.pnlDuffLitt.Name = "pnlDuffLitt"
        Me.pnlDuffLitt.Size = New System.Drawing.Size(447, 302)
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
        'lblMainToolBarSeparator5
        '
        Me.lblMainToolBarSeparator5.Text = "  | "
        '
        'mnbCsvImport
        '
        Me.mnbCsvImport.Text = "IMPORT CSV"
        '
        'mnbCsvExport
        '
        Me.mnbCsvExport.Text = "EXPORT CSV"
        '
        'mnbDelete
        '
        Me.mnbDelete.Enabled = False
        Me.mnbDelete.Text = "DELETE"
        Me.mnbDelete.Visible = False
        '
        'btnBeginCollection
        '
        Me.btnBeginCollection.AutoToggle = CType(2, TD.SandBar.AutoToggleType)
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
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.lblMainToolBarSeparator2, Me.mnbFuelConstants, Me.mnbDelete, Me.lblMainToolBarSeparator3, Me.btnClearMethod, Me.lblMainToolBarSeparator4, Me.mnbCsvImport, Me.lblMainToolBarSeparator5, Me.mnbCsvExport})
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
        Me.splitHorizontalFine.Panel1Collapsed = True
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
        'DataEntry_SurfaceFuelsDuffLittProtocolEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitHorizontalFine)
        Me.Controls.Add(Me.pnlSampleAttributes)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_SurfaceFuelsDuffLittProtocolEntryControl"
        Me.Size = New System.Drawing.Size(453, 469)
        spltVerticalDuffLittCWD.Panel2.ResumeLayout(False)
        spltVerticalDuffLittCWD.ResumeLayout(False)
        Me.gbxDuffLitt.ResumeLayout(False)
        Me.spltHorzDuffLittSampMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorzDuffLittSampMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorzDuffLittSampMethAttr.ResumeLayout(False)
        Me.spltVertDuffLittSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertDuffLittSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertDuffLittSampAttr.ResumeLayout(False)
        CType(Me._DuffLittSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitHorizontalFine.Panel2.ResumeLayout(False)
        Me.splitHorizontalFine.ResumeLayout(False)
        Me.pnlSampleAttributes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxDuffLitt As System.Windows.Forms.GroupBox
    Friend WithEvents _DuffLittSampleBindingSource As System.Windows.Forms.BindingSource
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
    Friend WithEvents splitHorizontalFine As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSampleAttributes As System.Windows.Forms.Panel
    Friend WithEvents mnbFuelConstants As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbFuelConstantsFWD_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbFuelContstantsCWD_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbFuelConstantsDL_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents spltHorzDuffLittSampMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertDuffLittSampAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlDuffLittSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlDuffLittSampAttr1 As System.Windows.Forms.Panel
    Friend WithEvents pnlDuffLitt As System.Windows.Forms.Panel

End Class
End Namespace
