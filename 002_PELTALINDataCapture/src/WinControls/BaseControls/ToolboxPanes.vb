' A tree of tools in the master pane drives the detail pane: selecting a node builds a new tool
' control and hands it to ToolboxDetail, which swaps it in for whatever the panel showed. The
' master reaches the detail through BuddyDetailControl, which must be a ToolboxDetail for the
' casts to succeed. Errors in both panes are logged, not rethrown.
Imports PELTALIN.DataCapture.WinControls.Species
Imports PELTALIN.ErrorModule


Namespace WinControls.BaseControls
Public Class ToolboxDetail
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseDetailPane

    ''' <summary>
    ''' Places the given tool control into the panel, filling it.
    ''' </summary>
    ''' <param name="ctrl">control</param>
    Public Sub SetToolboxControl(ByVal ctrl As Control)
        Try
            'Put the control into the panel.
            Dim oldControls(Me.pnlBase.Controls.Count - 1) As Control
            Me.pnlBase.Controls.CopyTo(oldControls, 0)
            Me.pnlBase.Controls.Clear()
            For Each oldControl As Control In oldControls
                ' The incoming control is skipped so that passing a control already in the panel
                ' does not dispose it before it is re-added.
                If oldControl IsNot ctrl Then oldControl.Dispose()
            Next
            ctrl.Dock = DockStyle.Fill
            Me.pnlBase.Controls.Add(ctrl)
            ctrl.BringToFront()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


End Class

Partial Public Class ToolboxMaster
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseMasterPane

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Determines which tool is selected and updates the DetailPanel to match the tool.
    ''' </summary>
    Public Sub ReSelect()
        Try
            If Me.trvTools.SelectedNode IsNot Nothing Then
                ' Each match builds a fresh tool instance, so reselecting a node rebuilds it and
                ' the previous one is disposed; a node name with no match leaves the panel
                ' unchanged.
                If (Me.trvTools.SelectedNode.Name = "tndExternalAnalyzer") Then
                    DirectCast(Me.BuddyDetailControl, ToolboxDetail).SetToolboxControl(New ExternalDataAnalyzer)
                End If
                If (Me.trvTools.SelectedNode.Name = "tndMethodManagement") Then
                    DirectCast(Me.BuddyDetailControl, ToolboxDetail).SetToolboxControl(New MethodManagement)
                End If
                If (Me.trvTools.SelectedNode.Name = "tndSpeciesReplace") Then
                    DirectCast(Me.BuddyDetailControl, ToolboxDetail).SetToolboxControl(New GlobalSpeciesUtil)
                End If

                If (Me.trvTools.SelectedNode.Name = "tndCalcCBI") Then
                    DirectCast(Me.BuddyDetailControl, ToolboxDetail).SetToolboxControl(New CalculateCBISummaryStats)
                End If

            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub trvTools_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvTools.AfterSelect
        Try
            ReSelect()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
End Class
End Namespace
