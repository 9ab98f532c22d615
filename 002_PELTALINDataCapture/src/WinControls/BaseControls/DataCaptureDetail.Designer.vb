Namespace WinControls.BaseControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataCaptureDetail
    Inherits ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseDetailPane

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
        Me.cboSpeciesPickLists = New TD.SandBar.ComboBoxItem
        Me.cboSpeciesPickLists.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SuspendLayout()
        '
        'tbrDetail
        '
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.cboSpeciesPickLists})
        Me.tbrDetail.Size = New System.Drawing.Size(481, 24)
        '
        'pnlBase
        '
        Me.pnlBase.Location = New System.Drawing.Point(0, 24)
        Me.pnlBase.Size = New System.Drawing.Size(481, 126)
        '
        'cboSpeciesPickLists
        '
        Me.cboSpeciesPickLists.ControlHeight = 21
        Me.cboSpeciesPickLists.MinimumControlWidth = 100
        Me.cboSpeciesPickLists.Text = "Picklist"
        '
        'DataCaptureDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "DataCaptureDetail"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboSpeciesPickLists As TD.SandBar.ComboBoxItem

End Class
End Namespace
