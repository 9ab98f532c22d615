Namespace WinControls.Protocol
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Protocol_Selector
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Me.StatusBar1 = New TD.SandBar.StatusBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.spltAssignedAvaliable = New System.Windows.Forms.SplitContainer()
        Me.hdcProtocolsAvaliable = New TD.Eyefinder.HeaderControl()
        Me.dtgProtocolsAvaliable = New System.Windows.Forms.DataGridView()
        Me.tbrProtocolsAvaliable = New TD.SandBar.ToolBar()
        Me.mnbProtocolAdd = New TD.SandBar.ButtonItem()
        Me.pnlAddRemove = New System.Windows.Forms.Panel()
        Me.tblAddRemoveLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.btnRemoveProtocol = New System.Windows.Forms.Button()
        Me.btnAddProtocol = New System.Windows.Forms.Button()
        Me.hdcProtocolsAssigned = New TD.Eyefinder.HeaderControl()
        Me.dtgProtocolsAssigned = New System.Windows.Forms.DataGridView()
        Me.tbrProtocolsAssigned = New TD.SandBar.ToolBar()
        Me.mnbProtocolRemove = New TD.SandBar.ButtonItem()
        Me.ProtocolAssignedBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ProtocolAvaliableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1.SuspendLayout()
        Me.spltAssignedAvaliable.Panel1.SuspendLayout()
        Me.spltAssignedAvaliable.Panel2.SuspendLayout()
        Me.spltAssignedAvaliable.SuspendLayout()
        Me.hdcProtocolsAvaliable.SuspendLayout()
        CType(Me.dtgProtocolsAvaliable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddRemove.SuspendLayout()
        Me.tblAddRemoveLayout.SuspendLayout()
        Me.hdcProtocolsAssigned.SuspendLayout()
        CType(Me.dtgProtocolsAssigned, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProtocolAssignedBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProtocolAvaliableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar1.Guid = New System.Guid("995604ec-81bf-48cd-9afe-e8c2c16a91a3")
        Me.StatusBar1.Location = New System.Drawing.Point(0, 398)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.OwnerForm = Me
        Me.StatusBar1.Size = New System.Drawing.Size(942, 18)
        Me.StatusBar1.TabIndex = 63
        Me.StatusBar1.Text = "StatusBar1"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(862, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(80, 398)
        Me.Panel1.TabIndex = 64
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(12, 52)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(50, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(12, 20)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(50, 23)
        Me.btnSave.TabIndex = 2
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "OK"
        '
        'spltAssignedAvaliable
        '
        Me.spltAssignedAvaliable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltAssignedAvaliable.Location = New System.Drawing.Point(0, 0)
        Me.spltAssignedAvaliable.Name = "spltAssignedAvaliable"
        '
        'spltAssignedAvaliable.Panel1
        '
        Me.spltAssignedAvaliable.Panel1.Controls.Add(Me.hdcProtocolsAvaliable)
        Me.spltAssignedAvaliable.Panel1.Controls.Add(Me.pnlAddRemove)
        '
        'spltAssignedAvaliable.Panel2
        '
        Me.spltAssignedAvaliable.Panel2.Controls.Add(Me.hdcProtocolsAssigned)
        Me.spltAssignedAvaliable.Size = New System.Drawing.Size(862, 398)
        Me.spltAssignedAvaliable.SplitterDistance = 489
        Me.spltAssignedAvaliable.TabIndex = 65
        '
        'hdcProtocolsAvaliable
        '
        Me.hdcProtocolsAvaliable.Controls.Add(Me.dtgProtocolsAvaliable)
        Me.hdcProtocolsAvaliable.Controls.Add(Me.tbrProtocolsAvaliable)
        Me.hdcProtocolsAvaliable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcProtocolsAvaliable.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcProtocolsAvaliable.HeaderStyle = TD.Eyefinder.HeaderStyle.Style2
        Me.hdcProtocolsAvaliable.Location = New System.Drawing.Point(0, 0)
        Me.hdcProtocolsAvaliable.Name = "hdcProtocolsAvaliable"
        Me.hdcProtocolsAvaliable.Size = New System.Drawing.Size(450, 398)
        Me.hdcProtocolsAvaliable.TabIndex = 2
        Me.hdcProtocolsAvaliable.Text = "Avaliable Protocols"
        '
        'dtgProtocolsAvaliable
        '
        Me.dtgProtocolsAvaliable.AllowUserToAddRows = False
        Me.dtgProtocolsAvaliable.AllowUserToDeleteRows = False
        Me.dtgProtocolsAvaliable.AllowUserToResizeRows = False
        Me.dtgProtocolsAvaliable.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dtgProtocolsAvaliable.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgProtocolsAvaliable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgProtocolsAvaliable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgProtocolsAvaliable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgProtocolsAvaliable.Location = New System.Drawing.Point(0, 39)
        Me.dtgProtocolsAvaliable.MultiSelect = False
        Me.dtgProtocolsAvaliable.Name = "dtgProtocolsAvaliable"
        Me.dtgProtocolsAvaliable.ReadOnly = True
        Me.dtgProtocolsAvaliable.RowHeadersVisible = False
        Me.dtgProtocolsAvaliable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgProtocolsAvaliable.Size = New System.Drawing.Size(450, 359)
        Me.dtgProtocolsAvaliable.TabIndex = 2
        '
        'tbrProtocolsAvaliable
        '
        Me.tbrProtocolsAvaliable.Guid = New System.Guid("06ae789f-3f5e-4d5d-8a4e-5cf5850dd258")
        Me.tbrProtocolsAvaliable.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbProtocolAdd})
        Me.tbrProtocolsAvaliable.Location = New System.Drawing.Point(0, 19)
        Me.tbrProtocolsAvaliable.Name = "tbrProtocolsAvaliable"
        Me.tbrProtocolsAvaliable.Renderer = New TD.SandBar.WhidbeyRenderer()
        Me.tbrProtocolsAvaliable.Size = New System.Drawing.Size(450, 20)
        Me.tbrProtocolsAvaliable.TabIndex = 0
        Me.tbrProtocolsAvaliable.Text = ""
        '
        'mnbProtocolAdd
        '
        Me.mnbProtocolAdd.ToolTipText = "Adds Protocol to the Assigned List."
        '
        'pnlAddRemove
        '
        Me.pnlAddRemove.Controls.Add(Me.tblAddRemoveLayout)
        Me.pnlAddRemove.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAddRemove.Location = New System.Drawing.Point(450, 0)
        Me.pnlAddRemove.Name = "pnlAddRemove"
        Me.pnlAddRemove.Size = New System.Drawing.Size(39, 398)
        Me.pnlAddRemove.TabIndex = 4
        '
        'tblAddRemoveLayout
        '
        Me.tblAddRemoveLayout.ColumnCount = 1
        Me.tblAddRemoveLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblAddRemoveLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblAddRemoveLayout.Controls.Add(Me.btnRemoveProtocol, 0, 1)
        Me.tblAddRemoveLayout.Controls.Add(Me.btnAddProtocol, 0, 0)
        Me.tblAddRemoveLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAddRemoveLayout.Location = New System.Drawing.Point(0, 0)
        Me.tblAddRemoveLayout.Name = "tblAddRemoveLayout"
        Me.tblAddRemoveLayout.RowCount = 2
        Me.tblAddRemoveLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAddRemoveLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAddRemoveLayout.Size = New System.Drawing.Size(39, 398)
        Me.tblAddRemoveLayout.TabIndex = 0
        '
        'btnRemoveProtocol
        '
        Me.btnRemoveProtocol.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnRemoveProtocol.Location = New System.Drawing.Point(3, 209)
        Me.btnRemoveProtocol.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.btnRemoveProtocol.Name = "btnRemoveProtocol"
        Me.btnRemoveProtocol.Size = New System.Drawing.Size(33, 33)
        Me.btnRemoveProtocol.TabIndex = 1
        Me.btnRemoveProtocol.Text = "<<"
        Me.btnRemoveProtocol.UseVisualStyleBackColor = True
        '
        'btnAddProtocol
        '
        Me.btnAddProtocol.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnAddProtocol.Location = New System.Drawing.Point(3, 156)
        Me.btnAddProtocol.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.btnAddProtocol.Name = "btnAddProtocol"
        Me.btnAddProtocol.Size = New System.Drawing.Size(33, 33)
        Me.btnAddProtocol.TabIndex = 0
        Me.btnAddProtocol.Text = ">>"
        Me.btnAddProtocol.UseVisualStyleBackColor = True
        '
        'hdcProtocolsAssigned
        '
        Me.hdcProtocolsAssigned.Controls.Add(Me.dtgProtocolsAssigned)
        Me.hdcProtocolsAssigned.Controls.Add(Me.tbrProtocolsAssigned)
        Me.hdcProtocolsAssigned.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcProtocolsAssigned.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcProtocolsAssigned.HeaderStyle = TD.Eyefinder.HeaderStyle.Style2
        Me.hdcProtocolsAssigned.Location = New System.Drawing.Point(0, 0)
        Me.hdcProtocolsAssigned.Name = "hdcProtocolsAssigned"
        Me.hdcProtocolsAssigned.Size = New System.Drawing.Size(369, 398)
        Me.hdcProtocolsAssigned.TabIndex = 3
        Me.hdcProtocolsAssigned.Text = "Assigned Protocols"
        '
        'dtgProtocolsAssigned
        '
        Me.dtgProtocolsAssigned.AllowUserToAddRows = False
        Me.dtgProtocolsAssigned.AllowUserToDeleteRows = False
        Me.dtgProtocolsAssigned.AllowUserToResizeRows = False
        Me.dtgProtocolsAssigned.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dtgProtocolsAssigned.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgProtocolsAssigned.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgProtocolsAssigned.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgProtocolsAssigned.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgProtocolsAssigned.Location = New System.Drawing.Point(0, 39)
        Me.dtgProtocolsAssigned.MultiSelect = False
        Me.dtgProtocolsAssigned.Name = "dtgProtocolsAssigned"
        Me.dtgProtocolsAssigned.ReadOnly = True
        Me.dtgProtocolsAssigned.RowHeadersVisible = False
        Me.dtgProtocolsAssigned.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgProtocolsAssigned.Size = New System.Drawing.Size(369, 359)
        Me.dtgProtocolsAssigned.TabIndex = 1
        '
        'tbrProtocolsAssigned
        '
        Me.tbrProtocolsAssigned.Guid = New System.Guid("11955263-7f77-4c1f-87fd-89ccc770bde9")
        Me.tbrProtocolsAssigned.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbProtocolRemove})
        Me.tbrProtocolsAssigned.Location = New System.Drawing.Point(0, 19)
        Me.tbrProtocolsAssigned.Name = "tbrProtocolsAssigned"
        Me.tbrProtocolsAssigned.Renderer = New TD.SandBar.WhidbeyRenderer()
        Me.tbrProtocolsAssigned.Size = New System.Drawing.Size(369, 20)
        Me.tbrProtocolsAssigned.TabIndex = 2
        Me.tbrProtocolsAssigned.Text = ""
        '
        'mnbProtocolRemove
        '
        Me.mnbProtocolRemove.ToolTipText = "Removes Protocol from the Assigned List."
        '
        'Protocol_Selector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(942, 416)
        Me.Controls.Add(Me.spltAssignedAvaliable)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.MinimizeBox = False
        Me.Name = "Protocol_Selector"
        Me.ShowInTaskbar = False
        Me.Text = "Protocol Selector"
        Me.Panel1.ResumeLayout(False)
        Me.spltAssignedAvaliable.Panel1.ResumeLayout(False)
        Me.spltAssignedAvaliable.Panel2.ResumeLayout(False)
        Me.spltAssignedAvaliable.ResumeLayout(False)
        Me.hdcProtocolsAvaliable.ResumeLayout(False)
        CType(Me.dtgProtocolsAvaliable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddRemove.ResumeLayout(False)
        Me.tblAddRemoveLayout.ResumeLayout(False)
        Me.hdcProtocolsAssigned.ResumeLayout(False)
        CType(Me.dtgProtocolsAssigned, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProtocolAssignedBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProtocolAvaliableBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StatusBar1 As TD.SandBar.StatusBar
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents spltAssignedAvaliable As System.Windows.Forms.SplitContainer
    Friend WithEvents hdcProtocolsAssigned As TD.Eyefinder.HeaderControl
    Friend WithEvents dtgProtocolsAssigned As System.Windows.Forms.DataGridView
    Friend WithEvents tbrProtocolsAssigned As TD.SandBar.ToolBar
    Friend WithEvents mnbProtocolRemove As TD.SandBar.ButtonItem
    Friend WithEvents hdcProtocolsAvaliable As TD.Eyefinder.HeaderControl
    Friend WithEvents dtgProtocolsAvaliable As System.Windows.Forms.DataGridView
    Friend WithEvents tbrProtocolsAvaliable As TD.SandBar.ToolBar
    Friend WithEvents mnbProtocolAdd As TD.SandBar.ButtonItem
    Friend WithEvents ProtocolAssignedBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ProtocolAvaliableBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlAddRemove As System.Windows.Forms.Panel
    Friend WithEvents tblAddRemoveLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAddProtocol As System.Windows.Forms.Button
    Friend WithEvents btnRemoveProtocol As System.Windows.Forms.Button

End Class
End Namespace
