Namespace WinControls.MonitoringStatus
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class MonitoringStatus_Builder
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
            Me.components = New System.ComponentModel.Container
            Me.hdrIdentity = New TD.Eyefinder.HeaderControl
            Me.pnlSuffix = New System.Windows.Forms.Panel
            Me.cboSuffix = New System.Windows.Forms.ComboBox
            Me.lblSuffix = New System.Windows.Forms.Label
            Me.pnlBase = New System.Windows.Forms.Panel
            Me.cboBase = New System.Windows.Forms.ComboBox
            Me.lblBase = New System.Windows.Forms.Label
            Me.pnlPrefix = New System.Windows.Forms.Panel
            Me.cboPrefix = New System.Windows.Forms.ComboBox
            Me.lblPrefix = New System.Windows.Forms.Label
            Me.pnlProjectUnit = New System.Windows.Forms.Panel
            Me.txtProjectUnit = New System.Windows.Forms.TextBox
            Me.lblProjectUnit = New System.Windows.Forms.Label
            Me.hdcProperties = New TD.Eyefinder.HeaderControl
            Me.pnlPropertiesBase = New System.Windows.Forms.Panel
            Me.gbxComment = New System.Windows.Forms.GroupBox
            Me.txtComment = New System.Windows.Forms.TextBox
            Me.gbxUserVariables = New System.Windows.Forms.GroupBox
            Me.pnlUV3 = New System.Windows.Forms.Panel
            Me.txtUV3 = New System.Windows.Forms.TextBox
            Me.Label1 = New System.Windows.Forms.Label
            Me.pnlUV2 = New System.Windows.Forms.Panel
            Me.txtUV2 = New System.Windows.Forms.TextBox
            Me.Label3 = New System.Windows.Forms.Label
            Me.pnlUV1 = New System.Windows.Forms.Panel
            Me.txtUV1 = New System.Windows.Forms.TextBox
            Me.Label2 = New System.Windows.Forms.Label
            Me.MonitoringStatusBindingSource = New System.Windows.Forms.BindingSource(Me.components)
            Me.MonitoringStatusErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
            Me.txtName = New System.Windows.Forms.TextBox
            Me.pnlCommands.SuspendLayout()
            Me.hdrIdentity.SuspendLayout()
            Me.pnlSuffix.SuspendLayout()
            Me.pnlBase.SuspendLayout()
            Me.pnlPrefix.SuspendLayout()
            Me.pnlProjectUnit.SuspendLayout()
            Me.hdcProperties.SuspendLayout()
            Me.pnlPropertiesBase.SuspendLayout()
            Me.gbxComment.SuspendLayout()
            Me.gbxUserVariables.SuspendLayout()
            Me.pnlUV3.SuspendLayout()
            Me.pnlUV2.SuspendLayout()
            Me.pnlUV1.SuspendLayout()
            CType(Me.MonitoringStatusBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.MonitoringStatusErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'pnlCommands
            '
            Me.pnlCommands.Controls.Add(Me.txtName)
            Me.pnlCommands.Location = New System.Drawing.Point(295, 0)
            Me.pnlCommands.Size = New System.Drawing.Size(116, 338)
            Me.pnlCommands.Controls.SetChildIndex(Me.txtName, 0)
            '
            'hdrIdentity
            '
            Me.hdrIdentity.Controls.Add(Me.pnlSuffix)
            Me.hdrIdentity.Controls.Add(Me.pnlBase)
            Me.hdrIdentity.Controls.Add(Me.pnlPrefix)
            Me.hdrIdentity.Controls.Add(Me.pnlProjectUnit)
            Me.hdrIdentity.Dock = System.Windows.Forms.DockStyle.Top
            Me.hdrIdentity.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
            Me.hdrIdentity.HeaderStyle = TD.Eyefinder.HeaderStyle.Light
            Me.hdrIdentity.Location = New System.Drawing.Point(0, 0)
            Me.hdrIdentity.Name = "hdrIdentity"
            Me.hdrIdentity.Size = New System.Drawing.Size(295, 115)
            Me.hdrIdentity.TabIndex = 60
            Me.hdrIdentity.Text = "Identity"
            '
            'pnlSuffix
            '
            Me.pnlSuffix.Controls.Add(Me.cboSuffix)
            Me.pnlSuffix.Controls.Add(Me.lblSuffix)
            Me.pnlSuffix.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlSuffix.Location = New System.Drawing.Point(0, 91)
            Me.pnlSuffix.Name = "pnlSuffix"
            Me.pnlSuffix.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
            Me.pnlSuffix.Size = New System.Drawing.Size(295, 24)
            Me.pnlSuffix.TabIndex = 3
            '
            'cboSuffix
            '
            Me.cboSuffix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
            Me.cboSuffix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
            Me.cboSuffix.Dock = System.Windows.Forms.DockStyle.Fill
            Me.cboSuffix.FormattingEnabled = True
            Me.cboSuffix.Items.AddRange(New Object() {"Year1", "Year2", "Year3", "Year4", "Year5"})
            Me.cboSuffix.Location = New System.Drawing.Point(109, 2)
            Me.cboSuffix.Name = "cboSuffix"
            Me.cboSuffix.Size = New System.Drawing.Size(169, 21)
            Me.cboSuffix.TabIndex = 1
            '
            'lblSuffix
            '
            Me.lblSuffix.Dock = System.Windows.Forms.DockStyle.Left
            Me.lblSuffix.Location = New System.Drawing.Point(2, 2)
            Me.lblSuffix.Name = "lblSuffix"
            Me.lblSuffix.Size = New System.Drawing.Size(107, 20)
            Me.lblSuffix.TabIndex = 0
            Me.lblSuffix.Text = "Suffix:"
            Me.lblSuffix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'pnlBase
            '
            Me.pnlBase.Controls.Add(Me.cboBase)
            Me.pnlBase.Controls.Add(Me.lblBase)
            Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlBase.Location = New System.Drawing.Point(0, 67)
            Me.pnlBase.Name = "pnlBase"
            Me.pnlBase.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
            Me.pnlBase.Size = New System.Drawing.Size(295, 24)
            Me.pnlBase.TabIndex = 2
            '
            'cboBase
            '
            Me.cboBase.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
            Me.cboBase.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
            Me.cboBase.Dock = System.Windows.Forms.DockStyle.Fill
            Me.cboBase.FormattingEnabled = True
            Me.cboBase.Items.AddRange(New Object() {"Burn", "Disturbance", "Inventory", "Measure", "Treatment"})
            Me.cboBase.Location = New System.Drawing.Point(109, 2)
            Me.cboBase.Name = "cboBase"
            Me.cboBase.Size = New System.Drawing.Size(169, 21)
            Me.cboBase.TabIndex = 1
            '
            'lblBase
            '
            Me.lblBase.Dock = System.Windows.Forms.DockStyle.Left
            Me.lblBase.Location = New System.Drawing.Point(2, 2)
            Me.lblBase.Name = "lblBase"
            Me.lblBase.Size = New System.Drawing.Size(107, 20)
            Me.lblBase.TabIndex = 0
            Me.lblBase.Text = "Base:"
            Me.lblBase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'pnlPrefix
            '
            Me.pnlPrefix.Controls.Add(Me.cboPrefix)
            Me.pnlPrefix.Controls.Add(Me.lblPrefix)
            Me.pnlPrefix.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlPrefix.Location = New System.Drawing.Point(0, 43)
            Me.pnlPrefix.Name = "pnlPrefix"
            Me.pnlPrefix.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
            Me.pnlPrefix.Size = New System.Drawing.Size(295, 24)
            Me.pnlPrefix.TabIndex = 1
            '
            'cboPrefix
            '
            Me.cboPrefix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
            Me.cboPrefix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
            Me.cboPrefix.Dock = System.Windows.Forms.DockStyle.Fill
            Me.cboPrefix.FormattingEnabled = True
            Me.cboPrefix.Items.AddRange(New Object() {"Post", "Pre", "Re"})
            Me.cboPrefix.Location = New System.Drawing.Point(109, 2)
            Me.cboPrefix.Name = "cboPrefix"
            Me.cboPrefix.Size = New System.Drawing.Size(169, 21)
            Me.cboPrefix.TabIndex = 1
            '
            'lblPrefix
            '
            Me.lblPrefix.Dock = System.Windows.Forms.DockStyle.Left
            Me.lblPrefix.Location = New System.Drawing.Point(2, 2)
            Me.lblPrefix.Name = "lblPrefix"
            Me.lblPrefix.Size = New System.Drawing.Size(107, 20)
            Me.lblPrefix.TabIndex = 0
            Me.lblPrefix.Text = "Prefix:"
            Me.lblPrefix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'pnlProjectUnit
            '
            Me.pnlProjectUnit.Controls.Add(Me.txtProjectUnit)
            Me.pnlProjectUnit.Controls.Add(Me.lblProjectUnit)
            Me.pnlProjectUnit.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlProjectUnit.Location = New System.Drawing.Point(0, 19)
            Me.pnlProjectUnit.Name = "pnlProjectUnit"
            Me.pnlProjectUnit.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
            Me.pnlProjectUnit.Size = New System.Drawing.Size(295, 24)
            Me.pnlProjectUnit.TabIndex = 4
            '
            'txtProjectUnit
            '
            Me.txtProjectUnit.Dock = System.Windows.Forms.DockStyle.Fill
            Me.txtProjectUnit.Enabled = False
            Me.txtProjectUnit.Location = New System.Drawing.Point(109, 2)
            Me.txtProjectUnit.MaxLength = 50
            Me.txtProjectUnit.Name = "txtProjectUnit"
            Me.txtProjectUnit.Size = New System.Drawing.Size(169, 20)
            Me.txtProjectUnit.TabIndex = 1
            '
            'lblProjectUnit
            '
            Me.lblProjectUnit.Dock = System.Windows.Forms.DockStyle.Left
            Me.lblProjectUnit.Location = New System.Drawing.Point(2, 2)
            Me.lblProjectUnit.Name = "lblProjectUnit"
            Me.lblProjectUnit.Size = New System.Drawing.Size(107, 20)
            Me.lblProjectUnit.TabIndex = 0
            Me.lblProjectUnit.Text = "Project Unit:"
            Me.lblProjectUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'hdcProperties
            '
            Me.hdcProperties.Controls.Add(Me.pnlPropertiesBase)
            Me.hdcProperties.Dock = System.Windows.Forms.DockStyle.Fill
            Me.hdcProperties.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
            Me.hdcProperties.HeaderStyle = TD.Eyefinder.HeaderStyle.Light
            Me.hdcProperties.Location = New System.Drawing.Point(0, 115)
            Me.hdcProperties.Name = "hdcProperties"
            Me.hdcProperties.Size = New System.Drawing.Size(295, 223)
            Me.hdcProperties.TabIndex = 61
            Me.hdcProperties.Text = "Properties"
            '
            'pnlPropertiesBase
            '
            Me.pnlPropertiesBase.Controls.Add(Me.gbxComment)
            Me.pnlPropertiesBase.Controls.Add(Me.gbxUserVariables)
            Me.pnlPropertiesBase.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlPropertiesBase.Location = New System.Drawing.Point(0, 19)
            Me.pnlPropertiesBase.Name = "pnlPropertiesBase"
            Me.pnlPropertiesBase.Size = New System.Drawing.Size(295, 204)
            Me.pnlPropertiesBase.TabIndex = 0
            '
            'gbxComment
            '
            Me.gbxComment.Controls.Add(Me.txtComment)
            Me.gbxComment.Dock = System.Windows.Forms.DockStyle.Fill
            Me.gbxComment.Location = New System.Drawing.Point(0, 90)
            Me.gbxComment.Name = "gbxComment"
            Me.gbxComment.Size = New System.Drawing.Size(295, 114)
            Me.gbxComment.TabIndex = 2
            Me.gbxComment.TabStop = False
            Me.gbxComment.Text = "Comment"
            '
            'txtComment
            '
            Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
            Me.txtComment.Location = New System.Drawing.Point(3, 16)
            Me.txtComment.MaxLength = 4000
            Me.txtComment.Multiline = True
            Me.txtComment.Name = "txtComment"
            Me.txtComment.Size = New System.Drawing.Size(289, 95)
            Me.txtComment.TabIndex = 2
            '
            'gbxUserVariables
            '
            Me.gbxUserVariables.Controls.Add(Me.pnlUV3)
            Me.gbxUserVariables.Controls.Add(Me.pnlUV2)
            Me.gbxUserVariables.Controls.Add(Me.pnlUV1)
            Me.gbxUserVariables.Dock = System.Windows.Forms.DockStyle.Top
            Me.gbxUserVariables.Location = New System.Drawing.Point(0, 0)
            Me.gbxUserVariables.Name = "gbxUserVariables"
            Me.gbxUserVariables.Size = New System.Drawing.Size(295, 90)
            Me.gbxUserVariables.TabIndex = 1
            Me.gbxUserVariables.TabStop = False
            Me.gbxUserVariables.Text = "User Variables"
            '
            'pnlUV3
            '
            Me.pnlUV3.Controls.Add(Me.txtUV3)
            Me.pnlUV3.Controls.Add(Me.Label1)
            Me.pnlUV3.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlUV3.Location = New System.Drawing.Point(3, 64)
            Me.pnlUV3.Name = "pnlUV3"
            Me.pnlUV3.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
            Me.pnlUV3.Size = New System.Drawing.Size(289, 24)
            Me.pnlUV3.TabIndex = 2
            '
            'txtUV3
            '
            Me.txtUV3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.txtUV3.Location = New System.Drawing.Point(53, 2)
            Me.txtUV3.MaxLength = 255
            Me.txtUV3.Name = "txtUV3"
            Me.txtUV3.Size = New System.Drawing.Size(219, 20)
            Me.txtUV3.TabIndex = 1
            '
            'Label1
            '
            Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
            Me.Label1.Location = New System.Drawing.Point(2, 2)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(51, 20)
            Me.Label1.TabIndex = 0
            Me.Label1.Text = "UV3:"
            Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'pnlUV2
            '
            Me.pnlUV2.Controls.Add(Me.txtUV2)
            Me.pnlUV2.Controls.Add(Me.Label3)
            Me.pnlUV2.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlUV2.Location = New System.Drawing.Point(3, 40)
            Me.pnlUV2.Name = "pnlUV2"
            Me.pnlUV2.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
            Me.pnlUV2.Size = New System.Drawing.Size(289, 24)
            Me.pnlUV2.TabIndex = 1
            '
            'txtUV2
            '
            Me.txtUV2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.txtUV2.Location = New System.Drawing.Point(53, 2)
            Me.txtUV2.MaxLength = 255
            Me.txtUV2.Name = "txtUV2"
            Me.txtUV2.Size = New System.Drawing.Size(219, 20)
            Me.txtUV2.TabIndex = 1
            '
            'Label3
            '
            Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
            Me.Label3.Location = New System.Drawing.Point(2, 2)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(51, 20)
            Me.Label3.TabIndex = 0
            Me.Label3.Text = "UV2:"
            Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'pnlUV1
            '
            Me.pnlUV1.Controls.Add(Me.txtUV1)
            Me.pnlUV1.Controls.Add(Me.Label2)
            Me.pnlUV1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlUV1.Location = New System.Drawing.Point(3, 16)
            Me.pnlUV1.Name = "pnlUV1"
            Me.pnlUV1.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
            Me.pnlUV1.Size = New System.Drawing.Size(289, 24)
            Me.pnlUV1.TabIndex = 0
            '
            'txtUV1
            '
            Me.txtUV1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.txtUV1.Location = New System.Drawing.Point(53, 2)
            Me.txtUV1.MaxLength = 255
            Me.txtUV1.Name = "txtUV1"
            Me.txtUV1.Size = New System.Drawing.Size(219, 20)
            Me.txtUV1.TabIndex = 1
            '
            'Label2
            '
            Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
            Me.Label2.Location = New System.Drawing.Point(2, 2)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(51, 20)
            Me.Label2.TabIndex = 0
            Me.Label2.Text = "UV1:"
            Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'MonitoringStatusBindingSource
            '
            '
            'MonitoringStatusErrorProvider
            '
            Me.MonitoringStatusErrorProvider.ContainerControl = Me
            '
            'txtName
            '
            Me.txtName.Location = New System.Drawing.Point(10, 113)
            Me.txtName.MaxLength = 150
            Me.txtName.Name = "txtName"
            Me.txtName.Size = New System.Drawing.Size(0, 20)
            Me.txtName.TabIndex = 6
            '
            'MonitoringStatus_Builder
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(411, 356)
            Me.Controls.Add(Me.hdcProperties)
            Me.Controls.Add(Me.hdrIdentity)
            Me.MinimumSize = New System.Drawing.Size(419, 383)
            Me.Name = "MonitoringStatus_Builder"
            Me.Text = " | Monitoring Status Builder"
            Me.Controls.SetChildIndex(Me.pnlCommands, 0)
            Me.Controls.SetChildIndex(Me.hdrIdentity, 0)
            Me.Controls.SetChildIndex(Me.hdcProperties, 0)
            Me.pnlCommands.ResumeLayout(False)
            Me.pnlCommands.PerformLayout()
            Me.hdrIdentity.ResumeLayout(False)
            Me.pnlSuffix.ResumeLayout(False)
            Me.pnlBase.ResumeLayout(False)
            Me.pnlPrefix.ResumeLayout(False)
            Me.pnlProjectUnit.ResumeLayout(False)
            Me.pnlProjectUnit.PerformLayout()
            Me.hdcProperties.ResumeLayout(False)
            Me.pnlPropertiesBase.ResumeLayout(False)
            Me.gbxComment.ResumeLayout(False)
            Me.gbxComment.PerformLayout()
            Me.gbxUserVariables.ResumeLayout(False)
            Me.pnlUV3.ResumeLayout(False)
            Me.pnlUV3.PerformLayout()
            Me.pnlUV2.ResumeLayout(False)
            Me.pnlUV2.PerformLayout()
            Me.pnlUV1.ResumeLayout(False)
            Me.pnlUV1.PerformLayout()
            CType(Me.MonitoringStatusBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.MonitoringStatusErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents hdrIdentity As TD.Eyefinder.HeaderControl
        Friend WithEvents pnlSuffix As System.Windows.Forms.Panel
        Friend WithEvents cboSuffix As System.Windows.Forms.ComboBox
        Friend WithEvents lblSuffix As System.Windows.Forms.Label
        Friend WithEvents pnlBase As System.Windows.Forms.Panel
        Friend WithEvents cboBase As System.Windows.Forms.ComboBox
        Friend WithEvents lblBase As System.Windows.Forms.Label
        Friend WithEvents pnlPrefix As System.Windows.Forms.Panel
        Friend WithEvents cboPrefix As System.Windows.Forms.ComboBox
        Friend WithEvents lblPrefix As System.Windows.Forms.Label
        Friend WithEvents pnlProjectUnit As System.Windows.Forms.Panel
        Friend WithEvents txtProjectUnit As System.Windows.Forms.TextBox
        Friend WithEvents lblProjectUnit As System.Windows.Forms.Label
        Friend WithEvents hdcProperties As TD.Eyefinder.HeaderControl
        Friend WithEvents pnlPropertiesBase As System.Windows.Forms.Panel
        Friend WithEvents gbxUserVariables As System.Windows.Forms.GroupBox
        Friend WithEvents pnlUV3 As System.Windows.Forms.Panel
        Friend WithEvents txtUV3 As System.Windows.Forms.TextBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents pnlUV2 As System.Windows.Forms.Panel
        Friend WithEvents txtUV2 As System.Windows.Forms.TextBox
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents pnlUV1 As System.Windows.Forms.Panel
        Friend WithEvents txtUV1 As System.Windows.Forms.TextBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents gbxComment As System.Windows.Forms.GroupBox
        Friend WithEvents txtComment As System.Windows.Forms.TextBox
        Friend WithEvents MonitoringStatusBindingSource As System.Windows.Forms.BindingSource
        Friend WithEvents MonitoringStatusErrorProvider As System.Windows.Forms.ErrorProvider
        Friend WithEvents txtName As System.Windows.Forms.TextBox
    End Class
End Namespace
