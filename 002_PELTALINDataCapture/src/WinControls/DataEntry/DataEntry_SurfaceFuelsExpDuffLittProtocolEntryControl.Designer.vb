Imports PELTALIN.DataCapture.WinControls.DataEntry
Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_SurfaceFuelsExpDuffLittProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    'Form overrides dispose to clean up the component list.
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
        Me.chkVisited = New PELTALIN.ClassLibrary.WinControls.CheckStateCheckBox ' Mono: its Checked setter raises no CheckStateChanged, which sets the caption
        Me.gbxSurfaceFuelsExpDuffLitt = New System.Windows.Forms.GroupBox
        Me.spltHorizontalSampAttrMethAttr = New System.Windows.Forms.SplitContainer
        Me.spltVertSampAttr = New System.Windows.Forms.SplitContainer
        Me.pnlSampAttr = New System.Windows.Forms.Panel
        Me.pnlSampAttr1 = New System.Windows.Forms.Panel
        Me.pnlSurfaceFuelsExpDuffLittMethAttr = New System.Windows.Forms.Panel
        Me.pnlVisited = New System.Windows.Forms.Panel
        Me.lblVisited = New System.Windows.Forms.Label
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me._SurfaceFuelsExpDuffLittSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator5 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator6 = New TD.SandBar.LabelItem
        Me.mnbSave = New TD.SandBar.ButtonItem
        Me.mnbCancel = New TD.SandBar.ButtonItem
        Me.tbrDetail = New TD.SandBar.ToolBar
        Me.mnbDelete = New TD.SandBar.ButtonItem
        Me.mnbCsvImport = New TD.SandBar.ButtonItem
        Me.mnbCsvExport = New TD.SandBar.ButtonItem
        Me.btnClearMethod = New TD.SandBar.ButtonItem
        Me.btnBeginCollection = New TD.SandBar.ButtonItem
        Me.mnbFuelConstants = New TD.SandBar.DropDownMenuItem
        Me.mnbFuelConstantsExpDL_Edit = New TD.SandBar.MenuButtonItem
        Me.gbxSurfaceFuelsExpDuffLitt.SuspendLayout()
        Me.spltHorizontalSampAttrMethAttr.Panel1.SuspendLayout()
        Me.spltHorizontalSampAttrMethAttr.Panel2.SuspendLayout()
        Me.spltHorizontalSampAttrMethAttr.SuspendLayout()
        Me.spltVertSampAttr.Panel1.SuspendLayout()
        Me.spltVertSampAttr.Panel2.SuspendLayout()
        Me.spltVertSampAttr.SuspendLayout()
        Me.pnlVisited.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._SurfaceFuelsExpDuffLittSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkVisited
        '
        Me.chkVisited.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkVisited.AutoSize = True
        Me.chkVisited.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkVisited.Location = New System.Drawing.Point(100, 5)
        Me.chkVisited.Name = "chkVisited"
        Me.chkVisited.Size = New System.Drawing.Size(338, 23)
        Me.chkVisited.TabIndex = 0
        Me.chkVisited.Text = "No"
        Me.chkVisited.UseVisualStyleBackColor = True
        '
        'gbxSurfaceFuelsExpDuffLitt
        '
        Me.gbxSurfaceFuelsExpDuffLitt.Controls.Add(Me.spltHorizontalSampAttrMethAttr)
        Me.gbxSurfaceFuelsExpDuffLitt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxSurfaceFuelsExpDuffLitt.Location = New System.Drawing.Point(0, 54)
        Me.gbxSurfaceFuelsExpDuffLitt.Name = "gbxSurfaceFuelsExpDuffLitt"
        Me.gbxSurfaceFuelsExpDuffLitt.Size = New System.Drawing.Size(453, 415)
        Me.gbxSurfaceFuelsExpDuffLitt.TabIndex = 11
        Me.gbxSurfaceFuelsExpDuffLitt.TabStop = False
        Me.gbxSurfaceFuelsExpDuffLitt.Text = "Surface Fuels - Expanded Duff and Litter"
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
        Me.spltHorizontalSampAttrMethAttr.Panel2.Controls.Add(Me.pnlSurfaceFuelsExpDuffLittMethAttr)
        Me.spltHorizontalSampAttrMethAttr.Size = New System.Drawing.Size(447, 396)
        Me.spltHorizontalSampAttrMethAttr.SplitterDistance = 35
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
        Me.spltVertSampAttr.Size = New System.Drawing.Size(447, 35)
        Me.spltVertSampAttr.SplitterDistance = 218
        Me.spltVertSampAttr.TabIndex = 0
        Me.spltVertSampAttr.TabStop = False
        '
        'pnlSampAttr
        '
        Me.pnlSampAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSampAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlSampAttr.Name = "pnlSampAttr"
        Me.pnlSampAttr.Size = New System.Drawing.Size(218, 35)
        Me.pnlSampAttr.TabIndex = 0
        '
        'pnlSampAttr1
        '
        Me.pnlSampAttr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSampAttr1.Location = New System.Drawing.Point(0, 0)
        Me.pnlSampAttr1.Name = "pnlSampAttr1"
        Me.pnlSampAttr1.Size = New System.Drawing.Size(225, 35)
        Me.pnlSampAttr1.TabIndex = 0
        '
        'pnlSurfaceFuelsExpDuffLittMethAttr
        '
        Me.pnlSurfaceFuelsExpDuffLittMethAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSurfaceFuelsExpDuffLittMethAttr.Location = New System.Drawing.Point(0, 0)
        Me.pnlSurfaceFuelsExpDuffLittMethAttr.Name = "pnlSurfaceFuelsExpDuffLittMethAttr"
        Me.pnlSurfaceFuelsExpDuffLittMethAttr.Size = New System.Drawing.Size(447, 357)
        Me.pnlSurfaceFuelsExpDuffLittMethAttr.TabIndex = 0
        '
        'pnlVisited
        '
        Me.pnlVisited.Controls.Add(Me.chkVisited)
        Me.pnlVisited.Controls.Add(Me.lblVisited)
        Me.pnlVisited.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlVisited.Location = New System.Drawing.Point(0, 21)
        Me.pnlVisited.Name = "pnlVisited"
        Me.pnlVisited.Padding = New System.Windows.Forms.Padding(0, 5, 15, 5)
        Me.pnlVisited.Size = New System.Drawing.Size(453, 33)
        Me.pnlVisited.TabIndex = 10
        '
        'lblVisited
        '
        Me.lblVisited.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblVisited.Location = New System.Drawing.Point(0, 5)
        Me.lblVisited.Name = "lblVisited"
        Me.lblVisited.Size = New System.Drawing.Size(100, 23)
        Me.lblVisited.TabIndex = 2
        Me.lblVisited.Text = "Visited:"
        Me.lblVisited.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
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
        'mnbSave
        '
        Me.mnbSave.Text = "SAVE"
        '
        'mnbCancel
        '
        Me.mnbCancel.Text = "CANCEL"
        '
        'tbrDetail
        '
        Me.tbrDetail.Guid = New System.Guid("459f8d3d-edb6-47cc-b679-415b641bc576")
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.lblMainToolBarSeparator2, Me.mnbFuelConstants, Me.lblMainToolBarSeparator3, Me.mnbDelete, Me.lblMainToolBarSeparator4, Me.btnClearMethod, Me.lblMainToolBarSeparator5, Me.mnbCsvImport, Me.lblMainToolBarSeparator6, Me.mnbCsvExport})
        Me.tbrDetail.Location = New System.Drawing.Point(0, 0)
        Me.tbrDetail.Name = "tbrDetail"
        Me.tbrDetail.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrDetail.Size = New System.Drawing.Size(453, 30)
        Me.tbrDetail.TabIndex = 9
        Me.tbrDetail.Text = ""
        '
        'mnbDelete
        '
        Me.mnbDelete.Text = "DELETE"
        '
        'mnbCsvImport
        '
        Me.mnbCsvImport.Text = "IMPORT CSV"
        '
        'mnbCsvExport
        '
        Me.mnbCsvExport.Text = "EXPORT CSV"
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
        'mnbFuelConstants
        '
        Me.mnbFuelConstants.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbFuelConstantsExpDL_Edit})
        Me.mnbFuelConstants.Text = "FUEL CONSTANTS"
        '
        'mnbFuelConstantsExpDL_Edit
        '
        Me.mnbFuelConstantsExpDL_Edit.AutoToggle = TD.SandBar.AutoToggleType.None
        Me.mnbFuelConstantsExpDL_Edit.Text = "ALASKA DL CONSTANTS"
        '
        'DataEntry_SurfaceFuelsExpDuffLittProtocolEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbxSurfaceFuelsExpDuffLitt)
        Me.Controls.Add(Me.pnlVisited)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_SurfaceFuelsExpDuffLittProtocolEntryControl"
        Me.Size = New System.Drawing.Size(453, 469)
        Me.gbxSurfaceFuelsExpDuffLitt.ResumeLayout(False)
        Me.spltHorizontalSampAttrMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorizontalSampAttrMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorizontalSampAttrMethAttr.ResumeLayout(False)
        Me.spltVertSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertSampAttr.ResumeLayout(False)
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._SurfaceFuelsExpDuffLittSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents chkVisited As System.Windows.Forms.CheckBox
    Friend WithEvents gbxSurfaceFuelsExpDuffLitt As System.Windows.Forms.GroupBox
    Friend WithEvents spltHorizontalSampAttrMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSurfaceFuelsExpDuffLittMethAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlVisited As System.Windows.Forms.Panel
    Friend WithEvents lblVisited As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator5 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator6 As TD.SandBar.LabelItem

    Protected WithEvents tbrDetail As TD.SandBar.ToolBar
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
    Friend WithEvents mnbCsvImport As TD.SandBar.ButtonItem
    Friend WithEvents mnbCsvExport As TD.SandBar.ButtonItem
    Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
    Friend WithEvents mnbFuelConstants As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbFuelConstantsExpDL_Edit As TD.SandBar.MenuButtonItem
    Friend WithEvents _SurfaceFuelsExpDuffLittSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents spltVertSampAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlSampAttr1 As System.Windows.Forms.Panel

End Class
End Namespace
