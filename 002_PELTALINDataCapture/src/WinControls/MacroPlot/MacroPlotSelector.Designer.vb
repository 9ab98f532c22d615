Namespace WinControls.MacroPlot
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacroPlotSelector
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
        Me.spltAssignedAvaliable = New System.Windows.Forms.SplitContainer()
        Me.hdcMacroPlotsAvaliable = New TD.Eyefinder.HeaderControl()
        Me.dtgMacroPlotsAvaliable = New System.Windows.Forms.DataGridView()
        Me.tbrMacroPlotsAvaliable = New TD.SandBar.ToolBar()
        Me.mnbMacroPlotAdd = New TD.SandBar.ButtonItem()
        Me.pnlAddRemove = New System.Windows.Forms.Panel()
        Me.tblAddRemoveLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAddMacroplot = New System.Windows.Forms.Button()
        Me.btnRemoveMacroplot = New System.Windows.Forms.Button()
        Me.hdcMacroPlotsAssigned = New TD.Eyefinder.HeaderControl()
        Me.dtgMacroPlotsAssigned = New System.Windows.Forms.DataGridView()
        Me.tbrMacroPlotsAssigned = New TD.SandBar.ToolBar()
        Me.mnbMacroPlotRemove = New TD.SandBar.ButtonItem()
        Me.MacroplotAssignedBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MacroplotAvaliableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.StatusBar1 = New TD.SandBar.StatusBar()
        Me.spltAssignedAvaliable.Panel1.SuspendLayout()
        Me.spltAssignedAvaliable.Panel2.SuspendLayout()
        Me.spltAssignedAvaliable.SuspendLayout()
        Me.hdcMacroPlotsAvaliable.SuspendLayout()
        CType(Me.dtgMacroPlotsAvaliable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddRemove.SuspendLayout()
        Me.tblAddRemoveLayout.SuspendLayout()
        Me.hdcMacroPlotsAssigned.SuspendLayout()
        CType(Me.dtgMacroPlotsAssigned, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MacroplotAssignedBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MacroplotAvaliableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'spltAssignedAvaliable
        '
        Me.spltAssignedAvaliable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltAssignedAvaliable.Location = New System.Drawing.Point(0, 0)
        Me.spltAssignedAvaliable.Name = "spltAssignedAvaliable"
        '
        'spltAssignedAvaliable.Panel1
        '
        Me.spltAssignedAvaliable.Panel1.Controls.Add(Me.hdcMacroPlotsAvaliable)
        Me.spltAssignedAvaliable.Panel1.Controls.Add(Me.pnlAddRemove)
        '
        'spltAssignedAvaliable.Panel2
        '
        Me.spltAssignedAvaliable.Panel2.Controls.Add(Me.hdcMacroPlotsAssigned)
        Me.spltAssignedAvaliable.Size = New System.Drawing.Size(1122, 421)
        Me.spltAssignedAvaliable.SplitterDistance = 595
        Me.spltAssignedAvaliable.TabIndex = 0
        '
        'hdcMacroPlotsAvaliable
        '
        Me.hdcMacroPlotsAvaliable.Controls.Add(Me.dtgMacroPlotsAvaliable)
        Me.hdcMacroPlotsAvaliable.Controls.Add(Me.tbrMacroPlotsAvaliable)
        Me.hdcMacroPlotsAvaliable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcMacroPlotsAvaliable.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcMacroPlotsAvaliable.HeaderStyle = TD.Eyefinder.HeaderStyle.XP
        Me.hdcMacroPlotsAvaliable.Location = New System.Drawing.Point(0, 0)
        Me.hdcMacroPlotsAvaliable.Name = "hdcMacroPlotsAvaliable"
        Me.hdcMacroPlotsAvaliable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hdcMacroPlotsAvaliable.Size = New System.Drawing.Size(556, 421)
        Me.hdcMacroPlotsAvaliable.TabIndex = 0
        Me.hdcMacroPlotsAvaliable.Text = "Available Macro Plots"
        '
        'dtgMacroPlotsAvaliable
        '
        Me.dtgMacroPlotsAvaliable.AllowUserToAddRows = False
        Me.dtgMacroPlotsAvaliable.AllowUserToDeleteRows = False
        Me.dtgMacroPlotsAvaliable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgMacroPlotsAvaliable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgMacroPlotsAvaliable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgMacroPlotsAvaliable.Location = New System.Drawing.Point(0, 39)
        Me.dtgMacroPlotsAvaliable.Name = "dtgMacroPlotsAvaliable"
        Me.dtgMacroPlotsAvaliable.ReadOnly = True
        Me.dtgMacroPlotsAvaliable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgMacroPlotsAvaliable.Size = New System.Drawing.Size(556, 382)
        Me.dtgMacroPlotsAvaliable.TabIndex = 1
        '
        'tbrMacroPlotsAvaliable
        '
        Me.tbrMacroPlotsAvaliable.Guid = New System.Guid("06ae789f-3f5e-4d5d-8a4e-5cf5850dd258")
        Me.tbrMacroPlotsAvaliable.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbMacroPlotAdd})
        Me.tbrMacroPlotsAvaliable.Location = New System.Drawing.Point(0, 19)
        Me.tbrMacroPlotsAvaliable.Name = "tbrMacroPlotsAvaliable"
        Me.tbrMacroPlotsAvaliable.Renderer = New TD.SandBar.WhidbeyRenderer()
        Me.tbrMacroPlotsAvaliable.Size = New System.Drawing.Size(556, 20)
        Me.tbrMacroPlotsAvaliable.TabIndex = 0
        Me.tbrMacroPlotsAvaliable.Text = ""
        '
        'mnbMacroPlotAdd
        '
        Me.mnbMacroPlotAdd.ToolTipText = "Adds Plot to the Assigned List."
        '
        'pnlAddRemove
        '
        Me.pnlAddRemove.Controls.Add(Me.tblAddRemoveLayout)
        Me.pnlAddRemove.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAddRemove.Location = New System.Drawing.Point(556, 0)
        Me.pnlAddRemove.Name = "pnlAddRemove"
        Me.pnlAddRemove.Size = New System.Drawing.Size(39, 421)
        Me.pnlAddRemove.TabIndex = 3
        '
        'tblAddRemoveLayout
        '
        Me.tblAddRemoveLayout.ColumnCount = 1
        Me.tblAddRemoveLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblAddRemoveLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblAddRemoveLayout.Controls.Add(Me.btnAddMacroplot, 0, 0)
        Me.tblAddRemoveLayout.Controls.Add(Me.btnRemoveMacroplot, 0, 1)
        Me.tblAddRemoveLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAddRemoveLayout.Location = New System.Drawing.Point(0, 0)
        Me.tblAddRemoveLayout.Name = "tblAddRemoveLayout"
        Me.tblAddRemoveLayout.RowCount = 2
        Me.tblAddRemoveLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAddRemoveLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAddRemoveLayout.Size = New System.Drawing.Size(39, 421)
        Me.tblAddRemoveLayout.TabIndex = 0
        '
        'btnAddMacroplot
        '
        Me.btnAddMacroplot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnAddMacroplot.Location = New System.Drawing.Point(3, 167)
        Me.btnAddMacroplot.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.btnAddMacroplot.Name = "btnAddMacroplot"
        Me.btnAddMacroplot.Size = New System.Drawing.Size(33, 33)
        Me.btnAddMacroplot.TabIndex = 0
        Me.btnAddMacroplot.Text = ">>"
        Me.btnAddMacroplot.UseVisualStyleBackColor = True
        '
        'btnRemoveMacroplot
        '
        Me.btnRemoveMacroplot.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnRemoveMacroplot.Location = New System.Drawing.Point(3, 220)
        Me.btnRemoveMacroplot.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.btnRemoveMacroplot.Name = "btnRemoveMacroplot"
        Me.btnRemoveMacroplot.Size = New System.Drawing.Size(33, 33)
        Me.btnRemoveMacroplot.TabIndex = 1
        Me.btnRemoveMacroplot.Text = "<<"
        Me.btnRemoveMacroplot.UseVisualStyleBackColor = True
        '
        'hdcMacroPlotsAssigned
        '
        Me.hdcMacroPlotsAssigned.Controls.Add(Me.dtgMacroPlotsAssigned)
        Me.hdcMacroPlotsAssigned.Controls.Add(Me.tbrMacroPlotsAssigned)
        Me.hdcMacroPlotsAssigned.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcMacroPlotsAssigned.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcMacroPlotsAssigned.HeaderStyle = TD.Eyefinder.HeaderStyle.XP
        Me.hdcMacroPlotsAssigned.Location = New System.Drawing.Point(0, 0)
        Me.hdcMacroPlotsAssigned.Name = "hdcMacroPlotsAssigned"
        Me.hdcMacroPlotsAssigned.Size = New System.Drawing.Size(523, 421)
        Me.hdcMacroPlotsAssigned.TabIndex = 0
        Me.hdcMacroPlotsAssigned.Text = "Assigned Macro Plots"
        '
        'dtgMacroPlotsAssigned
        '
        Me.dtgMacroPlotsAssigned.AllowUserToAddRows = False
        Me.dtgMacroPlotsAssigned.AllowUserToDeleteRows = False
        Me.dtgMacroPlotsAssigned.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgMacroPlotsAssigned.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgMacroPlotsAssigned.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgMacroPlotsAssigned.Location = New System.Drawing.Point(0, 39)
        Me.dtgMacroPlotsAssigned.Name = "dtgMacroPlotsAssigned"
        Me.dtgMacroPlotsAssigned.ReadOnly = True
        Me.dtgMacroPlotsAssigned.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgMacroPlotsAssigned.Size = New System.Drawing.Size(523, 382)
        Me.dtgMacroPlotsAssigned.TabIndex = 1
        '
        'tbrMacroPlotsAssigned
        '
        Me.tbrMacroPlotsAssigned.Guid = New System.Guid("11955263-7f77-4c1f-87fd-89ccc770bde9")
        Me.tbrMacroPlotsAssigned.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbMacroPlotRemove})
        Me.tbrMacroPlotsAssigned.Location = New System.Drawing.Point(0, 19)
        Me.tbrMacroPlotsAssigned.Name = "tbrMacroPlotsAssigned"
        Me.tbrMacroPlotsAssigned.Renderer = New TD.SandBar.WhidbeyRenderer()
        Me.tbrMacroPlotsAssigned.Size = New System.Drawing.Size(523, 20)
        Me.tbrMacroPlotsAssigned.TabIndex = 0
        Me.tbrMacroPlotsAssigned.Text = ""
        '
        'mnbMacroPlotRemove
        '
        Me.mnbMacroPlotRemove.ToolTipText = "Removes Plot from the Assigned List."
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(1122, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(116, 421)
        Me.Panel1.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(12, 52)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(92, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(12, 20)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(92, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "OK"
        '
        'StatusBar1
        '
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar1.Guid = New System.Guid("995604ec-81bf-48cd-9afe-e8c2c16a91a3")
        Me.StatusBar1.Location = New System.Drawing.Point(0, 421)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.OwnerForm = Me
        Me.StatusBar1.Size = New System.Drawing.Size(1238, 18)
        Me.StatusBar1.TabIndex = 2
        Me.StatusBar1.Text = "StatusBar1"
        '
        'MacroPlotSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1238, 439)
        Me.Controls.Add(Me.spltAssignedAvaliable)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Name = "MacroPlotSelector"
        Me.Text = " | Macro Plot Selection"
        Me.spltAssignedAvaliable.Panel1.ResumeLayout(False)
        Me.spltAssignedAvaliable.Panel2.ResumeLayout(False)
        Me.spltAssignedAvaliable.ResumeLayout(False)
        Me.hdcMacroPlotsAvaliable.ResumeLayout(False)
        CType(Me.dtgMacroPlotsAvaliable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddRemove.ResumeLayout(False)
        Me.tblAddRemoveLayout.ResumeLayout(False)
        Me.hdcMacroPlotsAssigned.ResumeLayout(False)
        CType(Me.dtgMacroPlotsAssigned, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MacroplotAssignedBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MacroplotAvaliableBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spltAssignedAvaliable As System.Windows.Forms.SplitContainer
    Friend WithEvents dtgMacroPlotsAssigned As System.Windows.Forms.DataGridView
    Friend WithEvents dtgMacroPlotsAvaliable As System.Windows.Forms.DataGridView
    Friend WithEvents hdcMacroPlotsAvaliable As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcMacroPlotsAssigned As TD.Eyefinder.HeaderControl
    Friend WithEvents tbrMacroPlotsAssigned As TD.SandBar.ToolBar
    Friend WithEvents mnbMacroPlotRemove As TD.SandBar.ButtonItem
    Friend WithEvents tbrMacroPlotsAvaliable As TD.SandBar.ToolBar
    Friend WithEvents mnbMacroPlotAdd As TD.SandBar.ButtonItem
    Friend WithEvents MacroplotAssignedBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents MacroplotAvaliableBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents StatusBar1 As TD.SandBar.StatusBar
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlAddRemove As System.Windows.Forms.Panel
    Friend WithEvents btnRemoveMacroplot As System.Windows.Forms.Button
    Friend WithEvents btnAddMacroplot As System.Windows.Forms.Button
    Friend WithEvents tblAddRemoveLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
End Namespace
