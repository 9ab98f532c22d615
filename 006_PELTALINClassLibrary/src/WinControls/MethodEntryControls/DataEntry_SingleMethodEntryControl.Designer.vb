Namespace WinControls.MethodEntryControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntry_SingleMethodEntryControl
    Inherits AbstractBuilderControl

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
        Me.lblMainToolBarSeparator4 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator5 = New TD.SandBar.LabelItem
        Me.mnbCsvImport = New TD.SandBar.ButtonItem
        Me.mnbCsvExport = New TD.SandBar.ButtonItem
        Me.lblMainToolBarSeparator1 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator2 = New TD.SandBar.LabelItem
        Me.lblMainToolBarSeparator3 = New TD.SandBar.LabelItem
        Me.mnbCancel = New TD.SandBar.ButtonItem
        Me.mnbSave = New TD.SandBar.ButtonItem
        Me.tbrDetail = New TD.SandBar.ToolBar
        Me.btnBeginCollection = New TD.SandBar.ButtonItem
        Me.mnbDelete = New TD.SandBar.ButtonItem
        Me.btnClearMethod = New TD.SandBar.ButtonItem
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.btnVerifyAll = New System.Windows.Forms.Button
        Me.ButtonItem1 = New TD.SandBar.ButtonItem
        Me.pnlBase.SuspendLayout()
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
        'lblMainToolBarSeparator5
        '
        Me.lblMainToolBarSeparator5.Text = "  | "
        '
        'mnbCancel
        '
        Me.mnbCancel.Text = "CANCEL"
        '
        'mnbSave
        '
        Me.mnbSave.Text = "SAVE"
        '
        'mnbCsvImport
        '
        Me.mnbCsvImport.Text = "IMPORT CSV"
        '
        'mnbCsvExport
        '
        Me.mnbCsvExport.Text = "EXPORT CSV"
        '
        'tbrDetail
        '
        Me.tbrDetail.Guid = New System.Guid("459f8d3d-edb6-47cc-b679-415b641bc576")
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.lblMainToolBarSeparator1, Me.mnbCancel, Me.btnBeginCollection, Me.lblMainToolBarSeparator2, Me.mnbDelete, Me.lblMainToolBarSeparator3, Me.btnClearMethod, Me.lblMainToolBarSeparator4, Me.mnbCsvImport, Me.lblMainToolBarSeparator5, Me.mnbCsvExport})
        Me.tbrDetail.Name = "tbrDetail"
        Me.tbrDetail.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrDetail.Size = New System.Drawing.Size(450, 30)
        Me.tbrDetail.TabIndex = 1
        Me.tbrDetail.Text = ""
        '
        'btnBeginCollection
        '
        Me.btnBeginCollection.AutoToggle = TD.SandBar.AutoToggleType.CheckOnClick
        Me.btnBeginCollection.Text = "BEGIN COLLECTION"
        '
        'mnbDelete
        '
        Me.mnbDelete.Text = "DELETE"
        '
        'btnClearMethod
        '
        Me.btnClearMethod.Text = "DELETE VISIT"
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.btnVerifyAll)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 21)
        Me.pnlBase.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(450, 448)
        Me.pnlBase.TabIndex = 2
        '
        'btnVerifyAll
        '
        Me.btnVerifyAll.Location = New System.Drawing.Point(0, 0)
        Me.btnVerifyAll.Name = "btnVerifyAll"
        Me.btnVerifyAll.Size = New System.Drawing.Size(75, 23)
        Me.btnVerifyAll.TabIndex = 0
        Me.btnVerifyAll.Text = "Verify All"
        Me.btnVerifyAll.UseVisualStyleBackColor = True
        '
        'DataEntry_SingleMethodEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.tbrDetail)
        Me.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Name = "DataEntry_SingleMethodEntryControl"
        Me.Size = New System.Drawing.Size(450, 469)
        Me.pnlBase.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Protected WithEvents tbrDetail As TD.SandBar.ToolBar
    Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
    Friend WithEvents ButtonItem1 As TD.SandBar.ButtonItem
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents btnVerifyAll As System.Windows.Forms.Button
    Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator5 As TD.SandBar.LabelItem
    Friend WithEvents mnbCsvImport As TD.SandBar.ButtonItem
    Friend WithEvents mnbCsvExport As TD.SandBar.ButtonItem
End Class
End Namespace
