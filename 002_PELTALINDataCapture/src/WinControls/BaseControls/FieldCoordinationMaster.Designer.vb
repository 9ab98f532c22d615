Namespace WinControls.BaseControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FieldCoordinationMaster
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseMasterPane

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
        Me.trvProjectNavigation = New PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.trvProjectNavigation)
        '
        'trvProjectNavigation
        '
        Me.trvProjectNavigation.DataSource = Nothing
        Me.trvProjectNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvProjectNavigation.FullRowSelect = True
        Me.trvProjectNavigation.HideSelection = False
        Me.trvProjectNavigation.Location = New System.Drawing.Point(0, 0)
        Me.trvProjectNavigation.Name = "trvProjectNavigation"
        Me.trvProjectNavigation.SelectedDataRowNode = Nothing
        Me.trvProjectNavigation.Size = New System.Drawing.Size(150, 132)
        Me.trvProjectNavigation.TabIndex = 2
        '
        'FieldCoordinationMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FieldCoordinationMaster"
        Me.pnlBase.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trvProjectNavigation As PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView

End Class
End Namespace
