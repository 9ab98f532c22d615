<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FieldCoordinationControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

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
        Me.lstSelectedSampleEvents = New System.Windows.Forms.ListView
        Me.SampleEventDate = New System.Windows.Forms.ColumnHeader
        Me.MacroPlotName = New System.Windows.Forms.ColumnHeader
        Me.ProjectUnitName = New System.Windows.Forms.ColumnHeader
        Me.MenuBar1 = New TD.SandBar.MenuBar
        Me.mndPDA = New TD.SandBar.MenuBarItem
        Me.mnbNewPDA = New TD.SandBar.MenuButtonItem
        Me.mnbExport = New TD.SandBar.MenuButtonItem
        Me.btnImport = New TD.SandBar.MenuButtonItem
        Me.mnbClear = New TD.SandBar.MenuBarItem
        Me.mnbRemoveSelected = New TD.SandBar.MenuBarItem
        Me.MenuBarItem2 = New TD.SandBar.MenuBarItem
        Me.MenuBarItem1 = New TD.SandBar.MenuBarItem
        Dim SampleEventGUID As System.Windows.Forms.ColumnHeader
        SampleEventGUID = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'SampleEventGUID
        '
        SampleEventGUID.Text = "GUID"
        SampleEventGUID.Width = 0
        '
        'lstSelectedSampleEvents
        '
        Me.lstSelectedSampleEvents.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {SampleEventGUID, Me.SampleEventDate, Me.MacroPlotName, Me.ProjectUnitName})
        Me.lstSelectedSampleEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSelectedSampleEvents.FullRowSelect = True
        Me.lstSelectedSampleEvents.GridLines = True
        Me.lstSelectedSampleEvents.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstSelectedSampleEvents.Location = New System.Drawing.Point(0, 21)
        Me.lstSelectedSampleEvents.MultiSelect = False
        Me.lstSelectedSampleEvents.Name = "lstSelectedSampleEvents"
        Me.lstSelectedSampleEvents.Size = New System.Drawing.Size(625, 339)
        Me.lstSelectedSampleEvents.TabIndex = 0
        Me.lstSelectedSampleEvents.UseCompatibleStateImageBehavior = False
        Me.lstSelectedSampleEvents.View = System.Windows.Forms.View.Details
        '
        'SampleEventDate
        '
        Me.SampleEventDate.Text = "Sample Event Date"
        Me.SampleEventDate.Width = 166
        '
        'MacroPlotName
        '
        Me.MacroPlotName.Text = "Macro Plot Name"
        Me.MacroPlotName.Width = 109
        '
        'ProjectUnitName
        '
        Me.ProjectUnitName.Text = "Project Unit Name"
        Me.ProjectUnitName.Width = 144
        '
        'MenuBar1
        '
        Me.MenuBar1.Guid = New System.Guid("9f002669-c6e0-4e6d-a86a-bca590cae300")
        Me.MenuBar1.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mndPDA, Me.MenuBarItem2, Me.mnbClear, Me.mnbRemoveSelected})
        Me.MenuBar1.Location = New System.Drawing.Point(0, 0)
        Me.MenuBar1.Name = "MenuBar1"
        Me.MenuBar1.OwnerForm = Nothing
        Me.MenuBar1.Size = New System.Drawing.Size(625, 21)
        Me.MenuBar1.TabIndex = 1
        Me.MenuBar1.Text = "Send/Retrieve"
        '
        'mndPDA
        '
        Me.mndPDA.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbNewPDA})
        Me.mndPDA.Text = "Setup PDA"
        '
        'mnbNewPDA
        '
        Me.mnbNewPDA.Text = "Setup New PDA"
        '
        'mnbExport
        '
        Me.mnbExport.Text = "Export Sample Events To PDA"
        '
        'btnImport
        '
        Me.btnImport.Text = "Import Data From PDA"
        '
        'mnbClear
        '
        Me.mnbClear.Text = "Clear Entries"
        '
        'mnbRemoveSelected
        '
        Me.mnbRemoveSelected.Text = "Remove Selected"
        '
        'MenuBarItem2
        '
        Me.MenuBarItem2.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbExport, Me.btnImport})
        Me.MenuBarItem2.Text = "Send/Retrieve"
        '
        'FieldCoordinationControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lstSelectedSampleEvents)
        Me.Controls.Add(Me.MenuBar1)
        Me.Name = "FieldCoordinationControl"
        Me.Size = New System.Drawing.Size(625, 360)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstSelectedSampleEvents As System.Windows.Forms.ListView
    Friend WithEvents SampleEventDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents MacroPlotName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProjectUnitName As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuBar1 As TD.SandBar.MenuBar
    Friend WithEvents mndPDA As TD.SandBar.MenuBarItem
    Friend WithEvents mnbExport As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbNewPDA As TD.SandBar.MenuButtonItem
    Friend WithEvents btnImport As TD.SandBar.MenuButtonItem
    Friend WithEvents mnbClear As TD.SandBar.MenuBarItem
    Friend WithEvents mnbRemoveSelected As TD.SandBar.MenuBarItem
    Friend WithEvents MenuBarItem2 As TD.SandBar.MenuBarItem
    Friend WithEvents MenuBarItem1 As TD.SandBar.MenuBarItem
End Class
