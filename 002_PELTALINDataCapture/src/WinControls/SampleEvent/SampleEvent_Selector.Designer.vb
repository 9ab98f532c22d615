Namespace WinControls.SampleEvent
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SampleEvent_Selector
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
        Me.components = New System.ComponentModel.Container
        Me.StatusBar1 = New TD.SandBar.StatusBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.spltAssignedAvaliable = New System.Windows.Forms.SplitContainer
        Me.hdcAssignedSampleEvents = New TD.Eyefinder.HeaderControl
        Me.dtgSampleEventAssigned = New System.Windows.Forms.DataGridView
        Me.tbrSampleEventsAssigned = New TD.SandBar.ToolBar
        Me.mnbSampleEventRemove = New TD.SandBar.ButtonItem
        Me.pnlAddRemove = New System.Windows.Forms.Panel
        Me.tblAddRemoveLayout = New System.Windows.Forms.TableLayoutPanel
        Me.btnAddSampleEvent = New System.Windows.Forms.Button
        Me.btnRemoveSampleEvent = New System.Windows.Forms.Button
        Me.hdcAvaliable = New TD.Eyefinder.HeaderControl
        Me.dtgSampleEventAvaliable = New System.Windows.Forms.DataGridView
        Me.tbrSampleEventsAvaliable = New TD.SandBar.ToolBar
        Me.mnbSampleEventAdd = New TD.SandBar.ButtonItem
        Me.SampleEventAssignedBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SampleEventAvaliableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1.SuspendLayout()
        Me.spltAssignedAvaliable.Panel1.SuspendLayout()
        Me.spltAssignedAvaliable.Panel2.SuspendLayout()
        Me.spltAssignedAvaliable.SuspendLayout()
        Me.hdcAssignedSampleEvents.SuspendLayout()
        CType(Me.dtgSampleEventAssigned, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddRemove.SuspendLayout()
        Me.tblAddRemoveLayout.SuspendLayout()
        Me.hdcAvaliable.SuspendLayout()
        CType(Me.dtgSampleEventAvaliable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SampleEventAssignedBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SampleEventAvaliableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar1.Guid = New System.Guid("5f7800b7-2f4f-4b3c-8f45-63674649e346")
        Me.StatusBar1.Location = New System.Drawing.Point(0, 396)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.OwnerForm = Me
        Me.StatusBar1.Size = New System.Drawing.Size(592, 18)
        Me.StatusBar1.TabIndex = 0
        Me.StatusBar1.Text = "StatusBar1"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(476, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(116, 396)
        Me.Panel1.TabIndex = 65
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(12, 52)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(92, 23)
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
        Me.btnSave.Size = New System.Drawing.Size(92, 23)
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
        Me.spltAssignedAvaliable.Panel1.Controls.Add(Me.pnlAddRemove)
        Me.spltAssignedAvaliable.Panel1.Controls.Add(Me.hdcAvaliable)
        '
        'spltAssignedAvaliable.Panel2
        '
        Me.spltAssignedAvaliable.Panel2.Controls.Add(Me.hdcAssignedSampleEvents)
        Me.spltAssignedAvaliable.Size = New System.Drawing.Size(476, 396)
        Me.spltAssignedAvaliable.SplitterDistance = 254
        Me.spltAssignedAvaliable.TabIndex = 66
        '
        'hdcAssignedSampleEvents
        '
        Me.hdcAssignedSampleEvents.Controls.Add(Me.dtgSampleEventAssigned)
        Me.hdcAssignedSampleEvents.Controls.Add(Me.tbrSampleEventsAssigned)
        Me.hdcAssignedSampleEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcAssignedSampleEvents.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcAssignedSampleEvents.HeaderStyle = TD.Eyefinder.HeaderStyle.RedOpaque
        Me.hdcAssignedSampleEvents.Location = New System.Drawing.Point(0, 0)
        Me.hdcAssignedSampleEvents.Name = "hdcAssignedSampleEvents"
        Me.hdcAssignedSampleEvents.Size = New System.Drawing.Size(218, 396)
        Me.hdcAssignedSampleEvents.TabIndex = 0
        Me.hdcAssignedSampleEvents.Text = "Assigned Sample Events"
        '
        'dtgSampleEventAssigned
        '
        Me.dtgSampleEventAssigned.AllowUserToAddRows = False
        Me.dtgSampleEventAssigned.AllowUserToDeleteRows = False
        Me.dtgSampleEventAssigned.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgSampleEventAssigned.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgSampleEventAssigned.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgSampleEventAssigned.Location = New System.Drawing.Point(0, 39)
        Me.dtgSampleEventAssigned.Name = "dtgSampleEventAssigned"
        Me.dtgSampleEventAssigned.RowHeadersVisible = False
        Me.dtgSampleEventAssigned.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgSampleEventAssigned.Size = New System.Drawing.Size(218, 357)
        Me.dtgSampleEventAssigned.TabIndex = 1
        '
        'tbrSampleEventsAssigned
        '
        Me.tbrSampleEventsAssigned.Guid = New System.Guid("9ef00673-8195-43fe-929c-75f185a33943")
        Me.tbrSampleEventsAssigned.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSampleEventRemove})
        Me.tbrSampleEventsAssigned.Location = New System.Drawing.Point(0, 19)
        Me.tbrSampleEventsAssigned.Name = "tbrSampleEventsAssigned"
        Me.tbrSampleEventsAssigned.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrSampleEventsAssigned.Size = New System.Drawing.Size(218, 20)
        Me.tbrSampleEventsAssigned.TabIndex = 0
        Me.tbrSampleEventsAssigned.Text = ""
        '
        'pnlAddRemove
        '
        Me.pnlAddRemove.Controls.Add(Me.tblAddRemoveLayout)
        Me.pnlAddRemove.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAddRemove.Location = New System.Drawing.Point(215, 0)
        Me.pnlAddRemove.Name = "pnlAddRemove"
        Me.pnlAddRemove.Size = New System.Drawing.Size(39, 396)
        Me.pnlAddRemove.TabIndex = 4
        '
        'tblAddRemoveLayout
        '
        Me.tblAddRemoveLayout.ColumnCount = 1
        Me.tblAddRemoveLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblAddRemoveLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblAddRemoveLayout.Controls.Add(Me.btnAddSampleEvent, 0, 0)
        Me.tblAddRemoveLayout.Controls.Add(Me.btnRemoveSampleEvent, 0, 1)
        Me.tblAddRemoveLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAddRemoveLayout.Location = New System.Drawing.Point(0, 0)
        Me.tblAddRemoveLayout.Name = "tblAddRemoveLayout"
        Me.tblAddRemoveLayout.RowCount = 2
        Me.tblAddRemoveLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAddRemoveLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAddRemoveLayout.Size = New System.Drawing.Size(39, 396)
        Me.tblAddRemoveLayout.TabIndex = 0
        '
        'btnAddSampleEvent
        '
        Me.btnAddSampleEvent.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnAddSampleEvent.Location = New System.Drawing.Point(3, 155)
        Me.btnAddSampleEvent.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.btnAddSampleEvent.Name = "btnAddSampleEvent"
        Me.btnAddSampleEvent.Size = New System.Drawing.Size(33, 33)
        Me.btnAddSampleEvent.TabIndex = 0
        Me.btnAddSampleEvent.Text = ">>"
        Me.btnAddSampleEvent.UseVisualStyleBackColor = True
        '
        'btnRemoveSampleEvent
        '
        Me.btnRemoveSampleEvent.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnRemoveSampleEvent.Location = New System.Drawing.Point(3, 208)
        Me.btnRemoveSampleEvent.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.btnRemoveSampleEvent.Name = "btnRemoveSampleEvent"
        Me.btnRemoveSampleEvent.Size = New System.Drawing.Size(33, 33)
        Me.btnRemoveSampleEvent.TabIndex = 1
        Me.btnRemoveSampleEvent.Text = "<<"
        Me.btnRemoveSampleEvent.UseVisualStyleBackColor = True
        '
        'hdcAvaliable
        '
        Me.hdcAvaliable.Controls.Add(Me.dtgSampleEventAvaliable)
        Me.hdcAvaliable.Controls.Add(Me.tbrSampleEventsAvaliable)
        Me.hdcAvaliable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcAvaliable.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcAvaliable.HeaderStyle = TD.Eyefinder.HeaderStyle.RedOpaque
        Me.hdcAvaliable.Location = New System.Drawing.Point(0, 0)
        Me.hdcAvaliable.Name = "hdcAvaliable"
        Me.hdcAvaliable.Size = New System.Drawing.Size(254, 396)
        Me.hdcAvaliable.TabIndex = 0
        Me.hdcAvaliable.Text = "Avaliable Sample Events"
        '
        'dtgSampleEventAvaliable
        '
        Me.dtgSampleEventAvaliable.AllowUserToAddRows = False
        Me.dtgSampleEventAvaliable.AllowUserToDeleteRows = False
        Me.dtgSampleEventAvaliable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgSampleEventAvaliable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgSampleEventAvaliable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgSampleEventAvaliable.Location = New System.Drawing.Point(0, 39)
        Me.dtgSampleEventAvaliable.Name = "dtgSampleEventAvaliable"
        Me.dtgSampleEventAvaliable.RowHeadersVisible = False
        Me.dtgSampleEventAvaliable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgSampleEventAvaliable.Size = New System.Drawing.Size(254, 357)
        Me.dtgSampleEventAvaliable.TabIndex = 1
        '
        'tbrSampleEventsAvaliable
        '
        Me.tbrSampleEventsAvaliable.Guid = New System.Guid("3651887b-fa4f-461b-bd85-15470fd281e5")
        Me.tbrSampleEventsAvaliable.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSampleEventAdd})
        Me.tbrSampleEventsAvaliable.Location = New System.Drawing.Point(0, 19)
        Me.tbrSampleEventsAvaliable.Name = "tbrSampleEventsAvaliable"
        Me.tbrSampleEventsAvaliable.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrSampleEventsAvaliable.Size = New System.Drawing.Size(254, 20)
        Me.tbrSampleEventsAvaliable.TabIndex = 0
        Me.tbrSampleEventsAvaliable.Text = ""
        '
        'SampleEvent_Selector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 414)
        Me.Controls.Add(Me.spltAssignedAvaliable)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.MinimizeBox = False
        Me.Name = "SampleEvent_Selector"
        Me.Text = "Sample Event Selector"
        Me.Panel1.ResumeLayout(False)
        Me.spltAssignedAvaliable.Panel1.ResumeLayout(False)
        Me.spltAssignedAvaliable.Panel2.ResumeLayout(False)
        Me.spltAssignedAvaliable.ResumeLayout(False)
        Me.hdcAssignedSampleEvents.ResumeLayout(False)
        CType(Me.dtgSampleEventAssigned, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddRemove.ResumeLayout(False)
        Me.tblAddRemoveLayout.ResumeLayout(False)
        Me.hdcAvaliable.ResumeLayout(False)
        CType(Me.dtgSampleEventAvaliable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SampleEventAssignedBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SampleEventAvaliableBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StatusBar1 As TD.SandBar.StatusBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents spltAssignedAvaliable As System.Windows.Forms.SplitContainer
    Friend WithEvents hdcAssignedSampleEvents As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcAvaliable As TD.Eyefinder.HeaderControl
    Friend WithEvents tbrSampleEventsAssigned As TD.SandBar.ToolBar
    Friend WithEvents tbrSampleEventsAvaliable As TD.SandBar.ToolBar
    Friend WithEvents mnbSampleEventRemove As TD.SandBar.ButtonItem
    Friend WithEvents mnbSampleEventAdd As TD.SandBar.ButtonItem
    Friend WithEvents dtgSampleEventAssigned As System.Windows.Forms.DataGridView
    Friend WithEvents dtgSampleEventAvaliable As System.Windows.Forms.DataGridView
    Friend WithEvents SampleEventAssignedBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SampleEventAvaliableBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents pnlAddRemove As System.Windows.Forms.Panel
    Friend WithEvents tblAddRemoveLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAddSampleEvent As System.Windows.Forms.Button
    Friend WithEvents btnRemoveSampleEvent As System.Windows.Forms.Button
End Class
End Namespace
