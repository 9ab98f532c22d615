Namespace WinControls.RegistrationUnit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistrationUnit_Builder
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
        Me.StatusBar1 = New TD.SandBar.StatusBar
        Me.hdcIdentity = New TD.Eyefinder.HeaderControl
        Me.pnlName = New System.Windows.Forms.Panel
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.HeaderControl1 = New TD.Eyefinder.HeaderControl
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
        Me.RegistrationUnitBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RegistrationUnitErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.hdcIdentity.SuspendLayout()
        Me.pnlName.SuspendLayout()
        Me.HeaderControl1.SuspendLayout()
        Me.gbxComment.SuspendLayout()
        Me.gbxUserVariables.SuspendLayout()
        Me.pnlUV3.SuspendLayout()
        Me.pnlUV2.SuspendLayout()
        Me.pnlUV1.SuspendLayout()
        CType(Me.RegistrationUnitBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RegistrationUnitErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar1.Guid = New System.Guid("ed18e98a-6bef-4511-8c77-0c82cc8935ae")
        Me.StatusBar1.Location = New System.Drawing.Point(0, 302)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.OwnerForm = Me
        Me.StatusBar1.Size = New System.Drawing.Size(521, 18)
        Me.StatusBar1.TabIndex = 58
        Me.StatusBar1.Text = "StatusBar1"
        '
        'pnlCommands
        '
        Me.pnlCommands.Location = New System.Drawing.Point(405, 0)
        Me.pnlCommands.Size = New System.Drawing.Size(116, 302)
        '
        'hdcIdentity
        '
        Me.hdcIdentity.Controls.Add(Me.pnlName)
        Me.hdcIdentity.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdcIdentity.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcIdentity.HeaderStyle = TD.Eyefinder.HeaderStyle.Secondary
        Me.hdcIdentity.Location = New System.Drawing.Point(0, 0)
        Me.hdcIdentity.Name = "hdcIdentity"
        Me.hdcIdentity.Size = New System.Drawing.Size(405, 45)
        Me.hdcIdentity.TabIndex = 60
        Me.hdcIdentity.Text = "Identity"
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.txtName)
        Me.pnlName.Controls.Add(Me.lblName)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.Location = New System.Drawing.Point(0, 19)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlName.Size = New System.Drawing.Size(405, 24)
        Me.pnlName.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(57, 2)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(331, 20)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(2, 2)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(55, 20)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HeaderControl1
        '
        Me.HeaderControl1.Controls.Add(Me.gbxComment)
        Me.HeaderControl1.Controls.Add(Me.gbxUserVariables)
        Me.HeaderControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderControl1.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl1.HeaderStyle = TD.Eyefinder.HeaderStyle.Secondary
        Me.HeaderControl1.Location = New System.Drawing.Point(0, 45)
        Me.HeaderControl1.Name = "HeaderControl1"
        Me.HeaderControl1.Size = New System.Drawing.Size(405, 257)
        Me.HeaderControl1.TabIndex = 61
        Me.HeaderControl1.Text = "Identity"
        '
        'gbxComment
        '
        Me.gbxComment.Controls.Add(Me.txtComment)
        Me.gbxComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxComment.Location = New System.Drawing.Point(0, 109)
        Me.gbxComment.Name = "gbxComment"
        Me.gbxComment.Size = New System.Drawing.Size(405, 148)
        Me.gbxComment.TabIndex = 4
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
        Me.txtComment.Size = New System.Drawing.Size(399, 129)
        Me.txtComment.TabIndex = 2
        '
        'gbxUserVariables
        '
        Me.gbxUserVariables.Controls.Add(Me.pnlUV3)
        Me.gbxUserVariables.Controls.Add(Me.pnlUV2)
        Me.gbxUserVariables.Controls.Add(Me.pnlUV1)
        Me.gbxUserVariables.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxUserVariables.Location = New System.Drawing.Point(0, 19)
        Me.gbxUserVariables.Name = "gbxUserVariables"
        Me.gbxUserVariables.Size = New System.Drawing.Size(405, 90)
        Me.gbxUserVariables.TabIndex = 3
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
        Me.pnlUV3.Size = New System.Drawing.Size(399, 24)
        Me.pnlUV3.TabIndex = 2
        '
        'txtUV3
        '
        Me.txtUV3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV3.Location = New System.Drawing.Point(54, 2)
        Me.txtUV3.MaxLength = 255
        Me.txtUV3.Name = "txtUV3"
        Me.txtUV3.Size = New System.Drawing.Size(328, 20)
        Me.txtUV3.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(2, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 20)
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
        Me.pnlUV2.Size = New System.Drawing.Size(399, 24)
        Me.pnlUV2.TabIndex = 1
        '
        'txtUV2
        '
        Me.txtUV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV2.Location = New System.Drawing.Point(54, 2)
        Me.txtUV2.MaxLength = 255
        Me.txtUV2.Name = "txtUV2"
        Me.txtUV2.Size = New System.Drawing.Size(328, 20)
        Me.txtUV2.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(2, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 20)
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
        Me.pnlUV1.Size = New System.Drawing.Size(399, 24)
        Me.pnlUV1.TabIndex = 0
        '
        'txtUV1
        '
        Me.txtUV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV1.Location = New System.Drawing.Point(54, 2)
        Me.txtUV1.MaxLength = 255
        Me.txtUV1.Name = "txtUV1"
        Me.txtUV1.Size = New System.Drawing.Size(328, 20)
        Me.txtUV1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(2, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "UV1:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RegistrationUnitErrorProvider
        '
        Me.RegistrationUnitErrorProvider.ContainerControl = Me
        '
        'RegistrationUnit_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(521, 320)
        Me.Controls.Add(Me.HeaderControl1)
        Me.Controls.Add(Me.hdcIdentity)
        Me.Name = "RegistrationUnit_Builder"
        Me.SaveButton = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " | Administrative Unit Builder"
        Me.Controls.SetChildIndex(Me.pnlCommands, 0)
        Me.Controls.SetChildIndex(Me.hdcIdentity, 0)
        Me.Controls.SetChildIndex(Me.HeaderControl1, 0)
        Me.hdcIdentity.ResumeLayout(False)
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        Me.HeaderControl1.ResumeLayout(False)
        Me.gbxComment.ResumeLayout(False)
        Me.gbxComment.PerformLayout()
        Me.gbxUserVariables.ResumeLayout(False)
        Me.pnlUV3.ResumeLayout(False)
        Me.pnlUV3.PerformLayout()
        Me.pnlUV2.ResumeLayout(False)
        Me.pnlUV2.PerformLayout()
        Me.pnlUV1.ResumeLayout(False)
        Me.pnlUV1.PerformLayout()
        CType(Me.RegistrationUnitBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RegistrationUnitErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents hdcIdentity As TD.Eyefinder.HeaderControl
    Friend WithEvents HeaderControl1 As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents gbxComment As System.Windows.Forms.GroupBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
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
    Friend WithEvents RegistrationUnitBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RegistrationUnitErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents StatusBar1 As TD.SandBar.StatusBar
End Class
End Namespace
