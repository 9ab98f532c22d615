Namespace WinControls.BaseControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryingMaster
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
        Me.mnbRefresh = New TD.SandBar.ButtonItem
        Me.rdoProjectUnitsAll = New System.Windows.Forms.RadioButton
        Me.rdoProjectUnitsSelected = New System.Windows.Forms.RadioButton
        Me.trvProjectNavigation = New PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbrMaster
        '
        Me.tbrMaster.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbRefresh})
        Me.tbrMaster.Size = New System.Drawing.Size(352, 21)
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.trvProjectNavigation)
        Me.pnlBase.Controls.Add(Me.rdoProjectUnitsSelected)
        Me.pnlBase.Controls.Add(Me.rdoProjectUnitsAll)
        Me.pnlBase.Location = New System.Drawing.Point(0, 21)
        Me.pnlBase.Size = New System.Drawing.Size(352, 345)
        '
        'mnbRefresh
        '
        Me.mnbRefresh.Text = "Refresh"
        '
        'rdoProjectUnitsAll
        '
        Me.rdoProjectUnitsAll.AutoSize = True
        Me.rdoProjectUnitsAll.Checked = True
        Me.rdoProjectUnitsAll.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdoProjectUnitsAll.Location = New System.Drawing.Point(0, 0)
        Me.rdoProjectUnitsAll.Name = "rdoProjectUnitsAll"
        Me.rdoProjectUnitsAll.Size = New System.Drawing.Size(352, 17)
        Me.rdoProjectUnitsAll.TabIndex = 5
        Me.rdoProjectUnitsAll.TabStop = True
        Me.rdoProjectUnitsAll.Text = "All Project Units"
        Me.rdoProjectUnitsAll.UseVisualStyleBackColor = True
        '
        'rdoProjectUnitsSelected
        '
        Me.rdoProjectUnitsSelected.AutoSize = True
        Me.rdoProjectUnitsSelected.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdoProjectUnitsSelected.Location = New System.Drawing.Point(0, 17)
        Me.rdoProjectUnitsSelected.Name = "rdoProjectUnitsSelected"
        Me.rdoProjectUnitsSelected.Size = New System.Drawing.Size(352, 17)
        Me.rdoProjectUnitsSelected.TabIndex = 7
        Me.rdoProjectUnitsSelected.Text = "Selected Project Units"
        Me.rdoProjectUnitsSelected.UseVisualStyleBackColor = True
        '
        'trvProjectNavigation
        '
        Me.trvProjectNavigation.DataSource = Nothing
        Me.trvProjectNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvProjectNavigation.HideSelection = False
        Me.trvProjectNavigation.Location = New System.Drawing.Point(0, 34)
        Me.trvProjectNavigation.Name = "trvProjectNavigation"
        Me.trvProjectNavigation.SelectedDataRowNode = Nothing
        Me.trvProjectNavigation.ShowLines = False
        Me.trvProjectNavigation.ShowPlusMinus = False
        Me.trvProjectNavigation.ShowRootLines = False
        Me.trvProjectNavigation.Size = New System.Drawing.Size(352, 311)
        Me.trvProjectNavigation.TabIndex = 8
        '
        'QueryingMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "QueryingMaster"
        Me.Size = New System.Drawing.Size(352, 366)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnbRefresh As TD.SandBar.ButtonItem
    Friend WithEvents rdoProjectUnitsAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdoProjectUnitsSelected As System.Windows.Forms.RadioButton
    Friend WithEvents trvProjectNavigation As PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView

End Class
End Namespace
