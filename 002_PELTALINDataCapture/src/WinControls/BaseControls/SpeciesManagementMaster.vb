' Manages species picklists through a tree of picklists beside a paired detail control, which is
' BuddyDetailControl cast to SpeciesManagementDetail and does the actual editing. Load fills the
' master species table if it is empty, while a background thread animates a progress window. It
' then binds the tree to the application dataset and builds one node per picklist row. The new,
' duplicate, edit and delete handlers first ask VerifySwitch whether the detail pane may be left,
' then rebuild the tree by matching node GUIDs against the picklist rows. Selecting a node stores
' its row in _CurrentSpeciesPickListRow, which the edit, delete, duplicate and report paths all
' read.
Imports System.IO
Imports System.Threading
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataCapture.WinControls.TreeNodes
Imports PELTALIN.Utilities
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities.DataViewTools

Namespace WinControls.BaseControls

''' <summary>
''' The home for all the Master data for the application.
''' </summary>
''' <remarks></remarks>
Public Class SpeciesManagementMaster
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseMasterPane

    ''' <summary>
    ''' identifies if the user control has been fully loaded before firing the Position Changed
    ''' event handler to allow us to navigate to the next control.
    ''' </summary>
    ''' <remarks>this flag needs to be set to True when we have completed every thing in the load function</remarks>
    Private _IsControlLoaded As Boolean
    ''' <summary>
    ''' null in the new constructor, but has the species picklist object that was created when a new one was added
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private _CurrentSpeciesPickListRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow
    ''' <summary>
    ''' Caption for the progress window. Load sets it before starting the thread, and ThreadTask
    ''' reads it once when it creates the window.
    ''' </summary>
    Private _ProgressText As String = ""


    ''' <summary>
    ''' Clearing MasterSpecies here makes Count zero, so the next Load of this pane calls
    ''' FillMasterSpecies again.
    ''' </summary>
    Private Sub SpeciesManagementMaster_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.Clear()
    End Sub

    Private Sub SpeciesManagementMaster_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
    End Sub

    ''' <summary>
    ''' Shared with ThreadTask, whose loop keeps animating while this is True. Load sets it False
    ''' once the fill finishes or fails, and that ends the loop.
    ''' </summary>
    Private _LoadingList As Boolean = False
    
    ''' <summary>
    ''' Order matters here: the progress thread starts before the fill so it is visible during
    ''' FillMasterSpecies. The tree is built while _IsControlLoaded is False, so CheckedChanged
    ''' ignores any radio changes during setup.
    ''' </summary>
    Private Sub SpeciesManagementMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            _LoadingList = True
            _ProgressText = "Loading Master Species List"
            ' The thread's window runs on that thread, so the UI thread can block in
            ' FillMasterSpecies while the bar keeps moving.
            Dim t As New Thread(AddressOf ThreadTask)
            t.IsBackground = True
            t.Start()

            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' The fill runs only when the table is empty. If this pane was disposed earlier, the
            ' Disposed handler has already emptied the table.
            If My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.Count = 0 Then
                My.Application.CurrentPELTALINDataInstance.FillMasterSpecies()

            End If
            Windows.Forms.Cursor.Current = Cursors.Default
            _LoadingList = False
            ' Roles numerically at or above Reader lose the delete, duplicate, edit and new
            ' picklist commands, so they can only view and report.
            If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
                Me.BuddyDetailControl.DeleteMenuButtonEnabled = False

                Me.mnbDelete.Visible = False
                Me.mnbDuplicatePickList.Visible = False
                Me.mnbEditList.Visible = False
                Me.mnbNewPickList.Visible = False
            End If

            If My.Application.CurrentPELTALINDataInstance IsNot Nothing Then
                _IsControlLoaded = False
                Me.trvSpeciesLists.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
                Me.trvSpeciesLists.ClearElementOrder()
                ' The element order is cleared and then given only the species picklist element,
                ' so the tree handles picklist nodes alone.
                ProjectNavigationTree.AddPELTALINElementToOrder(ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.SpeciesPickList)
                Me.ReloadSpeciesPickListTree()
                _IsControlLoaded = True
                ' This happens after _IsControlLoaded becomes True, so a change here runs
                ' CheckedChanged, which puts the detail pane into all-local-species mode.
                Me.rdoEditLocalSpecies.Checked = True

            End If
        Catch ex As Exception
            ' _LoadingList is reset on failure too; otherwise the progress thread would keep
            ' looping and its window would stay open.
            _LoadingList = False
            Windows.Forms.Cursor.Current = Cursors.Default
            LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' displays the menu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mndPickLists_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mndPickLists.Activate
        Try
            Me.mndPickLists.Show()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' A new list is created only if the detail control agrees to leave its current edit. The
    ''' selected index is remembered so the old list can be selected again if creation is cancelled.
    ''' </summary>
    Private Sub mnbNewPickList_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbNewPickList.Activate
        Dim ExistingGuidList As New List(Of System.Guid)
        Try
            If Me.BuddyDetailControl.VerifySwitch Then


                Dim ThisListItem As Integer = -1
                If Me.trvSpeciesLists.SelectedNode IsNot Nothing Then
                    ThisListItem = Me.trvSpeciesLists.SelectedNode.Index

                End If
                ' NewSpeciesPickList returns True when a row was created; its CurrentEditRow is
                ' then the new picklist row.
                If Me.SpeciesManagementDetailCtrl.NewSpeciesPickList() Then
                    Me._CurrentSpeciesPickListRow = Me.SpeciesManagementDetailCtrl.CurrentEditRow

                    ' The GUIDs of the current nodes are gathered before the refresh. Any picklist
                    ' row whose GUID is not among them becomes a new node, and that node is
                    ' selected.
                    For Each CurrentNode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvSpeciesLists.Nodes
                        ExistingGuidList.Add(CurrentNode.GetPrimaryKeyGuid)


                    Next
                    Me.RefreshSpeciesPickListBaseNodes(ExistingGuidList)


                Else
                    ' Clearing first makes reassigning the same node a real selection change, so
                    ' AfterSelect runs ReSelect and the detail pane reloads the old list.
                    Me.trvSpeciesLists.SelectedNode = Nothing
                    If ThisListItem > -1 Then
                        Me.trvSpeciesLists.SelectedNode = Me.trvSpeciesLists.Nodes.Item(ThisListItem)
                    End If

                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Creates an empty list the same way as mnbNewPickList_Activate, then copies the selected
    ''' list's records into it.
    ''' </summary>
    Private Sub mnbDuplicatePickList_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDuplicatePickList.Activate
        Dim ExistingGuidList As New List(Of System.Guid)
        Try
            If Me.trvSpeciesLists.SelectedNode Is Nothing Then
                MessageBox.Show("Please select a picklist to duplicate", "No Picklist", MessageBoxButtons.OK)
                Exit Try
            End If
            If Me.BuddyDetailControl.VerifySwitch Then

                'store this list item
                Dim ThisListItem As Integer
                Dim PickListRowForCopy As PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow
                ThisListItem = Me.trvSpeciesLists.SelectedNode.Index
                ' The source row must be captured now, because NewSpeciesPickList and the
                ' selection change that follows replace _CurrentSpeciesPickListRow with the new
                ' row.
                PickListRowForCopy = Me._CurrentSpeciesPickListRow
                If Me.SpeciesManagementDetailCtrl.NewSpeciesPickList() Then
                    Me._CurrentSpeciesPickListRow = Me.SpeciesManagementDetailCtrl.CurrentEditRow
                    For Each CurrentNode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvSpeciesLists.Nodes
                        ExistingGuidList.Add(CurrentNode.GetPrimaryKeyGuid)


                    Next
                    ' The refresh selects the new node, and AfterSelect, through ReSelect, makes
                    ' _CurrentSpeciesPickListRow the new row. CopyPicklistRecords therefore copies
                    ' from the saved source into the new list.
                    Me.RefreshSpeciesPickListBaseNodes(ExistingGuidList)
                    'now copy the contents of the other list
                    Me.SpeciesManagementDetailCtrl.CopyPicklistRecords(PickListRowForCopy, Me._CurrentSpeciesPickListRow)
                    'set this to the new list
                    ThisListItem = Me.trvSpeciesLists.SelectedNode.Index
                    ' Re-selecting the new list after the copy reloads the detail pane, so it
                    ' shows the copied records.
                    Me.trvSpeciesLists.SelectedNode = Nothing
                    Me.trvSpeciesLists.SelectedNode = Me.trvSpeciesLists.Nodes.Item(ThisListItem)
                Else
                    Me.trvSpeciesLists.SelectedNode = Nothing
                    ' If creation was cancelled, the original list is selected again using the
                    ' index taken before the attempt.
                    Me.trvSpeciesLists.SelectedNode = Me.trvSpeciesLists.Nodes.Item(ThisListItem)

                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the current list for editing and then refreshes the nodes, so edits such as a renamed
    ''' list show in the tree. The same index is then selected again.
    ''' </summary>
    Private Sub mnbEditList_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbEditList.Activate
        Dim ExistingGuidList As New List(Of System.Guid)
        Dim ThisListItem As Integer
        Try
            If Me.trvSpeciesLists.SelectedNode Is Nothing Then
                MessageBox.Show("Please select a picklist to edit", "No Picklist", MessageBoxButtons.OK)
                Exit Try
            End If
            If Me.BuddyDetailControl.VerifySwitch Then
                Me.SpeciesManagementDetailCtrl.EditSpeciesPickList(Me._CurrentSpeciesPickListRow, True)
                For Each CurrentNode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvSpeciesLists.Nodes
                    ExistingGuidList.Add(CurrentNode.GetPrimaryKeyGuid)


                Next
                Me.RefreshSpeciesPickListBaseNodes(ExistingGuidList)
                'set this to the new list
                ThisListItem = Me.trvSpeciesLists.SelectedNode.Index
                Me.trvSpeciesLists.SelectedNode = Nothing
                Me.trvSpeciesLists.SelectedNode = Me.trvSpeciesLists.Nodes.Item(ThisListItem)

            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the selected list after confirmation, rebuilds the tree, and selects the node just
    ''' above the deleted one. For example, deleting index 3 selects index 2, and deleting index 0
    ''' selects the new index 0.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim ExistingGuidList As New List(Of System.Guid)
        Dim ThisListItem As Integer
        Try
            If Me.trvSpeciesLists.SelectedNode Is Nothing Then
                MessageBox.Show("Please select a picklist to delete", "No Picklist", MessageBoxButtons.OK)
                Exit Try
            End If
            Select Case MessageBox.Show("Do you really want to delete the " & Me._CurrentSpeciesPickListRow.SpeciesPickList_Name & " picklist?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                Case Windows.Forms.DialogResult.Yes
                    ThisListItem = Me.trvSpeciesLists.SelectedNode.Index
                    Me.SpeciesManagementDetailCtrl.DeleteSpeciesPickList(Me._CurrentSpeciesPickListRow)
                    ' The tree is rebuilt from the remaining rows, and the GUID pass that follows
                    ' refreshes those fresh nodes.
                    ReloadSpeciesPickListTree()
                    For Each CurrentNode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvSpeciesLists.Nodes
                        ExistingGuidList.Add(CurrentNode.GetPrimaryKeyGuid)


                    Next
                    Me.RefreshSpeciesPickListBaseNodes(ExistingGuidList)
                    If Me.trvSpeciesLists.Nodes.Count > 0 Then
                        If ThisListItem > 0 Then
                            Me.trvSpeciesLists.SelectedNode = Me.trvSpeciesLists.Nodes.Item(ThisListItem - 1)
                        Else
                            Me.trvSpeciesLists.SelectedNode = Me.trvSpeciesLists.Nodes.Item(0)
                        End If
                    Else
                        ' With no lists left, nothing is selected. VerifySwitch is called only for
                        ' its effect on the detail control, and its result is not used.
                        Me.trvSpeciesLists.SelectedNode = Nothing
                        Me.BuddyDetailControl.VerifySwitch()

                    End If

                ' Choosing No leaves the tree and the data unchanged.
                Case Windows.Forms.DialogResult.No
            End Select
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub mnbPicklistReport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbPicklistReport.Activate

        Try
            If Me.trvSpeciesLists.SelectedNode Is Nothing Then
                MessageBox.Show("Please select a picklist for the report", "No Picklist", MessageBoxButtons.OK)
                Exit Try
            End If
            ' False limits the report to the species on the current picklist.
            Me.DisplayReport(False)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the species of the current picklist to a CSV file. The first line holds the column
    ''' names, and each report row becomes one line.
    ''' </summary>
    Private Sub mnbPicklistReportCSV_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbPicklistReportCSV.Activate
        Dim allSpeciesInReport As Boolean = False
        Dim csvString As String = ","
        Dim outFile As StreamWriter = Nothing
        Try

            If Me.trvSpeciesLists.SelectedNode Is Nothing Then
                MessageBox.Show("Please select a picklist for the report", "No Picklist", MessageBoxButtons.OK)
                Exit Try
            End If

            ' The save dialog opens in this fixed folder, and its filter shows only .csv files.
            Me.SaveFileDialogSppReportCSV.InitialDirectory = "C:\PELTALIN"

            Me.SaveFileDialogSppReportCSV.Filter = "Microsoft Access (*.csv)|*.csv"

            If Me.SaveFileDialogSppReportCSV.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim NewFile As String = Me.SaveFileDialogSppReportCSV.FileName
                Dim DbFolder As String = Me.SaveFileDialogSppReportCSV.FileName.Substring(0, Me.SaveFileDialogSppReportCSV.FileName.LastIndexOf("\") + 1)
                ' False limits the data to the selected picklist. If no picklist row is current,
                ' LoadSpeciesForReportDataSet returns all local species instead.
                Dim speciesDataSet As FFIspeciesDataSet = LoadSpeciesForReportDataSet(allSpeciesInReport)

                Dim speciesDataTable As System.Data.DataTable = speciesDataSet.LocalSpeciesForReport

                'now that we have the data create the new DATA 
                outFile = New StreamWriter(NewFile)

                Dim currentDetailCsvPrefix As String = ""
                Dim currentDetailCsvValue As String = ""

                Dim tempDetailCsvRow As New Text.StringBuilder
                Dim tempDetailCsvValue As New Text.StringBuilder

                '---------------------------------------------
                'START of Write header names
                '--------------------------------------------

                For Each DetailColumnName As System.Data.DataColumn In speciesDataTable.Columns

                    currentDetailCsvValue = DetailColumnName.ColumnName
                    ' Parent columns are renamed with a MasterSpecies prefix, and PickList becomes
                    ' ReportType, because that column holds the report title rather than a list
                    ' name.
                    If currentDetailCsvValue = "Parent_ScientificName" Then currentDetailCsvValue = "MasterSpecies_ScientificName" _
                    Else If currentDetailCsvValue = "Parent_ITIS_TSN" Then currentDetailCsvValue = "MasterSpecies_ITIS_TSN" _
                    Else If currentDetailCsvValue = "Parent_Genus" Then currentDetailCsvValue = "MasterSpecies_Genus" _
                    Else If currentDetailCsvValue = "Parent_Family" Then currentDetailCsvValue = "MasterSpecies_Family" _
                    Else If currentDetailCsvValue = "Parent_NotBiological" Then currentDetailCsvValue = "MasterSpecies_NotBiolgoical" _
                    Else If currentDetailCsvValue = "PickList" Then currentDetailCsvValue = "ReportType"
                    
                    ' The first column gets an empty prefix and every later one a comma. For
                    ' example, columns A, B and C give "A,B,C" with no leading or trailing comma.
                    tempDetailCsvRow.Append(currentDetailCsvPrefix).Append(currentDetailCsvValue)
                    currentDetailCsvPrefix = csvString

                Next

                'now write out the head information to the file
                outFile.WriteLine(tempDetailCsvRow.ToString)

                '--------------------------------------------------
                'END of Write header names
                '--------------------------------------------------

                '--------------------------------------------------
                'BEGIN Set Field VAlues
                '--------------------------------------------------

                Dim tempDetailString As String

                For Each DetailRow As System.Data.DataRow In speciesDataTable.Rows

                    ' The prefix and the builders are reset for each row, so no comma or text
                    ' carries over from the previous line.
                    currentDetailCsvPrefix = ""
                    tempDetailCsvRow = New Text.StringBuilder
                    tempDetailCsvValue = New Text.StringBuilder

                    For Each DetailColumn As System.Data.DataColumn In speciesDataTable.Columns

                        'reinititalize and remove all the old information
                        tempDetailCsvValue.Remove(0, tempDetailCsvValue.Length)

                        ' Embedded double quotes are doubled. For example, the value say "hi" is
                        ' written as "say ""hi""" once the string quotes are added.
                        Dim updateString As String = """"
                        Dim replaceString As String = """"""

                        ' A database null becomes an empty field. For a string column it is
                        ' written as "".
                        If Not IsDBNull(DetailRow(DetailColumn.ColumnName)) Then
                            tempDetailString = CType(DetailRow(DetailColumn.ColumnName), String).Replace(updateString, replaceString)
                        Else
                            tempDetailString = ""
                        End If

                        'If the column dataype is a string then quote it or if it was just blank in the database
                        If DetailColumn.DataType.ToString = "System.String" Then
                            ' The builder was cleared before this value, so the CR and LF
                            ' replacements apply to this field alone. A value spread over two
                            ' lines ends up on one line with spaces.
                            tempDetailCsvValue.Append(""""c).Append(tempDetailString).Replace(ControlChars.Lf, " "c).Replace(ControlChars.Cr, " "c).Append(""""c)
                        Else
                            tempDetailCsvValue.Append(tempDetailString).Replace(ControlChars.Lf, " "c).Replace(ControlChars.Cr, " "c)
                        End If

                        'create the begininng of the detail line
                        tempDetailCsvRow.Append(currentDetailCsvPrefix).Append(tempDetailCsvValue)
                        'assign the csvPrefix to the csvString for subsequent loops.
                        currentDetailCsvPrefix = csvString

                    Next

                    'now write out the head information to the file
                    outFile.WriteLine(tempDetailCsvRow.ToString)


                Next

                '--------------------------------------------------
                'END Set Field VAlues
                '--------------------------------------------------

            End If

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            ' The writer is closed whether the export finished or failed, which releases the
            ' output file.
            If outFile IsNot Nothing Then outFile.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The radio buttons switch between editing all local species, with the tree disabled and the
    ''' picklist menu hidden, and editing one picklist. The handler acts only after Load has
    ''' finished.
    ''' </summary>
    Private Sub rdoEditLocalSpecies_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoEditLocalSpecies.CheckedChanged
        Try
            If Me._IsControlLoaded Then
                If Me.BuddyDetailControl.VerifySwitch Then
                    If Me.rdoEditLocalSpecies.Checked Then
                        ' The selection is cleared so that no picklist stays marked while the pane
                        ' edits every local species.
                        Me.trvSpeciesLists.SelectedNode = Nothing

                        Me.SpeciesManagementDetailCtrl.EditAllLocalSpecies()
                        Me.trvSpeciesLists.Enabled = False
                        Me.mndPickLists.Visible = False

                    Else
                        Me.trvSpeciesLists.Enabled = True
                        Me.mndPickLists.Visible = True

                        If trvSpeciesLists.Nodes.Count > 0 Then
                            ' Selecting the first node raises AfterSelect, and ReSelect loads that
                            ' picklist into the detail pane.
                            Me.trvSpeciesLists.SelectedNode = Me.trvSpeciesLists.Nodes.Item(0)
                        Else
                            Me.BuddyDetailControl.VerifySwitch()
                            trvSpeciesLists.SelectedNode = Nothing

                        End If
                    End If
                Else
                    ' If the detail control refuses the switch, both radios are set back. The flag
                    ' is lowered meanwhile so that this change does not run the handler's logic
                    ' again.
                    Me._IsControlLoaded = False
                    Me.rdoEditLocalSpecies.Checked = Not Me.rdoEditLocalSpecies.Checked
                    Me.rdoEditPicklists.Checked = Not Me.rdoEditLocalSpecies.Checked
                    Me._IsControlLoaded = True
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try


    End Sub

    ''' <summary>
    ''' Cancelling here keeps the current node selected whenever the detail control will not release
    ''' its edit, such as when changes are unsaved and the user declines to leave.
    ''' </summary>
    Private Sub trvSpeciesLists_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvSpeciesLists.BeforeSelect
        Try
            If Me.BuddyDetailControl.VerifySwitch Then

            Else
                e.Cancel = True

            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Syncs the detail pane with the tree. With a node selected, its row becomes the current
    ''' picklist and is loaded for viewing. With nothing selected, the pane goes back to all local
    ''' species.
    ''' </summary>
    Public Sub ReSelect()
        Try
            If Me.trvSpeciesLists.SelectedNode IsNot Nothing Then

                ' SelectedDataRowNode is cast to SpeciesPickListNode, since every node in this
                ' tree is built as that type.
                Me._CurrentSpeciesPickListRow = CType(Me.trvSpeciesLists.SelectedDataRowNode, TreeNodes.SpeciesPickListNode).GetElementRow
                Me.rdoEditLocalSpecies.Checked = False

                Me.SpeciesManagementDetailCtrl.EditSpeciesPickList(Me._CurrentSpeciesPickListRow, False)

                Me.trvSpeciesLists.Focus()

            Else
                Me.rdoEditLocalSpecies.Checked = True
                Me.SpeciesManagementDetailCtrl.EditAllLocalSpecies()
                Me.trvSpeciesLists.Focus()

            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Every completed selection, from the user or from code, goes through ReSelect.
    ''' </summary>
    Private Sub trvSpeciesLists_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvSpeciesLists.AfterSelect
        Try
            Me.ReSelect()
        Catch ex As Exception

            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the tree against the current rows without clearing it. Existing nodes are refreshed
    ''' in place, and any new picklist is selected.
    ''' </summary>
    Public Overloads Sub Refresh()
        Dim ExistingGuidList As New List(Of System.Guid)
        Try
            For Each CurrentNode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvSpeciesLists.Nodes
                ExistingGuidList.Add(CurrentNode.GetPrimaryKeyGuid)


            Next
            Me.RefreshSpeciesPickListBaseNodes(ExistingGuidList)
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reconciles tree nodes with picklist rows by GUID. Matching nodes are refreshed, rows without
    ''' a node become nodes added at the end, and nodes whose GUID has no row are removed. For
    ''' example, nodes A, B and C against rows A, C and D refresh A and C, add and select D, and
    ''' remove B. The caller's list is emptied of matched GUIDs as it goes.
    ''' </summary>
    Private Sub RefreshSpeciesPickListBaseNodes(ByVal ExistingNodeList As List(Of Guid))


        Try
            Dim TempSelectedNode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode

            For Each currentRow As PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow In My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.Rows
                'check to see if the node is in the existingList
                'if it IS then rfresh and remove it from the list
                If ExistingNodeList.Contains(currentRow.SpeciesPickList_GUID) Then
                    For Each TestNode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvSpeciesLists.Nodes
                        If TestNode.GetPrimaryKeyGuid.Equals(currentRow.SpeciesPickList_GUID) Then
                            TestNode.RefreshNode(False)
                            ' Removing a matched GUID leaves, after the row loop, only the GUIDs
                            ' of nodes whose rows no longer exist.
                            ExistingNodeList.Remove(currentRow.SpeciesPickList_GUID)
                            Exit For
                        End If

                    Next

                Else
                    'otherwise this is a new node
                    ' and since they are sorted then add it at the position we found it


                    Dim tempPickListRow As PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow = currentRow
                    ' ProjectNavigationTree returns trvSpeciesLists, so the new node goes into the
                    ' same tree this method scans.
                    TempSelectedNode = New TreeNodes.SpeciesPickListNode(tempPickListRow, ProjectNavigationTree)
                    ProjectNavigationTree.Nodes.Add(TempSelectedNode)
                End If

            Next
            'here remove any leftover items from the tree
            'they have been deleted from the node list and need to be removed from the tree structure
            For Each TempGuid As Guid In ExistingNodeList
                For Each CurrentNode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvSpeciesLists.Nodes
                    If TempGuid.Equals(CurrentNode.GetPrimaryKeyGuid) Then
                        Me.trvSpeciesLists.Nodes.Remove(CurrentNode)
                        Exit For
                    End If
                Next

            Next
            ' TempSelectedNode holds the last node created in this pass. If no node was created,
            ' the current selection stays as it is.
            If TempSelectedNode IsNot Nothing Then
                TempSelectedNode.RefreshNode(False)
                Me.trvSpeciesLists.SelectedNode = TempSelectedNode
                Me.trvSpeciesLists.Focus()

            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch, with one node per picklist row in table order and nothing
    ''' selected. If the tree has no DataSource, the tree is left empty.
    ''' </summary>
    Public Sub ReloadSpeciesPickListTree()
        Try
            Me.trvSpeciesLists.Nodes.Clear()
            If Me.trvSpeciesLists.DataSource Is Nothing Then
                Exit Try

            End If
            For Each currentRow As PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow In My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.Rows
                Dim tempPickListRow As PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow = currentRow
                Me.trvSpeciesLists.Nodes.Add(New TreeNodes.SpeciesPickListNode(tempPickListRow, Me.trvSpeciesLists))

            Next
            Me.trvSpeciesLists.SelectedDataRowNode = Nothing
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the report viewer. With ShowAll, every local species is listed. Otherwise only the
    ''' current picklist's species are listed, under that picklist's name.
    ''' </summary>
    Private Sub DisplayReport(ByVal ShowAll As Boolean)

        Dim rptLocation As New Text.StringBuilder
        Try
            Dim speciesDataSet As FFIspeciesDataSet = LoadSpeciesForReportDataSet(ShowAll)
            Dim speciesDataTable As DataTable = speciesDataSet.LocalSpeciesForReport

            ' This report definition name is passed as the report path to SpeciesReportDisplay.
            rptLocation.Append("PELTALIN.DataCapture.SpeciesReport.rdlc")
            Dim testReport As DataCapture.WinControls.Species.SpeciesReportDisplay = Nothing

            If ShowAll Then
                testReport = New DataCapture.WinControls.Species.SpeciesReportDisplay(rptLocation.ToString, speciesDataTable)
            Else

                If Me._CurrentSpeciesPickListRow IsNot Nothing Then
                    testReport = New DataCapture.WinControls.Species.SpeciesReportDisplay(rptLocation.ToString, speciesDataTable, Me._CurrentSpeciesPickListRow.SpeciesPickList_Name)
                End If
            End If
            testReport.Show()

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Flattens local species, together with their parent taxonomy, into a report table. It uses
    ''' every local species when PrintAll is set or no picklist is current; otherwise it uses only
    ''' the species linked to the current picklist. It returns Nothing if any step throws.
    ''' </summary>
    Private Function LoadSpeciesForReportDataSet(ByVal PrintAll As Boolean) As FFIspeciesDataSet

        Try
            Dim SpeciesRows() As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow
            If PrintAll Or Me._CurrentSpeciesPickListRow Is Nothing Then
                SpeciesRows = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.Select
            Else

                ' The link table ties species to picklists. Its rows for this picklist are
                ' selected with a filter of the form column = 'guid', and their local species
                ' GUIDs are then collected.
                Dim ConnectorRows = My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.Select(My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn.ColumnName & " = '" & Me._CurrentSpeciesPickListRow.SpeciesPickList_GUID.ToString & "'")
                Dim SppGuidList As New List(Of System.Guid)
                For Each currentConnectorRow As PELTALINDataAccess.PELTALINDataSet.MM_LocalSpecies_SpeciesPickListRow In ConnectorRows
                    SppGuidList.Add(currentConnectorRow.MM_LocalSpecies_GUID)

                Next
                Dim sppFilter As New Text.StringBuilder

                sppFilter.Append(GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName, SppGuidList, False))
                SpeciesRows = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.Select(sppFilter.ToString)
            End If

            Dim speciesDataSet As New FFIspeciesDataSet
            For Each currentSpecies As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow In SpeciesRows
                Dim currentRow As FFIspeciesDataSet.LocalSpeciesForReportRow = speciesDataSet.LocalSpeciesForReport.NewLocalSpeciesForReportRow
                With currentRow
                    ' The GUID is stored as text in the report row.
                    .LocalSpecies_GUID = currentSpecies.LocalSpecies_GUID.ToString
                    If Not currentSpecies.IsLocalSpecies_CommentNull Then .LocalSpecies_Comment = currentSpecies.LocalSpecies_Comment
                    If Not currentSpecies.IsLocalSpecies_CommonNameNull Then .LocalSpecies_CommonName = currentSpecies.LocalSpecies_CommonName
                    .LocalSpecies_Concern = currentSpecies.LocalSpecies_Concern
                    .LocalSpecies_Cultural = currentSpecies.LocalSpecies_Cultural
                    If Not currentSpecies.IsLocalSpecies_DescriptionNull Then .LocalSpecies_Description = currentSpecies.LocalSpecies_Description
                    .LocalSpecies_Invasive = currentSpecies.LocalSpecies_Invasive
                    If Not currentSpecies.IsLocalSpecies_LifeCycleNull Then .LocalSpecies_LifeCycle = currentSpecies.LocalSpecies_LifeCycle
                    .LocalSpecies_Nativity = currentSpecies.LocalSpecies_Nativity
                    ' The life form name is read through the parent relation named
                    ' LU_LifeForm_LocalSpecies_FK.
                    If Not currentSpecies.IsLocalSpecies_PreferedLifeForm_GUIDNull Then .LocalSpecies_PreferedLifeForm = CType(currentSpecies.GetParentRow("LU_LifeForm_LocalSpecies_FK"), PELTALINDataAccess.PELTALINDataSet.LU_LifeFormRow).LU_LifeForm_Name
                    .LocalSpecies_Retired = currentSpecies.LocalSpecies_Retired
                    If Not currentSpecies.IsLocalSpecies_SymbolNull Then .LocalSpecies_Symbol = currentSpecies.LocalSpecies_Symbol
                    .LocalSpecies_UserAdded = currentSpecies.LocalSpecies_UserAdded
                    If Not currentSpecies.IsLocalSpecies_UV1Null Then .LocalSpecies_UV1 = currentSpecies.LocalSpecies_UV1
                    If Not currentSpecies.IsLocalSpecies_UV2Null Then .LocalSpecies_UV2 = currentSpecies.LocalSpecies_UV2
                    If Not currentSpecies.IsLocalSpecies_UV3Null Then .LocalSpecies_UV3 = currentSpecies.LocalSpecies_UV3

                    ' The master species parent takes priority. The auxiliary parent is used only
                    ' when no master GUID is set, and with neither, the Parent columns stay empty.
                    If Not currentSpecies.IsLocalSpecies_MasterSpeciesGUIDNull Then
                        Dim tempSppRow As PELTALINDataAccess.PELTALINDataSet.MasterSpeciesRow = CType(currentSpecies.GetParentRow("MasterSpecies_LocalSpecies_FK"), PELTALINDataAccess.PELTALINDataSet.MasterSpeciesRow)

                        If Not tempSppRow.IsMasterSpecies_FamilyNull Then .Parent_Family = tempSppRow.MasterSpecies_Family
                        If Not tempSppRow.IsMasterSpecies_GenusNull Then .Parent_Genus = tempSppRow.MasterSpecies_Genus
                        If Not tempSppRow.IsMasterSpecies_ITIS_TSNNull Then .Parent_ITIS_TSN = CStr(tempSppRow.MasterSpecies_ITIS_TSN)
                        .Parent_NotBiological = tempSppRow.MasterSpecies_NotBiological
                        If Not tempSppRow.IsMasterSpecies_ScientificNameNull Then .Parent_ScientificName = tempSppRow.MasterSpecies_ScientificName

                    ElseIf Not currentSpecies.IsLocalSpecies_AuxSpeciesGUIDNull Then
                        Dim tempSppRow As PELTALINDataAccess.PELTALINDataSet.AuxSpeciesRow = CType(currentSpecies.GetParentRow("AuxSpecies_LocalSpecies_FK"), PELTALINDataAccess.PELTALINDataSet.AuxSpeciesRow)

                        If Not tempSppRow.IsAuxSpecies_FamilyNull Then .Parent_Family = tempSppRow.AuxSpecies_Family
                        If Not tempSppRow.IsAuxSpecies_GenusNull Then .Parent_Genus = tempSppRow.AuxSpecies_Genus
                        If Not tempSppRow.IsAuxSpecies_ITIS_TSNNull Then .Parent_ITIS_TSN = CStr(tempSppRow.AuxSpecies_ITIS_TSN)
                        .Parent_NotBiological = tempSppRow.AuxSpecies_NotBiological
                        If Not tempSppRow.IsAuxSpecies_ScientificNameNull Then .Parent_ScientificName = tempSppRow.AuxSpecies_ScientificName


                    End If

                    If Me._CurrentSpeciesPickListRow IsNot Nothing Then
                        .PickList = Me._CurrentSpeciesPickListRow.SpeciesPickList_Name
                    End If

                    ' This block decides the final PickList value. For example, unit North with
                    ' list Shrubs gives "AdminUnit: North - Shrubs Picklist Species Report".
                    If PrintAll Then
                        .PickList = "AdminUnit: " & My.Application.gbl_RegistrationUnitRow.RegistrationUnit_Name & " - Full Species Report"
                    Else
                        If Me._CurrentSpeciesPickListRow Is Nothing Then
                            .PickList = " Picklist Species Report"
                        Else
                            .PickList = "AdminUnit: " & My.Application.gbl_RegistrationUnitRow.RegistrationUnit_Name & " - " & Me._CurrentSpeciesPickListRow.SpeciesPickList_Name & " Picklist Species Report"
                        End If
                    End If

                End With
                ' Each species becomes exactly one report row, so the row count matches the number
                ' of selected species.
                speciesDataSet.LocalSpeciesForReport.AddLocalSpeciesForReportRow(currentRow)
            Next

            Return speciesDataSet

        Catch ex As Exception

            LogExceptionInFunction(ex, False)
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' RefreshSpeciesPickListBaseNodes and Load use this property to reach trvSpeciesLists.
    ''' </summary>
    Public ReadOnly Property ProjectNavigationTree() As ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
        Get
            Return Me.trvSpeciesLists
        End Get
    End Property

    Public ReadOnly Property SpeciesManagementDetailCtrl() As SpeciesManagementDetail
        Get
            ' CType throws InvalidCastException if the paired detail control is not a
            ' SpeciesManagementDetail.
            Return CType(Me.BuddyDetailControl, SpeciesManagementDetail)

        End Get
    End Property
    ''' <summary>
    ''' Holds Nothing until a picklist has been created or selected.
    ''' </summary>
    Public ReadOnly Property CurrentSpeciesListRow() As System.Data.DataRow

        Get
            Return Me._CurrentSpeciesPickListRow
        End Get
    End Property


    ''' <summary>
    ''' Shows the progress window for the master species load on its own thread and moves the bar
    ''' every 250 ms until Load sets _LoadingList to False.
    ''' </summary>
    Private Sub ThreadTask()
        Dim ProgressBarCtl As New Utilities.ProgressBar

        ProgressBarCtl.TopMost = True

        ProgressBarCtl.Text = _ProgressText

        ProgressBarCtl.Show()
        While _LoadingList
            ' The bar moves 5 at a time and goes back to Minimum when the next step would pass
            ' Maximum. With a Maximum of 100, 95 becomes 100, and 100 becomes Minimum.
            If ProgressBarCtl.ProgressBar1.Value + 5 > ProgressBarCtl.ProgressBar1.Maximum Then
                ProgressBarCtl.ProgressBar1.Value = ProgressBarCtl.ProgressBar1.Minimum
            Else
                ProgressBarCtl.ProgressBar1.Value = ProgressBarCtl.ProgressBar1.Value + 5
            End If

            ProgressBarCtl.Update()
            ProgressBarCtl.Refresh()
            ProgressBarCtl.ProgressBar1.Update()
            ProgressBarCtl.ProgressBar1.Refresh()
            ProgressBarCtl.Update()
            ProgressBarCtl.Refresh()
            ' The 250 ms pause sets the animation speed and is also the longest delay before the
            ' loop notices _LoadingList has become False.
            Threading.Thread.Sleep(250)


        End While
        _LoadingList = True
        ProgressBarCtl.Close()


    End Sub

    Private Sub SpeciesManagementMaster_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub

End Class


End Namespace
