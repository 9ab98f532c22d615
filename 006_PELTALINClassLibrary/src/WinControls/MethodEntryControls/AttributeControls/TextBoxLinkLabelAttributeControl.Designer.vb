Namespace WinControls.MethodEntryControls.AttributeControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextBoxLinkLabelAttributeControl
    Inherits PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.AbstractAttributeControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtAttributeText = New System.Windows.Forms.TextBox()
        Me.lnklblPhotoID = New System.Windows.Forms.LinkLabel()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.OpenFileDialogPhoto = New System.Windows.Forms.OpenFileDialog()
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.spltTextButton = New System.Windows.Forms.SplitContainer()
        Me.pnlControls.SuspendLayout()
        Me.spltTextButton.Panel1.SuspendLayout()
        Me.spltTextButton.Panel2.SuspendLayout()
        Me.spltTextButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtAttributeText
        '
        Me.txtAttributeText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAttributeText.Location = New System.Drawing.Point(0, 0)
        Me.txtAttributeText.Name = "txtAttributeText"
        Me.txtAttributeText.Size = New System.Drawing.Size(270, 20)
        Me.txtAttributeText.TabIndex = 1
        '
        'lnklblPhotoID
        '
        Me.lnklblPhotoID.Dock = System.Windows.Forms.DockStyle.Left
        Me.lnklblPhotoID.Location = New System.Drawing.Point(102, 2)
        Me.lnklblPhotoID.Name = "lnklblPhotoID"
        Me.lnklblPhotoID.Size = New System.Drawing.Size(100, 23)
        Me.lnklblPhotoID.TabIndex = 2
        Me.lnklblPhotoID.TabStop = True
        Me.lnklblPhotoID.Text = "Caption:"
        Me.lnklblPhotoID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnBrowse
        '
        Me.btnBrowse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Location = New System.Drawing.Point(0, 0)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(28, 23)
        Me.btnBrowse.TabIndex = 3
        Me.btnBrowse.TabStop = False
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'pnlControls
        '
        Me.pnlControls.Controls.Add(Me.spltTextButton)
        Me.pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControls.Location = New System.Drawing.Point(202, 2)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(299, 23)
        Me.pnlControls.TabIndex = 4
        '
        'spltTextButton
        '
        Me.spltTextButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltTextButton.Location = New System.Drawing.Point(0, 0)
        Me.spltTextButton.Name = "spltTextButton"
        '
        'spltTextButton.Panel1
        '
        Me.spltTextButton.Panel1.Controls.Add(Me.txtAttributeText)
        '
        'spltTextButton.Panel2
        '
        Me.spltTextButton.Panel2.Controls.Add(Me.btnBrowse)
        Me.spltTextButton.Size = New System.Drawing.Size(299, 23)
        Me.spltTextButton.SplitterDistance = 270
        Me.spltTextButton.SplitterWidth = 1
        Me.spltTextButton.TabIndex = 0
        Me.spltTextButton.TabStop = False
        '
        'TextBoxLinkLabelAttributeControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.pnlControls)
        Me.Controls.Add(Me.lnklblPhotoID)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TextBoxLinkLabelAttributeControl"
        Me.Size = New System.Drawing.Size(518, 27)
        Me.Controls.SetChildIndex(Me.lnklblPhotoID, 0)
        Me.Controls.SetChildIndex(Me.pnlControls, 0)
        Me.pnlControls.ResumeLayout(False)
        Me.spltTextButton.Panel1.ResumeLayout(False)
        Me.spltTextButton.Panel1.PerformLayout()
        Me.spltTextButton.Panel2.ResumeLayout(False)
        Me.spltTextButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtAttributeText As System.Windows.Forms.TextBox
    Friend WithEvents lnklblPhotoID As System.Windows.Forms.LinkLabel
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialogPhoto As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Friend WithEvents spltTextButton As System.Windows.Forms.SplitContainer

End Class
End Namespace
