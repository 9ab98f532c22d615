Namespace StatisticsReports.AnalysisCharts
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BarChartDisplay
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
        Me.picChartDisplay = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialogBitMap = New System.Windows.Forms.SaveFileDialog()
        Me.tbrBarChart = New TD.SandBar.ToolBar()
        Me.mnbSave = New TD.SandBar.LabelItem()
        Me.mnbCopy = New TD.SandBar.LabelItem()
        CType(Me.picChartDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picChartDisplay
        '
        Me.picChartDisplay.BackColor = System.Drawing.SystemColors.Window
        Me.picChartDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picChartDisplay.Location = New System.Drawing.Point(0, 21)
        Me.picChartDisplay.Name = "picChartDisplay"
        Me.picChartDisplay.Size = New System.Drawing.Size(612, 545)
        Me.picChartDisplay.TabIndex = 1
        Me.picChartDisplay.TabStop = False
        '
        'SaveFileDialogBitMap
        '
        '
        'tbrBarChart
        '
        Me.tbrBarChart.Guid = New System.Guid("ff8d29b6-94c9-409a-8f46-f933fb1abe4f")
        Me.tbrBarChart.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbSave, Me.mnbCopy})
        Me.tbrBarChart.Location = New System.Drawing.Point(0, 0)
        Me.tbrBarChart.Name = "tbrBarChart"
        Me.tbrBarChart.Renderer = New TD.SandBar.WhidbeyRenderer
        Me.tbrBarChart.Size = New System.Drawing.Size(612, 21)
        Me.tbrBarChart.TabIndex = 3
        Me.tbrBarChart.Text = ""
        '
        'mnbSave
        '
        Me.mnbSave.Text = "Save"
        '
        'mnbCopy
        '
        Me.mnbCopy.Text = "Copy"
        '
        'BarChartDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 566)
        Me.Controls.Add(Me.picChartDisplay)
        Me.Controls.Add(Me.tbrBarChart)
        Me.Name = "BarChartDisplay"
        Me.Text = "Analysis Bar Chart"
        CType(Me.picChartDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picChartDisplay As System.Windows.Forms.PictureBox
    Friend WithEvents SaveFileDialogBitMap As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tbrBarChart As TD.SandBar.ToolBar
    Friend WithEvents mnbSave As TD.SandBar.LabelItem
    Friend WithEvents mnbCopy As TD.SandBar.LabelItem
End Class
End Namespace
