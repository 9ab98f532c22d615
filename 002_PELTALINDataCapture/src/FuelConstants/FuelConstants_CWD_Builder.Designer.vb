Namespace FuelConstants
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FuelConstants_CWD_Builder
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
Me.dtgFuelConstants_CWD = New PELTALIN.ClassLibrary.WinControls.NewRecordRowDataGridView ' Mono: its own row for new records adds two sets, the first empty, and fills in no defaults
Me.lblSGTh1 = New System.Windows.Forms.Label
Me.GroupBox1 = New System.Windows.Forms.GroupBox
Me.lblSGTh5Display = New System.Windows.Forms.Label
Me.lblSGTh5 = New System.Windows.Forms.Label
Me.lblSGTh4Display = New System.Windows.Forms.Label
Me.lblSGTh4 = New System.Windows.Forms.Label
Me.lblSGTh3Display = New System.Windows.Forms.Label
Me.lblSGTh3 = New System.Windows.Forms.Label
Me.lblSGTh2Display = New System.Windows.Forms.Label
Me.lblSGTh2 = New System.Windows.Forms.Label
Me.lblSGTh1Display = New System.Windows.Forms.Label
Me.FuelConstants_CWD_BindingSource = New System.Windows.Forms.BindingSource(Me.components)
CType(Me.dtgFuelConstants_CWD, System.ComponentModel.ISupportInitialize).BeginInit()
Me.GroupBox1.SuspendLayout()
CType(Me.FuelConstants_CWD_BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'pnlCommands
'
Me.pnlCommands.Location = New System.Drawing.Point(509, 0)
Me.pnlCommands.Size = New System.Drawing.Size(116, 383)
'
'dtgFuelConstants_CWD
'
Me.dtgFuelConstants_CWD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
Me.dtgFuelConstants_CWD.Dock = System.Windows.Forms.DockStyle.Fill
Me.dtgFuelConstants_CWD.Location = New System.Drawing.Point(0, 58)
Me.dtgFuelConstants_CWD.Name = "dtgFuelConstants_CWD"
Me.dtgFuelConstants_CWD.Size = New System.Drawing.Size(509, 325)
Me.dtgFuelConstants_CWD.TabIndex = 60
'
'lblSGTh1
'
Me.lblSGTh1.AutoSize = True
Me.lblSGTh1.Location = New System.Drawing.Point(138, 16)
Me.lblSGTh1.Name = "lblSGTh1"
Me.lblSGTh1.Size = New System.Drawing.Size(50, 13)
Me.lblSGTh1.TabIndex = 61
Me.lblSGTh1.Text = "SGTh1:"
Me.lblSGTh1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'GroupBox1
'
Me.GroupBox1.Controls.Add(Me.lblSGTh5Display)
Me.GroupBox1.Controls.Add(Me.lblSGTh5)
Me.GroupBox1.Controls.Add(Me.lblSGTh4Display)
Me.GroupBox1.Controls.Add(Me.lblSGTh4)
Me.GroupBox1.Controls.Add(Me.lblSGTh3Display)
Me.GroupBox1.Controls.Add(Me.lblSGTh3)
Me.GroupBox1.Controls.Add(Me.lblSGTh2Display)
Me.GroupBox1.Controls.Add(Me.lblSGTh2)
Me.GroupBox1.Controls.Add(Me.lblSGTh1Display)
Me.GroupBox1.Controls.Add(Me.lblSGTh1)
Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
Me.GroupBox1.Name = "GroupBox1"
Me.GroupBox1.Size = New System.Drawing.Size(509, 58)
Me.GroupBox1.TabIndex = 62
Me.GroupBox1.TabStop = False
Me.GroupBox1.Text = "Default Values (Specific Gravity - Unitless)"
'
'lblSGTh5Display
'
Me.lblSGTh5Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lblSGTh5Display.Location = New System.Drawing.Point(405, 29)
Me.lblSGTh5Display.Name = "lblSGTh5Display"
Me.lblSGTh5Display.Size = New System.Drawing.Size(60, 23)
Me.lblSGTh5Display.TabIndex = 70
Me.lblSGTh5Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'lblSGTh5
'
Me.lblSGTh5.AutoSize = True
Me.lblSGTh5.Location = New System.Drawing.Point(402, 16)
Me.lblSGTh5.Name = "lblSGTh5"
Me.lblSGTh5.Size = New System.Drawing.Size(50, 13)
Me.lblSGTh5.TabIndex = 69
Me.lblSGTh5.Text = "SGTh5:"
Me.lblSGTh5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lblSGTh4Display
'
Me.lblSGTh4Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lblSGTh4Display.Location = New System.Drawing.Point(339, 29)
Me.lblSGTh4Display.Name = "lblSGTh4Display"
Me.lblSGTh4Display.Size = New System.Drawing.Size(60, 23)
Me.lblSGTh4Display.TabIndex = 68
Me.lblSGTh4Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'lblSGTh4
'
Me.lblSGTh4.AutoSize = True
Me.lblSGTh4.Location = New System.Drawing.Point(336, 16)
Me.lblSGTh4.Name = "lblSGTh4"
Me.lblSGTh4.Size = New System.Drawing.Size(50, 13)
Me.lblSGTh4.TabIndex = 67
Me.lblSGTh4.Text = "SGTh4:"
Me.lblSGTh4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lblSGTh3Display
'
Me.lblSGTh3Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lblSGTh3Display.Location = New System.Drawing.Point(273, 29)
Me.lblSGTh3Display.Name = "lblSGTh3Display"
Me.lblSGTh3Display.Size = New System.Drawing.Size(60, 23)
Me.lblSGTh3Display.TabIndex = 66
Me.lblSGTh3Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'lblSGTh3
'
Me.lblSGTh3.AutoSize = True
Me.lblSGTh3.Location = New System.Drawing.Point(270, 16)
Me.lblSGTh3.Name = "lblSGTh3"
Me.lblSGTh3.Size = New System.Drawing.Size(50, 13)
Me.lblSGTh3.TabIndex = 65
Me.lblSGTh3.Text = "SGTh3:"
Me.lblSGTh3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lblSGTh2Display
'
Me.lblSGTh2Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lblSGTh2Display.Location = New System.Drawing.Point(207, 29)
Me.lblSGTh2Display.Name = "lblSGTh2Display"
Me.lblSGTh2Display.Size = New System.Drawing.Size(60, 23)
Me.lblSGTh2Display.TabIndex = 64
Me.lblSGTh2Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'lblSGTh2
'
Me.lblSGTh2.AutoSize = True
Me.lblSGTh2.Location = New System.Drawing.Point(204, 16)
Me.lblSGTh2.Name = "lblSGTh2"
Me.lblSGTh2.Size = New System.Drawing.Size(50, 13)
Me.lblSGTh2.TabIndex = 63
Me.lblSGTh2.Text = "SGTh2:"
Me.lblSGTh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'lblSGTh1Display
'
Me.lblSGTh1Display.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lblSGTh1Display.Location = New System.Drawing.Point(141, 29)
Me.lblSGTh1Display.Name = "lblSGTh1Display"
Me.lblSGTh1Display.Size = New System.Drawing.Size(60, 23)
Me.lblSGTh1Display.TabIndex = 62
Me.lblSGTh1Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'FuelConstants_CWD_Builder
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.ClientSize = New System.Drawing.Size(625, 401)
Me.Controls.Add(Me.dtgFuelConstants_CWD)
Me.Controls.Add(Me.GroupBox1)
Me.MinimumSize = New System.Drawing.Size(633, 428)
Me.Name = "FuelConstants_CWD_Builder"
Me.SaveButton = True
Me.ShowInTaskbar = False
Me.Text = " | Coarse Woody Debris - Fuel Constants"
Me.Controls.SetChildIndex(Me.pnlCommands, 0)
Me.Controls.SetChildIndex(Me.GroupBox1, 0)
Me.Controls.SetChildIndex(Me.dtgFuelConstants_CWD, 0)
CType(Me.dtgFuelConstants_CWD, System.ComponentModel.ISupportInitialize).EndInit()
Me.GroupBox1.ResumeLayout(False)
Me.GroupBox1.PerformLayout()
CType(Me.FuelConstants_CWD_BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
    Friend WithEvents FuelConstants_CWD_BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dtgFuelConstants_CWD As System.Windows.Forms.DataGridView
    Friend WithEvents lblSGTh1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSGTh5Display As System.Windows.Forms.Label
    Friend WithEvents lblSGTh5 As System.Windows.Forms.Label
    Friend WithEvents lblSGTh4Display As System.Windows.Forms.Label
    Friend WithEvents lblSGTh4 As System.Windows.Forms.Label
    Friend WithEvents lblSGTh3Display As System.Windows.Forms.Label
    Friend WithEvents lblSGTh3 As System.Windows.Forms.Label
    Friend WithEvents lblSGTh2Display As System.Windows.Forms.Label
    Friend WithEvents lblSGTh2 As System.Windows.Forms.Label
    Friend WithEvents lblSGTh1Display As System.Windows.Forms.Label

End Class
End Namespace
