<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreviousSampleEvents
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
        Me.pnlSampleEvents = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Dim btnOK As System.Windows.Forms.Button
        btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnOK
        '
        btnOK.Dock = System.Windows.Forms.DockStyle.Left
        btnOK.Location = New System.Drawing.Point(0, 234)
        btnOK.Name = "btnOK"
        btnOK.Size = New System.Drawing.Size(140, 28)
        btnOK.TabIndex = 2
        btnOK.Text = "OK"
        btnOK.UseVisualStyleBackColor = True
        AddHandler btnOK.Click, AddressOf Me.btnOK_Click
        '
        'pnlSampleEvents
        '
        Me.pnlSampleEvents.AutoScroll = True
        Me.pnlSampleEvents.BackColor = System.Drawing.SystemColors.Window
        Me.pnlSampleEvents.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSampleEvents.Location = New System.Drawing.Point(0, 0)
        Me.pnlSampleEvents.Name = "pnlSampleEvents"
        Me.pnlSampleEvents.Size = New System.Drawing.Size(284, 234)
        Me.pnlSampleEvents.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.Location = New System.Drawing.Point(144, 234)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(140, 28)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'PreviousSampleEvents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(btnOK)
        Me.Controls.Add(Me.pnlSampleEvents)
        Me.Name = "PreviousSampleEvents"
        Me.Text = "Previous Sample Events"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlSampleEvents As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
