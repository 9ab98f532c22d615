<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExceptionHandlingExample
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
        Me.btnCrashNew = New System.Windows.Forms.Button
        Me.btnCrashLoad = New System.Windows.Forms.Button
        Me.btnLaunchForm = New System.Windows.Forms.Button
        Me.btnErrorSub = New System.Windows.Forms.Button
        Me.btnOverFlow = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnCrashNew
        '
        Me.btnCrashNew.Location = New System.Drawing.Point(12, 12)
        Me.btnCrashNew.Name = "btnCrashNew"
        Me.btnCrashNew.Size = New System.Drawing.Size(268, 23)
        Me.btnCrashNew.TabIndex = 0
        Me.btnCrashNew.Text = "Launch A Form Have it Crash in the New Function"
        Me.btnCrashNew.UseVisualStyleBackColor = True
        '
        'btnCrashLoad
        '
        Me.btnCrashLoad.Location = New System.Drawing.Point(12, 41)
        Me.btnCrashLoad.Name = "btnCrashLoad"
        Me.btnCrashLoad.Size = New System.Drawing.Size(268, 23)
        Me.btnCrashLoad.TabIndex = 1
        Me.btnCrashLoad.Text = "Launch A Form Have it Crash in the Load Function"
        Me.btnCrashLoad.UseVisualStyleBackColor = True
        '
        'btnLaunchForm
        '
        Me.btnLaunchForm.Location = New System.Drawing.Point(12, 70)
        Me.btnLaunchForm.Name = "btnLaunchForm"
        Me.btnLaunchForm.Size = New System.Drawing.Size(268, 23)
        Me.btnLaunchForm.TabIndex = 2
        Me.btnLaunchForm.Text = "Launch A Form Handling Errors it gives back"
        Me.btnLaunchForm.UseVisualStyleBackColor = True
        '
        'btnErrorSub
        '
        Me.btnErrorSub.Location = New System.Drawing.Point(12, 129)
        Me.btnErrorSub.Name = "btnErrorSub"
        Me.btnErrorSub.Size = New System.Drawing.Size(268, 23)
        Me.btnErrorSub.TabIndex = 3
        Me.btnErrorSub.Text = "An Error Occurs in a Sub Function"
        Me.btnErrorSub.UseVisualStyleBackColor = True
        '
        'btnOverFlow
        '
        Me.btnOverFlow.Location = New System.Drawing.Point(11, 159)
        Me.btnOverFlow.Name = "btnOverFlow"
        Me.btnOverFlow.Size = New System.Drawing.Size(269, 23)
        Me.btnOverFlow.TabIndex = 4
        Me.btnOverFlow.Text = "Overflow the Stack"
        Me.btnOverFlow.UseVisualStyleBackColor = True
        '
        'ExceptionHandlingExample
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 193)
        Me.Controls.Add(Me.btnOverFlow)
        Me.Controls.Add(Me.btnErrorSub)
        Me.Controls.Add(Me.btnLaunchForm)
        Me.Controls.Add(Me.btnCrashLoad)
        Me.Controls.Add(Me.btnCrashNew)
        Me.MaximizeBox = False
        Me.Name = "ExceptionHandlingExample"
        Me.Text = "ExceptionHandlingExample"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCrashNew As System.Windows.Forms.Button
    Friend WithEvents btnCrashLoad As System.Windows.Forms.Button
    Friend WithEvents btnLaunchForm As System.Windows.Forms.Button
    Friend WithEvents btnErrorSub As System.Windows.Forms.Button
    Friend WithEvents btnOverFlow As System.Windows.Forms.Button
End Class
