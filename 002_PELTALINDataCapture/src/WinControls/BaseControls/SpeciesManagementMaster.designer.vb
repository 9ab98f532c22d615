Namespace WinControls.BaseControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpeciesManagementMaster
    Inherits ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseMasterPane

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
        Me.mndPickLists = New TD.SandBar.DropDownMenuItem
        Me.mnbNewPickList = New TD.SandBar.MenuButtonItem
        Me.mnbDuplicatePickList = New TD.SandBar.MenuButtonItem
        Me.mnbEditList = New TD.SandBar.MenuButtonItem
        Me.mnbDelete = New TD.SandBar.MenuButtonItem
        Me.mnbPicklistReport = New TD.SandBar.MenuButtonItem
        Me.mnbPicklistReportCSV = New TD.SandBar.MenuButtonItem
        Me.rdoEditLocalSpecies = New System.Windows.Forms.RadioButton
        Me.rdoEditPicklists = New System.Windows.Forms.RadioButton
        Me.trvSpeciesLists = New ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
        Me.SaveFileDialogSppReportCSV = New System.Windows.Forms.SaveFileDialog
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbrMaster
        '
        Me.tbrMaster.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mndPickLists})
        Me.tbrMaster.Size = New System.Drawing.Size(190, 21)
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.trvSpeciesLists)
        Me.pnlBase.Controls.Add(Me.rdoEditPicklists)
        Me.pnlBase.Controls.Add(Me.rdoEditLocalSpecies)
        Me.pnlBase.Location = New System.Drawing.Point(0, 21)
        Me.pnlBase.Size = New System.Drawing.Size(190, 305)
        '
        'mndPickLists
        '
        Me.mndPickLists.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbNewPickList, Me.mnbDuplicatePickList, Me.mnbEditList, Me.mnbDelete, Me.mnbPicklistReport, Me.mnbPicklistReportCSV})
        Me.mndPickLists.Text = "Picklists"
        '
        'mnbNewPickList
        '
        Me.mnbNewPickList.Text = "New"
        '
        'mnbDuplicatePickList
        '
        Me.mnbDuplicatePickList.Text = "Duplicate"
        '
        'mnbEditList
        '
        Me.mnbEditList.Text = "Edit"
        '
        'mnbDelete
        '
        Me.mnbDelete.Text = "Delete"
        '
        'mnbPicklistReport
        '
        Me.mnbPicklistReport.BeginGroup = True
        Me.mnbPicklistReport.Text = "Picklist Report"
        '
        'mnbPicklistReportCSV
        '
        Me.mnbPicklistReportCSV.BeginGroup = True
        Me.mnbPicklistReportCSV.Text = "Picklist Report (CSV)"
        '
        'rdoEditLocalSpecies
        '
        Me.rdoEditLocalSpecies.AutoSize = True
        Me.rdoEditLocalSpecies.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdoEditLocalSpecies.Location = New System.Drawing.Point(0, 0)
        Me.rdoEditLocalSpecies.Name = "rdoEditLocalSpecies"
        Me.rdoEditLocalSpecies.Size = New System.Drawing.Size(190, 17)
        Me.rdoEditLocalSpecies.TabIndex = 1
        Me.rdoEditLocalSpecies.Text = "Edit Local Species"
        Me.rdoEditLocalSpecies.UseVisualStyleBackColor = True
        '
        'rdoEditPicklists
        '
        Me.rdoEditPicklists.AutoSize = True
        Me.rdoEditPicklists.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdoEditPicklists.Location = New System.Drawing.Point(0, 17)
        Me.rdoEditPicklists.Name = "rdoEditPicklists"
        Me.rdoEditPicklists.Size = New System.Drawing.Size(190, 17)
        Me.rdoEditPicklists.TabIndex = 2
        Me.rdoEditPicklists.Text = "Edit Picklists"
        Me.rdoEditPicklists.UseVisualStyleBackColor = True
        '
        'trvSpeciesLists
        '
        Me.trvSpeciesLists.DataSource = CType(Nothing, Object)
        Me.trvSpeciesLists.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvSpeciesLists.HideSelection = False
        Me.trvSpeciesLists.Location = New System.Drawing.Point(0, 34)
        Me.trvSpeciesLists.Name = "trvSpeciesLists"
        Me.trvSpeciesLists.SelectedDataRowNode = Nothing
        Me.trvSpeciesLists.ShowLines = False
        Me.trvSpeciesLists.ShowPlusMinus = False
        Me.trvSpeciesLists.ShowRootLines = False
        Me.trvSpeciesLists.Size = New System.Drawing.Size(190, 271)
        Me.trvSpeciesLists.TabIndex = 3
        '
        'SpeciesManagementMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "SpeciesManagementMaster"
        Me.Size = New System.Drawing.Size(190, 326)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mndPickLists As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbNewPickList As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbDuplicatePickList As TD.SandBar.MenuButtonItem
    Friend WithEvents rdoEditLocalSpecies As System.Windows.Forms.RadioButton
    Friend WithEvents mnbEditList As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbDelete As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbPicklistReport As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbPicklistReportCSV As TD.SandBar.MenuButtonItem
    Friend WithEvents rdoEditPicklists As System.Windows.Forms.RadioButton
    Friend WithEvents trvSpeciesLists As ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
    Friend WithEvents SaveFileDialogSppReportCSV As SaveFileDialog
End Class
End Namespace
