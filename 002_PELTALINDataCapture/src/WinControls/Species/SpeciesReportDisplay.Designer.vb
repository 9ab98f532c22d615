Namespace WinControls.Species
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpeciesReportDisplay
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
        Me.rView = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.SuspendLayout()
        '
        'rView
        '
        Me.rView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rView.Location = New System.Drawing.Point(0, 0)
        Me.rView.Name = "rView"
        Me.rView.Size = New System.Drawing.Size(812, 586)
        Me.rView.TabIndex = 0
        '
        'SpeciesReportDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 586)
        Me.Controls.Add(Me.rView)
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "SpeciesReportDisplay"
        Me.Text = "Species Report"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rView As Microsoft.Reporting.WinForms.ReportViewer
End Class
End Namespace
