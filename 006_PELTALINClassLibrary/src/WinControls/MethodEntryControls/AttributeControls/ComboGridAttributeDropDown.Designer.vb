Namespace WinControls.MethodEntryControls.AttributeControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComboGridAttributeDropDown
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
        Me.dgvDropDownGrid = New System.Windows.Forms.DataGridView()
        CType(Me.dgvDropDownGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvDropDownGrid
        '
        Me.dgvDropDownGrid.AllowUserToAddRows = False
        Me.dgvDropDownGrid.AllowUserToDeleteRows = False
        Me.dgvDropDownGrid.AllowUserToResizeColumns = False
        Me.dgvDropDownGrid.AllowUserToResizeRows = False
        Me.dgvDropDownGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDropDownGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDropDownGrid.Location = New System.Drawing.Point(0, 0)
        Me.dgvDropDownGrid.MultiSelect = False
        Me.dgvDropDownGrid.Name = "dgvDropDownGrid"
        Me.dgvDropDownGrid.ReadOnly = True
        Me.dgvDropDownGrid.RowHeadersVisible = False
        Me.dgvDropDownGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDropDownGrid.Size = New System.Drawing.Size(292, 273)
        Me.dgvDropDownGrid.TabIndex = 0
        '
        'ComboGridAttributeDropDown
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvDropDownGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ComboGridAttributeDropDown"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ComboGridAttributeDropDown"
        Me.TopMost = True
        CType(Me.dgvDropDownGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvDropDownGrid As System.Windows.Forms.DataGridView
End Class
End Namespace
