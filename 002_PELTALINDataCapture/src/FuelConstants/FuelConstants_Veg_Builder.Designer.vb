Namespace FuelConstants

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FuelConstants_Veg_Builder
        Inherits PELTALIN.ClassLibrary.WinForms.Abstract_Builder

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Not components Is Nothing Then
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
            Me.lblSGTh1 = New System.Windows.Forms.Label
            Me.GroupBox1 = New System.Windows.Forms.GroupBox
            Me.lblVegBDDisplay = New System.Windows.Forms.Label
            Me.lblVegBD = New System.Windows.Forms.Label
            Me.dtgFuelConstants_Veg = New PELTALIN.ClassLibrary.WinControls.NewRecordRowDataGridView ' Mono: its own row for new records adds two sets, the first empty, and fills in no defaults
            Me.FuelConstants_Veg_BindingSource = New System.Windows.Forms.BindingSource(Me.components)
            Me.GroupBox1.SuspendLayout()
            CType(Me.dtgFuelConstants_Veg, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.FuelConstants_Veg_BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'pnlCommands
            '
            Me.pnlCommands.Location = New System.Drawing.Point(262, 0)
            Me.pnlCommands.Size = New System.Drawing.Size(116, 237)
            '
            'lblSGTh1
            '
            Me.lblSGTh1.AutoSize = True
            Me.lblSGTh1.Location = New System.Drawing.Point(25, 31)
            Me.lblSGTh1.Name = "lblSGTh1"
            Me.lblSGTh1.Size = New System.Drawing.Size(44, 13)
            Me.lblSGTh1.TabIndex = 71
            Me.lblSGTh1.Text = "SGTh1:"
            Me.lblSGTh1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.lblVegBDDisplay)
            Me.GroupBox1.Controls.Add(Me.lblVegBD)
            Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
            Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(262, 58)
            Me.GroupBox1.TabIndex = 73
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = "Default Values (Bulk Density - lbs./cu. ft.)"
            '
            'lblVegBDDisplay
            '
            Me.lblVegBDDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lblVegBDDisplay.Location = New System.Drawing.Point(124, 29)
            Me.lblVegBDDisplay.Name = "lblVegBDDisplay"
            Me.lblVegBDDisplay.Size = New System.Drawing.Size(65, 23)
            Me.lblVegBDDisplay.TabIndex = 62
            Me.lblVegBDDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'lblVegBD
            '
            Me.lblVegBD.AutoSize = True
            Me.lblVegBD.Location = New System.Drawing.Point(121, 16)
            Me.lblVegBD.Name = "lblVegBD"
            Me.lblVegBD.Size = New System.Drawing.Size(50, 13)
            Me.lblVegBD.TabIndex = 61
            Me.lblVegBD.Text = "VegBD:"
            Me.lblVegBD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'dtgFuelConstants_Veg
            '
            Me.dtgFuelConstants_Veg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            Me.dtgFuelConstants_Veg.Dock = System.Windows.Forms.DockStyle.Fill
            Me.dtgFuelConstants_Veg.Location = New System.Drawing.Point(0, 58)
            Me.dtgFuelConstants_Veg.Name = "dtgFuelConstants_Veg"
            Me.dtgFuelConstants_Veg.Size = New System.Drawing.Size(262, 179)
            Me.dtgFuelConstants_Veg.TabIndex = 74
            '
            'FuelConstants_Veg_Builder
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(378, 255)
            Me.Controls.Add(Me.dtgFuelConstants_Veg)
            Me.Controls.Add(Me.GroupBox1)
            Me.Controls.Add(Me.lblSGTh1)
            Me.MinimumSize = New System.Drawing.Size(382, 289)
            Me.Name = "FuelConstants_Veg_Builder"
            Me.SaveButton = True
            Me.ShowInTaskbar = False
            Me.Text = " | Vegetation - Fuel Constants"
            Me.Controls.SetChildIndex(Me.pnlCommands, 0)
            Me.Controls.SetChildIndex(Me.lblSGTh1, 0)
            Me.Controls.SetChildIndex(Me.GroupBox1, 0)
            Me.Controls.SetChildIndex(Me.dtgFuelConstants_Veg, 0)
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            CType(Me.dtgFuelConstants_Veg, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.FuelConstants_Veg_BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents lblSGTh1 As System.Windows.Forms.Label
        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents lblVegBDDisplay As System.Windows.Forms.Label
        Friend WithEvents lblVegBD As System.Windows.Forms.Label
        Friend WithEvents dtgFuelConstants_Veg As System.Windows.Forms.DataGridView
        Friend WithEvents FuelConstants_Veg_BindingSource As System.Windows.Forms.BindingSource
    End Class


End Namespace
