Namespace FuelConstants
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FuelConstants_DL_Builder
    Inherits PELTALIN.ClassLibrary.WinForms.Abstract_Builder

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblDuffBDDisplay = New System.Windows.Forms.Label
        Me.lblDuffBD = New System.Windows.Forms.Label
        Me.lblLittBDDisplay = New System.Windows.Forms.Label
        Me.lblLittBD = New System.Windows.Forms.Label
        Me.dtgFuelConstants_DL = New PELTALIN.ClassLibrary.WinControls.NewRecordRowDataGridView ' Mono: its own row for new records adds two sets, the first empty, and fills in no defaults
        Me.FuelConstants_DL_BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgFuelConstants_DL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FuelConstants_DL_BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlCommands
        '
        Me.pnlCommands.Location = New System.Drawing.Point(355, 0)
        Me.pnlCommands.Size = New System.Drawing.Size(116, 203)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblDuffBDDisplay)
        Me.GroupBox1.Controls.Add(Me.lblDuffBD)
        Me.GroupBox1.Controls.Add(Me.lblLittBDDisplay)
        Me.GroupBox1.Controls.Add(Me.lblLittBD)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(355, 58)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Default Values (Bulk Density - lbs./cu. ft.)"
        '
        'lblDuffBDDisplay
        '
        Me.lblDuffBDDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDuffBDDisplay.Location = New System.Drawing.Point(194, 29)
        Me.lblDuffBDDisplay.Name = "lblDuffBDDisplay"
        Me.lblDuffBDDisplay.Size = New System.Drawing.Size(60, 23)
        Me.lblDuffBDDisplay.TabIndex = 64
        Me.lblDuffBDDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDuffBD
        '
        Me.lblDuffBD.AutoSize = True
        Me.lblDuffBD.Location = New System.Drawing.Point(191, 16)
        Me.lblDuffBD.Name = "lblDuffBD"
        Me.lblDuffBD.Size = New System.Drawing.Size(48, 13)
        Me.lblDuffBD.TabIndex = 63
        Me.lblDuffBD.Text = "DuffBD"
        Me.lblDuffBD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLittBDDisplay
        '
        Me.lblLittBDDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLittBDDisplay.Location = New System.Drawing.Point(128, 29)
        Me.lblLittBDDisplay.Name = "lblLittBDDisplay"
        Me.lblLittBDDisplay.Size = New System.Drawing.Size(60, 23)
        Me.lblLittBDDisplay.TabIndex = 62
        Me.lblLittBDDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLittBD
        '
        Me.lblLittBD.AutoSize = True
        Me.lblLittBD.Location = New System.Drawing.Point(125, 16)
        Me.lblLittBD.Name = "lblLittBD"
        Me.lblLittBD.Size = New System.Drawing.Size(42, 13)
        Me.lblLittBD.TabIndex = 61
        Me.lblLittBD.Text = "LittBD"
        Me.lblLittBD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtgFuelConstants_DL
        '
        Me.dtgFuelConstants_DL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgFuelConstants_DL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgFuelConstants_DL.Location = New System.Drawing.Point(0, 58)
        Me.dtgFuelConstants_DL.Name = "dtgFuelConstants_DL"
        Me.dtgFuelConstants_DL.Size = New System.Drawing.Size(355, 145)
        Me.dtgFuelConstants_DL.TabIndex = 64
        '
        'FuelConstants_DL_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(471, 221)
        Me.Controls.Add(Me.dtgFuelConstants_DL)
        Me.Controls.Add(Me.GroupBox1)
        Me.MinimumSize = New System.Drawing.Size(479, 255)
        Me.Name = "FuelConstants_DL_Builder"
        Me.SaveButton = True
        Me.ShowInTaskbar = False
        Me.Text = " | Duff Litter - Fuel Constants"
        Me.Controls.SetChildIndex(Me.pnlCommands, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.dtgFuelConstants_DL, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dtgFuelConstants_DL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FuelConstants_DL_BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDuffBDDisplay As System.Windows.Forms.Label
    Friend WithEvents lblDuffBD As System.Windows.Forms.Label
    Friend WithEvents lblLittBDDisplay As System.Windows.Forms.Label
    Friend WithEvents lblLittBD As System.Windows.Forms.Label
    Friend WithEvents dtgFuelConstants_DL As System.Windows.Forms.DataGridView
    Friend WithEvents FuelConstants_DL_BindingSource As System.Windows.Forms.BindingSource
End Class
End Namespace
