Namespace WinControls.BaseControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolboxDetail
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
        Me.SuspendLayout()
        '
        'tbrDetail
        '
        Me.tbrDetail.Size = New System.Drawing.Size(295, 21)
        '
        'ToolboxDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "ToolboxDetail"
        Me.Size = New System.Drawing.Size(295, 150)
        Me.ResumeLayout(False)

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolboxMaster
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseMasterPane

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("External Data Analysis")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Protocol Management")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Admin. Unit Species Replacement")
        Dim tndCalcCBI As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Calculate CBI Summary Statistics")
        Me.trvTools = New System.Windows.Forms.TreeView
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.trvTools)
        Me.pnlBase.Size = New System.Drawing.Size(150, 136)
        '
        'trvTools
        '
        Me.trvTools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvTools.Location = New System.Drawing.Point(0, 0)
        Me.trvTools.Name = "trvTools"
        TreeNode11.Name = "tndExternalAnalyzer"
        TreeNode11.Text = "External Data Analysis"
        TreeNode12.Name = "tndMethodManagement"
        TreeNode12.Text = "Protocol Management"
        TreeNode13.Name = "tndSpeciesReplace"
        TreeNode13.Text = "Admin. Unit Species Replacement"
        tndCalcCBI.Name = "tndCalcCBI"
        tndCalcCBI.Text = "Calculate CBI Summary Statistics"
        Me.trvTools.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode12, TreeNode13, tndCalcCBI})
        Me.trvTools.ShowNodeToolTips = True
        Me.trvTools.ShowPlusMinus = False
        Me.trvTools.ShowRootLines = False
        Me.trvTools.Size = New System.Drawing.Size(150, 136)
        Me.trvTools.TabIndex = 0
        '
        'ToolboxMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "ToolboxMaster"
        Me.Size = New System.Drawing.Size(150, 154)
        Me.pnlBase.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents trvTools As System.Windows.Forms.TreeView

End Class
End Namespace
