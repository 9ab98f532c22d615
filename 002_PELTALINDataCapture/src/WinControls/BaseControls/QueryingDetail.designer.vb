Namespace WinControls.BaseControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryingDetail
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseDetailPane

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
        Me.btnExport = New TD.SandBar.ButtonItem
        Me.btnClear = New TD.SandBar.ButtonItem
        Me.btnRunQuery = New TD.SandBar.ButtonItem
        Me.btnSaveQuery = New TD.SandBar.ButtonItem
        Me.cboQueryFiles = New TD.SandBar.ComboBoxItem
        Me.btnDeleteQuery = New TD.SandBar.ButtonItem
        Me.SuspendLayout()
        '
        'tbrDetail
        '
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.btnExport, Me.btnClear, Me.btnRunQuery, Me.cboQueryFiles, Me.btnSaveQuery, Me.btnDeleteQuery})
        Me.tbrDetail.Size = New System.Drawing.Size(800, 24)
        '
        'pnlBase
        '
        Me.pnlBase.Location = New System.Drawing.Point(0, 24)
        Me.pnlBase.Size = New System.Drawing.Size(800, 776)
        '
        'btnExport
        '
        Me.btnExport.Text = "Export"
        '
        'btnClear
        '
        Me.btnClear.Text = "Clear"
        '
        'btnRunQuery
        '
        Me.btnRunQuery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRunQuery.Text = "Apply Selections"
        '
        'btnSaveQuery
        '
        Me.btnSaveQuery.Text = "Save Query"
        '
        'cboQueryFiles
        '
        Me.cboQueryFiles.ControlHeight = 21
        Me.cboQueryFiles.MinimumControlWidth = 175
        '
        'btnDeleteQuery
        '
        Me.btnDeleteQuery.Text = "Delete Query"
        '
        'QueryingDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.DeleteMenuButtonEnabled = False
        Me.Name = "QueryingDetail"
        Me.Size = New System.Drawing.Size(800, 800)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExport As TD.SandBar.ButtonItem
    Friend WithEvents btnClear As TD.SandBar.ButtonItem
    Friend WithEvents btnRunQuery As TD.SandBar.ButtonItem
    Friend WithEvents btnSaveQuery As TD.SandBar.ButtonItem
    Friend WithEvents cboQueryFiles As TD.SandBar.ComboBoxItem
    Friend WithEvents btnDeleteQuery As TD.SandBar.ButtonItem

End Class
End Namespace
