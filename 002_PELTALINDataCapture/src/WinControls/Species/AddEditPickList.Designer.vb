Namespace WinControls.Species
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEditPickList
    Inherits System.Windows.Forms.Form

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
        Me.pnlCommands = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSaveAndClose = New System.Windows.Forms.Button
        Me.pnlName = New System.Windows.Forms.Panel
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.bnlDescribe = New System.Windows.Forms.Panel
        Me.txtDescribe = New System.Windows.Forms.TextBox
        Me.lblDescribe = New System.Windows.Forms.Label
        Me.pnlUV1 = New System.Windows.Forms.Panel
        Me.txtUV1 = New System.Windows.Forms.TextBox
        Me.lblUV1 = New System.Windows.Forms.Label
        Me.pnlUV2 = New System.Windows.Forms.Panel
        Me.txtUV2 = New System.Windows.Forms.TextBox
        Me.lblUV2 = New System.Windows.Forms.Label
        Me.pnlUV3 = New System.Windows.Forms.Panel
        Me.txtUV3 = New System.Windows.Forms.TextBox
        Me.lblUV3 = New System.Windows.Forms.Label
        Me.SpeciesPickListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.pnlCommands.SuspendLayout()
        Me.pnlName.SuspendLayout()
        Me.bnlDescribe.SuspendLayout()
        Me.pnlUV1.SuspendLayout()
        Me.pnlUV2.SuspendLayout()
        Me.pnlUV3.SuspendLayout()
        CType(Me.SpeciesPickListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlCommands
        '
        Me.pnlCommands.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCommands.Controls.Add(Me.btnCancel)
        Me.pnlCommands.Controls.Add(Me.btnSaveAndClose)
        Me.pnlCommands.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCommands.Location = New System.Drawing.Point(390, 0)
        Me.pnlCommands.Name = "pnlCommands"
        Me.pnlCommands.Size = New System.Drawing.Size(116, 122)
        Me.pnlCommands.TabIndex = 65
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(10, 76)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(92, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        '
        'btnSaveAndClose
        '
        Me.btnSaveAndClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAndClose.Location = New System.Drawing.Point(12, 20)
        Me.btnSaveAndClose.Name = "btnSaveAndClose"
        Me.btnSaveAndClose.Size = New System.Drawing.Size(92, 23)
        Me.btnSaveAndClose.TabIndex = 0
        Me.btnSaveAndClose.TabStop = False
        Me.btnSaveAndClose.Text = "Save && Close"
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.txtName)
        Me.pnlName.Controls.Add(Me.lblName)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.Location = New System.Drawing.Point(0, 0)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlName.Size = New System.Drawing.Size(390, 24)
        Me.pnlName.TabIndex = 66
        '
        'txtName
        '
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(88, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(285, 20)
        Me.txtName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(3, 3)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(85, 18)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bnlDescribe
        '
        Me.bnlDescribe.Controls.Add(Me.txtDescribe)
        Me.bnlDescribe.Controls.Add(Me.lblDescribe)
        Me.bnlDescribe.Dock = System.Windows.Forms.DockStyle.Top
        Me.bnlDescribe.Location = New System.Drawing.Point(0, 24)
        Me.bnlDescribe.Name = "bnlDescribe"
        Me.bnlDescribe.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.bnlDescribe.Size = New System.Drawing.Size(390, 24)
        Me.bnlDescribe.TabIndex = 67
        '
        'txtDescribe
        '
        Me.txtDescribe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescribe.Location = New System.Drawing.Point(88, 3)
        Me.txtDescribe.Name = "txtDescribe"
        Me.txtDescribe.Size = New System.Drawing.Size(285, 20)
        Me.txtDescribe.TabIndex = 0
        '
        'lblDescribe
        '
        Me.lblDescribe.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDescribe.Location = New System.Drawing.Point(3, 3)
        Me.lblDescribe.Name = "lblDescribe"
        Me.lblDescribe.Size = New System.Drawing.Size(85, 18)
        Me.lblDescribe.TabIndex = 0
        Me.lblDescribe.Text = "Description:"
        Me.lblDescribe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV1
        '
        Me.pnlUV1.Controls.Add(Me.txtUV1)
        Me.pnlUV1.Controls.Add(Me.lblUV1)
        Me.pnlUV1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV1.Location = New System.Drawing.Point(0, 48)
        Me.pnlUV1.Name = "pnlUV1"
        Me.pnlUV1.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlUV1.Size = New System.Drawing.Size(390, 24)
        Me.pnlUV1.TabIndex = 68
        '
        'txtUV1
        '
        Me.txtUV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV1.Location = New System.Drawing.Point(88, 3)
        Me.txtUV1.Name = "txtUV1"
        Me.txtUV1.Size = New System.Drawing.Size(285, 20)
        Me.txtUV1.TabIndex = 0
        '
        'lblUV1
        '
        Me.lblUV1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV1.Location = New System.Drawing.Point(3, 3)
        Me.lblUV1.Name = "lblUV1"
        Me.lblUV1.Size = New System.Drawing.Size(85, 18)
        Me.lblUV1.TabIndex = 0
        Me.lblUV1.Text = "UV 1:"
        Me.lblUV1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV2
        '
        Me.pnlUV2.Controls.Add(Me.txtUV2)
        Me.pnlUV2.Controls.Add(Me.lblUV2)
        Me.pnlUV2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV2.Location = New System.Drawing.Point(0, 72)
        Me.pnlUV2.Name = "pnlUV2"
        Me.pnlUV2.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlUV2.Size = New System.Drawing.Size(390, 24)
        Me.pnlUV2.TabIndex = 69
        '
        'txtUV2
        '
        Me.txtUV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV2.Location = New System.Drawing.Point(88, 3)
        Me.txtUV2.Name = "txtUV2"
        Me.txtUV2.Size = New System.Drawing.Size(285, 20)
        Me.txtUV2.TabIndex = 0
        '
        'lblUV2
        '
        Me.lblUV2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV2.Location = New System.Drawing.Point(3, 3)
        Me.lblUV2.Name = "lblUV2"
        Me.lblUV2.Size = New System.Drawing.Size(85, 18)
        Me.lblUV2.TabIndex = 0
        Me.lblUV2.Text = "UV 2:"
        Me.lblUV2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV3
        '
        Me.pnlUV3.Controls.Add(Me.txtUV3)
        Me.pnlUV3.Controls.Add(Me.lblUV3)
        Me.pnlUV3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV3.Location = New System.Drawing.Point(0, 96)
        Me.pnlUV3.Name = "pnlUV3"
        Me.pnlUV3.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlUV3.Size = New System.Drawing.Size(390, 24)
        Me.pnlUV3.TabIndex = 70
        '
        'txtUV3
        '
        Me.txtUV3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUV3.Location = New System.Drawing.Point(88, 3)
        Me.txtUV3.Name = "txtUV3"
        Me.txtUV3.Size = New System.Drawing.Size(285, 20)
        Me.txtUV3.TabIndex = 0
        '
        'lblUV3
        '
        Me.lblUV3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV3.Location = New System.Drawing.Point(3, 3)
        Me.lblUV3.Name = "lblUV3"
        Me.lblUV3.Size = New System.Drawing.Size(85, 18)
        Me.lblUV3.TabIndex = 0
        Me.lblUV3.Text = "UV 3:"
        Me.lblUV3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AddEditPickList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(506, 122)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlUV3)
        Me.Controls.Add(Me.pnlUV2)
        Me.Controls.Add(Me.pnlUV1)
        Me.Controls.Add(Me.bnlDescribe)
        Me.Controls.Add(Me.pnlName)
        Me.Controls.Add(Me.pnlCommands)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditPickList"
        Me.Text = "Picklist properties"
        Me.pnlCommands.ResumeLayout(False)
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        Me.bnlDescribe.ResumeLayout(False)
        Me.bnlDescribe.PerformLayout()
        Me.pnlUV1.ResumeLayout(False)
        Me.pnlUV1.PerformLayout()
        Me.pnlUV2.ResumeLayout(False)
        Me.pnlUV2.PerformLayout()
        Me.pnlUV3.ResumeLayout(False)
        Me.pnlUV3.PerformLayout()
        CType(Me.SpeciesPickListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pnlCommands As System.Windows.Forms.Panel
    Private WithEvents btnSaveAndClose As System.Windows.Forms.Button
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents bnlDescribe As System.Windows.Forms.Panel
    Friend WithEvents txtDescribe As System.Windows.Forms.TextBox
    Friend WithEvents lblDescribe As System.Windows.Forms.Label
    Friend WithEvents pnlUV1 As System.Windows.Forms.Panel
    Friend WithEvents txtUV1 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV1 As System.Windows.Forms.Label
    Friend WithEvents pnlUV2 As System.Windows.Forms.Panel
    Friend WithEvents txtUV2 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV2 As System.Windows.Forms.Label
    Friend WithEvents pnlUV3 As System.Windows.Forms.Panel
    Friend WithEvents txtUV3 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV3 As System.Windows.Forms.Label
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents SpeciesPickListBindingSource As System.Windows.Forms.BindingSource
End Class
End Namespace
