Namespace WinControls.Species
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LocalSpecies_Creator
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
        Me.components = New System.ComponentModel.Container
        Me.StatusBar = New TD.SandBar.StatusBar
        Me.pnlCommands = New System.Windows.Forms.Panel
        Me.btnSave = New System.Windows.Forms.Button
        Me.hdcFilter = New TD.Eyefinder.HeaderControl
        Me.pnlTSN = New System.Windows.Forms.Panel
        Me.txtTSN = New System.Windows.Forms.TextBox
        Me.lblTSN = New System.Windows.Forms.Label
        Me.pnlSymbol = New System.Windows.Forms.Panel
        Me.txtSymbol = New System.Windows.Forms.TextBox
        Me.lblSymbol = New System.Windows.Forms.Label
        Me.pnlCommonName = New System.Windows.Forms.Panel
        Me.txtCommonName = New System.Windows.Forms.TextBox
        Me.lblCommonName = New System.Windows.Forms.Label
        Me.pnlFilterScientificName = New System.Windows.Forms.Panel
        Me.txtScientificName = New System.Windows.Forms.TextBox
        Me.lblScientificName = New System.Windows.Forms.Label
        Me.chkApplyFilter = New System.Windows.Forms.CheckBox
        Me.hdcMasterSpecies = New TD.Eyefinder.HeaderControl
        Me.dtgMasterSpecies = New System.Windows.Forms.DataGridView
        Me.MasterSpeciesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlCommands.SuspendLayout()
        Me.hdcFilter.SuspendLayout()
        Me.pnlTSN.SuspendLayout()
        Me.pnlSymbol.SuspendLayout()
        Me.pnlCommonName.SuspendLayout()
        Me.pnlFilterScientificName.SuspendLayout()
        Me.hdcMasterSpecies.SuspendLayout()
        CType(Me.dtgMasterSpecies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MasterSpeciesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar.Guid = New System.Guid("dac64bad-8477-4a03-a128-e9275a88b906")
        Me.StatusBar.Location = New System.Drawing.Point(0, 427)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.OwnerForm = Me
        Me.StatusBar.Size = New System.Drawing.Size(609, 18)
        Me.StatusBar.TabIndex = 63
        Me.StatusBar.Text = "StatusBar1"
        '
        'pnlCommands
        '
        Me.pnlCommands.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCommands.Controls.Add(Me.btnSave)
        Me.pnlCommands.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCommands.Location = New System.Drawing.Point(493, 0)
        Me.pnlCommands.Name = "pnlCommands"
        Me.pnlCommands.Size = New System.Drawing.Size(116, 427)
        Me.pnlCommands.TabIndex = 3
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
        Me.btnSave.Text = "Add"
        '
        'hdcFilter
        '
        Me.hdcFilter.Controls.Add(Me.pnlTSN)
        Me.hdcFilter.Controls.Add(Me.pnlSymbol)
        Me.hdcFilter.Controls.Add(Me.pnlCommonName)
        Me.hdcFilter.Controls.Add(Me.pnlFilterScientificName)
        Me.hdcFilter.Controls.Add(Me.chkApplyFilter)
        Me.hdcFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdcFilter.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcFilter.HeaderStyle = TD.Eyefinder.HeaderStyle.Style3
        Me.hdcFilter.Location = New System.Drawing.Point(0, 0)
        Me.hdcFilter.Name = "hdcFilter"
        Me.hdcFilter.Size = New System.Drawing.Size(493, 117)
        Me.hdcFilter.TabIndex = 1
        Me.hdcFilter.Text = "Filters  |  (use '%' as a wildcard)"
        '
        'pnlTSN
        '
        Me.pnlTSN.Controls.Add(Me.txtTSN)
        Me.pnlTSN.Controls.Add(Me.lblTSN)
        Me.pnlTSN.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTSN.Location = New System.Drawing.Point(0, 91)
        Me.pnlTSN.Name = "pnlTSN"
        Me.pnlTSN.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlTSN.Size = New System.Drawing.Size(425, 24)
        Me.pnlTSN.TabIndex = 3
        '
        'txtTSN
        '
        Me.txtTSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTSN.Location = New System.Drawing.Point(88, 3)
        Me.txtTSN.Name = "txtTSN"
        Me.txtTSN.Size = New System.Drawing.Size(320, 20)
        Me.txtTSN.TabIndex = 1
        '
        'lblTSN
        '
        Me.lblTSN.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTSN.Location = New System.Drawing.Point(3, 3)
        Me.lblTSN.Name = "lblTSN"
        Me.lblTSN.Size = New System.Drawing.Size(85, 18)
        Me.lblTSN.TabIndex = 0
        Me.lblTSN.Text = "TSN:"
        Me.lblTSN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlSymbol
        '
        Me.pnlSymbol.Controls.Add(Me.txtSymbol)
        Me.pnlSymbol.Controls.Add(Me.lblSymbol)
        Me.pnlSymbol.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSymbol.Location = New System.Drawing.Point(0, 67)
        Me.pnlSymbol.Name = "pnlSymbol"
        Me.pnlSymbol.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlSymbol.Size = New System.Drawing.Size(425, 24)
        Me.pnlSymbol.TabIndex = 2
        '
        'txtSymbol
        '
        Me.txtSymbol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSymbol.Location = New System.Drawing.Point(88, 3)
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(320, 20)
        Me.txtSymbol.TabIndex = 1
        '
        'lblSymbol
        '
        Me.lblSymbol.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSymbol.Location = New System.Drawing.Point(3, 3)
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Size = New System.Drawing.Size(85, 18)
        Me.lblSymbol.TabIndex = 0
        Me.lblSymbol.Text = "Symbol:"
        Me.lblSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlCommonName
        '
        Me.pnlCommonName.Controls.Add(Me.txtCommonName)
        Me.pnlCommonName.Controls.Add(Me.lblCommonName)
        Me.pnlCommonName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCommonName.Location = New System.Drawing.Point(0, 43)
        Me.pnlCommonName.Name = "pnlCommonName"
        Me.pnlCommonName.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlCommonName.Size = New System.Drawing.Size(425, 24)
        Me.pnlCommonName.TabIndex = 1
        '
        'txtCommonName
        '
        Me.txtCommonName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCommonName.Location = New System.Drawing.Point(88, 3)
        Me.txtCommonName.Name = "txtCommonName"
        Me.txtCommonName.Size = New System.Drawing.Size(320, 20)
        Me.txtCommonName.TabIndex = 1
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
        'pnlFilterScientificName
        '
        Me.pnlFilterScientificName.Controls.Add(Me.txtScientificName)
        Me.pnlFilterScientificName.Controls.Add(Me.lblScientificName)
        Me.pnlFilterScientificName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFilterScientificName.Location = New System.Drawing.Point(0, 19)
        Me.pnlFilterScientificName.Name = "pnlFilterScientificName"
        Me.pnlFilterScientificName.Padding = New System.Windows.Forms.Padding(3, 3, 17, 3)
        Me.pnlFilterScientificName.Size = New System.Drawing.Size(425, 24)
        Me.pnlFilterScientificName.TabIndex = 0
        '
        'txtScientificName
        '
        Me.txtScientificName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtScientificName.Location = New System.Drawing.Point(88, 3)
        Me.txtScientificName.Name = "txtScientificName"
        Me.txtScientificName.Size = New System.Drawing.Size(320, 20)
        Me.txtScientificName.TabIndex = 1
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
        'chkApplyFilter
        '
        Me.chkApplyFilter.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkApplyFilter.AutoSize = True
        Me.chkApplyFilter.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkApplyFilter.Location = New System.Drawing.Point(425, 19)
        Me.chkApplyFilter.Name = "chkApplyFilter"
        Me.chkApplyFilter.Size = New System.Drawing.Size(68, 98)
        Me.chkApplyFilter.TabIndex = 4
        Me.chkApplyFilter.TabStop = False
        Me.chkApplyFilter.Text = "Apply Filter"
        Me.chkApplyFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkApplyFilter.UseVisualStyleBackColor = True
        '
        'hdcMasterSpecies
        '
        Me.hdcMasterSpecies.Controls.Add(Me.dtgMasterSpecies)
        Me.hdcMasterSpecies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcMasterSpecies.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcMasterSpecies.HeaderStyle = TD.Eyefinder.HeaderStyle.Style3
        Me.hdcMasterSpecies.Location = New System.Drawing.Point(0, 117)
        Me.hdcMasterSpecies.Name = "hdcMasterSpecies"
        Me.hdcMasterSpecies.Size = New System.Drawing.Size(493, 310)
        Me.hdcMasterSpecies.TabIndex = 2
        Me.hdcMasterSpecies.Text = "Available Master Species"
        '
        'dtgMasterSpecies
        '
        Me.dtgMasterSpecies.AllowUserToAddRows = False
        Me.dtgMasterSpecies.AllowUserToDeleteRows = False
        Me.dtgMasterSpecies.AllowUserToOrderColumns = True
        Me.dtgMasterSpecies.AllowUserToResizeRows = False
        Me.dtgMasterSpecies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgMasterSpecies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgMasterSpecies.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgMasterSpecies.Location = New System.Drawing.Point(0, 19)
        Me.dtgMasterSpecies.Name = "dtgMasterSpecies"
        Me.dtgMasterSpecies.RowHeadersVisible = False
        Me.dtgMasterSpecies.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgMasterSpecies.Size = New System.Drawing.Size(493, 291)
        Me.dtgMasterSpecies.TabIndex = 0
        Me.dtgMasterSpecies.TabStop = False
        '
        'MasterSpeciesBindingSource
        '
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'LocalSpecies_Creator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(609, 445)
        Me.Controls.Add(Me.hdcMasterSpecies)
        Me.Controls.Add(Me.hdcFilter)
        Me.Controls.Add(Me.pnlCommands)
        Me.Controls.Add(Me.StatusBar)
        Me.Name = "LocalSpecies_Creator"
        Me.Text = " | Local Species Creator"
        Me.pnlCommands.ResumeLayout(False)
        Me.hdcFilter.ResumeLayout(False)
        Me.hdcFilter.PerformLayout()
        Me.pnlTSN.ResumeLayout(False)
        Me.pnlTSN.PerformLayout()
        Me.pnlSymbol.ResumeLayout(False)
        Me.pnlSymbol.PerformLayout()
        Me.pnlCommonName.ResumeLayout(False)
        Me.pnlCommonName.PerformLayout()
        Me.pnlFilterScientificName.ResumeLayout(False)
        Me.pnlFilterScientificName.PerformLayout()
        Me.hdcMasterSpecies.ResumeLayout(False)
        CType(Me.dtgMasterSpecies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MasterSpeciesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MasterSpeciesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents hdcMasterSpecies As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcFilter As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlTSN As System.Windows.Forms.Panel
    Friend WithEvents txtTSN As System.Windows.Forms.TextBox
    Friend WithEvents lblTSN As System.Windows.Forms.Label
    Friend WithEvents pnlSymbol As System.Windows.Forms.Panel
    Friend WithEvents txtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents lblSymbol As System.Windows.Forms.Label
    Friend WithEvents pnlFilterScientificName As System.Windows.Forms.Panel
    Friend WithEvents txtScientificName As System.Windows.Forms.TextBox
    Friend WithEvents lblScientificName As System.Windows.Forms.Label
    Friend WithEvents pnlCommonName As System.Windows.Forms.Panel
    Friend WithEvents txtCommonName As System.Windows.Forms.TextBox
    Friend WithEvents lblCommonName As System.Windows.Forms.Label
    Private WithEvents pnlCommands As System.Windows.Forms.Panel
    Private WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents dtgMasterSpecies As System.Windows.Forms.DataGridView
    Friend WithEvents chkApplyFilter As System.Windows.Forms.CheckBox
    Private WithEvents StatusBar As TD.SandBar.StatusBar
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
End Namespace
