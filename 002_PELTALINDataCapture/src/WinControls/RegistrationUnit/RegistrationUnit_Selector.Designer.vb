Namespace WinControls.RegistrationUnit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistrationUnit_Selector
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistrationUnit_Selector))
        Me.pnlRegistrationUnitSelection = New System.Windows.Forms.Panel
        Me.btnContinue = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblUserInfo = New System.Windows.Forms.Label
        Me.btnNewRegUnit = New System.Windows.Forms.Button
        Me.lblNoRegUnitNotification = New System.Windows.Forms.Label
        Me.btnEditRegUnit = New System.Windows.Forms.Button
        Me.btnImportRegUnit = New System.Windows.Forms.Button
        Me.btnExportAdminUnits = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'pnlRegistrationUnitSelection
        '
        Me.pnlRegistrationUnitSelection.AutoScroll = True
        Me.pnlRegistrationUnitSelection.BackColor = System.Drawing.SystemColors.Window
        Me.pnlRegistrationUnitSelection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlRegistrationUnitSelection.Location = New System.Drawing.Point(12, 12)
        Me.pnlRegistrationUnitSelection.Name = "pnlRegistrationUnitSelection"
        Me.pnlRegistrationUnitSelection.Size = New System.Drawing.Size(233, 300)
        Me.pnlRegistrationUnitSelection.TabIndex = 0
        '
        'btnContinue
        '
        Me.btnContinue.Location = New System.Drawing.Point(274, 110)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(128, 23)
        Me.btnContinue.TabIndex = 1
        Me.btnContinue.Text = "Continue"
        Me.btnContinue.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(274, 284)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(128, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblUserInfo
        '
        Me.lblUserInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserInfo.Location = New System.Drawing.Point(251, 12)
        Me.lblUserInfo.Name = "lblUserInfo"
        Me.lblUserInfo.Size = New System.Drawing.Size(187, 31)
        Me.lblUserInfo.TabIndex = 3
        Me.lblUserInfo.Text = "Select an administrative unit to continue."
        '
        'btnNewRegUnit
        '
        Me.btnNewRegUnit.Location = New System.Drawing.Point(274, 139)
        Me.btnNewRegUnit.Name = "btnNewRegUnit"
        Me.btnNewRegUnit.Size = New System.Drawing.Size(128, 23)
        Me.btnNewRegUnit.TabIndex = 2
        Me.btnNewRegUnit.Text = "New Administrative Unit"
        Me.btnNewRegUnit.UseVisualStyleBackColor = True
        '
        'lblNoRegUnitNotification
        '
        Me.lblNoRegUnitNotification.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoRegUnitNotification.ForeColor = System.Drawing.Color.Red
        Me.lblNoRegUnitNotification.Location = New System.Drawing.Point(251, 43)
        Me.lblNoRegUnitNotification.Name = "lblNoRegUnitNotification"
        Me.lblNoRegUnitNotification.Size = New System.Drawing.Size(187, 31)
        Me.lblNoRegUnitNotification.TabIndex = 5
        Me.lblNoRegUnitNotification.Text = "You must select an administrative unit to continue."
        Me.lblNoRegUnitNotification.Visible = False
        '
        'btnEditRegUnit
        '
        Me.btnEditRegUnit.Location = New System.Drawing.Point(274, 168)
        Me.btnEditRegUnit.Name = "btnEditRegUnit"
        Me.btnEditRegUnit.Size = New System.Drawing.Size(128, 23)
        Me.btnEditRegUnit.TabIndex = 3
        Me.btnEditRegUnit.Text = "Edit Administrative Unit"
        Me.btnEditRegUnit.UseVisualStyleBackColor = True
        '
        'btnImportRegUnit
        '
        Me.btnImportRegUnit.Location = New System.Drawing.Point(274, 226)
        Me.btnImportRegUnit.Name = "btnImportRegUnit"
        Me.btnImportRegUnit.Size = New System.Drawing.Size(128, 23)
        Me.btnImportRegUnit.TabIndex = 6
        Me.btnImportRegUnit.Text = "Import Admin. Unit(s)"
        Me.btnImportRegUnit.UseVisualStyleBackColor = True
        '
        'btnExportAdminUnits
        '
        Me.btnExportAdminUnits.Location = New System.Drawing.Point(274, 197)
        Me.btnExportAdminUnits.Name = "btnExportAdminUnits"
        Me.btnExportAdminUnits.Size = New System.Drawing.Size(128, 23)
        Me.btnExportAdminUnits.TabIndex = 7
        Me.btnExportAdminUnits.Text = "Export Admin. Unit(s)"
        Me.btnExportAdminUnits.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(274, 255)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(128, 23)
        Me.btnDelete.TabIndex = 8
        Me.btnDelete.Text = "Delete Admin  Unit"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'RegistrationUnit_Selector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 324)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnExportAdminUnits)
        Me.Controls.Add(Me.btnImportRegUnit)
        Me.Controls.Add(Me.btnEditRegUnit)
        Me.Controls.Add(Me.lblNoRegUnitNotification)
        Me.Controls.Add(Me.btnNewRegUnit)
        Me.Controls.Add(Me.lblUserInfo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.pnlRegistrationUnitSelection)
        If My.Application.InstanceType = DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SQLServerManyTables Then
            Me.Icon = My.Resources.PELTALIN_Icon
        Else
            Me.Icon = My.Resources.PELTALIN_Lite_Icon
        End If
        Me.Name = "RegistrationUnit_Selector"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " | Administrative Unit"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlRegistrationUnitSelection As System.Windows.Forms.Panel
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblUserInfo As System.Windows.Forms.Label
    Friend WithEvents btnNewRegUnit As System.Windows.Forms.Button
    Friend WithEvents lblNoRegUnitNotification As System.Windows.Forms.Label
    Friend WithEvents btnEditRegUnit As System.Windows.Forms.Button
    Friend WithEvents btnImportRegUnit As System.Windows.Forms.Button
    Friend WithEvents btnExportAdminUnits As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
End Class
End Namespace
