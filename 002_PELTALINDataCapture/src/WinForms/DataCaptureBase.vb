Imports PELTALIN.ClassLibrary.WinControls.MasterDetailPanes
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture.WinControls.BaseControls
Imports PELTALIN.ErrorModule

Namespace WinForms

''' <summary>
''' The main window. The navigation bar holds one pane per area with that area's master control;
''' the header on the right shows the detail pane of the selected area.
''' </summary>
Public Class DataCaptureBase

    ''' <summary>
    ''' The masters and their detail panes, in the order of the navigation bar's panes.
    ''' </summary>
    Private _Masters() As AbstractBaseMasterPane
    Private _Details() As AbstractBaseDetailPane

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Mono's split container holds Panel2 first; SpeciesManagementDetail.GetMasterControl looks in the first
        spcMain.Controls.SetChildIndex(spcMain.Panel1, 0)
        Try
            If My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                Me.Icon = My.Resources.PELTALIN_Lite_Icon
                ' Backing up and deleting database users work on a server database only.
                mnuBackupDatabase.Available = False : mnuDeleteUsers.Available = False
                ' Field Coordination (004) works on the SQL Server data instance only.
                mainNavigationbar.TabPages.Remove(nvpFieldCoordination)
            Else
                Me.Icon = My.Resources.PELTALIN_Icon
            End If
            CreatePanes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Creates each area's master and detail, places them and wires each pair: the master's
    ''' BuddyDetailControl and the detail's access level are set before any master loads.
    ''' </summary>
    Private Sub CreatePanes()
        uctProjectManagementMaster = New ProjectManagementMaster : uctProjectManagementDetail = New ProjectManagementDetail
        uctDataCaptureMaster = New DataCaptureMaster : uctDataCaptureDetail = New DataCaptureDetail
        If mainNavigationbar.TabPages.Contains(nvpFieldCoordination) Then uctFieldCoordinationMaster = New FieldCoordinationMaster : uctFieldCoordinationDetail = New FieldCoordinationDetail
        uctQueryingMaster = New QueryingMaster : uctQueryingDetail = New QueryingDetail
        uctAnalysisMaster = New AnalysisMaster : uctAnalysisDetail = New AnalysisDetail
        uctSpeciesManagementMaster = New SpeciesManagementMaster : uctSpeciesManagementDetail = New SpeciesManagementDetail
        uctToolboxMaster = New ToolboxMaster : uctToolboxDetail = New ToolboxDetail
        _Masters = New AbstractBaseMasterPane() {uctProjectManagementMaster, uctDataCaptureMaster, uctFieldCoordinationMaster, _
            uctQueryingMaster, uctAnalysisMaster, uctSpeciesManagementMaster, uctToolboxMaster}.Where(Function(pane) pane IsNot Nothing).ToArray()
        _Details = New AbstractBaseDetailPane() {uctProjectManagementDetail, uctDataCaptureDetail, uctFieldCoordinationDetail, _
            uctQueryingDetail, uctAnalysisDetail, uctSpeciesManagementDetail, uctToolboxDetail}.Where(Function(pane) pane IsNot Nothing).ToArray()

        Me.Text = My.Application.gbl_CurrentSolutionName
        If My.Application.gbl_RegistrationUnitRow IsNot Nothing Then Me.Text &= " | " & My.Application.gbl_RegistrationUnitRow.RegistrationUnit_Name

        hdcDetail.SuspendLayout()
        For index As Integer = 0 To _Masters.Length - 1
            ' The panes are named after their page (nvpQuerying holds uctQueryingMaster), the names
            ' the detail panes look the masters up by.
            Dim area As String = mainNavigationbar.TabPages(index).Name.Substring(3)
            _Masters(index).Name = "uct" & area & "Master"
            _Details(index).Name = "uct" & area & "Detail"
            _Masters(index).Dock = DockStyle.Fill
            _Details(index).Dock = DockStyle.Fill
            _Details(index).Visible = False
            _Details(index).InternalUserAccessLevel = CType(My.Application.gbl_UserAccessLevel, AbstractBaseDetailPane.UserAccessLevel)
            _Masters(index).BuddyDetailControl = _Details(index)
            mainNavigationbar.TabPages(index).Controls.Add(_Masters(index))
            hdcDetail.Controls.Add(_Details(index))
        Next
        uctQueryingDetail.setQueryingMaster(uctQueryingMaster)
        hdcDetail.ResumeLayout()
        ShowDetail(mainNavigationbar.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Shows the detail pane of the area at index and hides the others.
    ''' </summary>
    Private Sub ShowDetail(ByVal index As Integer)
        hdcDetail.Text = mainNavigationbar.TabPages(index).Text
        For detailIndex As Integer = 0 To _Details.Length - 1
            _Details(detailIndex).Visible = (detailIndex = index)
        Next
    End Sub

    ''' <summary>
    ''' Leaving an area first asks its detail pane whether the current record may be left; a
    ''' refusal keeps the area selected.
    ''' </summary>
    Private Sub mainNavigationbar_Deselecting(ByVal sender As Object, ByVal e As TabControlCancelEventArgs) Handles mainNavigationbar.Deselecting
        Try
            If e.TabPageIndex >= 0 AndAlso Not _Details(e.TabPageIndex).VerifySwitch Then e.Cancel = True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mainNavigationbar_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mainNavigationbar.SelectedIndexChanged
        Try
            ShowDetail(mainNavigationbar.SelectedIndex)
            ' The Data Entry tree shows the plots and visits added in the other areas meanwhile.
            If mainNavigationbar.SelectedTab Is nvpDataCapture Then uctDataCaptureMaster.ReloadProjectNavigationTree()
            ' Leaving the species area disposed its builder (VerifySwitch): the master shows it again.
            If mainNavigationbar.SelectedTab Is nvpSpeciesManagement AndAlso uctSpeciesManagementDetail.BuilderControl Is Nothing Then uctSpeciesManagementMaster.ReSelect()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' True when every area's pending changes were saved or given up.
    ''' </summary>
    Private Function SaveAllChanges() As Boolean
        For Each master As AbstractBaseMasterPane In _Masters
            If Not master.Save_Changes Then Return False
        Next
        Return True
    End Function

    Private Sub DataCaptureBase_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not SaveAllChanges() Then e.Cancel = True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens another project database (or administrative unit) through the start-up sequence; the
    ''' panes are then built anew on the new data. A cancelled choice keeps the current one.
    ''' </summary>
    Private Sub mnuOpenDatabase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOpenDatabase.Click
        Try
            If Not SaveAllChanges() Then Exit Sub
            If My.Application.OpenProjectDatabase() Then
                Dim oldMasters() As AbstractBaseMasterPane = _Masters
                Dim oldDetails() As AbstractBaseDetailPane = _Details
                For index As Integer = 0 To oldMasters.Length - 1
                    oldMasters(index).Dispose()
                    oldDetails(index).Dispose()
                Next
                CreatePanes()
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnuErrorLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuErrorLog.Click
        ExceptionHandling.OpenLogFileInDefaultViewer(My.Application.Info.AssemblyName)
    End Sub

    ''' <summary>
    ''' Opens the window the controls' AddDebugLine calls write to.
    ''' </summary>
    Private Sub mnuDebugWindow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDebugWindow.Click
        ClassLibrary.WinForms.DebugWindow.initialize()
    End Sub

    ''' <summary>
    ''' Shows the server database's backup or delete-users dialog, after the item clicked.
    ''' </summary>
    Private Sub mnuDatabaseTool_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBackupDatabase.Click, mnuDeleteUsers.Click
        Try
            Using tool As Form = If(sender Is mnuBackupDatabase, CType(New DataAccessModule.WinForms.DatabaseBackup(My.Application.gbl_SqlDatabaseInfoObject), Form), _
                                    New DataAccessModule.WinForms.DatabaseDeleteUsers(My.Application.gbl_SqlDatabaseInfoObject))
                tool.ShowDialog(Me)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAbout.Click
        Try
            Using aboutForm As New WinControls.About.About
                aboutForm.ShowDialog(Me)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

End Class
End Namespace
