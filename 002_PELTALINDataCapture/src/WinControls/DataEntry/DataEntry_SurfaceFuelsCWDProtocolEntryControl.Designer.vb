Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_SurfaceFuelsCWDProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    'Component overrides dispose to clean up the component list.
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

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer/  Code modifications could cause problems with the Component Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim spltVerticalDuffLittCWD As System.Windows.Forms.SplitContainer
        Me.gbxCWD = New System.Windows.Forms.GroupBox
        Me.spltHorzCWDSampMethAttr = New System.Windows.Forms.SplitContainer
        Me.spltVertCWDSampAttr = New System.Windows.Forms.SplitContainer
        Me.pnlCWDNumTran = New System.Windows.Forms.Panel
        Me.pnlCWDTranLen = New System.Windows.Forms.Panel
        Me.pnl1000Hr = New System.Windows.Forms.Panel
        Me._1000HrSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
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
        Me.splitHorizontalFine = New System.Windows.Forms.SplitContainer
        Me.pnlSampleAttributes = New System.Windows.Forms.Panel
        spltVerticalDuffLittCWD = New System.Windows.Forms.SplitContainer
        spltVerticalDuffLittCWD.Panel1.SuspendLayout()
        spltVerticalDuffLittCWD.SuspendLayout()
        Me.gbxCWD.SuspendLayout()
        Me.spltHorzCWDSampMethAttr.Panel1.SuspendLayout()
        Me.spltHorzCWDSampMethAttr.Panel2.SuspendLayout()
        Me.spltHorzCWDSampMethAttr.SuspendLayout()
        Me.spltVertCWDSampAttr.Panel1.SuspendLayout()
        Me.spltVertCWDSampAttr.Panel2.SuspendLayout()
        Me.spltVertCWDSampAttr.SuspendLayout()
        CType(Me._1000HrSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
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
        '
        'spltVerticalDuffLittCWD.Panel1
        '
        spltVerticalDuffLittCWD.Panel1.Controls.Add(Me.gbxCWD)
        spltVerticalDuffLittCWD.Panel2Collapsed = True
        spltVerticalDuffLittCWD.Size = New System.Drawing.Size(453, 413)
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
        Me.gbxCWD.Size = New System.Drawing.Size(453, 413)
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
        Me.spltHorzCWDSampMethAttr.Size = New System.Drawing.Size(447, 394)
        Me.spltHorzCWDSampMethAttr.SplitterDistance = 111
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
        Me.spltVertCWDSampAttr.Size = New System.Drawing.Size(447, 111)
        Me.spltVertCWDSampAttr.SplitterDistance = 235
        Me.spltVertCWDSampAttr.TabIndex = 0
        Me.spltVertCWDSampAttr.TabStop = False
        '
        'pnlCWDNumTran
        '
        Me.pnlCWDNumTran.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCWDNumTran.Location = New System.Drawing.Point(0, 0)
        Me.pnlCWDNumTran.Name = "pnlCWDNumTran"
        Me.pnlCWDNumTran.Size = New System.Drawing.Size(235, 111)
        Me.pnlCWDNumTran.TabIndex = 0
        '
        'pnlCWDTranLen
        '
        Me.pnlCWDTranLen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCWDTranLen.Location = New System.Drawing.Point(0, 0)
        Me.pnlCWDTranLen.Name = "pnlCWDTranLen"
        Me.pnlCWDTranLen.Size = New System.Drawing.Size(208, 111)
        Me.pnlCWDTranLen.TabIndex = 0
        '
        'pnl1000Hr
        '
        Me.pnl1000Hr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl1000Hr.Location = New System.Drawing.Point(0, 0)
        Me.pnl1000Hr.Name = "pnl1000Hr"
        Me.pnl1000Hr.Size = New System.Drawing.Size(447, 279)
        Me.pnl1000Hr.TabIndex = 0
        '
        '_1000HrSampleBindingSource
        '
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
        'mnbDelete
        '
        Me.mnbDelete.Enabled = False
        Me.mnbDelete.Text = "DELETE"
        Me.mnbDelete.Visible = False
        '
        'btnBeginCollection
        '
        Me.btnBeginCollection.AutoToggle = TD.SandBar.AutoToggleType.CheckOnClick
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
        'splitHorizontalFine
        '
        Me.splitHorizontalFine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitHorizontalFine.Location = New System.Drawing.Point(0, 56)
        Me.splitHorizontalFine.Name = "splitHorizontalFine"
        Me.splitHorizontalFine.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitHorizontalFine.Panel1
        '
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
        'DataEntry_SurfaceFuelsCWDProtocolEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitHorizontalFine)
        Me.Controls.Add(Me.pnlSampleAttributes)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_SurfaceFuelsCWDProtocolEntryControl"
        Me.Size = New System.Drawing.Size(453, 469)
        spltVerticalDuffLittCWD.Panel1.ResumeLayout(False)
        spltVerticalDuffLittCWD.ResumeLayout(False)
        Me.gbxCWD.ResumeLayout(False)
        Me.spltHorzCWDSampMethAttr.Panel1.ResumeLayout(False)
        Me.spltHorzCWDSampMethAttr.Panel2.ResumeLayout(False)
        Me.spltHorzCWDSampMethAttr.ResumeLayout(False)
        Me.spltVertCWDSampAttr.Panel1.ResumeLayout(False)
        Me.spltVertCWDSampAttr.Panel2.ResumeLayout(False)
        Me.spltVertCWDSampAttr.ResumeLayout(False)
        CType(Me._1000HrSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitHorizontalFine.Panel2.ResumeLayout(False)
        Me.splitHorizontalFine.ResumeLayout(False)
        Me.pnlSampleAttributes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxCWD As System.Windows.Forms.GroupBox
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
    Friend WithEvents spltHorzCWDSampMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertCWDSampAttr As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' The panel in which the CWD Number of Transects box is contained.
    ''' </summary>
    Friend WithEvents pnlCWDNumTran As System.Windows.Forms.Panel
    ''' <summary>
    ''' The panel in which the CWD Transect Length box is contained.
    ''' </summary>
    Friend WithEvents pnlCWDTranLen As System.Windows.Forms.Panel
    ''' <summary>
    ''' The panel which contains the coarse wood debris
    ''' </summary>
    Friend WithEvents pnl1000Hr As System.Windows.Forms.Panel
End Class
End Namespace
