Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_PhotoProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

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
        Me.components = New System.ComponentModel.Container
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem
        Me.tbrDetail = New TD.SandBar.ToolBar
        Me.mnbSave = New TD.SandBar.ButtonItem
        Me.mnbCancel = New TD.SandBar.ButtonItem
        Me.mnbDelete = New TD.SandBar.ButtonItem
        Me.btnClearMethod = New TD.SandBar.ButtonItem
        Me.btnBeginCollection = New TD.SandBar.ButtonItem
        Me.pnlVisited = New System.Windows.Forms.Panel
        Me.chkVisited = New PELTALIN.ClassLibrary.WinControls.CheckStateCheckBox ' Mono: its Checked setter raises no CheckStateChanged, which sets the caption
        Me.lblVisited = New System.Windows.Forms.Label
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me._PhotoSampleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._PhotoMethodBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.pnlPhotoData = New System.Windows.Forms.Panel
        Me.pnlVisited.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PhotoSampleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PhotoMethodBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMainToolBarSeparator1
        '
        Me.lblMainToolBarSeparator1.Text = "  | "
        '
        'lblMainToolBarSeparator2
        '
        Me.lblMainToolBarSeparator2.Text = "  | "
        '
        'lblMainToolBarSeparator3
        '
        Me.lblMainToolBarSeparator3.Text = "  | "
        '
        'lblMainToolBarSeparator4
        '
        Me.lblMainToolBarSeparator4.Text = "  | "
        '
        'tbrDetail
        '
        Me.tbrDetail.Guid = New System.Guid("459f8d3d-edb6-47cc-b679-415b641bc576")
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.lblMainToolBarSeparator2, Me.mnbDelete, Me.lblMainToolBarSeparator3, Me.btnClearMethod})
        Me.tbrDetail.Location = New System.Drawing.Point(0, 0)
        Me.tbrDetail.Name = "tbrDetail"
        Me.tbrDetail.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrDetail.Size = New System.Drawing.Size(900, 30)
        Me.tbrDetail.TabIndex = 8
        Me.tbrDetail.Text = ""
        '
        'mnbSave
        '
        Me.mnbSave.Text = "SAVE"
        '
        'mnbCancel
        '
        Me.mnbCancel.Text = "CANCEL"
        '
        'mnbDelete
        '
        Me.mnbDelete.Text = "DELETE"
        '
        'btnClearMethod
        '
        Me.btnClearMethod.Text = "DELETE VISIT"
        '
        'btnBeginCollection
        '
        Me.btnBeginCollection.AutoToggle = TD.SandBar.AutoToggleType.Checked
        Me.btnBeginCollection.Text = "BEGIN COLLECTION"
        '
        'pnlVisited
        '
        Me.pnlVisited.Controls.Add(Me.chkVisited)
        Me.pnlVisited.Controls.Add(Me.lblVisited)
        Me.pnlVisited.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlVisited.Location = New System.Drawing.Point(0, 21)
        Me.pnlVisited.Name = "pnlVisited"
        Me.pnlVisited.Padding = New System.Windows.Forms.Padding(0, 5, 15, 5)
        Me.pnlVisited.Size = New System.Drawing.Size(900, 35)
        Me.pnlVisited.TabIndex = 9
        '
        'chkVisited
        '
        Me.chkVisited.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkVisited.AutoSize = True
        Me.chkVisited.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkVisited.Location = New System.Drawing.Point(100, 5)
        Me.chkVisited.Name = "chkVisited"
        Me.chkVisited.Size = New System.Drawing.Size(785, 25)
        Me.chkVisited.TabIndex = 0
        Me.chkVisited.Text = "No"
        Me.chkVisited.UseVisualStyleBackColor = True
        '
        'lblVisited
        '
        Me.lblVisited.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblVisited.Location = New System.Drawing.Point(0, 5)
        Me.lblVisited.Name = "lblVisited"
        Me.lblVisited.Size = New System.Drawing.Size(100, 25)
        Me.lblVisited.TabIndex = 0
        Me.lblVisited.Text = "Visited:"
        Me.lblVisited.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'pnlPhotoData
        '
        Me.pnlPhotoData.AutoScroll = True
        Me.pnlPhotoData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPhotoData.Location = New System.Drawing.Point(0, 56)
        Me.pnlPhotoData.Name = "pnlPhotoData"
        Me.pnlPhotoData.Size = New System.Drawing.Size(900, 934)
        Me.pnlPhotoData.TabIndex = 10
        '
        'DataEntry_PhotoProtocolEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlPhotoData)
        Me.Controls.Add(Me.pnlVisited)
        Me.Controls.Add(Me.tbrDetail)
        Me.Name = "DataEntry_PhotoProtocolEntryControl"
        Me.Size = New System.Drawing.Size(900, 990)
        Me.pnlVisited.ResumeLayout(False)
        Me.pnlVisited.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PhotoSampleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PhotoMethodBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem


    Protected WithEvents tbrDetail As TD.SandBar.ToolBar

    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
    Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
    Friend WithEvents pnlVisited As System.Windows.Forms.Panel
    Friend WithEvents chkVisited As System.Windows.Forms.CheckBox
    Friend WithEvents lblVisited As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents _PhotoSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _PhotoMethodBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents pnlPhotoData As System.Windows.Forms.Panel

End Class
End Namespace
