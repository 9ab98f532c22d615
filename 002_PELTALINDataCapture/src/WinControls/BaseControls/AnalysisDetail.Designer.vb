Namespace WinControls.BaseControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalysisDetail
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
        Me.mnbReportsView = New TD.SandBar.DropDownMenuItem()
        Me.mndReportsReport = New TD.SandBar.MenuButtonItem()
        Me.mndCSV = New TD.SandBar.MenuButtonItem()
        Me.mnbAnalysisView = New TD.SandBar.DropDownMenuItem()
        Me.mndAnalysisReport = New TD.SandBar.MenuButtonItem()
        Me.mndAnalysisGraph = New TD.SandBar.MenuButtonItem()
        Me.mndAnalysisReportandGraph = New TD.SandBar.MenuButtonItem()
        Me.mndAnalysisCSV = New TD.SandBar.MenuButtonItem()
        Me.mnbProjFile = New TD.SandBar.DropDownMenuItem()
        Me.mndProjImport = New TD.SandBar.MenuButtonItem()
        Me.mndProjExport = New TD.SandBar.MenuButtonItem()
        Me.SuspendLayout()
        '
        'tbrDetail
        '
        Me.tbrDetail.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbReportsView, Me.mnbAnalysisView, Me.mnbProjFile})
        '
        'pnlBase
        '
        Me.pnlBase.Size = New System.Drawing.Size(481, 751)
        '
        'mnbReportsView
        '
        Me.mnbReportsView.BeginGroup = True
        Me.mnbReportsView.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mndReportsReport, Me.mndCSV})
        Me.mnbReportsView.Text = "Report"
        '
        'mndReportsReport
        '
        Me.mndReportsReport.Text = "View Report"
        '
        'mndCSV
        '
        Me.mndCSV.Text = "Save as CSV"
        '
        'mnbAnalysisView
        '
        Me.mnbAnalysisView.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mndAnalysisReport, Me.mndAnalysisGraph, Me.mndAnalysisReportandGraph, Me.mndAnalysisCSV})
        Me.mnbAnalysisView.Text = "Analysis"
        '
        'mndAnalysisReport
        '
        Me.mndAnalysisReport.BeginGroup = True
        Me.mndAnalysisReport.Text = "View Report"
        '
        'mndAnalysisGraph
        '
        Me.mndAnalysisGraph.Text = "View Graph"
        '
        'mndAnalysisReportandGraph
        '
        Me.mndAnalysisReportandGraph.Text = "View Report and Graph"
        '
        'mndAnalysisCSV
        '
        Me.mndAnalysisCSV.Text = "Export to CSV file"
        '
        'mnbProjFile
        '
        Me.mnbProjFile.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mndProjImport, Me.mndProjExport})
        Me.mnbProjFile.Text = "Project File"
        '
        'mndProjImport
        '
        Me.mndProjImport.Text = "Import"
        '
        'mndProjExport
        '
        Me.mndProjExport.Text = "Export"
        '
        'AnalysisDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "AnalysisDetail"
        Me.ShowCancelMenuButton = False
        Me.ShowDeleteMenuButton = False
        Me.ShowSaveMenuButton = False
        Me.Size = New System.Drawing.Size(481, 772)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnbReportsView As TD.SandBar.DropDownMenuItem
    Friend WithEvents mndReportsReport As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbAnalysisView As TD.SandBar.DropDownMenuItem
    Friend WithEvents mndAnalysisReport As TD.SandBar.MenuButtonItem
    Friend WithEvents mndAnalysisGraph As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbProjFile As TD.SandBar.DropDownMenuItem
    Friend WithEvents mndProjImport As TD.SandBar.MenuButtonItem
    Friend WithEvents mndProjExport As TD.SandBar.MenuButtonItem
    Friend WithEvents mndCSV As TD.SandBar.MenuButtonItem
    Friend WithEvents mndAnalysisReportandGraph As TD.SandBar.MenuButtonItem
    Friend WithEvents mndAnalysisCSV As TD.SandBar.MenuButtonItem
End Class
End Namespace
