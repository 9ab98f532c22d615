Namespace WinControls.MethodEntryControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataEntryControl
    Inherits System.Windows.Forms.UserControl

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
        Me.components = New System.ComponentModel.Container()
        Me.AttributeDataEntryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AttributeDataEntryErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.AttributeDataEntryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AttributeDataEntryErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AttributeDataEntryErrorProvider
        '
        Me.AttributeDataEntryErrorProvider.ContainerControl = Me
        '
        'DataEntryControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MinimumSize = New System.Drawing.Size(387, 150)
        Me.Name = "DataEntryControl"
        Me.Size = New System.Drawing.Size(387, 150)
        CType(Me.AttributeDataEntryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AttributeDataEntryErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AttributeDataEntryBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents AttributeDataEntryErrorProvider As System.Windows.Forms.ErrorProvider

End Class
End Namespace
