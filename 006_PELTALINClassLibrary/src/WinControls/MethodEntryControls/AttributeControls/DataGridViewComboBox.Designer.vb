Namespace WinControls.MethodEntryControls.AttributeControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataGridViewComboBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.dtgControlGrid = New System.Windows.Forms.DataGridView()
        CType(Me.dtgControlGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtgControlGrid
        '
        Me.dtgControlGrid.AllowUserToAddRows = False
        Me.dtgControlGrid.AllowUserToDeleteRows = False
        Me.dtgControlGrid.AllowUserToOrderColumns = True
        Me.dtgControlGrid.AllowUserToResizeRows = False
        Me.dtgControlGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgControlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgControlGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgControlGrid.Location = New System.Drawing.Point(0, 0)
        Me.dtgControlGrid.MultiSelect = False
        Me.dtgControlGrid.Name = "dtgControlGrid"
        Me.dtgControlGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgControlGrid.Size = New System.Drawing.Size(564, 262)
        Me.dtgControlGrid.TabIndex = 0
        '
        'DataGridViewComboBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dtgControlGrid)
        Me.Name = "DataGridViewComboBox"
        Me.Size = New System.Drawing.Size(564, 262)
        CType(Me.dtgControlGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dtgControlGrid As System.Windows.Forms.DataGridView
End Class
End Namespace
