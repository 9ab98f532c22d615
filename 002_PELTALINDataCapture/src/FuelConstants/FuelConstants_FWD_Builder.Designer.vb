Namespace FuelConstants
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FuelConstants_FWD_Builder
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblSG100 = New System.Windows.Forms.Label
        Me.lblSG10 = New System.Windows.Forms.Label
        Me.lblSG1 = New System.Windows.Forms.Label
        Me.lblNHC100 = New System.Windows.Forms.Label
        Me.lblSG100Display = New System.Windows.Forms.Label
        Me.lblSG10Display = New System.Windows.Forms.Label
        Me.lblSG1Display = New System.Windows.Forms.Label
        Me.lblNHC100Display = New System.Windows.Forms.Label
        Me.lblNHC10Display = New System.Windows.Forms.Label
        Me.lblNHC10 = New System.Windows.Forms.Label
        Me.lblNHC1Display = New System.Windows.Forms.Label
        Me.lblNHC1 = New System.Windows.Forms.Label
        Me.lblQMD100Display = New System.Windows.Forms.Label
        Me.lblQMD100 = New System.Windows.Forms.Label
        Me.lblQMD10Display = New System.Windows.Forms.Label
        Me.lblQMD10 = New System.Windows.Forms.Label
        Me.lblQMD1Display = New System.Windows.Forms.Label
        Me.lblQMD1 = New System.Windows.Forms.Label
        Me.dtgFuelConstants_FWD = New PELTALIN.ClassLibrary.WinControls.NewRecordRowDataGridView ' Mono: its own row for new records adds two sets, the first empty, and fills in no defaults
        Me.FuelConstants_FWD_BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgFuelConstants_FWD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FuelConstants_FWD_BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlCommands
        '
        Me.pnlCommands.Location = New System.Drawing.Point(856, 0)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblSG100)
        Me.GroupBox1.Controls.Add(Me.lblSG10)
        Me.GroupBox1.Controls.Add(Me.lblSG1)
        Me.GroupBox1.Controls.Add(Me.lblNHC100)
        Me.GroupBox1.Controls.Add(Me.lblSG100Display)
        Me.GroupBox1.Controls.Add(Me.lblSG10Display)
        Me.GroupBox1.Controls.Add(Me.lblSG1Display)
        Me.GroupBox1.Controls.Add(Me.lblNHC100Display)
        Me.GroupBox1.Controls.Add(Me.lblNHC10Display)
        Me.GroupBox1.Controls.Add(Me.lblNHC10)
        Me.GroupBox1.Controls.Add(Me.lblNHC1Display)
        Me.GroupBox1.Controls.Add(Me.lblNHC1)
        Me.GroupBox1.Controls.Add(Me.lblQMD100Display)
        Me.GroupBox1.Controls.Add(Me.lblQMD100)
        Me.GroupBox1.Controls.Add(Me.lblQMD10Display)
        Me.GroupBox1.Controls.Add(Me.lblQMD10)
        Me.GroupBox1.Controls.Add(Me.lblQMD1Display)
        Me.GroupBox1.Controls.Add(Me.lblQMD1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(856, 58)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Default Values (Quadratic Mean Diameter - in.  | Nonhorizontal Correction Factor " & _
            "- Unitless  | Specific Gravity - Unitless)"
        '
        'lblSG100
        '
        Me.lblSG100.AutoSize = True
        Me.lblSG100.Location = New System.Drawing.Point(658, 16)
        Me.lblSG100.Name = "lblSG100"
        Me.lblSG100.Size = New System.Drawing.Size(49, 13)
        Me.lblSG100.TabIndex = 78
        Me.lblSG100.Text = "SG100:"
        Me.lblSG100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSG10
        '
        Me.lblSG10.AutoSize = True
        Me.lblSG10.Location = New System.Drawing.Point(601, 16)
        Me.lblSG10.Name = "lblSG10"
        Me.lblSG10.Size = New System.Drawing.Size(42, 13)
        Me.lblSG10.TabIndex = 77
        Me.lblSG10.Text = "SG10:"
        Me.lblSG10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSG1
        '
        Me.lblSG1.AutoSize = True
        Me.lblSG1.Location = New System.Drawing.Point(546, 16)
        Me.lblSG1.Name = "lblSG1"
        Me.lblSG1.Size = New System.Drawing.Size(35, 13)
        Me.lblSG1.TabIndex = 76
        Me.lblSG1.Text = "SG1:"
        Me.lblSG1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNHC100
        '
        Me.lblNHC100.AutoSize = True
        Me.lblNHC100.Location = New System.Drawing.Point(475, 16)
        Me.lblNHC100.Name = "lblNHC100"
        Me.lblNHC100.Size = New System.Drawing.Size(58, 13)
        Me.lblNHC100.TabIndex = 75
        Me.lblNHC100.Text = "NHC100:"
        Me.lblNHC100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSG100Display
        '
        Me.lblSG100Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSG100Display.Location = New System.Drawing.Point(661, 29)
        Me.lblSG100Display.Name = "lblSG100Display"
        Me.lblSG100Display.Size = New System.Drawing.Size(60, 23)
        Me.lblSG100Display.TabIndex = 74
        Me.lblSG100Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSG10Display
        '
        Me.lblSG10Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSG10Display.Location = New System.Drawing.Point(601, 29)
        Me.lblSG10Display.Name = "lblSG10Display"
        Me.lblSG10Display.Size = New System.Drawing.Size(54, 23)
        Me.lblSG10Display.TabIndex = 73
        Me.lblSG10Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSG1Display
        '
        Me.lblSG1Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSG1Display.Location = New System.Drawing.Point(549, 29)
        Me.lblSG1Display.Name = "lblSG1Display"
        Me.lblSG1Display.Size = New System.Drawing.Size(46, 23)
        Me.lblSG1Display.TabIndex = 72
        Me.lblSG1Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNHC100Display
        '
        Me.lblNHC100Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNHC100Display.Location = New System.Drawing.Point(478, 29)
        Me.lblNHC100Display.Name = "lblNHC100Display"
        Me.lblNHC100Display.Size = New System.Drawing.Size(65, 23)
        Me.lblNHC100Display.TabIndex = 71
        Me.lblNHC100Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNHC10Display
        '
        Me.lblNHC10Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNHC10Display.Location = New System.Drawing.Point(414, 29)
        Me.lblNHC10Display.Name = "lblNHC10Display"
        Me.lblNHC10Display.Size = New System.Drawing.Size(60, 23)
        Me.lblNHC10Display.TabIndex = 70
        Me.lblNHC10Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNHC10
        '
        Me.lblNHC10.AutoSize = True
        Me.lblNHC10.Location = New System.Drawing.Point(411, 16)
        Me.lblNHC10.Name = "lblNHC10"
        Me.lblNHC10.Size = New System.Drawing.Size(51, 13)
        Me.lblNHC10.TabIndex = 69
        Me.lblNHC10.Text = "NHC10:"
        Me.lblNHC10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNHC1Display
        '
        Me.lblNHC1Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNHC1Display.Location = New System.Drawing.Point(349, 29)
        Me.lblNHC1Display.Name = "lblNHC1Display"
        Me.lblNHC1Display.Size = New System.Drawing.Size(59, 23)
        Me.lblNHC1Display.TabIndex = 68
        Me.lblNHC1Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNHC1
        '
        Me.lblNHC1.AutoSize = True
        Me.lblNHC1.Location = New System.Drawing.Point(346, 16)
        Me.lblNHC1.Name = "lblNHC1"
        Me.lblNHC1.Size = New System.Drawing.Size(44, 13)
        Me.lblNHC1.TabIndex = 67
        Me.lblNHC1.Text = "NHC1:"
        Me.lblNHC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQMD100Display
        '
        Me.lblQMD100Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQMD100Display.Location = New System.Drawing.Point(272, 29)
        Me.lblQMD100Display.Name = "lblQMD100Display"
        Me.lblQMD100Display.Size = New System.Drawing.Size(71, 23)
        Me.lblQMD100Display.TabIndex = 66
        Me.lblQMD100Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQMD100
        '
        Me.lblQMD100.AutoSize = True
        Me.lblQMD100.Location = New System.Drawing.Point(269, 16)
        Me.lblQMD100.Name = "lblQMD100"
        Me.lblQMD100.Size = New System.Drawing.Size(60, 13)
        Me.lblQMD100.TabIndex = 65
        Me.lblQMD100.Text = "QMD100:"
        Me.lblQMD100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQMD10Display
        '
        Me.lblQMD10Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQMD10Display.Location = New System.Drawing.Point(206, 29)
        Me.lblQMD10Display.Name = "lblQMD10Display"
        Me.lblQMD10Display.Size = New System.Drawing.Size(60, 23)
        Me.lblQMD10Display.TabIndex = 64
        Me.lblQMD10Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQMD10
        '
        Me.lblQMD10.AutoSize = True
        Me.lblQMD10.Location = New System.Drawing.Point(203, 16)
        Me.lblQMD10.Name = "lblQMD10"
        Me.lblQMD10.Size = New System.Drawing.Size(53, 13)
        Me.lblQMD10.TabIndex = 63
        Me.lblQMD10.Text = "QMD10:"
        Me.lblQMD10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQMD1Display
        '
        Me.lblQMD1Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQMD1Display.Location = New System.Drawing.Point(140, 29)
        Me.lblQMD1Display.Name = "lblQMD1Display"
        Me.lblQMD1Display.Size = New System.Drawing.Size(60, 23)
        Me.lblQMD1Display.TabIndex = 62
        Me.lblQMD1Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQMD1
        '
        Me.lblQMD1.AutoSize = True
        Me.lblQMD1.Location = New System.Drawing.Point(137, 16)
        Me.lblQMD1.Name = "lblQMD1"
        Me.lblQMD1.Size = New System.Drawing.Size(46, 13)
        Me.lblQMD1.TabIndex = 61
        Me.lblQMD1.Text = "QMD1:"
        Me.lblQMD1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtgFuelConstants_FWD
        '
        Me.dtgFuelConstants_FWD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgFuelConstants_FWD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgFuelConstants_FWD.Location = New System.Drawing.Point(0, 58)
        Me.dtgFuelConstants_FWD.Name = "dtgFuelConstants_FWD"
        Me.dtgFuelConstants_FWD.Size = New System.Drawing.Size(856, 424)
        Me.dtgFuelConstants_FWD.TabIndex = 64
        '
        'FuelConstants_FWD_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(972, 500)
        Me.Controls.Add(Me.dtgFuelConstants_FWD)
        Me.Controls.Add(Me.GroupBox1)
        Me.MinimumSize = New System.Drawing.Size(980, 534)
        Me.Name = "FuelConstants_FWD_Builder"
        Me.SaveButton = True
        Me.ShowInTaskbar = False
        Me.Text = " | Fine Woody Debris - Fuel Constants"
        Me.Controls.SetChildIndex(Me.pnlCommands, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.dtgFuelConstants_FWD, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dtgFuelConstants_FWD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FuelConstants_FWD_BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNHC10Display As System.Windows.Forms.Label
    Friend WithEvents lblNHC10 As System.Windows.Forms.Label
    Friend WithEvents lblNHC1Display As System.Windows.Forms.Label
    Friend WithEvents lblNHC1 As System.Windows.Forms.Label
    Friend WithEvents lblQMD100Display As System.Windows.Forms.Label
    Friend WithEvents lblQMD100 As System.Windows.Forms.Label
    Friend WithEvents lblQMD10Display As System.Windows.Forms.Label
    Friend WithEvents lblQMD10 As System.Windows.Forms.Label
    Friend WithEvents lblQMD1Display As System.Windows.Forms.Label
    Friend WithEvents lblQMD1 As System.Windows.Forms.Label
    Friend WithEvents lblSG100 As System.Windows.Forms.Label
    Friend WithEvents lblSG10 As System.Windows.Forms.Label
    Friend WithEvents lblSG1 As System.Windows.Forms.Label
    Friend WithEvents lblNHC100 As System.Windows.Forms.Label
    Friend WithEvents lblSG100Display As System.Windows.Forms.Label
    Friend WithEvents lblSG10Display As System.Windows.Forms.Label
    Friend WithEvents lblSG1Display As System.Windows.Forms.Label
    Friend WithEvents lblNHC100Display As System.Windows.Forms.Label
    Friend WithEvents dtgFuelConstants_FWD As System.Windows.Forms.DataGridView
    Friend WithEvents FuelConstants_FWD_BindingSource As System.Windows.Forms.BindingSource
End Class
End Namespace
