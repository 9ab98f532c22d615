Imports System.IO
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' Jobs whose code takes a branch by the edition (My.Application.InstanceType), tried on the
''' local edition the program opens by default.
''' </summary>
Public Class EditionTests

    <Fact>
    Public Sub SavedQueriesFolder_ChosenInProjectManagement_IsReadBackWhenTheProjectIsReopened()
        StartupTests.InFreshFolder(
            Sub(folder)
                Dim projectFile As String = Path.Combine(folder, "project.sdf")
                Assert.True(StartupTests.RunStartup(projectFile))
                Dim chosen As String = Directory.CreateDirectory(Path.Combine(folder, "Queries")).FullName
                ' The user opens My Computer in the folder dialog's tree, down to the folder, and
                ' presses OK.
                Dim chooseFolder = Function(top As Form) As Boolean
                                       Dim tree = top.Controls.OfType(Of TreeView).FirstOrDefault()
                                       If tree Is Nothing Then Return False
                                       Dim realPath = Function(n As TreeNode) CStr(n.GetType().GetProperty("RealPath").GetValue(n)).TrimEnd("/"c) & "/"
                                       Dim node As TreeNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "My Computer")
                                       Do
                                           node.Expand()
                                           node = node.Nodes.Cast(Of TreeNode).First(Function(n) (chosen & "/").StartsWith(realPath(n)))
                                       Loop Until realPath(node) = chosen & "/"
                                       tree.SelectedNode = node
                                       CType(top.AcceptButton, Button).PerformClick()
                                       Return True
                                   End Function
                Using host As New Form With {.Size = New Size(1000, 700)}
                    Dim master = ProjectManagementTests.ShowPane(host)
                    Assert.Empty(ProjectManagementTests.AsUser(host, chooseFolder, Sub() ProjectManagementTests.ClickMenu(master, "Utilities", "Set Saved Queries Folder")))
                End Using

                Assert.True(StartupTests.RunStartup(projectFile))
                Assert.Equal(chosen, App.gbl_SavedQueriesFolder)
            End Sub)
    End Sub

End Class
