Namespace WinControls.CandidatePlot
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CandidatePlot_Builder
    Inherits PELTALIN.ClassLibrary.WinForms.Abstract_Builder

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CandidatePlot_Builder))
        Me.TabImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.CandidatePlotErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.hdcProperties = New TD.Eyefinder.HeaderControl
        Me.pnlProperties = New System.Windows.Forms.Panel
        Me.gbxUserVariables = New System.Windows.Forms.GroupBox
        Me.pnlUV3 = New System.Windows.Forms.Panel
        Me.txtUV3 = New System.Windows.Forms.TextBox
        Me.lblUV3 = New System.Windows.Forms.Label
        Me.pnlUV2 = New System.Windows.Forms.Panel
        Me.txtUV2 = New System.Windows.Forms.TextBox
        Me.lblUV2 = New System.Windows.Forms.Label
        Me.pnlUV1 = New System.Windows.Forms.Panel
        Me.txtUV1 = New System.Windows.Forms.TextBox
        Me.lblUV1 = New System.Windows.Forms.Label
        Me.pnlComments = New System.Windows.Forms.Panel
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.lblComments = New System.Windows.Forms.Label
        Me.pnlUTM_Zone = New System.Windows.Forms.Panel
        Me.txtUTM_Zone = New System.Windows.Forms.TextBox
        Me.lblUTM_Zone = New System.Windows.Forms.Label
        Me.pnlUTM_Y = New System.Windows.Forms.Panel
        Me.txtUTM_Y = New System.Windows.Forms.TextBox
        Me.lblUTMY = New System.Windows.Forms.Label
        Me.pnlUTM_X = New System.Windows.Forms.Panel
        Me.txtUTM_X = New System.Windows.Forms.TextBox
        Me.lblUTMX = New System.Windows.Forms.Label
        Me.hdcIdentity = New TD.Eyefinder.HeaderControl
        Me.pnlDate = New System.Windows.Forms.Panel
        Me.dtpCreateDate = New System.Windows.Forms.DateTimePicker
        Me.lblCreateDate = New System.Windows.Forms.Label
        Me.pnlCandidatePlotName = New System.Windows.Forms.Panel
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CandidatePlotBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.CandidatePlotErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hdcProperties.SuspendLayout()
        Me.pnlProperties.SuspendLayout()
        Me.gbxUserVariables.SuspendLayout()
        Me.pnlUV3.SuspendLayout()
        Me.pnlUV2.SuspendLayout()
        Me.pnlUV1.SuspendLayout()
        Me.pnlComments.SuspendLayout()
        Me.pnlUTM_Zone.SuspendLayout()
        Me.pnlUTM_Y.SuspendLayout()
        Me.pnlUTM_X.SuspendLayout()
        Me.hdcIdentity.SuspendLayout()
        Me.pnlDate.SuspendLayout()
        Me.pnlCandidatePlotName.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CandidatePlotBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlCommands
        '
        Me.pnlCommands.Location = New System.Drawing.Point(437, 0)
        Me.pnlCommands.Size = New System.Drawing.Size(116, 368)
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
        'CandidatePlotErrorProvider
        '
        Me.CandidatePlotErrorProvider.ContainerControl = Me
        '
        'hdcProperties
        '
        Me.hdcProperties.AutoScroll = True
        Me.hdcProperties.Controls.Add(Me.pnlProperties)
        Me.hdcProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcProperties.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcProperties.HeaderStyle = TD.Eyefinder.HeaderStyle.GradientSilver
        Me.hdcProperties.Location = New System.Drawing.Point(0, 68)
        Me.hdcProperties.Name = "hdcProperties"
        Me.hdcProperties.Size = New System.Drawing.Size(437, 300)
        Me.hdcProperties.TabIndex = 1
        Me.hdcProperties.Text = "Properties"
        '
        'pnlProperties
        '
        Me.pnlProperties.AutoScroll = True
        Me.pnlProperties.AutoScrollMinSize = New System.Drawing.Size(350, 220)
        Me.pnlProperties.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlProperties.Controls.Add(Me.gbxUserVariables)
        Me.pnlProperties.Controls.Add(Me.pnlComments)
        Me.pnlProperties.Controls.Add(Me.pnlUTM_Zone)
        Me.pnlProperties.Controls.Add(Me.pnlUTM_Y)
        Me.pnlProperties.Controls.Add(Me.pnlUTM_X)
        Me.pnlProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProperties.Location = New System.Drawing.Point(0, 19)
        Me.pnlProperties.Name = "pnlProperties"
        Me.pnlProperties.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlProperties.Size = New System.Drawing.Size(437, 281)
        Me.pnlProperties.TabIndex = 0
        '
        'gbxUserVariables
        '
        Me.gbxUserVariables.Controls.Add(Me.pnlUV3)
        Me.gbxUserVariables.Controls.Add(Me.pnlUV2)
        Me.gbxUserVariables.Controls.Add(Me.pnlUV1)
        Me.gbxUserVariables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxUserVariables.Location = New System.Drawing.Point(4, 172)
        Me.gbxUserVariables.MinimumSize = New System.Drawing.Size(0, 93)
        Me.gbxUserVariables.Name = "gbxUserVariables"
        Me.gbxUserVariables.Size = New System.Drawing.Size(425, 101)
        Me.gbxUserVariables.TabIndex = 11
        Me.gbxUserVariables.TabStop = False
        Me.gbxUserVariables.Text = "User Variables"
        '
        'pnlUV3
        '
        Me.pnlUV3.Controls.Add(Me.txtUV3)
        Me.pnlUV3.Controls.Add(Me.lblUV3)
        Me.pnlUV3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV3.Location = New System.Drawing.Point(3, 64)
        Me.pnlUV3.Name = "pnlUV3"
        Me.pnlUV3.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV3.Size = New System.Drawing.Size(419, 24)
        Me.pnlUV3.TabIndex = 14
        '
        'txtUV3
        '
        Me.txtUV3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV3.Location = New System.Drawing.Point(97, 2)
        Me.txtUV3.MaxLength = 255
        Me.txtUV3.Name = "txtUV3"
        Me.txtUV3.Size = New System.Drawing.Size(305, 20)
        Me.txtUV3.TabIndex = 14
        '
        'lblUV3
        '
        Me.lblUV3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV3.Location = New System.Drawing.Point(2, 2)
        Me.lblUV3.Name = "lblUV3"
        Me.lblUV3.Size = New System.Drawing.Size(95, 20)
        Me.lblUV3.TabIndex = 0
        Me.lblUV3.Text = "UV3:"
        Me.lblUV3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV2
        '
        Me.pnlUV2.Controls.Add(Me.txtUV2)
        Me.pnlUV2.Controls.Add(Me.lblUV2)
        Me.pnlUV2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV2.Location = New System.Drawing.Point(3, 40)
        Me.pnlUV2.Name = "pnlUV2"
        Me.pnlUV2.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV2.Size = New System.Drawing.Size(419, 24)
        Me.pnlUV2.TabIndex = 13
        '
        'txtUV2
        '
        Me.txtUV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV2.Location = New System.Drawing.Point(97, 2)
        Me.txtUV2.MaxLength = 255
        Me.txtUV2.Name = "txtUV2"
        Me.txtUV2.Size = New System.Drawing.Size(305, 20)
        Me.txtUV2.TabIndex = 13
        '
        'lblUV2
        '
        Me.lblUV2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV2.Location = New System.Drawing.Point(2, 2)
        Me.lblUV2.Name = "lblUV2"
        Me.lblUV2.Size = New System.Drawing.Size(95, 20)
        Me.lblUV2.TabIndex = 0
        Me.lblUV2.Text = "UV2:"
        Me.lblUV2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV1
        '
        Me.pnlUV1.Controls.Add(Me.txtUV1)
        Me.pnlUV1.Controls.Add(Me.lblUV1)
        Me.pnlUV1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV1.Location = New System.Drawing.Point(3, 16)
        Me.pnlUV1.Name = "pnlUV1"
        Me.pnlUV1.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV1.Size = New System.Drawing.Size(419, 24)
        Me.pnlUV1.TabIndex = 12
        '
        'txtUV1
        '
        Me.txtUV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV1.Location = New System.Drawing.Point(97, 2)
        Me.txtUV1.MaxLength = 255
        Me.txtUV1.Name = "txtUV1"
        Me.txtUV1.Size = New System.Drawing.Size(305, 20)
        Me.txtUV1.TabIndex = 12
        '
        'lblUV1
        '
        Me.lblUV1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV1.Location = New System.Drawing.Point(2, 2)
        Me.lblUV1.Name = "lblUV1"
        Me.lblUV1.Size = New System.Drawing.Size(95, 20)
        Me.lblUV1.TabIndex = 0
        Me.lblUV1.Text = "UV1:"
        Me.lblUV1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlComments
        '
        Me.pnlComments.Controls.Add(Me.txtComments)
        Me.pnlComments.Controls.Add(Me.lblComments)
        Me.pnlComments.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlComments.Location = New System.Drawing.Point(4, 76)
        Me.pnlComments.Name = "pnlComments"
        Me.pnlComments.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlComments.Size = New System.Drawing.Size(425, 96)
        Me.pnlComments.TabIndex = 10
        '
        'txtComments
        '
        Me.txtComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComments.Location = New System.Drawing.Point(97, 2)
        Me.txtComments.MaxLength = 4000
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(311, 92)
        Me.txtComments.TabIndex = 10
        '
        'lblComments
        '
        Me.lblComments.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblComments.Location = New System.Drawing.Point(2, 2)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.Size = New System.Drawing.Size(95, 92)
        Me.lblComments.TabIndex = 0
        Me.lblComments.Text = "Comments:"
        Me.lblComments.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlUTM_Zone
        '
        Me.pnlUTM_Zone.Controls.Add(Me.txtUTM_Zone)
        Me.pnlUTM_Zone.Controls.Add(Me.lblUTM_Zone)
        Me.pnlUTM_Zone.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUTM_Zone.Location = New System.Drawing.Point(4, 52)
        Me.pnlUTM_Zone.Name = "pnlUTM_Zone"
        Me.pnlUTM_Zone.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUTM_Zone.Size = New System.Drawing.Size(425, 24)
        Me.pnlUTM_Zone.TabIndex = 5
        '
        'txtUTM_Zone
        '
        Me.txtUTM_Zone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUTM_Zone.Location = New System.Drawing.Point(97, 2)
        Me.txtUTM_Zone.MaxLength = 50
        Me.txtUTM_Zone.Name = "txtUTM_Zone"
        Me.txtUTM_Zone.Size = New System.Drawing.Size(311, 20)
        Me.txtUTM_Zone.TabIndex = 6
        '
        'lblUTM_Zone
        '
        Me.lblUTM_Zone.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUTM_Zone.Location = New System.Drawing.Point(2, 2)
        Me.lblUTM_Zone.Name = "lblUTM_Zone"
        Me.lblUTM_Zone.Size = New System.Drawing.Size(95, 20)
        Me.lblUTM_Zone.TabIndex = 0
        Me.lblUTM_Zone.Text = "UTM Zone:"
        Me.lblUTM_Zone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUTM_Y
        '
        Me.pnlUTM_Y.Controls.Add(Me.txtUTM_Y)
        Me.pnlUTM_Y.Controls.Add(Me.lblUTMY)
        Me.pnlUTM_Y.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUTM_Y.Location = New System.Drawing.Point(4, 28)
        Me.pnlUTM_Y.Name = "pnlUTM_Y"
        Me.pnlUTM_Y.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUTM_Y.Size = New System.Drawing.Size(425, 24)
        Me.pnlUTM_Y.TabIndex = 4
        '
        'txtUTM_Y
        '
        Me.txtUTM_Y.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUTM_Y.Location = New System.Drawing.Point(97, 2)
        Me.txtUTM_Y.MaxLength = 255
        Me.txtUTM_Y.Name = "txtUTM_Y"
        Me.txtUTM_Y.Size = New System.Drawing.Size(311, 20)
        Me.txtUTM_Y.TabIndex = 5
        '
        'lblUTMY
        '
        Me.lblUTMY.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUTMY.Location = New System.Drawing.Point(2, 2)
        Me.lblUTMY.Name = "lblUTMY"
        Me.lblUTMY.Size = New System.Drawing.Size(95, 20)
        Me.lblUTMY.TabIndex = 0
        Me.lblUTMY.Text = "Northing(m):"
        Me.lblUTMY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUTM_X
        '
        Me.pnlUTM_X.Controls.Add(Me.txtUTM_X)
        Me.pnlUTM_X.Controls.Add(Me.lblUTMX)
        Me.pnlUTM_X.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUTM_X.Location = New System.Drawing.Point(4, 4)
        Me.pnlUTM_X.Name = "pnlUTM_X"
        Me.pnlUTM_X.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUTM_X.Size = New System.Drawing.Size(425, 24)
        Me.pnlUTM_X.TabIndex = 3
        '
        'txtUTM_X
        '
        Me.txtUTM_X.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUTM_X.Location = New System.Drawing.Point(97, 2)
        Me.txtUTM_X.MaxLength = 50
        Me.txtUTM_X.Name = "txtUTM_X"
        Me.txtUTM_X.Size = New System.Drawing.Size(311, 20)
        Me.txtUTM_X.TabIndex = 4
        '
        'lblUTMX
        '
        Me.lblUTMX.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUTMX.Location = New System.Drawing.Point(2, 2)
        Me.lblUTMX.Name = "lblUTMX"
        Me.lblUTMX.Size = New System.Drawing.Size(95, 20)
        Me.lblUTMX.TabIndex = 0
        Me.lblUTMX.Text = "Easting(m):"
        Me.lblUTMX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'hdcIdentity
        '
        Me.hdcIdentity.Controls.Add(Me.pnlDate)
        Me.hdcIdentity.Controls.Add(Me.pnlCandidatePlotName)
        Me.hdcIdentity.Controls.Add(Me.PictureBox1)
        Me.hdcIdentity.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdcIdentity.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcIdentity.HeaderStyle = TD.Eyefinder.HeaderStyle.GradientSilver
        Me.hdcIdentity.Location = New System.Drawing.Point(0, 0)
        Me.hdcIdentity.Name = "hdcIdentity"
        Me.hdcIdentity.Size = New System.Drawing.Size(437, 68)
        Me.hdcIdentity.TabIndex = 0
        Me.hdcIdentity.Text = "Identity"
        '
        'pnlDate
        '
        Me.pnlDate.Controls.Add(Me.dtpCreateDate)
        Me.pnlDate.Controls.Add(Me.lblCreateDate)
        Me.pnlDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDate.Location = New System.Drawing.Point(56, 43)
        Me.pnlDate.Name = "pnlDate"
        Me.pnlDate.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlDate.Size = New System.Drawing.Size(381, 25)
        Me.pnlDate.TabIndex = 2
        '
        'dtpCreateDate
        '
        Me.dtpCreateDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpCreateDate.Location = New System.Drawing.Point(47, 2)
        Me.dtpCreateDate.Name = "dtpCreateDate"
        Me.dtpCreateDate.Size = New System.Drawing.Size(317, 20)
        Me.dtpCreateDate.TabIndex = 2
        '
        'lblCreateDate
        '
        Me.lblCreateDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCreateDate.Location = New System.Drawing.Point(2, 2)
        Me.lblCreateDate.Name = "lblCreateDate"
        Me.lblCreateDate.Size = New System.Drawing.Size(45, 21)
        Me.lblCreateDate.TabIndex = 0
        Me.lblCreateDate.Text = "Date:"
        Me.lblCreateDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlCandidatePlotName
        '
        Me.pnlCandidatePlotName.Controls.Add(Me.txtName)
        Me.pnlCandidatePlotName.Controls.Add(Me.lblName)
        Me.pnlCandidatePlotName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCandidatePlotName.Location = New System.Drawing.Point(56, 19)
        Me.pnlCandidatePlotName.Name = "pnlCandidatePlotName"
        Me.pnlCandidatePlotName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlCandidatePlotName.Size = New System.Drawing.Size(381, 24)
        Me.pnlCandidatePlotName.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(47, 2)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(317, 20)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(2, 2)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(45, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = My.Resources.Resources.ProjectUnitBig
        Me.PictureBox1.Location = New System.Drawing.Point(0, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 49)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'CandidatePlot_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(553, 386)
        Me.Controls.Add(Me.hdcProperties)
        Me.Controls.Add(Me.hdcIdentity)
        Me.MinimumSize = New System.Drawing.Size(484, 420)
        Me.Name = "CandidatePlot_Builder"
        Me.Text = " | Candidate Plot Builder"
        Me.Controls.SetChildIndex(Me.pnlCommands, 0)
        Me.Controls.SetChildIndex(Me.hdcIdentity, 0)
        Me.Controls.SetChildIndex(Me.hdcProperties, 0)
        CType(Me.CandidatePlotErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hdcProperties.ResumeLayout(False)
        Me.pnlProperties.ResumeLayout(False)
        Me.gbxUserVariables.ResumeLayout(False)
        Me.pnlUV3.ResumeLayout(False)
        Me.pnlUV3.PerformLayout()
        Me.pnlUV2.ResumeLayout(False)
        Me.pnlUV2.PerformLayout()
        Me.pnlUV1.ResumeLayout(False)
        Me.pnlUV1.PerformLayout()
        Me.pnlComments.ResumeLayout(False)
        Me.pnlComments.PerformLayout()
        Me.pnlUTM_Zone.ResumeLayout(False)
        Me.pnlUTM_Zone.PerformLayout()
        Me.pnlUTM_Y.ResumeLayout(False)
        Me.pnlUTM_Y.PerformLayout()
        Me.pnlUTM_X.ResumeLayout(False)
        Me.pnlUTM_X.PerformLayout()
        Me.hdcIdentity.ResumeLayout(False)
        Me.pnlDate.ResumeLayout(False)
        Me.pnlCandidatePlotName.ResumeLayout(False)
        Me.pnlCandidatePlotName.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CandidatePlotBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CandidatePlotErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents TabImageList As System.Windows.Forms.ImageList
    Friend WithEvents hdcProperties As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcIdentity As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlProperties As System.Windows.Forms.Panel
    Friend WithEvents gbxUserVariables As System.Windows.Forms.GroupBox
    Friend WithEvents pnlUV3 As System.Windows.Forms.Panel
    Friend WithEvents txtUV3 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV3 As System.Windows.Forms.Label
    Friend WithEvents pnlUV2 As System.Windows.Forms.Panel
    Friend WithEvents txtUV2 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV2 As System.Windows.Forms.Label
    Friend WithEvents pnlUV1 As System.Windows.Forms.Panel
    Friend WithEvents txtUV1 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV1 As System.Windows.Forms.Label
    Friend WithEvents pnlUTM_Zone As System.Windows.Forms.Panel
    Friend WithEvents txtUTM_Zone As System.Windows.Forms.TextBox
    Friend WithEvents lblUTM_Zone As System.Windows.Forms.Label
    Friend WithEvents pnlUTM_Y As System.Windows.Forms.Panel
    Friend WithEvents txtUTM_Y As System.Windows.Forms.TextBox
    Friend WithEvents lblUTMY As System.Windows.Forms.Label
    Friend WithEvents pnlUTM_X As System.Windows.Forms.Panel
    Friend WithEvents txtUTM_X As System.Windows.Forms.TextBox
    Friend WithEvents lblUTMX As System.Windows.Forms.Label
    Friend WithEvents CandidatePlotBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlCandidatePlotName As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents pnlComments As System.Windows.Forms.Panel
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents lblComments As System.Windows.Forms.Label
    Friend WithEvents dtpCreateDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCreateDate As System.Windows.Forms.Label
    Friend WithEvents pnlDate As System.Windows.Forms.Panel
End Class
End Namespace
