Namespace WinControls.BaseControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalysisMaster
    Inherits ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseMasterPane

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnalysisMaster))
        Me.mnbRefresh = New TD.SandBar.ButtonItem
        Me.trvProjectNavigation = New PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
        Me.imgProjectElements = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbrMaster
        '
        Me.tbrMaster.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbRefresh})
        Me.tbrMaster.Size = New System.Drawing.Size(261, 21)
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.trvProjectNavigation)
        Me.pnlBase.Location = New System.Drawing.Point(0, 21)
        Me.pnlBase.Size = New System.Drawing.Size(261, 272)
        '
        'mnbRefresh
        '
        Me.mnbRefresh.Text = "Refresh"
        '
        'trvProjectNavigation
        '
        Me.trvProjectNavigation.DataSource = Nothing
        Me.trvProjectNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvProjectNavigation.HideSelection = False
        Me.trvProjectNavigation.ImageIndex = 0
        Me.trvProjectNavigation.ImageList = Me.imgProjectElements
        Me.trvProjectNavigation.Location = New System.Drawing.Point(0, 0)
        Me.trvProjectNavigation.Name = "trvProjectNavigation"
        Me.trvProjectNavigation.SelectedDataRowNode = Nothing
        Me.trvProjectNavigation.SelectedImageIndex = 0
        Me.trvProjectNavigation.ShowLines = False
        Me.trvProjectNavigation.ShowPlusMinus = False
        Me.trvProjectNavigation.ShowRootLines = False
        Me.trvProjectNavigation.Size = New System.Drawing.Size(261, 272)
        Me.trvProjectNavigation.TabIndex = 0
        '
        'imgProjectElements
        '
        Me.imgProjectElements.ImageStream = CType(resources.GetObject("imgProjectElements.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgProjectElements.TransparentColor = System.Drawing.Color.Transparent
        Me.imgProjectElements.Images.SetKeyName(0, "ProjectUnit.gif")
        Me.imgProjectElements.Images.SetKeyName(1, "Macroplot.gif")
        Me.imgProjectElements.Images.SetKeyName(2, "SampleEvent.gif")
        '
        'AnalysisMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "AnalysisMaster"
        Me.Size = New System.Drawing.Size(261, 293)
        Me.pnlBase.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnbRefresh As TD.SandBar.ButtonItem
    Friend WithEvents trvProjectNavigation As PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
    Friend WithEvents imgProjectElements As System.Windows.Forms.ImageList

End Class
End Namespace
