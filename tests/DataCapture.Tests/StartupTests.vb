Imports System.IO
Imports PELTALIN.ClassLibrary.WinControls.MasterDetailPanes
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture.WinForms
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' Drives the application's start-up and main window under xUnit as a user would, using a WinForms
''' timer that answers whatever dialog is on top while a blocking call runs. RunStartup starts a 300
''' ms timer that calls ActAsUser and then calls App.OpenProjectDatabase, whose dialogs are answered
''' by those ticks. Click defers each button press with BeginInvoke, so the tick returns before the
''' next dialog's message loop begins. InFreshFolder points XDG_CONFIG_HOME at a new temporary
''' folder for each test, and OnMainWindow shows a DataCaptureBase after such a start-up. The tests
''' share the application's global state (CurrentPELTALINDataInstance, the gbl_ fields,
''' InstanceType, PATH), which the tests that change it set back afterwards.
''' </summary>
Public Class StartupTests

    ''' <summary>
    ''' Acts as the user on the start-up dialogs: creates the project file (or opens the recent
    ''' one), creates an administrative unit when there is none, and continues with the first.
    ''' Any other window but the main one (a message) is closed.
    ''' </summary>
    Private Shared Sub ActAsUser(ByVal projectFile As String, ByVal cancelDatabase As Boolean)
        ' The last open form is taken as the topmost window; with none open the tick does nothing
        ' and the timer tries again on its next tick.
        Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault()
        If top Is Nothing Then Return
        Select Case top.GetType().Name
            Case "CEDatabaseSelect"
                ' Setting DialogResult on a modal form closes it, so a cancelling run leaves the
                ' database dialog without choosing a project.
                If cancelDatabase Then top.DialogResult = DialogResult.Cancel : Return
                ' The path is typed only when the file does not exist yet; for an existing file
                ' the dialog is left with the location it already offers.
                If Not File.Exists(projectFile) Then top.Controls.Find("txtProjectLocation", True)(0).Text = projectFile
                Click(top, "btnOK")
            Case "RegistrationUnit_Selector"
                Dim units As Control = top.Controls.Find("pnlRegistrationUnitSelection", True)(0)
                ' Answering may take several ticks: one creates a unit when the panel is empty, a
                ' later one checks the first box, and a later one continues. Cast throws if the
                ' panel holds anything but CheckBoxes.
                If units.Controls.Cast(Of CheckBox).Any(Function(unit) unit.Checked) Then
                    Click(top, "btnContinue")
                ElseIf units.Controls.Count > 0 Then
                    CType(units.Controls(0), CheckBox).Checked = True
                Else
                    Click(top, "btnNewRegUnit")
                End If
            Case "RegistrationUnit_Builder"
                Click(top, "btnSaveAndClose")
            ' The main window needs no answer; this empty case keeps it out of Case Else, which
            ' would close it.
            Case "DataCaptureBase"
            Case Else
                top.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Clicks the button once this tick has returned, so the timer goes on ticking inside the
    ''' dialog the click may open.
    ''' </summary>
    Private Shared Sub Click(ByVal top As Form, ByVal buttonName As String)
        ' Find searches nested controls too; indexing with (0) throws when no control has that
        ' name.
        Dim button As Button = CType(top.Controls.Find(buttonName, True)(0), Button)
        ' PerformClick is queued on the form's thread rather than called here, so a dialog it
        ' opens does not run inside this Tick handler.
        top.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
    End Sub

    Friend Shared Function RunStartup(ByVal projectFile As String, Optional ByVal cancelDatabase As Boolean = False) As Boolean
        ' A WinForms Timer ticks on the UI thread only while messages are pumped, here by the
        ' dialogs' loops inside OpenProjectDatabase. Using disposes it once the call returns, so
        ' it answers no later windows.
        Using user As New Timer With {.Interval = 300}
            AddHandler user.Tick, Sub() ActAsUser(projectFile, cancelDatabase)
            user.Start()
            ' The cancel test expects False here when the database dialog is cancelled.
            Return App.OpenProjectDatabase()
        End Using
    End Function

    ''' <summary>
    ''' Runs a test in a fresh folder that is also the user's settings folder, where the database
    ''' dialog keeps its recent-files list.
    ''' </summary>
    Friend Shared Sub InFreshFolder(ByVal test As Action(Of String))
        ' The "N" format gives 32 hex digits without hyphens, so each run gets its own folder.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "DataCaptureStart_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' The old value may be Nothing; setting Nothing back removes the variable again.
        Dim configHome As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", folder)
        Try
            test(folder)
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", configHome)
        End Try
    End Sub

    <Fact>
    Public Sub StartupOnAFreshLocalDatabase_OpensTheNewUnitAndWiresTheMainWindow()
        InFreshFolder(
            Sub(folder)
                Assert.True(RunStartup(Path.Combine(folder, "project.sdf")))
                Assert.NotNull(App.CurrentPELTALINDataInstance)
                ' The unit created in the dialog was saved to the new file and loaded back from it.
                Dim unit = App.CurrentPELTALINDataInstance.DataSet.RegistrationUnit.Single()
                ' Single throws unless exactly one unit was loaded, so this also checks that no
                ' extra unit was created.
                Assert.Equal(App.gbl_RegistrationUnitGUID, unit.RegistrationUnit_GUID)
                ' A new project starts with view preference 0; the reopening test below expects 2
                ' once the setting is saved.
                Assert.Equal(0, App.gbl_ViewPreference)

                Using mainWindow As New DataCaptureBase, closer As New Timer With {.Interval = 300}
                    ' With Nothing as the project file, any window other than the main one reaches
                    ' Case Else and is closed.
                    AddHandler closer.Tick, Sub() ActAsUser(Nothing, False)
                    closer.Start()
                    mainWindow.Show()
                    ' Both arrays follow the order of the navigation bar's tab pages, so index i
                    ' pairs master i, detail i and tab page i.
                    Dim masters As AbstractBaseMasterPane() = {mainWindow.uctProjectManagementMaster, mainWindow.uctDataCaptureMaster,
                        mainWindow.uctQueryingMaster, mainWindow.uctAnalysisMaster, mainWindow.uctSpeciesManagementMaster, mainWindow.uctToolboxMaster}
                    Dim details As AbstractBaseDetailPane() = {mainWindow.uctProjectManagementDetail, mainWindow.uctDataCaptureDetail,
                        mainWindow.uctQueryingDetail, mainWindow.uctAnalysisDetail, mainWindow.uctSpeciesManagementDetail, mainWindow.uctToolboxDetail}
                    For index As Integer = 0 To masters.Length - 1
                        Assert.Same(details(index), masters(index).BuddyDetailControl)
                        Assert.Same(mainWindow.mainNavigationbar.TabPages(index), masters(index).Parent)
                        Assert.Same(mainWindow.hdcDetail, details(index).Parent)
                    Next
                    Assert.Same(mainWindow.uctQueryingMaster, mainWindow.uctQueryingDetail.getQueryingMaster())
                    ' Only the selected area's detail pane shows; switching areas swaps it.
                    Assert.True(mainWindow.uctProjectManagementDetail.Visible)
                    mainWindow.mainNavigationbar.SelectedTab = mainWindow.nvpQuerying
                    ' Pumps the messages from the tab change so the detail panes' visibility is
                    ' updated before it is checked.
                    Application.DoEvents()
                    Assert.True(mainWindow.uctQueryingDetail.Visible)
                    Assert.False(mainWindow.uctProjectManagementDetail.Visible)
                    mainWindow.Close()
                End Using
            End Sub)
    End Sub

    ''' <summary>Starts on a new local project and runs the test on its main window, shown.</summary>
    Private Shared Sub OnMainWindow(ByVal test As Action(Of DataCaptureBase, String))
        InFreshFolder(
            Sub(folder)
                Assert.True(RunStartup(Path.Combine(folder, "project.sdf")))
                ' Unlike the first test, no timer closes other windows while the test runs.
                Using mainWindow As New DataCaptureBase
                    mainWindow.Show()
                    test(mainWindow, folder)
                    mainWindow.Close()
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub MainWindowOnALocalProject_HasNoFieldCoordinationArea()
        OnMainWindow(
            Sub(mainWindow, folder)
                ' On a local project the field coordination tab page is not among the navigation
                ' bar's pages, and its detail pane does not exist.
                Assert.DoesNotContain(mainWindow.nvpFieldCoordination, mainWindow.mainNavigationbar.TabPages.Cast(Of TabPage))
                Assert.Null(mainWindow.uctFieldCoordinationDetail)
                ' One detail pane per remaining tab page: the counts match only if no extra detail
                ' is hosted.
                Assert.Equal(mainWindow.mainNavigationbar.TabPages.Count, mainWindow.hdcDetail.Controls.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub ViewErrorLog_HandsTheLogToTheDesktopsOpener()
        ' Saved so PATH can be set back once the main window is closed.
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        OnMainWindow(
            Sub(mainWindow, folder)
                ' Stands in for the desktop's opener (xdg-open): it writes down the file it was given.
                Dim opened As String = IO.Path.Combine(folder, "opened")
                ' The script writes its first argument to "opened"; echo adds a newline after it.
                File.WriteAllText(IO.Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
                Process.Start("chmod", "+x " & IO.Path.Combine(folder, "xdg-open")).WaitForExit()
                ' The folder comes first on PATH, so this script is found before any other
                ' xdg-open.
                Environment.SetEnvironmentVariable("PATH", folder & ":" & path)
                ' Ensures the log has a known line before it is opened.
                PELTALIN.ErrorModule.ExceptionHandling.LogWarning("Logged before the log is viewed")
                mainWindow.mnuErrorLog.PerformClick()
                ' Waits up to 50 × 100 ms = 5 seconds, since the opener runs as a separate
                ' process.
                For wait As Integer = 1 To 50
                    If File.Exists(opened) AndAlso File.ReadAllText(opened) <> "" Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                ' Reads the path the script received, trimmed of echo's newline, then checks the
                ' log file at that path.
                Assert.Contains("Logged before the log is viewed", File.ReadAllText(File.ReadAllText(opened).Trim()))
            End Sub)
        Environment.SetEnvironmentVariable("PATH", path)
    End Sub

    <Fact>
    Public Sub DebugWindowItem_ShowsTheWindowTheDebugLinesGoTo()
        OnMainWindow(
            Sub(mainWindow, folder)
                mainWindow.mnuDebugWindow.PerformClick()
                ' The line is added after the window is opened; the window's first control must
                ' then start with it.
                PELTALIN.ClassLibrary.WinForms.DebugWindow.AddDebugLine("Show Opening Dropdown")
                Dim debugWindow As Form = PELTALIN.ClassLibrary.WinForms.DebugWindow.frmDebugForm
                Assert.True(debugWindow.Visible)
                Assert.StartsWith("Show Opening Dropdown", debugWindow.Controls(0).Text)
                debugWindow.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub DebugLines_AfterTheDebugWindowIsClosed_ShowNoMessage()
        OnMainWindow(
            Sub(mainWindow, folder)
                mainWindow.mnuDebugWindow.PerformClick()
                PELTALIN.ClassLibrary.WinForms.DebugWindow.frmDebugForm.Close()
                Dim shown As New List(Of String)
                ' Every window other than the main one is recorded by its title and closed, so
                ' Assert.Empty fails if AddDebugLine opens a message.
                Using user As New Timer With {.Interval = 200}
                    AddHandler user.Tick, Sub()
                                              Dim top As Form = Application.OpenForms.Cast(Of Form).Last()
                                              If top Is mainWindow Then Return
                                              shown.Add(top.Text)
                                              top.Close()
                                          End Sub
                    user.Start()
                    PELTALIN.ClassLibrary.WinForms.DebugWindow.AddDebugLine("Show Opening Dropdown")
                End Using
                Assert.Empty(shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub DatabaseBackupAndDeleteUsers_AreOfferedOnTheServerEditionsOnly()
        OnMainWindow(
            Sub(mainWindow, folder)
                Assert.False(mainWindow.mnuBackupDatabase.Available)
                Assert.False(mainWindow.mnuDeleteUsers.Available)
            End Sub)
        ' A server edition's database, as the start-up makes it from the settings (no server runs here).
        Dim databases As New DataTable
        ' Rows.Add with one value fills only the first column, "name", so the row carries the
        ' database name "Monitoring".
        For Each columnName As String In {"name", "db_size", "owner", "created", "status", "compatibility_level"}
            databases.Columns.Add(columnName)
        Next
        App.gbl_SqlDatabaseInfoObject = New SqlDatabaseInfoObject(databases.Rows.Add("Monitoring"), "Data Source=server;Initial Catalog=Monitoring")
        ' Set back to SQLCE in Finally, so later tests start as a local project again.
        App.InstanceType = DatabaseInstanceType.SQLServer
        Try
            Using mainWindow As New DataCaptureBase, user As New Timer With {.Interval = 300}
                mainWindow.Show()
                Dim shown As New List(Of String)
                AddHandler user.Tick, Sub()
                                          Dim top As Form = Application.OpenForms.Cast(Of Form).Last()
                                          If top Is mainWindow Then Return
                                          Dim name As Control() = top.Controls.Find("txtDatabaseName", True)
                                          ' Uses the dialog's txtDatabaseName box when it has one;
                                          ' otherwise it reads the name from the private
                                          ' _DatabaseInformation field by reflection.
                                          shown.Add(top.Text & ": " & If(name.Length > 0, name(0).Text, CType(top.GetType().GetField("_DatabaseInformation", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(top), IDatabaseInfoObject).DatabaseName))
                                          top.Close()
                                      End Sub
                user.Start()
                ' The timer records and closes each click's dialog; the assertion below expects
                ' them in the order of the clicks.
                mainWindow.mnuBackupDatabase.PerformClick()
                mainWindow.mnuDeleteUsers.PerformClick()
                Assert.Equal({"DatabaseBackup: Monitoring", "Delete Users: Monitoring"}, shown)
            End Using
        Finally
            App.InstanceType = DatabaseInstanceType.SQLCE
        End Try
    End Sub

    <Fact>
    Public Sub ReopeningAProject_ReadsItsSavedPreferences_AndACancelKeepsTheOpenProject()
        InFreshFolder(
            Sub(folder)
                Dim projectFile As String = Path.Combine(folder, "project.sdf")
                Assert.True(RunStartup(projectFile))
                ' Kept so the second start-up can be checked to select the same unit.
                Dim unitGuid As Guid = App.gbl_RegistrationUnitGUID
                ' These settings are saved to the project file. On the next start-up "2" becomes
                ' gbl_ViewPreference and "TRUE" sets gbl_ShowAllMonitoringStatuses.
                App.CurrentPELTALINDataInstance.UpdateSetting("MONITORING_STATUS_VIEW", Nothing, Nothing, "2", Nothing, Nothing)
                App.CurrentPELTALINDataInstance.UpdateSetting("SHOW_ALL_MONITORING_STATUSES", Nothing, Nothing, "TRUE", Nothing, Nothing)

                ' The file now exists, so ActAsUser types no path and continues with the unit
                ' already in the file.
                Assert.True(RunStartup(projectFile))
                Assert.Equal(unitGuid, App.gbl_RegistrationUnitGUID)
                Assert.Equal(2, App.gbl_ViewPreference)
                Assert.True(App.gbl_ShowAllMonitoringStatuses)

                Dim openInstance = App.CurrentPELTALINDataInstance
                ' A cancelled start-up returns False and leaves the same data instance open, not a
                ' new one.
                Assert.False(RunStartup(projectFile, cancelDatabase:=True))
                Assert.Same(openInstance, App.CurrentPELTALINDataInstance)
            End Sub)
    End Sub

End Class
