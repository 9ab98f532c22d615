Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls
Imports PELTALIN.DataCapture.WinControls.TreeNodes
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities

''' <summary>
''' Utilities menu "Import Project Units": shows the project units, macro plots and sample events of
''' a PELTALIN XML data export as a tree to tick; units, plots and events already in the database get
''' No Change / Append-Update / Replace buttons. Import hands the choice to DataAccessModule.ImportData,
''' as MacroPlot_Import does for macro plots. A file of another schema version closes the dialog.
''' </summary>
Public Class ProjectUnit_Import
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by the constructor and read twice in the Shown handler, first for the schema
    ''' version check and then by ReadXml.
    ''' </summary>
    Private _FilePath As String
    ''' <summary>
    ''' Stays Nothing until the Shown handler has checked the version and read the file;
    ''' btnImport_Click hands this same data set to ImportData.
    ''' </summary>
    Private _ImportDataSet As PELTALINExportImport
    ''' <summary>
    ''' LoadTree fills this tree, and btnImport_Click walks its nodes through CollectChoice to build
    ''' the import choice.
    ''' </summary>
    Private trvImport As New ProjectNavigationImportTreeView With {.Name = "trvImport", .Dock = DockStyle.Fill}
    Private chkImportSettings As New CheckBox With {.Text = "Import view settings?", .AutoSize = True}
    Private WithEvents btnImport As New Button With {.Name = "btnImport", .Text = "Import", .AutoSize = True}

    ''' <summary>
    ''' The constructor only lays out controls; the file is not opened until the dialog is shown, so
    ''' a bad file is reported over a visible dialog that then closes.
    ''' </summary>
    Public Sub New(ByVal dataFile As String)
        _FilePath = dataFile
        Dim lblColumns As New Label With {.Dock = DockStyle.Top, .Height = 20,
                                          .Text = "Existing data:" & Space(40) & "No Change      Append/Update      Replace"}
        Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .AutoSize = True}
        Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
        pnlButtons.Controls.AddRange(New Control() {btnCancel, btnImport, chkImportSettings})
        ' The Fill tree is added before the docked label and panel, so it is laid out last and
        ' takes the space they leave.
        Me.Controls.Add(trvImport)
        Me.Controls.Add(lblColumns)
        Me.Controls.Add(pnlButtons)
        Me.Text = "Import Project Units"
        Me.CancelButton = btnCancel
        Me.ClientSize = New Size(640, 480)
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

    ''' <summary>
    ''' Any failure here, whether the version check or reading the XML, ends in Me.Close, so the
    ''' tree is never built from a file of the wrong schema.
    ''' </summary>
    Private Sub ProjectUnit_Import_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Try
            Dim schemaVersion As String = XMLTools.FindSchemaVersion(_FilePath)
            Dim programVersion As String = My.Application.CurrentPELTALINDataInstance.DataSet.Schema_Version(0).Schema_Version
            ' The two versions are compared as exact strings before ReadXml runs, so no rows from
            ' a file of another version are loaded.
            If schemaVersion <> programVersion Then
                MsgBox("You are Running PELTALIN Version " + programVersion + ". The import file is from PELTALIN Version " + schemaVersion)
                Me.Close()
                Return
            End If
            Cursor.Current = Cursors.WaitCursor
            _ImportDataSet = New PELTALINExportImport
            _ImportDataSet.ReadXml(_FilePath)
            LoadTree(trvImport, _ImportDataSet)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MsgBox("There was an error reading the import file, please check the file and try again")
            ' The error is logged without rethrowing, and the dialog then closes just as it does
            ' on a version mismatch.
            ExceptionHandling.LogExceptionInHandler(ex, False)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' One root per project unit of the file, with its macro plots and their sample events built at
    ''' once (CheckNode), so a tick on any node reaches everything below it.
    ''' </summary>
    Friend Shared Sub LoadTree(ByVal tree As ProjectNavigationImportTreeView, ByVal importDataSet As PELTALINExportImport)
        tree.DataSource = importDataSet
        ' The element order is cleared and rebuilt on every call, so the tree levels always read
        ' project unit, macro plot, sample event.
        tree.ClearElementOrder()
        tree.AddPELTALINElementToOrder(ProjectNavigationImportTreeView.PELTALINInputElement.ProjectUnit)
        tree.AddPELTALINElementToOrder(ProjectNavigationImportTreeView.PELTALINInputElement.MacroPlot)
        tree.AddPELTALINElementToOrder(ProjectNavigationImportTreeView.PELTALINInputElement.SampleEvent)
        ' Old nodes are cleared first, so a second call replaces the tree rather than adding to
        ' it.
        tree.Nodes.Clear()
        ' An empty filter selects every project unit row, and the sort puts the roots in name
        ' order.
        For Each projectUnitRow As PELTALINExportImport.ProjectUnitRow In importDataSet.ProjectUnit.Select("", "ProjectUnit_Name")
            Dim node As New ProjectUnitImportNode(projectUnitRow, tree)
            tree.Nodes.Add(node)
            node.CheckNode()
        Next
    End Sub

    ''' <summary>
    ''' What the ticked tree asks ImportData for: comma-separated GUID lists, Nothing when empty.
    ''' </summary>
    Friend Class ImportChoice
        ''' <summary>
        ''' ProjectUnits and MacroPlots hold ticked nodes, ExcludeSampleEvents holds unticked
        ''' events, and the NoChange, Append and Replace lists hold ticked events that have buttons.
        ''' </summary>
        Public ProjectUnits As New List(Of String)
        Public MacroPlots As New List(Of String)
        Public ExcludeSampleEvents As New List(Of String)
        Public NoChange As New List(Of String)
        Public Append As New List(Of String)
        Public Replace As New List(Of String)
        Public AppendMacroPlots As New List(Of String)
        Public ReplaceMacroPlots As New List(Of String)
        ''' <summary>
        ''' Stays True only while every data node walked is ticked; CollectChoice clears it on the
        ''' first unticked one.
        ''' </summary>
        Public EntireDataSet As Boolean = True

        ''' <summary>
        ''' For example, a list of two GUIDs "a" and "b" gives "a,b".
        ''' </summary>
        Public Shared Function Joined(ByVal guids As List(Of String)) As String
            If guids.Count = 0 Then Return Nothing
            Return String.Join(",", guids.ToArray)
        End Function
    End Class

    ''' <summary>
    ''' Depth-first and recursive; the Contains checks keep each GUID once in a list even when the
    ''' same row appears under two project units.
    ''' </summary>
    Friend Shared Sub CollectChoice(ByVal nodes As TreeNodeCollection, ByVal choice As ImportChoice)
        For Each node As TreeNode In nodes
            ' Any node that is not a data row node is skipped together with its whole subtree,
            ' because the skip comes before the recursive call.
            If Not TypeOf node Is DataRowImportTreeNode Then Continue For
            Dim dataNode As DataRowImportTreeNode = CType(node, DataRowImportTreeNode)
            Dim guid As String = dataNode.GetPrimaryKeyGuid.ToString
            If Not dataNode.Checked Then choice.EntireDataSet = False
            If TypeOf dataNode Is ProjectUnitImportNode Then
                If dataNode.Checked AndAlso Not choice.ProjectUnits.Contains(guid) Then choice.ProjectUnits.Add(guid)
            ElseIf TypeOf dataNode Is MacroPlotImportNode Then
                If dataNode.Checked Then
                    If Not choice.MacroPlots.Contains(guid) Then choice.MacroPlots.Add(guid)
                    ' Only plots that have buttons go into the append or replace lists; a ticked
                    ' plot with neither button set is listed in MacroPlots alone.
                    If dataNode.RadioButtons AndAlso dataNode.Check2 AndAlso Not choice.AppendMacroPlots.Contains(guid) Then choice.AppendMacroPlots.Add(guid)
                    If dataNode.RadioButtons AndAlso dataNode.Check3 AndAlso Not choice.ReplaceMacroPlots.Contains(guid) Then choice.ReplaceMacroPlots.Add(guid)
                End If
            ElseIf TypeOf dataNode Is SampleEventImportNode Then
                If Not dataNode.Checked Then
                    If Not choice.ExcludeSampleEvents.Contains(guid) Then choice.ExcludeSampleEvents.Add(guid)
                ElseIf dataNode.RadioButtons Then
                    ' An event already in the database without a chosen button is left unchanged.
                    Dim list As List(Of String) = If(dataNode.Check3, choice.Replace, If(dataNode.Check2, choice.Append, choice.NoChange))
                    If Not list.Contains(guid) Then list.Add(guid)
                End If
            End If
            ' Children are walked even when this node is unticked, so a ticked event under an
            ' unticked plot is still collected.
            CollectChoice(dataNode.Nodes, choice)
        Next
        ' A sample event shown twice (under two project units) is imported when either copy is ticked.
        For Each importGuid As String In choice.NoChange.Concat(choice.Append).Concat(choice.Replace).ToList
            choice.ExcludeSampleEvents.Remove(importGuid)
        Next
    End Sub

    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImport.Click
        Try
            Dim choice As New ImportChoice
            CollectChoice(trvImport.Nodes, choice)
            ' Only project units are required; an empty macro plot list reaches ImportData as
            ' Nothing.
            If choice.ProjectUnits.Count = 0 Then
                MsgBox("You must select at least 1 project unit to import")
                Return
            End If
            ' Disabling the form blocks a second click while the import runs.
            Me.Enabled = False
            Cursor.Current = Cursors.WaitCursor
            Dim importer As New DataAccessModule.ImportData(_ImportDataSet, My.Application.CurrentPELTALINDataInstance, Nothing,
                                                             ImportChoice.Joined(choice.ProjectUnits), ImportChoice.Joined(choice.MacroPlots),
                                                             My.Application.gbl_RegistrationUnitGUID, Guid.Empty, choice.EntireDataSet,
                                                             ImportChoice.Joined(choice.ExcludeSampleEvents), ImportChoice.Joined(choice.NoChange),
                                                             ImportChoice.Joined(choice.Append), ImportChoice.Joined(choice.Replace), True,
                                                             ImportChoice.Joined(choice.AppendMacroPlots), ImportChoice.Joined(choice.ReplaceMacroPlots),
                                                             chkImportSettings.Checked, My.Application.gbl_AuditingEnabled)
            Cursor.Current = Cursors.Default
            ' The not-imported text is read before the form closes, so the follow-up dialog can be
            ' opened after Close.
            Dim notImported As String = importer.NotImportedStr
            Me.Enabled = True ' Mono's Close() does nothing on a disabled form
            Me.Close()
            If Not String.IsNullOrEmpty(notImported) Then
                ' The dialog is opened modeless with Show, after this form has already closed.
                Dim notImportedDialog As New MacroPlotsNotImported(notImported)
                notImportedDialog.Show()
            End If
        Catch ex As Exception
            ' On failure the form is enabled again and stays open, so the user can retry or
            ' cancel.
            Me.Enabled = True
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
End Class
