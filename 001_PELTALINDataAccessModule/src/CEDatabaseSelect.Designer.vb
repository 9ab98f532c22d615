<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CEDatabaseSelect
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim mru19 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("More Files...")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CEDatabaseSelect))
        Me.rdoNew = New System.Windows.Forms.RadioButton()
        Me.rdoExisting = New System.Windows.Forms.RadioButton()
        Me.flowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlNewProject = New System.Windows.Forms.Panel()
        Me.label3 = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtProjectLocation = New System.Windows.Forms.TextBox()
        Me.pnlOpenProject = New System.Windows.Forms.Panel()
        Me.listView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = (CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader))
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.errorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblLastModified = New System.Windows.Forms.Label()
        Me.lblLastModifiedDate = New System.Windows.Forms.Label()
        Me.flowLayoutPanel1.SuspendLayout()
        Me.pnlNewProject.SuspendLayout()
        Me.pnlOpenProject.SuspendLayout()
        Me.panel1.SuspendLayout()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rdoNew
        '
        Me.rdoNew.AutoSize = True
        Me.rdoNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdoNew.Location = New System.Drawing.Point(10, 21)
        Me.rdoNew.Margin = New System.Windows.Forms.Padding(2)
        Me.rdoNew.Name = "rdoNew"
        Me.rdoNew.Size = New System.Drawing.Size(139, 17)
        Me.rdoNew.TabIndex = 17
        Me.rdoNew.Tag = ""
        Me.rdoNew.Text = "Create a &New Database"
        Me.rdoNew.UseVisualStyleBackColor = True
        '
        'rdoExisting
        '
        Me.rdoExisting.AutoSize = True
        Me.rdoExisting.Checked = True
        Me.rdoExisting.Location = New System.Drawing.Point(10, 52)
        Me.rdoExisting.Margin = New System.Windows.Forms.Padding(2)
        Me.rdoExisting.Name = "rdoExisting"
        Me.rdoExisting.Size = New System.Drawing.Size(154, 17)
        Me.rdoExisting.TabIndex = 18
        Me.rdoExisting.TabStop = True
        Me.rdoExisting.Text = "Open an &Existing Database"
        Me.rdoExisting.UseVisualStyleBackColor = True
        '
        'flowLayoutPanel1
        '
        Me.flowLayoutPanel1.AutoSize = True
        Me.flowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flowLayoutPanel1.Controls.Add(Me.pnlNewProject)
        Me.flowLayoutPanel1.Controls.Add(Me.pnlOpenProject)
        Me.flowLayoutPanel1.Controls.Add(Me.panel1)
        Me.flowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flowLayoutPanel1.Location = New System.Drawing.Point(-2, 90)
        Me.flowLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.flowLayoutPanel1.Name = "flowLayoutPanel1"
        Me.flowLayoutPanel1.Size = New System.Drawing.Size(509, 298)
        Me.flowLayoutPanel1.TabIndex = 19
        '
        'pnlNewProject
        '
        Me.pnlNewProject.Controls.Add(Me.label3)
        Me.pnlNewProject.Controls.Add(Me.btnBrowse)
        Me.pnlNewProject.Controls.Add(Me.txtProjectLocation)
        Me.pnlNewProject.Location = New System.Drawing.Point(2, 2)
        Me.pnlNewProject.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlNewProject.Name = "pnlNewProject"
        Me.pnlNewProject.Size = New System.Drawing.Size(505, 68)
        Me.pnlNewProject.TabIndex = 0
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(12, 17)
        Me.label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(198, 13)
        Me.label3.TabIndex = 2
        Me.label3.Text = "Enter the filename for the new database:"
        '
        'btnBrowse
        '
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Location = New System.Drawing.Point(466, 33)
        Me.btnBrowse.Margin = New System.Windows.Forms.Padding(2)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(23, 19)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtProjectLocation
        '
        Me.txtProjectLocation.Location = New System.Drawing.Point(11, 32)
        Me.txtProjectLocation.Margin = New System.Windows.Forms.Padding(2)
        Me.txtProjectLocation.Name = "txtProjectLocation"
        Me.txtProjectLocation.Size = New System.Drawing.Size(441, 20)
        Me.txtProjectLocation.TabIndex = 1
        '
        'pnlOpenProject
        '
        Me.pnlOpenProject.Controls.Add(Me.listView1)
        Me.pnlOpenProject.Location = New System.Drawing.Point(2, 74)
        Me.pnlOpenProject.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlOpenProject.Name = "pnlOpenProject"
        Me.pnlOpenProject.Size = New System.Drawing.Size(505, 178)
        Me.pnlOpenProject.TabIndex = 1
        '
        'listView1
        '
        Me.listView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.listView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.listView1.HideSelection = False
        Me.listView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {mru19})
        Me.listView1.Location = New System.Drawing.Point(10, 0)
        Me.listView1.Margin = New System.Windows.Forms.Padding(2)
        Me.listView1.MultiSelect = False
        Me.listView1.Name = "listView1"
        Me.listView1.Size = New System.Drawing.Size(488, 176)
        Me.listView1.TabIndex = 0
        Me.listView1.UseCompatibleStateImageBehavior = False
        Me.listView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 488
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.btnCancel)
        Me.panel1.Controls.Add(Me.btnOK)
        Me.panel1.Controls.Add(Me.btnHelp)
        Me.panel1.Location = New System.Drawing.Point(2, 256)
        Me.panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(505, 40)
        Me.panel1.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(224, 9)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(56, 21)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(154, 9)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(56, 21)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(294, 9)
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(2)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(56, 21)
        Me.btnHelp.TabIndex = 2
        Me.btnHelp.Tag = "24"
        Me.btnHelp.Text = "&Help"
        Me.btnHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'errorProvider
        '
        Me.errorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errorProvider.ContainerControl = Me
        '
        'lblLastModified
        '
        Me.lblLastModified.AutoSize = True
        Me.lblLastModified.Location = New System.Drawing.Point(187, 54)
        Me.lblLastModified.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLastModified.Name = "lblLastModified"
        Me.lblLastModified.Size = New System.Drawing.Size(163, 13)
        Me.lblLastModified.TabIndex = 3
        Me.lblLastModified.Text = "Selected database last modified: "
        Me.lblLastModified.Visible = False
        '
        'lblLastModifiedDate
        '
        Me.lblLastModifiedDate.AutoSize = True
        Me.lblLastModifiedDate.Location = New System.Drawing.Point(354, 54)
        Me.lblLastModifiedDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLastModifiedDate.Name = "lblLastModifiedDate"
        Me.lblLastModifiedDate.Size = New System.Drawing.Size(0, 13)
        Me.lblLastModifiedDate.TabIndex = 20
        Me.lblLastModifiedDate.Visible = False
        '
        'CEDatabaseSelect
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 387)
        Me.Controls.Add(Me.lblLastModifiedDate)
        Me.Controls.Add(Me.lblLastModified)
        Me.Controls.Add(Me.flowLayoutPanel1)
        Me.Controls.Add(Me.rdoExisting)
        Me.Controls.Add(Me.rdoNew)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(525, 525)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(308, 250)
        Me.Name = "CEDatabaseSelect"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PELTALIN | Database Select"
        Me.TopMost = True
        Me.flowLayoutPanel1.ResumeLayout(False)
        Me.pnlNewProject.ResumeLayout(False)
        Me.pnlNewProject.PerformLayout()
        Me.pnlOpenProject.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents rdoNew As System.Windows.Forms.RadioButton
    Private WithEvents rdoExisting As System.Windows.Forms.RadioButton
    Private WithEvents flowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents pnlNewProject As System.Windows.Forms.Panel
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents btnBrowse As System.Windows.Forms.Button
    Private WithEvents txtProjectLocation As System.Windows.Forms.TextBox
    Private WithEvents pnlOpenProject As System.Windows.Forms.Panel
    Private WithEvents listView1 As System.Windows.Forms.ListView
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents btnHelp As System.Windows.Forms.Button
    Private WithEvents errorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Private WithEvents lblLastModified As Label
    Private WithEvents lblLastModifiedDate As Label
End Class
