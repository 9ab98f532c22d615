Imports System.IO
Imports PELTALIN.DataCapture.SummaryReports
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' Jobs whose code takes a branch by the edition (My.Application.InstanceType), tried on the
''' local edition the program opens by default.
''' </summary>
Public Class EditionTests

    <Fact>
    Public Sub SavedQueriesFolder_ChosenTwiceInProjectManagement_TheLastIsReadBackWhenTheProjectIsReopened()
        ' The test runs inside a fresh folder given by StartupTests.InFreshFolder, and the project
        ' file and both query folders are made below it, so the path compared at the end lies
        ' under that folder.
        StartupTests.InFreshFolder(
            Sub(folder)
                Dim projectFile As String = Path.Combine(folder, "project.sdf")
                ' Startup must succeed on the new project file before the Project Management pane
                ' can be shown.
                Assert.True(StartupTests.RunStartup(projectFile))
                ' chosen is shared with the chooseFolder lambda; the loop sets it before each menu
                ' click, so the lambda walks to that round's folder.
                Dim chosen As String = Nothing
                ' The user opens My Computer in the folder dialog's tree, down to the folder, and
                ' presses OK.
                Dim chooseFolder = Function(top As Form) As Boolean
                                       Dim tree = top.Controls.OfType(Of TreeView).FirstOrDefault()
                                       ' Any window without a tree view is not the folder dialog
                                       ' and gets False.
                                       If tree Is Nothing Then Return False
                                       ' Mono's folder tree keeps each node's folder in its RealPath.
                                       Dim realPath = Function(n As TreeNode) CStr(n.GetType().GetProperty("RealPath").GetValue(n)).TrimEnd("/"c) & "/"
                                       Dim node As TreeNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "My Computer")
                                       ' Each pass expands the node so its children exist, then
                                       ' steps to the child whose path is a prefix of the target;
                                       ' First throws when none matches, so a wrong tree fails the
                                       ' test rather than looping.
                                       Do
                                           node.Expand()
                                           node = node.Nodes.Cast(Of TreeNode).First(Function(n) (chosen & "/").StartsWith(realPath(n)))
                                       Loop Until realPath(node) = chosen & "/"
                                       tree.SelectedNode = node
                                       CType(top.AcceptButton, Button).PerformClick()
                                       Return True
                                   End Function
                ' Chosen twice: the folder chosen last stands.
                For Each name As String In {"Queries", "Queries2"}
                    ' The FullName of the new folder is both where the tree walk must end and what
                    ' the setting must hold afterwards.
                    chosen = Directory.CreateDirectory(Path.Combine(folder, name)).FullName
                    Using host As New Form With {.Size = New Size(1000, 700)}
                        Dim master = ProjectManagementTests.ShowPane(host)
                        Assert.Empty(ProjectManagementTests.AsUser(host, chooseFolder, Sub() ProjectManagementTests.ClickMenu(master, "Utilities", "Set Saved Queries Folder")))
                    End Using
                Next

                ' A second startup reads the setting back from the project; only the last choice,
                ' "Queries2", may come back.
                Assert.True(StartupTests.RunStartup(projectFile))
                Assert.Equal(chosen, App.gbl_SavedQueriesFolder)
            End Sub)
    End Sub

    <Fact>
    Public Sub SampleEventReport_OnALocalProject_MarksEachVisitAndLeavesOutTheMethodColumns()
        ProjectManagementTests.NewProject(withUnit:=True, withVisit:=True)
        ' A unique temp name keeps the test from reading a report left by an earlier run.
        Dim csv As String = Path.Combine(Path.GetTempPath(), "SampleEventReport_" & Guid.NewGuid().ToString("N") & ".csv")
        ' The user types the file name into the save dialog and presses Save; the report window
        ' writes the file as it opens.
        Dim saveAs = Function(top As Form) As Boolean
                         If TypeOf top Is ReportDisplay Then Return True
                         Dim all = ReportsTests.Descendants(top)
                         ' The save dialog is recognised by its editable drop-down combo box, the
                         ' file-name entry; a form without one is not that dialog.
                         Dim name = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                         If name Is Nothing Then Return False
                         name.Text = csv
                         all.OfType(Of Button)().First(Function(b) b.Text.Contains("Save")).PerformClick()
                         Return True
                     End Function
        Using host As New Form With {.Size = New Size(1000, 700)}
            Dim master = ProjectManagementTests.ShowPane(host)
            ' The only message expected is the confirmation shown after the file is written.
            Assert.Equal({"File Saved Successfully!"}, ProjectManagementTests.AsUser(host, saveAs, Sub() ProjectManagementTests.ClickMenu(master, "Utilities", "Sample Event Report")))
            ' Report windows still open are disposed so none outlives the test.
            Application.OpenForms.OfType(Of ReportDisplay)().ToList().ForEach(Sub(hidden) hidden.Dispose())
        End Using
        Dim lines() As String = File.ReadAllLines(csv)
        Assert.Equal("RegistrationUnit_Name,MacroPlot_Name,Multi_PU,SampleEvent_Date,SampleEvent_LegacyMonitoringStatus,ProjectUnit_Name,MonitoringStatus_Name,Protocols,Visited", lines(0))
        ' The first data row's Visited value is the quoted "N".
        Assert.EndsWith(",""N""", lines(1))
    End Sub

End Class
