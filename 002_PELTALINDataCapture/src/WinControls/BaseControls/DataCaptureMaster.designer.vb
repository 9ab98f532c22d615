Namespace WinControls.BaseControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataCaptureMaster
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseMasterPane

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataCaptureMaster))
        Me.trvProjectNavigation = New PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
        Me.imgProjectElements = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbrMaster
        '
        Me.tbrMaster.Size = New System.Drawing.Size(198, 18)
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.trvProjectNavigation)
        Me.pnlBase.Size = New System.Drawing.Size(198, 234)
        '
        'trvProjectNavigation
        '
        Me.trvProjectNavigation.DataSource = Nothing
        Me.trvProjectNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvProjectNavigation.FullRowSelect = True
        Me.trvProjectNavigation.HideSelection = False
        Me.trvProjectNavigation.ImageIndex = 0
        Me.trvProjectNavigation.ImageList = Me.imgProjectElements
        Me.trvProjectNavigation.Location = New System.Drawing.Point(0, 0)
        Me.trvProjectNavigation.Name = "trvProjectNavigation"
        Me.trvProjectNavigation.SelectedDataRowNode = Nothing
        Me.trvProjectNavigation.SelectedImageIndex = 0
        Me.trvProjectNavigation.Size = New System.Drawing.Size(198, 234)
        Me.trvProjectNavigation.TabIndex = 1
        Me.trvProjectNavigation.Margin = New Padding(3, 3, 3, 10)
        '
        'imgProjectElements
        '
        Me.imgProjectElements.ImageStream = CType(resources.GetObject("imgProjectElements.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgProjectElements.TransparentColor = System.Drawing.Color.Transparent
        Me.imgProjectElements.Images.SetKeyName(0, "ProjectUnit.gif")
        Me.imgProjectElements.Images.SetKeyName(1, "Macroplot.gif")
        Me.imgProjectElements.Images.SetKeyName(2, "SampleEvent.gif")
        '
        'DataCaptureMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "DataCaptureMaster"
        Me.Size = New System.Drawing.Size(198, 252)
        Me.pnlBase.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trvProjectNavigation As PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
    Friend WithEvents imgProjectElements As System.Windows.Forms.ImageList

End Class
End Namespace
