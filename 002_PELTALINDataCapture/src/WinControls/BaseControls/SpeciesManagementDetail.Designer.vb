Namespace WinControls.BaseControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpeciesManagementDetail
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseDetailPane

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
        Me.mndSpecies = New TD.SandBar.DropDownMenuItem()
        Me.mnbAddFromMaster = New TD.SandBar.MenuButtonItem()
        Me.mnbAddAuxSpecies = New TD.SandBar.MenuButtonItem()
        Me.mnbAddUnknowns = New TD.SandBar.MenuButtonItem()
        Me.mnbIdentifyUnknown = New TD.SandBar.MenuButtonItem()
        Me.mnbReplaceSpeciesInMethodData = New TD.SandBar.MenuButtonItem()
        Me.mnbImport = New TD.SandBar.MenuButtonItem()
        Me.mnbExport = New TD.SandBar.MenuButtonItem()
        Me.mnbLocalSpeciesReport = New TD.SandBar.MenuButtonItem()
        Me.mnbLocalSpeciesCSV = New TD.SandBar.MenuButtonItem()
        Me.SaveFileDialogSppReportCSV = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'tbrDetail
        '
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mndSpecies})
        Me.tbrDetail.Size = New System.Drawing.Size(507, 21)
        '
        'pnlBase
        '
        Me.pnlBase.Size = New System.Drawing.Size(507, 510)
        '
        'mndSpecies
        '
        Me.mndSpecies.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbAddFromMaster, Me.mnbAddAuxSpecies, Me.mnbAddUnknowns, Me.mnbIdentifyUnknown, Me.mnbReplaceSpeciesInMethodData, Me.mnbLocalSpeciesReport, Me.mnbLocalSpeciesCSV, Me.mnbImport, Me.mnbExport})
        Me.mndSpecies.Text = "Species"
        '
        'mnbAddFromMaster
        '
        Me.mnbAddFromMaster.Text = "Add from Master list"
        '
        'mnbAddAuxSpecies
        '
        Me.mnbAddAuxSpecies.Text = "Add User Species"
        '
        'mnbAddUnknowns
        '
        Me.mnbAddUnknowns.Text = "Add Unknowns"
        '
        'mnbIdentifyUnknown
        '
        Me.mnbIdentifyUnknown.BeginGroup = True
        Me.mnbIdentifyUnknown.Text = "Identify Unknown"
        '
        'mnbReplaceSpeciesInMethodData
        '
        Me.mnbReplaceSpeciesInMethodData.Text = "Replace Species in Method Data"
        '
        'mnbImport
        '
        Me.mnbImport.BeginGroup = True
        Me.mnbImport.Text = "Import (XML)"
        '
        'mnbExport
        '
        Me.mnbExport.Text = "Export (XML)"
        '
        'mnbLocalSpeciesReport
        '
        Me.mnbLocalSpeciesReport.Text = "Local Species Report"
        '
        'mnbLocalSpeciesCSV
        '
        Me.mnbLocalSpeciesCSV.Text = "Local Species Report (CSV)"
        '
        'SpeciesManagementDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "SpeciesManagementDetail"
        Me.Size = New System.Drawing.Size(507, 531)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mndSpecies As TD.SandBar.DropDownMenuItem
    Friend WithEvents mnbAddFromMaster As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbReplaceSpeciesInMethodData As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbImport As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbExport As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbAddUnknowns As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbIdentifyUnknown As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbAddAuxSpecies As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbLocalSpeciesReport As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbLocalSpeciesCSV As TD.SandBar.MenuButtonItem
    Friend WithEvents SaveFileDialogSppReportCSV As System.Windows.Forms.SaveFileDialog

End Class
End Namespace
