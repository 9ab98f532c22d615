Namespace WinControls.ProjectUnit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectUnit_Selector
    Inherits System.Windows.Forms.Form

    'Form1 overrides dispose to clean up the component list.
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
        Me.clbProjectUnits = New System.Windows.Forms.CheckedListBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.StatusBar1 = New TD.SandBar.StatusBar
        Me.hdcProjectUnitList = New TD.Eyefinder.HeaderControl
        Me.Panel1.SuspendLayout()
        Me.hdcProjectUnitList.SuspendLayout()
        Me.SuspendLayout()
        '
        'clbProjectUnits
        '
        Me.clbProjectUnits.CheckOnClick = True
        Me.clbProjectUnits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbProjectUnits.FormattingEnabled = True
        Me.clbProjectUnits.IntegralHeight = False
        Me.clbProjectUnits.Location = New System.Drawing.Point(0, 19)
        Me.clbProjectUnits.Name = "clbProjectUnits"
        Me.clbProjectUnits.Size = New System.Drawing.Size(308, 388)
        Me.clbProjectUnits.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(308, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(116, 407)
        Me.Panel1.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(12, 20)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(12, 52)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        '
        'StatusBar1
        '
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar1.Guid = New System.Guid("e873788d-421d-40d9-a21b-9b8b114afcbf")
        Me.StatusBar1.Location = New System.Drawing.Point(0, 407)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.OwnerForm = Me
        Me.StatusBar1.Size = New System.Drawing.Size(424, 18)
        Me.StatusBar1.TabIndex = 2
        Me.StatusBar1.Text = "StatusBar1"
        '
        'hdcProjectUnitList
        '
        Me.hdcProjectUnitList.Controls.Add(Me.clbProjectUnits)
        Me.hdcProjectUnitList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcProjectUnitList.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcProjectUnitList.HeaderStyle = TD.Eyefinder.HeaderStyle.Colored
        Me.hdcProjectUnitList.Location = New System.Drawing.Point(0, 0)
        Me.hdcProjectUnitList.Name = "hdcProjectUnitList"
        Me.hdcProjectUnitList.Size = New System.Drawing.Size(308, 407)
        Me.hdcProjectUnitList.TabIndex = 3
        Me.hdcProjectUnitList.Text = "Select project units for macroplot assignment"
        '
        'ProjectUnit_Selector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 425)
        Me.ControlBox = False
        Me.Controls.Add(Me.hdcProjectUnitList)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.MinimizeBox = False
        Me.Name = "ProjectUnit_Selector"
        Me.ShowInTaskbar = False
        Me.Text = "Project Unit Selector"
        Me.Panel1.ResumeLayout(False)
        Me.hdcProjectUnitList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents clbProjectUnits As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents StatusBar1 As TD.SandBar.StatusBar
    Friend WithEvents hdcProjectUnitList As TD.Eyefinder.HeaderControl
End Class
End Namespace
