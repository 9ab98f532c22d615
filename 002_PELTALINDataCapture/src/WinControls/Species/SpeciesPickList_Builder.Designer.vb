Namespace WinControls.Species
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpeciesPickList_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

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
        Me.components = New System.ComponentModel.Container
        Me.txtFilterSymbol = New System.Windows.Forms.TextBox
        Me.lblTSN = New System.Windows.Forms.Label
        Me.lblSymbol = New System.Windows.Forms.Label
        Me.dtgAssignedSpecies = New System.Windows.Forms.DataGridView
        Me.pnlTSN = New System.Windows.Forms.Panel
        Me.txtTSN = New System.Windows.Forms.TextBox
        Me.pnlSymbol = New System.Windows.Forms.Panel
        Me.spltSpecies = New System.Windows.Forms.SplitContainer
        Me.dtgAvailableSpecies = New System.Windows.Forms.DataGridView
        Me.lblAvailableSpecies = New System.Windows.Forms.Label
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel
        Me.btnRemoveSelectedSpecies = New System.Windows.Forms.Button
        Me.btnAssignSelectedSpecies = New System.Windows.Forms.Button
        Me.lblAssignedSpecies = New System.Windows.Forms.Label
        Me.txtCommonName = New System.Windows.Forms.TextBox
        Me.hdcFilter = New TD.Eyefinder.HeaderControl
        Me.pnlCommonAndScientificNames = New System.Windows.Forms.Panel
        Me.pnlFilterScientificName = New System.Windows.Forms.Panel
        Me.txtScientificName = New System.Windows.Forms.TextBox
        Me.lblScientificName = New System.Windows.Forms.Label
        Me.pnlCommonName = New System.Windows.Forms.Panel
        Me.lblCommonName = New System.Windows.Forms.Label
        Me.pnlTSNandSymbol = New System.Windows.Forms.Panel
        Me.chkApplyFilter = New System.Windows.Forms.CheckBox
        Me.hdcAssignments = New TD.Eyefinder.HeaderControl
        Me.AvailableLocalSpeciesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SpeciesPickListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AssignedLocalSpeciesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.dtgAssignedSpecies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTSN.SuspendLayout()
        Me.pnlSymbol.SuspendLayout()
        Me.spltSpecies.Panel1.SuspendLayout()
        Me.spltSpecies.Panel2.SuspendLayout()
        Me.spltSpecies.SuspendLayout()
        CType(Me.dtgAvailableSpecies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpButtons.SuspendLayout()
        Me.hdcFilter.SuspendLayout()
        Me.pnlCommonAndScientificNames.SuspendLayout()
        Me.pnlFilterScientificName.SuspendLayout()
        Me.pnlCommonName.SuspendLayout()
        Me.pnlTSNandSymbol.SuspendLayout()
        Me.hdcAssignments.SuspendLayout()
        CType(Me.AvailableLocalSpeciesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeciesPickListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AssignedLocalSpeciesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtFilterSymbol
        '
        Me.txtFilterSymbol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFilterSymbol.Location = New System.Drawing.Point(48, 3)
        Me.txtFilterSymbol.Name = "txtFilterSymbol"
        Me.txtFilterSymbol.Size = New System.Drawing.Size(88, 20)
        Me.txtFilterSymbol.TabIndex = 0
        '
        'lblTSN
        '
        Me.lblTSN.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTSN.Location = New System.Drawing.Point(3, 3)
        Me.lblTSN.Name = "lblTSN"
        Me.lblTSN.Size = New System.Drawing.Size(45, 18)
        Me.lblTSN.TabIndex = 0
        Me.lblTSN.Text = "TSN:"
        Me.lblTSN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSymbol
        '
        Me.lblSymbol.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSymbol.Location = New System.Drawing.Point(3, 3)
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Size = New System.Drawing.Size(45, 18)
        Me.lblSymbol.TabIndex = 0
        Me.lblSymbol.Text = "Symbol:"
        Me.lblSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtgAssignedSpecies
        '
        Me.dtgAssignedSpecies.AllowUserToAddRows = False
        Me.dtgAssignedSpecies.AllowUserToDeleteRows = False
        Me.dtgAssignedSpecies.AllowUserToOrderColumns = True
        Me.dtgAssignedSpecies.AllowUserToResizeRows = False
        Me.dtgAssignedSpecies.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dtgAssignedSpecies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAssignedSpecies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgAssignedSpecies.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgAssignedSpecies.Location = New System.Drawing.Point(0, 23)
        Me.dtgAssignedSpecies.MultiSelect = False
        Me.dtgAssignedSpecies.Name = "dtgAssignedSpecies"
        Me.dtgAssignedSpecies.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgAssignedSpecies.Size = New System.Drawing.Size(270, 412)
        Me.dtgAssignedSpecies.TabIndex = 0
        '
        'pnlTSN
        '
        Me.pnlTSN.Controls.Add(Me.txtTSN)
        Me.pnlTSN.Controls.Add(Me.lblTSN)
        Me.pnlTSN.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTSN.Location = New System.Drawing.Point(0, 0)
        Me.pnlTSN.Name = "pnlTSN"
        Me.pnlTSN.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlTSN.Size = New System.Drawing.Size(153, 24)
        Me.pnlTSN.TabIndex = 1
        '
        'txtTSN
        '
        Me.txtTSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTSN.Enabled = False
        Me.txtTSN.Location = New System.Drawing.Point(48, 3)
        Me.txtTSN.Name = "txtTSN"
        Me.txtTSN.Size = New System.Drawing.Size(88, 20)
        Me.txtTSN.TabIndex = 0
        '
        'pnlSymbol
        '
        Me.pnlSymbol.Controls.Add(Me.txtFilterSymbol)
        Me.pnlSymbol.Controls.Add(Me.lblSymbol)
        Me.pnlSymbol.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSymbol.Location = New System.Drawing.Point(0, 24)
        Me.pnlSymbol.Name = "pnlSymbol"
        Me.pnlSymbol.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlSymbol.Size = New System.Drawing.Size(153, 24)
        Me.pnlSymbol.TabIndex = 0
        '
        'spltSpecies
        '
        Me.spltSpecies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltSpecies.Location = New System.Drawing.Point(0, 19)
        Me.spltSpecies.Name = "spltSpecies"
        '
        'spltSpecies.Panel1
        '
        Me.spltSpecies.Panel1.AutoScroll = True
        Me.spltSpecies.Panel1.AutoScrollMinSize = New System.Drawing.Size(100, 0)
        Me.spltSpecies.Panel1.Controls.Add(Me.dtgAvailableSpecies)
        Me.spltSpecies.Panel1.Controls.Add(Me.lblAvailableSpecies)
        Me.spltSpecies.Panel1.Controls.Add(Me.tlpButtons)
        '
        'spltSpecies.Panel2
        '
        Me.spltSpecies.Panel2.AutoScroll = True
        Me.spltSpecies.Panel2.AutoScrollMinSize = New System.Drawing.Size(100, 0)
        Me.spltSpecies.Panel2.Controls.Add(Me.dtgAssignedSpecies)
        Me.spltSpecies.Panel2.Controls.Add(Me.lblAssignedSpecies)
        Me.spltSpecies.Size = New System.Drawing.Size(581, 435)
        Me.spltSpecies.SplitterDistance = 307
        Me.spltSpecies.TabIndex = 5
        '
        'dtgAvailableSpecies
        '
        Me.dtgAvailableSpecies.AllowUserToAddRows = False
        Me.dtgAvailableSpecies.AllowUserToDeleteRows = False
        Me.dtgAvailableSpecies.AllowUserToOrderColumns = True
        Me.dtgAvailableSpecies.AllowUserToResizeRows = False
        Me.dtgAvailableSpecies.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dtgAvailableSpecies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAvailableSpecies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgAvailableSpecies.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgAvailableSpecies.Location = New System.Drawing.Point(0, 23)
        Me.dtgAvailableSpecies.MultiSelect = False
        Me.dtgAvailableSpecies.Name = "dtgAvailableSpecies"
        Me.dtgAvailableSpecies.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgAvailableSpecies.Size = New System.Drawing.Size(257, 412)
        Me.dtgAvailableSpecies.TabIndex = 0
        '
        'lblAvailableSpecies
        '
        Me.lblAvailableSpecies.BackColor = System.Drawing.SystemColors.Window
        Me.lblAvailableSpecies.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAvailableSpecies.Location = New System.Drawing.Point(0, 0)
        Me.lblAvailableSpecies.Name = "lblAvailableSpecies"
        Me.lblAvailableSpecies.Size = New System.Drawing.Size(257, 23)
        Me.lblAvailableSpecies.TabIndex = 2
        Me.lblAvailableSpecies.Text = "Available Species"
        Me.lblAvailableSpecies.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpButtons
        '
        Me.tlpButtons.ColumnCount = 1
        Me.tlpButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpButtons.Controls.Add(Me.btnRemoveSelectedSpecies, 0, 1)
        Me.tlpButtons.Controls.Add(Me.btnAssignSelectedSpecies, 0, 0)
        Me.tlpButtons.Dock = System.Windows.Forms.DockStyle.Right
        Me.tlpButtons.Location = New System.Drawing.Point(257, 0)
        Me.tlpButtons.Name = "tlpButtons"
        Me.tlpButtons.RowCount = 2
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 49.30556!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.69444!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpButtons.Size = New System.Drawing.Size(50, 435)
        Me.tlpButtons.TabIndex = 2
        '
        'btnRemoveSelectedSpecies
        '
        Me.btnRemoveSelectedSpecies.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnRemoveSelectedSpecies.Location = New System.Drawing.Point(3, 217)
        Me.btnRemoveSelectedSpecies.Name = "btnRemoveSelectedSpecies"
        Me.btnRemoveSelectedSpecies.Size = New System.Drawing.Size(44, 45)
        Me.btnRemoveSelectedSpecies.TabIndex = 1
        Me.btnRemoveSelectedSpecies.Text = "<"
        Me.btnRemoveSelectedSpecies.UseVisualStyleBackColor = True
        '
        'btnAssignSelectedSpecies
        '
        Me.btnAssignSelectedSpecies.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnAssignSelectedSpecies.Location = New System.Drawing.Point(3, 166)
        Me.btnAssignSelectedSpecies.Name = "btnAssignSelectedSpecies"
        Me.btnAssignSelectedSpecies.Size = New System.Drawing.Size(44, 45)
        Me.btnAssignSelectedSpecies.TabIndex = 0
        Me.btnAssignSelectedSpecies.Text = ">"
        Me.btnAssignSelectedSpecies.UseVisualStyleBackColor = True
        '
        'lblAssignedSpecies
        '
        Me.lblAssignedSpecies.BackColor = System.Drawing.SystemColors.Window
        Me.lblAssignedSpecies.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAssignedSpecies.Location = New System.Drawing.Point(0, 0)
        Me.lblAssignedSpecies.Name = "lblAssignedSpecies"
        Me.lblAssignedSpecies.Size = New System.Drawing.Size(270, 23)
        Me.lblAssignedSpecies.TabIndex = 3
        Me.lblAssignedSpecies.Text = "Assigned Species"
        Me.lblAssignedSpecies.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCommonName
        '
        Me.txtCommonName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCommonName.Location = New System.Drawing.Point(88, 3)
        Me.txtCommonName.Name = "txtCommonName"
        Me.txtCommonName.Size = New System.Drawing.Size(255, 20)
        Me.txtCommonName.TabIndex = 0
        '
        'hdcFilter
        '
        Me.hdcFilter.Controls.Add(Me.pnlCommonAndScientificNames)
        Me.hdcFilter.Controls.Add(Me.pnlTSNandSymbol)
        Me.hdcFilter.Controls.Add(Me.chkApplyFilter)
        Me.hdcFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdcFilter.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcFilter.HeaderStyle = TD.Eyefinder.HeaderStyle.Secondary
        Me.hdcFilter.Location = New System.Drawing.Point(0, 0)
        Me.hdcFilter.Name = "hdcFilter"
        Me.hdcFilter.Size = New System.Drawing.Size(581, 70)
        Me.hdcFilter.TabIndex = 0
        Me.hdcFilter.Text = "Filter Available  |  (use '%' as a wildcard)"
        '
        'pnlCommonAndScientificNames
        '
        Me.pnlCommonAndScientificNames.Controls.Add(Me.pnlFilterScientificName)
        Me.pnlCommonAndScientificNames.Controls.Add(Me.pnlCommonName)
        Me.pnlCommonAndScientificNames.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCommonAndScientificNames.Location = New System.Drawing.Point(153, 19)
        Me.pnlCommonAndScientificNames.Name = "pnlCommonAndScientificNames"
        Me.pnlCommonAndScientificNames.Size = New System.Drawing.Size(360, 51)
        Me.pnlCommonAndScientificNames.TabIndex = 5
        '
        'pnlFilterScientificName
        '
        Me.pnlFilterScientificName.Controls.Add(Me.txtScientificName)
        Me.pnlFilterScientificName.Controls.Add(Me.lblScientificName)
        Me.pnlFilterScientificName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFilterScientificName.Location = New System.Drawing.Point(0, 24)
        Me.pnlFilterScientificName.Name = "pnlFilterScientificName"
        Me.pnlFilterScientificName.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlFilterScientificName.Size = New System.Drawing.Size(360, 24)
        Me.pnlFilterScientificName.TabIndex = 2
        '
        'txtScientificName
        '
        Me.txtScientificName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtScientificName.Enabled = False
        Me.txtScientificName.Location = New System.Drawing.Point(88, 3)
        Me.txtScientificName.Name = "txtScientificName"
        Me.txtScientificName.Size = New System.Drawing.Size(255, 20)
        Me.txtScientificName.TabIndex = 0
        '
        'lblScientificName
        '
        Me.lblScientificName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblScientificName.Location = New System.Drawing.Point(3, 3)
        Me.lblScientificName.Name = "lblScientificName"
        Me.lblScientificName.Size = New System.Drawing.Size(85, 18)
        Me.lblScientificName.TabIndex = 0
        Me.lblScientificName.Text = "Scientific Name:"
        Me.lblScientificName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlCommonName
        '
        Me.pnlCommonName.Controls.Add(Me.txtCommonName)
        Me.pnlCommonName.Controls.Add(Me.lblCommonName)
        Me.pnlCommonName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCommonName.Location = New System.Drawing.Point(0, 0)
        Me.pnlCommonName.Name = "pnlCommonName"
        Me.pnlCommonName.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlCommonName.Size = New System.Drawing.Size(360, 24)
        Me.pnlCommonName.TabIndex = 3
        '
        'lblCommonName
        '
        Me.lblCommonName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCommonName.Location = New System.Drawing.Point(3, 3)
        Me.lblCommonName.Name = "lblCommonName"
        Me.lblCommonName.Size = New System.Drawing.Size(85, 18)
        Me.lblCommonName.TabIndex = 0
        Me.lblCommonName.Text = "Common Name:"
        Me.lblCommonName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlTSNandSymbol
        '
        Me.pnlTSNandSymbol.Controls.Add(Me.pnlSymbol)
        Me.pnlTSNandSymbol.Controls.Add(Me.pnlTSN)
        Me.pnlTSNandSymbol.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTSNandSymbol.Location = New System.Drawing.Point(0, 19)
        Me.pnlTSNandSymbol.Name = "pnlTSNandSymbol"
        Me.pnlTSNandSymbol.Size = New System.Drawing.Size(153, 51)
        Me.pnlTSNandSymbol.TabIndex = 4
        '
        'chkApplyFilter
        '
        Me.chkApplyFilter.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkApplyFilter.AutoSize = True
        Me.chkApplyFilter.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkApplyFilter.Location = New System.Drawing.Point(513, 19)
        Me.chkApplyFilter.Name = "chkApplyFilter"
        Me.chkApplyFilter.Size = New System.Drawing.Size(68, 51)
        Me.chkApplyFilter.TabIndex = 7
        Me.chkApplyFilter.Text = "Apply Filter"
        Me.chkApplyFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkApplyFilter.UseVisualStyleBackColor = True
        '
        'hdcAssignments
        '
        Me.hdcAssignments.Controls.Add(Me.spltSpecies)
        Me.hdcAssignments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcAssignments.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcAssignments.HeaderStyle = TD.Eyefinder.HeaderStyle.Secondary
        Me.hdcAssignments.Location = New System.Drawing.Point(0, 70)
        Me.hdcAssignments.Name = "hdcAssignments"
        Me.hdcAssignments.Size = New System.Drawing.Size(581, 454)
        Me.hdcAssignments.TabIndex = 6
        Me.hdcAssignments.Text = "Species Assignments"
        '
        'SpeciesPickList_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.hdcAssignments)
        Me.Controls.Add(Me.hdcFilter)
        Me.Name = "SpeciesPickList_Builder"
        Me.Size = New System.Drawing.Size(581, 524)
        CType(Me.dtgAssignedSpecies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTSN.ResumeLayout(False)
        Me.pnlTSN.PerformLayout()
        Me.pnlSymbol.ResumeLayout(False)
        Me.pnlSymbol.PerformLayout()
        Me.spltSpecies.Panel1.ResumeLayout(False)
        Me.spltSpecies.Panel2.ResumeLayout(False)
        Me.spltSpecies.ResumeLayout(False)
        CType(Me.dtgAvailableSpecies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpButtons.ResumeLayout(False)
        Me.hdcFilter.ResumeLayout(False)
        Me.hdcFilter.PerformLayout()
        Me.pnlCommonAndScientificNames.ResumeLayout(False)
        Me.pnlFilterScientificName.ResumeLayout(False)
        Me.pnlFilterScientificName.PerformLayout()
        Me.pnlCommonName.ResumeLayout(False)
        Me.pnlCommonName.PerformLayout()
        Me.pnlTSNandSymbol.ResumeLayout(False)
        Me.hdcAssignments.ResumeLayout(False)
        CType(Me.AvailableLocalSpeciesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeciesPickListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AssignedLocalSpeciesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtFilterSymbol As System.Windows.Forms.TextBox
    Friend WithEvents lblTSN As System.Windows.Forms.Label
    Friend WithEvents lblSymbol As System.Windows.Forms.Label
    Friend WithEvents dtgAssignedSpecies As System.Windows.Forms.DataGridView
    Friend WithEvents pnlTSN As System.Windows.Forms.Panel
    Friend WithEvents txtTSN As System.Windows.Forms.TextBox
    Friend WithEvents pnlSymbol As System.Windows.Forms.Panel
    Friend WithEvents spltSpecies As System.Windows.Forms.SplitContainer
    Friend WithEvents dtgAvailableSpecies As System.Windows.Forms.DataGridView
    Friend WithEvents lblAvailableSpecies As System.Windows.Forms.Label
    Friend WithEvents tlpButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnRemoveSelectedSpecies As System.Windows.Forms.Button
    Friend WithEvents btnAssignSelectedSpecies As System.Windows.Forms.Button
    Friend WithEvents lblAssignedSpecies As System.Windows.Forms.Label
    Friend WithEvents txtCommonName As System.Windows.Forms.TextBox
    Friend WithEvents hdcFilter As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlFilterScientificName As System.Windows.Forms.Panel
    Friend WithEvents txtScientificName As System.Windows.Forms.TextBox
    Friend WithEvents lblScientificName As System.Windows.Forms.Label
    Friend WithEvents pnlCommonName As System.Windows.Forms.Panel
    Friend WithEvents lblCommonName As System.Windows.Forms.Label
    Friend WithEvents pnlCommonAndScientificNames As System.Windows.Forms.Panel
    Friend WithEvents pnlTSNandSymbol As System.Windows.Forms.Panel
    Friend WithEvents chkApplyFilter As System.Windows.Forms.CheckBox
    Friend WithEvents hdcAssignments As TD.Eyefinder.HeaderControl
    Friend WithEvents AvailableLocalSpeciesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SpeciesPickListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents AssignedLocalSpeciesBindingSource As System.Windows.Forms.BindingSource

End Class
End Namespace
