Namespace WinForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatabaseBackup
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
        Me.txtDatabaseName = New System.Windows.Forms.TextBox
        Me.lblDatabaseName = New System.Windows.Forms.Label
        Me.txtBackUpPath = New System.Windows.Forms.TextBox
        Me.btnRestore = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnBrowseDatabaseBackupFiles = New System.Windows.Forms.Button
        Me.lblDatabaseBackupFileName = New System.Windows.Forms.Label
        Me.ofdBackupFile1 = New System.Windows.Forms.OpenFileDialog
        Me.sfdBackupFile = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'txtDatabaseName
        '
        Me.txtDatabaseName.Location = New System.Drawing.Point(212, 13)
        Me.txtDatabaseName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDatabaseName.Name = "txtDatabaseName"
        Me.txtDatabaseName.ReadOnly = True
        Me.txtDatabaseName.Size = New System.Drawing.Size(729, 22)
        Me.txtDatabaseName.TabIndex = 20
        '
        'lblDatabaseName
        '
        Me.lblDatabaseName.AutoSize = True
        Me.lblDatabaseName.Location = New System.Drawing.Point(1, 21)
        Me.lblDatabaseName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDatabaseName.Name = "lblDatabaseName"
        Me.lblDatabaseName.Size = New System.Drawing.Size(112, 17)
        Me.lblDatabaseName.TabIndex = 19
        Me.lblDatabaseName.Text = "Database name:"
        '
        'txtBackUpPath
        '
        Me.txtBackUpPath.Location = New System.Drawing.Point(212, 53)
        Me.txtBackUpPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBackUpPath.Name = "txtBackUpPath"
        Me.txtBackUpPath.ReadOnly = True
        Me.txtBackUpPath.Size = New System.Drawing.Size(729, 22)
        Me.txtBackUpPath.TabIndex = 15
        '
        'btnRestore
        '
        Me.btnRestore.Location = New System.Drawing.Point(805, 123)
        Me.btnRestore.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(137, 33)
        Me.btnRestore.TabIndex = 13
        Me.btnRestore.Text = "Restore"
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(950, 123)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(137, 33)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnBrowseDatabaseBackupFiles
        '
        Me.btnBrowseDatabaseBackupFiles.Location = New System.Drawing.Point(950, 45)
        Me.btnBrowseDatabaseBackupFiles.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBrowseDatabaseBackupFiles.Name = "btnBrowseDatabaseBackupFiles"
        Me.btnBrowseDatabaseBackupFiles.Size = New System.Drawing.Size(137, 33)
        Me.btnBrowseDatabaseBackupFiles.TabIndex = 12
        Me.btnBrowseDatabaseBackupFiles.Text = "Browse..."
        Me.btnBrowseDatabaseBackupFiles.UseVisualStyleBackColor = True
        '
        'lblDatabaseBackupFileName
        '
        Me.lblDatabaseBackupFileName.AutoSize = True
        Me.lblDatabaseBackupFileName.Location = New System.Drawing.Point(1, 62)
        Me.lblDatabaseBackupFileName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDatabaseBackupFileName.Name = "lblDatabaseBackupFileName"
        Me.lblDatabaseBackupFileName.Size = New System.Drawing.Size(184, 17)
        Me.lblDatabaseBackupFileName.TabIndex = 11
        Me.lblDatabaseBackupFileName.Text = "Database backup file name:"
        '
        'DatabaseBackup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1141, 165)
        Me.Controls.Add(Me.txtDatabaseName)
        Me.Controls.Add(Me.lblDatabaseName)
        Me.Controls.Add(Me.txtBackUpPath)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnBrowseDatabaseBackupFiles)
        Me.Controls.Add(Me.lblDatabaseBackupFileName)
        Me.Name = "DatabaseBackup"
        Me.Text = "DatabaseBackup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDatabaseName As System.Windows.Forms.TextBox
    Friend WithEvents lblDatabaseName As System.Windows.Forms.Label
    Friend WithEvents txtBackUpPath As System.Windows.Forms.TextBox
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnBrowseDatabaseBackupFiles As System.Windows.Forms.Button
    Friend WithEvents lblDatabaseBackupFileName As System.Windows.Forms.Label
    Friend WithEvents ofdBackupFile1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfdBackupFile As System.Windows.Forms.FolderBrowserDialog
End Class
End Namespace
