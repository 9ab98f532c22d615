Namespace WinControls.MasterDetailPanes
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AbstractBaseMasterPane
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
        Me.tbrMaster = New TD.SandBar.ToolBar
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'tbrMaster
        '
        Me.tbrMaster.Guid = New System.Guid("19a9af20-97b6-4315-8a7b-44aad613e926")
        Me.tbrMaster.Location = New System.Drawing.Point(0, 0)
        Me.tbrMaster.Name = "tbrMaster"
        Me.tbrMaster.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrMaster.Size = New System.Drawing.Size(150, 18)
        Me.tbrMaster.TabIndex = 0
        Me.tbrMaster.Text = ""
        '
        'pnlBase
        '
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 18)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(150, 132)
        Me.pnlBase.TabIndex = 1
        '
        'AbstractBaseMasterPane
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tbrMaster)
        Me.Name = "AbstractBaseMasterPane"
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents tbrMaster As TD.SandBar.ToolBar
    Protected WithEvents pnlBase As System.Windows.Forms.Panel

End Class
End Namespace
