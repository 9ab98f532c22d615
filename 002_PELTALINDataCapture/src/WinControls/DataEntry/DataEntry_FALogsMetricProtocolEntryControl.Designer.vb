Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_FALogsMetricProtocolEntryControl
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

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

    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
    Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
    Friend WithEvents mnbFuelConstants As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbFuelContstantsCWD_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents lblVisited As System.Windows.Forms.Label
    Friend WithEvents chkVisited As System.Windows.Forms.CheckBox
    Friend WithEvents pnlVisited As System.Windows.Forms.Panel
    Friend WithEvents gbxSurfaceFuelsVegetation As System.Windows.Forms.GroupBox
    Friend WithEvents spltHorizontalSampAttrMethAttr As System.Windows.Forms.SplitContainer

    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents _FALogsSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents pnlSurfaceFuelsVegMethAttr As System.Windows.Forms.Panel
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents spltVertSampAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlSampAttr1 As System.Windows.Forms.Panel
    Private WithEvents tbrDetail As TD.SandBar.ToolBar
    Friend WithEvents lblMainToolBarSeparator5 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator6 As TD.SandBar.LabelItem
    Friend WithEvents mnbCsvImport As TD.SandBar.ButtonItem
    Friend WithEvents mnbCsvExport As TD.SandBar.ButtonItem

    'The Windows Form Designer requires the following procedure
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblMainToolBarSeparator5 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator6 = New TD.SandBar.LabelItem()
        Me.mnbCsvImport = New TD.SandBar.ButtonItem()
        Me.mnbCsvExport = New TD.SandBar.ButtonItem()
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem()
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem()
        Me.tbrDetail = New TD.SandBar.ToolBar()
        Me.mnbSave = New TD.SandBar.ButtonItem()
        Me.mnbCancel = New TD.SandBar.ButtonItem()
        Me.btnBeginCollection = New TD.SandBar.ButtonItem()
        Me.mnbFuelConstants = New TD.SandBar.DropDownMenuItem()
        Me.mnbFuelContstantsCWD_Edit = New TD.SandBar.MenuButtonItem()
        Me.mnbDelete = New TD.SandBar.ButtonItem()
        Me.btnClearMethod = New TD.SandBar.ButtonItem()
        Me.lblVisited = New System.Windows.Forms.Label()
        Me.chkVisited = New PELTALIN.ClassLibrary.WinControls.CheckStateCheckBox ' Mono: its Checked setter raises no CheckStateChanged, which sets the caption
        Me.pnlVisited = New System.Windows.Forms.Panel()
        Me.gbxSurfaceFuelsVegetation = New System.Windows.Forms.GroupBox()
        Me.spltHorizontalSampAttrMethAttr = New System.Windows.Forms.SplitContainer()
        Me.spltVertSampAttr = New System.Windows.Forms.SplitContainer()
        Me.pnlSampAttr = New System.Windows.Forms.Panel()
        Me.pnlSampAttr1 = New System.Windows.Forms.Panel()
        Me.pnlSurfaceFuelsVegMethAttr = New System.Windows.Forms.Panel()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me._FALogsSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.pnlVisited.SuspendLayout()
        Me.gbxSurfaceFuelsVegetation.SuspendLayout()
        Me.spltHorizontalSampAttrMethAttr.Panel1.SuspendLayout()
        Me.spltHorizontalSampAttrMethAttr.Panel2.SuspendLayout()
        Me.spltHorizontalSampAttrMethAttr.SuspendLayout()
        Me.spltVertSampAttr.Panel1.SuspendLayout()
        Me.spltVertSampAttr.Panel2.SuspendLayout()
        Me.spltVertSampAttr.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._FALogsSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'lblMainToolBarSeparator6
        '
        Me.lblMainToolBarSeparator6.Text = "  | "
        '
        'tbrDetail
        '
        Me.tbrDetail.Guid = New System.Guid("459f8d3d-edb6-47cc-b679-415b641bc576")
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.lblMainToolBarSeparator2, Me.mnbFuelConstants, Me.lblMainToolBarSeparator3, Me.mnbDelete, Me.lblMainToolBarSeparator4, Me.btnClearMethod, Me.lblMainToolBarSeparator5, Me.mnbCsvImport, Me.lblMainToolBarSeparator6, Me.mnbCsvExport})
        Me.tbrDetail.Location = New System.Drawing.Point(0, 0)
        Me.tbrDetail.Name = "tbrDetail"
        Me.tbrDetail.Renderer = New TD.SandBar.WhidbeyRenderer()
        Me.tbrDetail.Size = New System.Drawing.Size(453, 21)
        Me.tbrDetail.TabIndex = 6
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
        Me.btnBeginCollection.AutoToggle = TD.SandBar.AutoToggleType.Button
        Me.btnBeginCollection.Text = "BEGIN COLLECTION"
        '
        'mnbFuelConstants
        '
        Me.mnbFuelConstants.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbFuelContstantsCWD_Edit})
        Me.mnbFuelConstants.Text = "FUEL CONSTANTS"
        '
        'mnbFuelContstantsCWD_Edit
        '
        Me.mnbFuelContstantsCWD_Edit.Text = "CWD CONSTANTS"
        '
        'mnbDelete
        '
        Me.mnbDelete.Text = "DELETE"
        '
        'btnClearMethod
        '
        Me.btnClearMethod.Text = "DELETE VISIT"
        '
        'lblVisited
        '
        Me.lblVisited.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblVisited.Location = New System.Drawing.Point(0, 5)
        Me.lblVisited.Name = "lblVisited"
        Me.lblVisited.Size = New System.Drawing.Size(100, 25)
        Me.lblVisited.TabIndex = 2
        Me.lblVisited.Text = "Visited:"
        Me.lblVisited.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkVisited
        '
        Me.chkVisited.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkVisited.AutoSize = True
        Me.chkVisited.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkVisited.Location = New System.Drawing.Point(100, 5)
        Me.chkVisited.Name = "chkVisited"
        Me.chkVisited.Size = New System.Drawing.Size(338, 25)
        Me.chkVisited.TabIndex = 0
        Me.chkVisited.Text = "No"
        Me.chkVisited.UseVisualStyleBackColor = True
        '
        'pnlVisited
        '
        Me.pnlVisited.Controls.Add(Me.chkVisited)
        Me.pnlVisited.Controls.Add(Me.lblVisited)
        Me.pnlVisited.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlVisited.Location = New System.Drawing.Point(0, 21)
        Me.pnlVisited.Name = "pnlVisited"
        Me.pnlVisited.Padding = New System.Windows.Forms.Padding(0, 5, 15, 5)
        Me.pnlVisited.Size = New System.Drawing.Size(453, 35)
        Me.pnlVisited.TabIndex = 7
        '
        'gbxSurfaceFuelsVegetation
        '
        Me.gbxSurfaceFuelsVegetation.Controls.Add(Me.spltHorizontalSampAttrMethAttr)
        Me.gbxSurfaceFuelsVegetation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxSurfaceFuelsVegetation.Location = New System.Drawing.Point(0, 56)
        Me.gbxSurfaceFuelsVegetation.Name = "gbxSurfaceFuelsVegetation"
        Me.gbxSurfaceFuelsVegetation.Size = New System.Drawing.Size(453, 413)
        Me.gbxSurfaceFuelsVegetation.TabIndex = 8
        Me.gbxSurfaceFuelsVegetation.TabStop = False
        Me.gbxSurfaceFuelsVegetation.Text = "Logs - Fixed-Area"
        '
        'spltHorizontalSampAttrMethAttr
        '
        Me.spltHorizontalSampAttrMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltHorizontalSampAttrMethAttr.Location = New System.Drawing.Point(3, 16)
        Me.spltHorizontalSampAttrMethAttr.Name = "spltHorizontalSampAttrMethAttr"
        Me.spltHorizontalSampAttrMethAttr.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltHorizontalSampAttrMethAttr.Panel1
        '
        Me.spltHorizontalSampAttrMethAttr.Panel1.Controls.Add(Me.spltVertSampAttr)
        '
        'spltHorizontalSampAttrMethAttr.Panel2
        '
        Me.spltHorizontalSampAttrMethAttr.Panel2.Controls.Add(Me.pnlSurfaceFuelsVegMethAttr)
        Me.spltHorizontalSampAttrMethAttr.Size = New System.Drawing.Size(447, 394)
        Me.spltHorizontalSampAttrMethAttr.SplitterDistance = 60
        Me.spltHorizontalSampAttrMethAttr.TabIndex = 0
        Me.spltHorizontalSampAttrMethAttr.TabStop = False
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
        Me.spltVertSampAttr.Size = New System.Drawing.Size(447, 60)
        Me.spltVertSampAttr.SplitterDistance = 218
        Me.spltVertSampAttr.TabIndex = 0
        Me.spltVertSampAttr.TabStop = False
        '
        'pnlSampAttr
        '
        Me.pnlSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlSampAttr.Name = "pnlSampAttr"
        Me.pnlSampAttr.Size = New System.Drawing.Size(218, 60)
        Me.pnlSampAttr.TabIndex = 0
        '
        'pnlSampAttr1
        '
        Me.pnlSampAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSampAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlSampAttr1.Name = "pnlSampAttr1"
        Me.pnlSampAttr1.Size = New System.Drawing.Size(225, 60)
        Me.pnlSampAttr1.TabIndex = 0
        '
        'pnlSurfaceFuelsVegMethAttr
        '
        Me.pnlSurfaceFuelsVegMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSurfaceFuelsVegMethAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlSurfaceFuelsVegMethAttr.Name = "pnlSurfaceFuelsVegMethAttr"
        Me.pnlSurfaceFuelsVegMethAttr.Size = New System.Drawing.Size(447, 330)
        Me.pnlSurfaceFuelsVegMethAttr.TabIndex = 0
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'DataEntry_FALogsMetricProtocolEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbxSurfaceFuelsVegetation)
        Me.Controls.Add(Me.pnlVisited)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_FALogsMetricProtocolEntryControl"
        Me.Size = New System.Drawing.Size(453, 469)
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        Me.gbxSurfaceFuelsVegetation.ResumeLayout(False)
        Me.spltHorizontalSampAttrMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorizontalSampAttrMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorizontalSampAttrMethAttr.ResumeLayout(False)
        Me.spltVertSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertSampAttr.ResumeLayout(False)
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._FALogsSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
