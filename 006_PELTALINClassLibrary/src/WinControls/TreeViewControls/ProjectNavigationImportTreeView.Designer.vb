Namespace WinControls.TreeViewControls

Partial Class ProjectNavigationImportTreeView

    Friend WithEvents imgProjectElements As System.Windows.Forms.ImageList
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectNavigationImportTreeView))
        Me.imgProjectElements = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'imgProjectElements
        '
        Me.imgProjectElements.ImageStream = CType(resources.GetObject("imgProjectElements.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgProjectElements.TransparentColor = System.Drawing.Color.Transparent
        Me.imgProjectElements.Images.SetKeyName(0, "ProjectUnit.gif")
        Me.imgProjectElements.Images.SetKeyName(1, "Macroplot.gif")
        Me.imgProjectElements.Images.SetKeyName(2, "SampleEvent.gif")
        '
        'ProjectNavigationImportTreeView
        '
        Me.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.ImageIndex = 0
        Me.ImageList = Me.imgProjectElements
        Me.SelectedImageIndex = 0
        Me.HideSelection = False
        Me.CheckBoxes = True
        Me.FullRowSelect = False
        Me.Spacing = 50
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
