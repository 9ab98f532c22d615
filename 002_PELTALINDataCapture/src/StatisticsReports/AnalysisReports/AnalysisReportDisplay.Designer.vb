Namespace StatisticsReports.AnalysisReports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalysisReportDisplay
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
        Me.rtbReportDisplay = New System.Windows.Forms.RichTextBox
        Me.SaveFileDialogRTF = New System.Windows.Forms.SaveFileDialog
        Me.tbrReport = New TD.SandBar.ToolBar
        Me.mnbSave = New TD.SandBar.LabelItem
        Me.mnbCopy = New TD.SandBar.LabelItem
        Me.SuspendLayout()
        '
        'rtbReportDisplay
        '
        Me.rtbReportDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbReportDisplay.Location = New System.Drawing.Point(0, 21)
        Me.rtbReportDisplay.Name = "rtbReportDisplay"
        Me.rtbReportDisplay.Size = New System.Drawing.Size(684, 468)
        Me.rtbReportDisplay.TabIndex = 1
        Me.rtbReportDisplay.Text = ""
        Me.rtbReportDisplay.WordWrap = False
        '
        'tbrReport
        '
        Me.tbrReport.Guid = New System.Guid("3f0b80ca-2fcb-4f58-ab19-22ba0b29a95e")
        Me.tbrReport.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, _
                    Me.mnbCopy})
        Me.tbrReport.Location = New System.Drawing.Point(0, 0)
        Me.tbrReport.Name = "tbrReport"
        Me.tbrReport.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrReport.Size = New System.Drawing.Size(684, 21)
        Me.tbrReport.TabIndex = 3
        Me.tbrReport.Text = ""
        '
        'mnbSave
        '
        Me.mnbSave.Text = "Save"
        '
        'mnbCopy
        '
        Me.mnbCopy.Text = "Copy"
        '
        'AnalysisReportDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ClientSize = New System.Drawing.Size(684, 489)
        Me.Controls.Add(Me.rtbReportDisplay)
        Me.Controls.Add(Me.tbrReport)
        Me.Name = "ReportDisplay"
        Me.Text = "Analysis Report"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtbReportDisplay As System.Windows.Forms.RichTextBox
    Friend WithEvents SaveFileDialogRTF As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tbrReport As TD.SandBar.ToolBar
    Friend WithEvents mnbSave As TD.SandBar.LabelItem
    Friend WithEvents mnbCopy As TD.SandBar.LabelItem
End Class
End Namespace
