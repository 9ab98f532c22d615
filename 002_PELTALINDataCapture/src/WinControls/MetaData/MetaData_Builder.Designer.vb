Namespace WinControls.MetaData
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MetaData_Builder
    Inherits PELTALIN.ClassLibrary.WinForms.Abstract_Builder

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MetaData_Builder))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.hdcProperties = New TD.Eyefinder.HeaderControl()
        Me.tabcFields = New System.Windows.Forms.TabControl()
        Me.tabBurnPrescribe = New System.Windows.Forms.TabPage()
        Me.txtBurnPrescribe = New System.Windows.Forms.TextBox()
        Me.tabManageObj = New System.Windows.Forms.TabPage()
        Me.txtManageObj = New System.Windows.Forms.TextBox()
        Me.tabMonitoringObj = New System.Windows.Forms.TabPage()
        Me.txtMonitoringObj = New System.Windows.Forms.TextBox()
        Me.tabObjVar = New System.Windows.Forms.TabPage()
        Me.txtObjVar = New System.Windows.Forms.TextBox()
        Me.tabPysDesc = New System.Windows.Forms.TabPage()
        Me.txtPysDesc = New System.Windows.Forms.TextBox()
        Me.tabBioDesc = New System.Windows.Forms.TabPage()
        Me.txtBioDesc = New System.Windows.Forms.TextBox()
        Me.tabRejectCriteria = New System.Windows.Forms.TabPage()
        Me.txtRejectCriteria = New System.Windows.Forms.TextBox()
        Me.tabFieldInst = New System.Windows.Forms.TabPage()
        Me.txtFieldInst = New System.Windows.Forms.TextBox()
        Me.tabComment = New System.Windows.Forms.TabPage()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.TabImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.hdcIdentity = New TD.Eyefinder.HeaderControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtHyperlink = New System.Windows.Forms.TextBox()
        Me.lnklblHyperlink = New System.Windows.Forms.LinkLabel()
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.pnlDate = New System.Windows.Forms.Panel()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.pnlProjectUnitName = New System.Windows.Forms.Panel()
        Me.txtProjectUnitName = New System.Windows.Forms.TextBox()
        Me.lblProjectUnitName = New System.Windows.Forms.Label()
        Me.MetaDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MetaDataErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialogDoc = New System.Windows.Forms.OpenFileDialog()
        Me.pnlBase.SuspendLayout()
        Me.hdcProperties.SuspendLayout()
        Me.tabcFields.SuspendLayout()
        Me.tabBurnPrescribe.SuspendLayout()
        Me.tabManageObj.SuspendLayout()
        Me.tabMonitoringObj.SuspendLayout()
        Me.tabObjVar.SuspendLayout()
        Me.tabPysDesc.SuspendLayout()
        Me.tabBioDesc.SuspendLayout()
        Me.tabRejectCriteria.SuspendLayout()
        Me.tabFieldInst.SuspendLayout()
        Me.tabComment.SuspendLayout()
        Me.hdcIdentity.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlName.SuspendLayout()
        Me.pnlDate.SuspendLayout()
        Me.pnlProjectUnitName.SuspendLayout()
        CType(Me.MetaDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MetaDataErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlCommands
        '
        Me.pnlCommands.Location = New System.Drawing.Point(425, 0)
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.hdcProperties)
        Me.pnlBase.Controls.Add(Me.hdcIdentity)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(425, 482)
        Me.pnlBase.TabIndex = 0
        '
        'hdcProperties
        '
        Me.hdcProperties.Controls.Add(Me.tabcFields)
        Me.hdcProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcProperties.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcProperties.HeaderStyle = TD.Eyefinder.HeaderStyle.Enhanced
        Me.hdcProperties.Location = New System.Drawing.Point(0, 121)
        Me.hdcProperties.Name = "hdcProperties"
        Me.hdcProperties.Size = New System.Drawing.Size(425, 361)
        Me.hdcProperties.TabIndex = 1
        Me.hdcProperties.Text = "Properties"
        '
        'tabcFields
        '
        Me.tabcFields.Controls.Add(Me.tabBurnPrescribe)
        Me.tabcFields.Controls.Add(Me.tabManageObj)
        Me.tabcFields.Controls.Add(Me.tabMonitoringObj)
        Me.tabcFields.Controls.Add(Me.tabObjVar)
        Me.tabcFields.Controls.Add(Me.tabPysDesc)
        Me.tabcFields.Controls.Add(Me.tabBioDesc)
        Me.tabcFields.Controls.Add(Me.tabRejectCriteria)
        Me.tabcFields.Controls.Add(Me.tabFieldInst)
        Me.tabcFields.Controls.Add(Me.tabComment)
        Me.tabcFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabcFields.ImageList = Me.TabImageList
        Me.tabcFields.ItemSize = New System.Drawing.Size(140, 20)
        Me.tabcFields.Location = New System.Drawing.Point(0, 19)
        Me.tabcFields.Multiline = True
        Me.tabcFields.Name = "tabcFields"
        Me.tabcFields.SelectedIndex = 0
        Me.tabcFields.Size = New System.Drawing.Size(425, 342)
        Me.tabcFields.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabcFields.TabIndex = 4
        '
        'tabBurnPrescribe
        '
        Me.tabBurnPrescribe.Controls.Add(Me.txtBurnPrescribe)
        Me.tabBurnPrescribe.ImageIndex = 0
        Me.tabBurnPrescribe.Location = New System.Drawing.Point(4, 64)
        Me.tabBurnPrescribe.Name = "tabBurnPrescribe"
        Me.tabBurnPrescribe.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBurnPrescribe.Size = New System.Drawing.Size(417, 274)
        Me.tabBurnPrescribe.TabIndex = 0
        Me.tabBurnPrescribe.Text = "Burn Prescription"
        Me.tabBurnPrescribe.UseVisualStyleBackColor = True
        '
        'txtBurnPrescribe
        '
        Me.txtBurnPrescribe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBurnPrescribe.Location = New System.Drawing.Point(3, 3)
        Me.txtBurnPrescribe.MaxLength = 400000
        Me.txtBurnPrescribe.Multiline = True
        Me.txtBurnPrescribe.Name = "txtBurnPrescribe"
        Me.txtBurnPrescribe.Size = New System.Drawing.Size(411, 268)
        Me.txtBurnPrescribe.TabIndex = 0
        '
        'tabManageObj
        '
        Me.tabManageObj.Controls.Add(Me.txtManageObj)
        Me.tabManageObj.ImageIndex = 0
        Me.tabManageObj.Location = New System.Drawing.Point(4, 64)
        Me.tabManageObj.Name = "tabManageObj"
        Me.tabManageObj.Padding = New System.Windows.Forms.Padding(3)
        Me.tabManageObj.Size = New System.Drawing.Size(417, 274)
        Me.tabManageObj.TabIndex = 1
        Me.tabManageObj.Text = "Management Objectives"
        Me.tabManageObj.UseVisualStyleBackColor = True
        '
        'txtManageObj
        '
        Me.txtManageObj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtManageObj.Location = New System.Drawing.Point(3, 3)
        Me.txtManageObj.MaxLength = 400000
        Me.txtManageObj.Multiline = True
        Me.txtManageObj.Name = "txtManageObj"
        Me.txtManageObj.Size = New System.Drawing.Size(411, 268)
        Me.txtManageObj.TabIndex = 1
        '
        'tabMonitoringObj
        '
        Me.tabMonitoringObj.Controls.Add(Me.txtMonitoringObj)
        Me.tabMonitoringObj.ImageIndex = 0
        Me.tabMonitoringObj.Location = New System.Drawing.Point(4, 64)
        Me.tabMonitoringObj.Name = "tabMonitoringObj"
        Me.tabMonitoringObj.Size = New System.Drawing.Size(417, 274)
        Me.tabMonitoringObj.TabIndex = 2
        Me.tabMonitoringObj.Text = "Monitoring Objectives"
        Me.tabMonitoringObj.UseVisualStyleBackColor = True
        '
        'txtMonitoringObj
        '
        Me.txtMonitoringObj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMonitoringObj.Location = New System.Drawing.Point(0, 0)
        Me.txtMonitoringObj.MaxLength = 400000
        Me.txtMonitoringObj.Multiline = True
        Me.txtMonitoringObj.Name = "txtMonitoringObj"
        Me.txtMonitoringObj.Size = New System.Drawing.Size(417, 274)
        Me.txtMonitoringObj.TabIndex = 1
        '
        'tabObjVar
        '
        Me.tabObjVar.Controls.Add(Me.txtObjVar)
        Me.tabObjVar.ImageIndex = 0
        Me.tabObjVar.Location = New System.Drawing.Point(4, 64)
        Me.tabObjVar.Name = "tabObjVar"
        Me.tabObjVar.Size = New System.Drawing.Size(417, 274)
        Me.tabObjVar.TabIndex = 3
        Me.tabObjVar.Text = "Objectives Variable"
        Me.tabObjVar.UseVisualStyleBackColor = True
        '
        'txtObjVar
        '
        Me.txtObjVar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtObjVar.Location = New System.Drawing.Point(0, 0)
        Me.txtObjVar.MaxLength = 400000
        Me.txtObjVar.Multiline = True
        Me.txtObjVar.Name = "txtObjVar"
        Me.txtObjVar.Size = New System.Drawing.Size(417, 274)
        Me.txtObjVar.TabIndex = 1
        '
        'tabPysDesc
        '
        Me.tabPysDesc.Controls.Add(Me.txtPysDesc)
        Me.tabPysDesc.ImageIndex = 0
        Me.tabPysDesc.Location = New System.Drawing.Point(4, 64)
        Me.tabPysDesc.Name = "tabPysDesc"
        Me.tabPysDesc.Size = New System.Drawing.Size(417, 274)
        Me.tabPysDesc.TabIndex = 4
        Me.tabPysDesc.Text = "Physical Description"
        Me.tabPysDesc.UseVisualStyleBackColor = True
        '
        'txtPysDesc
        '
        Me.txtPysDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPysDesc.Location = New System.Drawing.Point(0, 0)
        Me.txtPysDesc.MaxLength = 400000
        Me.txtPysDesc.Multiline = True
        Me.txtPysDesc.Name = "txtPysDesc"
        Me.txtPysDesc.Size = New System.Drawing.Size(417, 274)
        Me.txtPysDesc.TabIndex = 1
        '
        'tabBioDesc
        '
        Me.tabBioDesc.Controls.Add(Me.txtBioDesc)
        Me.tabBioDesc.ImageIndex = 0
        Me.tabBioDesc.Location = New System.Drawing.Point(4, 64)
        Me.tabBioDesc.Name = "tabBioDesc"
        Me.tabBioDesc.Size = New System.Drawing.Size(417, 274)
        Me.tabBioDesc.TabIndex = 5
        Me.tabBioDesc.Text = "Biological Description"
        Me.tabBioDesc.UseVisualStyleBackColor = True
        '
        'txtBioDesc
        '
        Me.txtBioDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBioDesc.Location = New System.Drawing.Point(0, 0)
        Me.txtBioDesc.MaxLength = 400000
        Me.txtBioDesc.Multiline = True
        Me.txtBioDesc.Name = "txtBioDesc"
        Me.txtBioDesc.Size = New System.Drawing.Size(417, 274)
        Me.txtBioDesc.TabIndex = 1
        '
        'tabRejectCriteria
        '
        Me.tabRejectCriteria.Controls.Add(Me.txtRejectCriteria)
        Me.tabRejectCriteria.ImageIndex = 0
        Me.tabRejectCriteria.Location = New System.Drawing.Point(4, 64)
        Me.tabRejectCriteria.Name = "tabRejectCriteria"
        Me.tabRejectCriteria.Size = New System.Drawing.Size(417, 274)
        Me.tabRejectCriteria.TabIndex = 6
        Me.tabRejectCriteria.Text = "Reject Criteria"
        Me.tabRejectCriteria.UseVisualStyleBackColor = True
        '
        'txtRejectCriteria
        '
        Me.txtRejectCriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRejectCriteria.Location = New System.Drawing.Point(0, 0)
        Me.txtRejectCriteria.MaxLength = 400000
        Me.txtRejectCriteria.Multiline = True
        Me.txtRejectCriteria.Name = "txtRejectCriteria"
        Me.txtRejectCriteria.Size = New System.Drawing.Size(417, 274)
        Me.txtRejectCriteria.TabIndex = 1
        '
        'tabFieldInst
        '
        Me.tabFieldInst.Controls.Add(Me.txtFieldInst)
        Me.tabFieldInst.ImageIndex = 0
        Me.tabFieldInst.Location = New System.Drawing.Point(4, 64)
        Me.tabFieldInst.Name = "tabFieldInst"
        Me.tabFieldInst.Size = New System.Drawing.Size(417, 274)
        Me.tabFieldInst.TabIndex = 7
        Me.tabFieldInst.Text = "Field Instructions"
        Me.tabFieldInst.UseVisualStyleBackColor = True
        '
        'txtFieldInst
        '
        Me.txtFieldInst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFieldInst.Location = New System.Drawing.Point(0, 0)
        Me.txtFieldInst.MaxLength = 400000
        Me.txtFieldInst.Multiline = True
        Me.txtFieldInst.Name = "txtFieldInst"
        Me.txtFieldInst.Size = New System.Drawing.Size(417, 274)
        Me.txtFieldInst.TabIndex = 1
        '
        'tabComment
        '
        Me.tabComment.Controls.Add(Me.txtComment)
        Me.tabComment.ImageIndex = 0
        Me.tabComment.Location = New System.Drawing.Point(4, 64)
        Me.tabComment.Name = "tabComment"
        Me.tabComment.Size = New System.Drawing.Size(417, 274)
        Me.tabComment.TabIndex = 8
        Me.tabComment.Text = "Comment"
        Me.tabComment.UseVisualStyleBackColor = True
        '
        'txtComment
        '
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.Location = New System.Drawing.Point(0, 0)
        Me.txtComment.MaxLength = 400000
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(417, 274)
        Me.txtComment.TabIndex = 1
        '
        'TabImageList
        '
        Me.TabImageList.ImageStream = CType(resources.GetObject("TabImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.TabImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.TabImageList.Images.SetKeyName(0, "TabEmpty.gif")
        Me.TabImageList.Images.SetKeyName(1, "TabContent.gif")
        Me.TabImageList.Images.SetKeyName(2, "TabError.gif")
        Me.TabImageList.Images.SetKeyName(3, "TabContentError.gif")
        '
        'hdcIdentity
        '
        Me.hdcIdentity.Controls.Add(Me.Panel1)
        Me.hdcIdentity.Controls.Add(Me.pnlName)
        Me.hdcIdentity.Controls.Add(Me.pnlDate)
        Me.hdcIdentity.Controls.Add(Me.pnlProjectUnitName)
        Me.hdcIdentity.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdcIdentity.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcIdentity.HeaderStyle = TD.Eyefinder.HeaderStyle.Enhanced
        Me.hdcIdentity.Location = New System.Drawing.Point(0, 0)
        Me.hdcIdentity.Name = "hdcIdentity"
        Me.hdcIdentity.Size = New System.Drawing.Size(425, 121)
        Me.hdcIdentity.TabIndex = 0
        Me.hdcIdentity.Text = "Identity"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnBrowse)
        Me.Panel1.Controls.Add(Me.txtHyperlink)
        Me.Panel1.Controls.Add(Me.lnklblHyperlink)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.Panel1.Size = New System.Drawing.Size(425, 24)
        Me.Panel1.TabIndex = 5
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(375, 2)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(33, 20)
        Me.btnBrowse.TabIndex = 0
        Me.btnBrowse.TabStop = False
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtHyperlink
        '
        Me.txtHyperlink.Location = New System.Drawing.Point(114, 2)
        Me.txtHyperlink.Name = "txtHyperlink"
        Me.txtHyperlink.Size = New System.Drawing.Size(255, 20)
        Me.txtHyperlink.TabIndex = 0
        '
        'lnklblHyperlink
        '
        Me.lnklblHyperlink.AutoSize = True
        Me.lnklblHyperlink.Location = New System.Drawing.Point(49, 6)
        Me.lnklblHyperlink.Name = "lnklblHyperlink"
        Me.lnklblHyperlink.Size = New System.Drawing.Size(59, 13)
        Me.lnklblHyperlink.TabIndex = 1
        Me.lnklblHyperlink.TabStop = True
        Me.lnklblHyperlink.Text = "Document:"
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.txtName)
        Me.pnlName.Controls.Add(Me.lblName)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.Location = New System.Drawing.Point(0, 67)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlName.Size = New System.Drawing.Size(425, 24)
        Me.pnlName.TabIndex = 4
        '
        'txtName
        '
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(114, 2)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(294, 20)
        Me.txtName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(2, 2)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(112, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlDate
        '
        Me.pnlDate.Controls.Add(Me.dtpDate)
        Me.pnlDate.Controls.Add(Me.lblDate)
        Me.pnlDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDate.Location = New System.Drawing.Point(0, 43)
        Me.pnlDate.Name = "pnlDate"
        Me.pnlDate.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlDate.Size = New System.Drawing.Size(425, 24)
        Me.pnlDate.TabIndex = 3
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = ""
        Me.dtpDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(114, 2)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(294, 20)
        Me.dtpDate.TabIndex = 0
        '
        'lblDate
        '
        Me.lblDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDate.Location = New System.Drawing.Point(2, 2)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(112, 20)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "Date:"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlProjectUnitName
        '
        Me.pnlProjectUnitName.Controls.Add(Me.txtProjectUnitName)
        Me.pnlProjectUnitName.Controls.Add(Me.lblProjectUnitName)
        Me.pnlProjectUnitName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlProjectUnitName.Location = New System.Drawing.Point(0, 19)
        Me.pnlProjectUnitName.Name = "pnlProjectUnitName"
        Me.pnlProjectUnitName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlProjectUnitName.Size = New System.Drawing.Size(425, 24)
        Me.pnlProjectUnitName.TabIndex = 0
        '
        'txtProjectUnitName
        '
        Me.txtProjectUnitName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProjectUnitName.Location = New System.Drawing.Point(114, 2)
        Me.txtProjectUnitName.Name = "txtProjectUnitName"
        Me.txtProjectUnitName.ReadOnly = True
        Me.txtProjectUnitName.Size = New System.Drawing.Size(294, 20)
        Me.txtProjectUnitName.TabIndex = 0
        Me.txtProjectUnitName.TabStop = False
        '
        'lblProjectUnitName
        '
        Me.lblProjectUnitName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblProjectUnitName.Location = New System.Drawing.Point(2, 2)
        Me.lblProjectUnitName.Name = "lblProjectUnitName"
        Me.lblProjectUnitName.Size = New System.Drawing.Size(112, 20)
        Me.lblProjectUnitName.TabIndex = 0
        Me.lblProjectUnitName.Text = "Project Unit Name:"
        Me.lblProjectUnitName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MetaDataErrorProvider
        '
        Me.MetaDataErrorProvider.ContainerControl = Me
        '
        'OpenFileDialogDoc
        '
        Me.OpenFileDialogDoc.FileName = "Documents"
        Me.OpenFileDialogDoc.InitialDirectory = "C:\PELTALIN"
        '
        'MetaData_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(541, 500)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "MetaData_Builder"
        Me.Text = " | MetaData Builder"
        Me.Controls.SetChildIndex(Me.pnlCommands, 0)
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.pnlBase.ResumeLayout(False)
        Me.hdcProperties.ResumeLayout(False)
        Me.tabcFields.ResumeLayout(False)
        Me.tabBurnPrescribe.ResumeLayout(False)
        Me.tabBurnPrescribe.PerformLayout()
        Me.tabManageObj.ResumeLayout(False)
        Me.tabManageObj.PerformLayout()
        Me.tabMonitoringObj.ResumeLayout(False)
        Me.tabMonitoringObj.PerformLayout()
        Me.tabObjVar.ResumeLayout(False)
        Me.tabObjVar.PerformLayout()
        Me.tabPysDesc.ResumeLayout(False)
        Me.tabPysDesc.PerformLayout()
        Me.tabBioDesc.ResumeLayout(False)
        Me.tabBioDesc.PerformLayout()
        Me.tabRejectCriteria.ResumeLayout(False)
        Me.tabRejectCriteria.PerformLayout()
        Me.tabFieldInst.ResumeLayout(False)
        Me.tabFieldInst.PerformLayout()
        Me.tabComment.ResumeLayout(False)
        Me.tabComment.PerformLayout()
        Me.hdcIdentity.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        Me.pnlDate.ResumeLayout(False)
        Me.pnlProjectUnitName.ResumeLayout(False)
        Me.pnlProjectUnitName.PerformLayout()
        CType(Me.MetaDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MetaDataErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents hdcIdentity As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlDate As System.Windows.Forms.Panel
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents pnlProjectUnitName As System.Windows.Forms.Panel
    Friend WithEvents txtProjectUnitName As System.Windows.Forms.TextBox
    Friend WithEvents lblProjectUnitName As System.Windows.Forms.Label
    Friend WithEvents hdcProperties As TD.Eyefinder.HeaderControl
    Friend WithEvents tabcFields As System.Windows.Forms.TabControl
    Friend WithEvents tabBurnPrescribe As System.Windows.Forms.TabPage
    Friend WithEvents tabManageObj As System.Windows.Forms.TabPage
    Friend WithEvents tabMonitoringObj As System.Windows.Forms.TabPage
    Friend WithEvents tabObjVar As System.Windows.Forms.TabPage
    Friend WithEvents tabPysDesc As System.Windows.Forms.TabPage
    Friend WithEvents tabBioDesc As System.Windows.Forms.TabPage
    Friend WithEvents tabRejectCriteria As System.Windows.Forms.TabPage
    Friend WithEvents tabFieldInst As System.Windows.Forms.TabPage
    Friend WithEvents txtBurnPrescribe As System.Windows.Forms.TextBox
    Friend WithEvents TabImageList As System.Windows.Forms.ImageList
    Friend WithEvents MetaDataBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents MetaDataErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtManageObj As System.Windows.Forms.TextBox
    Friend WithEvents txtMonitoringObj As System.Windows.Forms.TextBox
    Friend WithEvents txtObjVar As System.Windows.Forms.TextBox
    Friend WithEvents txtPysDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtBioDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtRejectCriteria As System.Windows.Forms.TextBox
    Friend WithEvents txtFieldInst As System.Windows.Forms.TextBox
    Friend WithEvents tabComment As System.Windows.Forms.TabPage
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtHyperlink As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lnklblHyperlink As System.Windows.Forms.LinkLabel
    Friend WithEvents OpenFileDialogDoc As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
End Class
End Namespace
