Namespace FuelConstants
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FuelConstants_ExpDL_Builder
    Inherits PELTALIN.ClassLibrary.WinForms.Abstract_Builder

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblLowerDuffBD = New System.Windows.Forms.Label
        Me.lblLowerDuffBDDisplay = New System.Windows.Forms.Label
        Me.lblLichenBDDisplay = New System.Windows.Forms.Label
        Me.lblSGTh5 = New System.Windows.Forms.Label
        Me.lblUpperDuffBDDisplay = New System.Windows.Forms.Label
        Me.lblSGTh4 = New System.Windows.Forms.Label
        Me.lblDeadMossBDDisplay = New System.Windows.Forms.Label
        Me.lblSGTh3 = New System.Windows.Forms.Label
        Me.lblLiveMossBDDisplay = New System.Windows.Forms.Label
        Me.lblLiveMossBD = New System.Windows.Forms.Label
        Me.lblLittBDDisplay = New System.Windows.Forms.Label
        Me.lblLittBd = New System.Windows.Forms.Label
        Me.dtgFuelConstants_ExpDL = New PELTALIN.ClassLibrary.WinControls.NewRecordRowDataGridView ' Mono: its own row for new records adds two sets, the first empty, and fills in no defaults
        Me.FuelConstants_ExpDL_BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgFuelConstants_ExpDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FuelConstants_ExpDL_BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlCommands
        '
        Me.pnlCommands.Location = New System.Drawing.Point(726, 0)
        Me.pnlCommands.Size = New System.Drawing.Size(116, 376)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblLowerDuffBD)
        Me.GroupBox1.Controls.Add(Me.lblLowerDuffBDDisplay)
        Me.GroupBox1.Controls.Add(Me.lblLichenBDDisplay)
        Me.GroupBox1.Controls.Add(Me.lblSGTh5)
        Me.GroupBox1.Controls.Add(Me.lblUpperDuffBDDisplay)
        Me.GroupBox1.Controls.Add(Me.lblSGTh4)
        Me.GroupBox1.Controls.Add(Me.lblDeadMossBDDisplay)
        Me.GroupBox1.Controls.Add(Me.lblSGTh3)
        Me.GroupBox1.Controls.Add(Me.lblLiveMossBDDisplay)
        Me.GroupBox1.Controls.Add(Me.lblLiveMossBD)
        Me.GroupBox1.Controls.Add(Me.lblLittBDDisplay)
        Me.GroupBox1.Controls.Add(Me.lblLittBd)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(726, 58)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Default Values (Bulk Density - lbs./cu. ft.)"
        '
        'lblLowerDuffBD
        '
        Me.lblLowerDuffBD.AutoSize = True
        Me.lblLowerDuffBD.Location = New System.Drawing.Point(490, 16)
        Me.lblLowerDuffBD.Name = "lblLowerDuffBD"
        Me.lblLowerDuffBD.Size = New System.Drawing.Size(86, 13)
        Me.lblLowerDuffBD.TabIndex = 72
        Me.lblLowerDuffBD.Text = "LowerDuffBD:"
        Me.lblLowerDuffBD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLowerDuffBDDisplay
        '
        Me.lblLowerDuffBDDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLowerDuffBDDisplay.Location = New System.Drawing.Point(493, 29)
        Me.lblLowerDuffBDDisplay.Name = "lblLowerDuffBDDisplay"
        Me.lblLowerDuffBDDisplay.Size = New System.Drawing.Size(95, 23)
        Me.lblLowerDuffBDDisplay.TabIndex = 71
        Me.lblLowerDuffBDDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLichenBDDisplay
        '
        Me.lblLichenBDDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLichenBDDisplay.Location = New System.Drawing.Point(594, 29)
        Me.lblLichenBDDisplay.Name = "lblLichenBDDisplay"
        Me.lblLichenBDDisplay.Size = New System.Drawing.Size(75, 23)
        Me.lblLichenBDDisplay.TabIndex = 70
        Me.lblLichenBDDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSGTh5
        '
        Me.lblSGTh5.AutoSize = True
        Me.lblSGTh5.Location = New System.Drawing.Point(591, 16)
        Me.lblSGTh5.Name = "lblSGTh5"
        Me.lblSGTh5.Size = New System.Drawing.Size(66, 13)
        Me.lblSGTh5.TabIndex = 69
        Me.lblSGTh5.Text = "LichenBD:"
        Me.lblSGTh5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUpperDuffBDDisplay
        '
        Me.lblUpperDuffBDDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUpperDuffBDDisplay.Location = New System.Drawing.Point(404, 29)
        Me.lblUpperDuffBDDisplay.Name = "lblUpperDuffBDDisplay"
        Me.lblUpperDuffBDDisplay.Size = New System.Drawing.Size(83, 23)
        Me.lblUpperDuffBDDisplay.TabIndex = 68
        Me.lblUpperDuffBDDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSGTh4
        '
        Me.lblSGTh4.AutoSize = True
        Me.lblSGTh4.Location = New System.Drawing.Point(401, 16)
        Me.lblSGTh4.Name = "lblSGTh4"
        Me.lblSGTh4.Size = New System.Drawing.Size(86, 13)
        Me.lblSGTh4.TabIndex = 67
        Me.lblSGTh4.Text = "UpperDuffBD:"
        Me.lblSGTh4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDeadMossBDDisplay
        '
        Me.lblDeadMossBDDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeadMossBDDisplay.Location = New System.Drawing.Point(301, 29)
        Me.lblDeadMossBDDisplay.Name = "lblDeadMossBDDisplay"
        Me.lblDeadMossBDDisplay.Size = New System.Drawing.Size(97, 23)
        Me.lblDeadMossBDDisplay.TabIndex = 66
        Me.lblDeadMossBDDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSGTh3
        '
        Me.lblSGTh3.AutoSize = True
        Me.lblSGTh3.Location = New System.Drawing.Point(298, 16)
        Me.lblSGTh3.Name = "lblSGTh3"
        Me.lblSGTh3.Size = New System.Drawing.Size(87, 13)
        Me.lblSGTh3.TabIndex = 65
        Me.lblSGTh3.Text = "DeadMossBD:"
        Me.lblSGTh3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLiveMossBDDisplay
        '
        Me.lblLiveMossBDDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLiveMossBDDisplay.Location = New System.Drawing.Point(215, 29)
        Me.lblLiveMossBDDisplay.Name = "lblLiveMossBDDisplay"
        Me.lblLiveMossBDDisplay.Size = New System.Drawing.Size(80, 23)
        Me.lblLiveMossBDDisplay.TabIndex = 64
        Me.lblLiveMossBDDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLiveMossBD
        '
        Me.lblLiveMossBD.AutoSize = True
        Me.lblLiveMossBD.Location = New System.Drawing.Point(211, 16)
        Me.lblLiveMossBD.Name = "lblLiveMossBD"
        Me.lblLiveMossBD.Size = New System.Drawing.Size(81, 13)
        Me.lblLiveMossBD.TabIndex = 63
        Me.lblLiveMossBD.Text = "LiveMossBD:"
        Me.lblLiveMossBD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLittBDDisplay
        '
        Me.lblLittBDDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLittBDDisplay.Location = New System.Drawing.Point(144, 29)
        Me.lblLittBDDisplay.Name = "lblLittBDDisplay"
        Me.lblLittBDDisplay.Size = New System.Drawing.Size(65, 23)
        Me.lblLittBDDisplay.TabIndex = 62
        Me.lblLittBDDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLittBd
        '
        Me.lblLittBd.AutoSize = True
        Me.lblLittBd.Location = New System.Drawing.Point(143, 16)
        Me.lblLittBd.Name = "lblLittBd"
        Me.lblLittBd.Size = New System.Drawing.Size(46, 13)
        Me.lblLittBd.TabIndex = 61
        Me.lblLittBd.Text = "LittBD:"
        Me.lblLittBd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtgFuelConstants_ExpDL
        '
        Me.dtgFuelConstants_ExpDL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgFuelConstants_ExpDL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgFuelConstants_ExpDL.Location = New System.Drawing.Point(0, 58)
        Me.dtgFuelConstants_ExpDL.Name = "dtgFuelConstants_ExpDL"
        Me.dtgFuelConstants_ExpDL.Size = New System.Drawing.Size(726, 318)
        Me.dtgFuelConstants_ExpDL.TabIndex = 64
        '
        'FuelConstants_ExpDL_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(842, 394)
        Me.Controls.Add(Me.dtgFuelConstants_ExpDL)
        Me.Controls.Add(Me.GroupBox1)
        Me.MinimumSize = New System.Drawing.Size(850, 428)
        Me.Name = "FuelConstants_ExpDL_Builder"
        Me.SaveButton = True
        Me.ShowInTaskbar = False
        Me.Text = " | Alaska DL -  Fuel Constants"
        Me.Controls.SetChildIndex(Me.pnlCommands, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.dtgFuelConstants_ExpDL, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dtgFuelConstants_ExpDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FuelConstants_ExpDL_BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLichenBDDisplay As System.Windows.Forms.Label
    Friend WithEvents lblSGTh5 As System.Windows.Forms.Label
    Friend WithEvents lblUpperDuffBDDisplay As System.Windows.Forms.Label
    Friend WithEvents lblSGTh4 As System.Windows.Forms.Label
    Friend WithEvents lblDeadMossBDDisplay As System.Windows.Forms.Label
    Friend WithEvents lblSGTh3 As System.Windows.Forms.Label
    Friend WithEvents lblLiveMossBDDisplay As System.Windows.Forms.Label
    Friend WithEvents lblLiveMossBD As System.Windows.Forms.Label
    Friend WithEvents lblLittBDDisplay As System.Windows.Forms.Label
    Friend WithEvents lblLittBd As System.Windows.Forms.Label
    Friend WithEvents dtgFuelConstants_ExpDL As System.Windows.Forms.DataGridView
    Friend WithEvents FuelConstants_ExpDL_BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lblLowerDuffBD As System.Windows.Forms.Label
    Friend WithEvents lblLowerDuffBDDisplay As System.Windows.Forms.Label
End Class
End Namespace
