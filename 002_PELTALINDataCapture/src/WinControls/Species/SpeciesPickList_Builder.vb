' Edits which local species belong to one species picklist by managing rows of the
' MM_LocalSpecies_SpeciesPickList link table. Two grids are bound to the same LocalSpecies table:
' one is filtered to the GUIDs in _AssignedLocalSpeciesGuids, and the other to every GUID not in
' that list. Assigning or removing a species adds a link row or marks one deleted, updates the
' GUID list, then rebuilds both filters so the species moves from one grid to the other. The GUID
' list must be filled by SetLocalSpeciesBindingSources before any filter string is built.
' Save_Changes ends the picklist edit, checks row errors and then asks the shared data instance to
' update.
Option Explicit On
Option Infer Off
Option Strict On

Imports PELTALIN.DataCapture.Utils
Imports PELTALIN.DataCapture.Utils.DataGridView_Helpers
Imports PELTALIN.Utilities.Forms
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.Utilities.DataViewTools

Namespace WinControls.Species
Public Class SpeciesPickList_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    Public Sub New()
        ' The base control receives the DataSet of the current data instance, which every table
        ' access in this class also reads through My.Application.
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)

        _ElementTypeName = "Species Picklist"

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Try
            ' No picklist row is set on this path, so the assigned-GUID list stays empty and the
            ' assigned grid's filter is built from an empty list.
            SetLocalSpeciesBindingSources()
            SpeciesPickListBindingSource.AddNew()
        Catch ex As Exception
            LogExceptionInFormNew(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Opens an existing picklist and positions the picklist binding source on it, optionally
    ''' showing the add/edit dialog.
    ''' </summary>
    Public Sub New(ByRef SpeciesPickListRow As SpeciesPickListRow, ByVal UsePopup As Boolean)
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)

        _ElementTypeName = "Species Picklist"

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Try
            ' The row must be stored before SetLocalSpeciesBindingSources runs, because that
            ' method reads it to collect the GUIDs already assigned to this picklist.
            _SpeciesPickListRow = SpeciesPickListRow

            SetLocalSpeciesBindingSources()
            SetSpeciesPickListBindingSources()

            ' Find returns the list index of the row whose GUID column equals this picklist's
            ' GUID, and setting Position makes that row current for the bound controls.
            SpeciesPickListBindingSource.Position = SpeciesPickListBindingSource.Find(My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.SpeciesPickList_GUIDColumn.ColumnName, _SpeciesPickListRow.SpeciesPickList_GUID)

            If UsePopup Then
                ' ShowDialog is modal, so the constructor does not return until the dialog closes.
                f_AddEditPickList = New AddEditPickList(_SpeciesPickListRow)
                f_AddEditPickList.ShowDialog()
            End If
        Catch ex As Exception
            LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    Private Sub SpeciesPickList_Builder_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Mono generates the grids' columns anew once the builder is shown: format them again
        FormatGrid(dtgAvailableSpecies, My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.TableName, Nothing)
        FormatGrid(dtgAssignedSpecies, My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.TableName, Nothing)
    End Sub

#Region " Variables "

    ''' <summary>
    ''' The picklist being edited; it is Nothing when the parameterless constructor is used, and
    ''' CurrentEditRow returns it.
    ''' </summary>
    Private _SpeciesPickListRow As SpeciesPickListRow
    ''' <summary>
    ''' GUIDs of the local species linked to the picklist. Both grid filters are built from this
    ''' list, so it has to change in step with the link rows.
    ''' </summary>
    Private _AssignedLocalSpeciesGuids As List(Of Guid)

    Private f_AddEditPickList As AddEditPickList


#End Region

#Region " Event Handlers "


    ''' <summary>
    ''' Links the species selected in the available grid to this picklist. Because the available
    ''' grid hides assigned GUIDs, a selected row is normally not linked already.
    ''' </summary>
    Private Sub btnAssignSelectedSpecies_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAssignSelectedSpecies.Click
        Try
            Dim AvailableSpecies As LocalSpeciesRow = GetCurrentAvailableSpeciesRow()
            If AvailableSpecies Is Nothing Then
                MessageBox.Show("Select an available species.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else

                Dim NewMM_LocalSpecies_SpeciesPickListRow As MM_LocalSpecies_SpeciesPickListRow
                NewMM_LocalSpecies_SpeciesPickListRow = _
                    My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.NewMM_LocalSpecies_SpeciesPickListRow

                NewMM_LocalSpecies_SpeciesPickListRow.MM_LocalSpecies_GUID = AvailableSpecies.LocalSpecies_GUID
                NewMM_LocalSpecies_SpeciesPickListRow.MM_SpeciesPickList_GUID = _SpeciesPickListRow.SpeciesPickList_GUID
                My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.AddMM_LocalSpecies_SpeciesPickListRow(NewMM_LocalSpecies_SpeciesPickListRow)
                ' The GUID is added before the filters are rebuilt, since both filter strings are
                ' generated from this list.
                _AssignedLocalSpeciesGuids.Add(AvailableSpecies.LocalSpecies_GUID)

                AssignedLocalSpeciesBindingSource.Filter = GetAssignedFilterString()
                ' This replaces the whole available filter, so any name or symbol filter applied
                ' through chkApplyFilter is dropped after an assignment.
                AvailableLocalSpeciesBindingSource.Filter = GetAvailableFilterString()
            End If

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try


    End Sub
    Private Sub btnRemoveSelectedSpecies_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemoveSelectedSpecies.Click
        Try
            ' Removal is refused when the user's access level compares at or above Reader; no link
            ' row is touched in that case.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Builds the filters only after finding the link row, so a selection with no matching
            ' link row changes nothing.
            Dim RemoveSpecies As LocalSpeciesRow = GetCurrentAssignedSpeciesRow()

            If RemoveSpecies Is Nothing Then
                MessageBox.Show("Select an assigned species.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim RemoveMMRow As MM_LocalSpecies_SpeciesPickListRow

                With My.Application.CurrentPELTALINDataInstance
                    For Each MM_LocalSpecies_SpeciesPickListRow As MM_LocalSpecies_SpeciesPickListRow In _
                            .DataSet.MM_LocalSpecies_SpeciesPickList.Rows

                        ' A deleted DataRow throws when its current field values are read, so
                        ' deleted link rows must be skipped before the GUIDs are compared.
                        If MM_LocalSpecies_SpeciesPickListRow.RowState = DataRowState.Deleted Then Continue For

                        ' A link row matches only when both its picklist GUID and its species GUID
                        ' match. VB's And evaluates both comparisons.
                        If MM_LocalSpecies_SpeciesPickListRow.MM_SpeciesPickList_GUID = _SpeciesPickListRow.SpeciesPickList_GUID _
                        And MM_LocalSpecies_SpeciesPickListRow.MM_LocalSpecies_GUID = RemoveSpecies.LocalSpecies_GUID Then
                            RemoveMMRow = MM_LocalSpecies_SpeciesPickListRow

                            MarkDeleted_Helpers.MM_LocalSpecies_SpeciesPickListMarkDeleted(RemoveMMRow)
                            ' List.Remove drops only the first occurrence of the GUID, which
                            ' mirrors marking only the first matching link row.
                            _AssignedLocalSpeciesGuids.Remove(RemoveSpecies.LocalSpecies_GUID)

                            AssignedLocalSpeciesBindingSource.Filter = GetAssignedFilterString()
                            AvailableLocalSpeciesBindingSource.Filter = GetAvailableFilterString()
                            ' The loop stops after the first match, so at most one link row is
                            ' marked deleted per click.
                            Exit For
                        End If
                    Next
                End With
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the available grid's filter. When the box is unchecked, it restores plain "not
    ''' assigned" filtering. When checked, it joins parenthesised conditions with AND: the
    ''' not-assigned condition, a LIKE on the common name column, and a LIKE on the symbol column. A
    ''' condition is included only when it applies.
    ''' </summary>
    Private Sub chkApplyFilter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkApplyFilter.CheckedChanged
        Try
            Dim filterString As New System.Text.StringBuilder()
            dtgAvailableSpecies.ClearSelection()

            If chkApplyFilter.Checked = False Then
                chkApplyFilter.Text = "Apply Filter"
                filterString.Append(GetAvailableFilterString())
            Else
                chkApplyFilter.Text = "Filter Applied"

                ' With no assigned species there is nothing to exclude, so the not-assigned
                ' condition is left out.
                If _AssignedLocalSpeciesGuids.Count > 0 Then
                    filterString.Append("(").Append(GetAvailableFilterString()).Append(") AND ")
                End If

                If txtCommonName.Text <> "" Then
                    filterString.Append("(").Append(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_CommonNameColumn.ColumnName)
                    ' Doubling single quotes keeps the user's text inside one string literal. No
                    ' wildcards are added, so LIKE matches the text exactly unless the user types
                    ' a wildcard.
                    filterString.Append(" LIKE '").Append(txtCommonName.Text.Replace("'", "''")).Append("') AND ")
                End If

                If txtFilterSymbol.Text <> "" Then
                    filterString.Append("(").Append(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_SymbolColumn.ColumnName)
                    filterString.Append(" LIKE '").Append(txtFilterSymbol.Text.Replace("'", "''")).Append("') AND ")
                End If
                ' Every appended condition ends with " AND " (5 characters), so the last 5
                ' characters are removed. For example, "(N LIKE 'oak') AND " becomes "(N LIKE
                ' 'oak')". An empty builder is skipped, and an empty filter shows all rows.
                If filterString.Length >= 5 Then
                    filterString.Replace(" AND ", "", filterString.Length - 5, 5)
                End If
            End If

            ' The wait cursor is shown only while the binding source reapplies the filter over the
            ' table.
            Cursor.Current = Cursors.WaitCursor
            AvailableLocalSpeciesBindingSource.Filter = filterString.ToString
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub


#End Region

#Region " Interface Functions "

    ''' <summary>
    ''' Copies the species assignments of one picklist to another. A new link row is created for
    ''' each non-deleted link of the old picklist, carrying the same species GUID but the new
    ''' picklist's GUID. If either argument is not a SpeciesPickListRow, the cast fails and the
    ''' exception is logged.
    ''' </summary>
    Public Sub CopyPicklistRecords(ByVal OldSpeciesPickListRow As DataRow, ByVal NewSpeciesPickListRow As DataRow)
        Try

            Dim SpeciesPickListRow As SpeciesPickListRow _
               = CType(OldSpeciesPickListRow, SpeciesPickListRow)

            Dim NewSpeciesPickListRow2 As SpeciesPickListRow _
                = CType(NewSpeciesPickListRow, SpeciesPickListRow)


            ' create new picklist records
            Dim NewPicklists As New List(Of MM_LocalSpecies_SpeciesPickListRow)
            Dim mmRow As MM_LocalSpecies_SpeciesPickListRow

            For Each MM_LocalSpecies_SpeciesPickListRow As MM_LocalSpecies_SpeciesPickListRow In _
                My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.Rows

                If MM_LocalSpecies_SpeciesPickListRow.RowState = DataRowState.Deleted Then Continue For

                If (MM_LocalSpecies_SpeciesPickListRow.MM_SpeciesPickList_GUID = SpeciesPickListRow.SpeciesPickList_GUID) Then
                    mmRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.NewMM_LocalSpecies_SpeciesPickListRow()

                    mmRow.MM_SpeciesPickList_GUID = NewSpeciesPickListRow2.SpeciesPickList_GUID
                    mmRow.MM_LocalSpecies_GUID = MM_LocalSpecies_SpeciesPickListRow.MM_LocalSpecies_GUID
                    NewPicklists.Add(mmRow)
                End If
            Next

            ' The new rows are added only after the loop, because adding rows to the table while
            ' For Each enumerates its Rows collection would invalidate the enumerator.
            For Each mmnRow As MM_LocalSpecies_SpeciesPickListRow In NewPicklists
                My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.AddMM_LocalSpecies_SpeciesPickListRow(mmnRow)
            Next
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Private Functions "

    ''' <summary>
    ''' Binds both grids to the LocalSpecies table through separate binding sources, so each grid
    ''' can hold its own filter. It then rebuilds the assigned-GUID list from the non-deleted link
    ''' rows of the current picklist.
    ''' </summary>
    Private Sub SetLocalSpeciesBindingSources()
        Try

            AvailableLocalSpeciesBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.TableName
            AvailableLocalSpeciesBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet

            AssignedLocalSpeciesBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.TableName
            AssignedLocalSpeciesBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet

            dtgAvailableSpecies.DataSource = AvailableLocalSpeciesBindingSource
            dtgAssignedSpecies.DataSource = AssignedLocalSpeciesBindingSource

            ' A new list is created on each call, so GUIDs left over from an earlier binding are
            ' not carried over.
            _AssignedLocalSpeciesGuids = New List(Of Guid)

            If Not _SpeciesPickListRow Is Nothing Then
                For Each MM_LocalSpecies_SpeciesPickListRow As MM_LocalSpecies_SpeciesPickListRow In _
                        My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.Rows

                    If MM_LocalSpecies_SpeciesPickListRow.RowState = DataRowState.Deleted Then Continue For

                    If MM_LocalSpecies_SpeciesPickListRow.MM_SpeciesPickList_GUID = _SpeciesPickListRow.SpeciesPickList_GUID Then
                        _AssignedLocalSpeciesGuids.Add(MM_LocalSpecies_SpeciesPickListRow.MM_LocalSpecies_GUID)
                    End If
                Next
            End If

            ' The filters are set only after the list is complete, since both strings are
            ' generated from it.
            AvailableLocalSpeciesBindingSource.Filter = GetAvailableFilterString()
            AssignedLocalSpeciesBindingSource.Filter = GetAssignedFilterString()

            FormatGrid(dtgAvailableSpecies, My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.TableName, Nothing)
            FormatGrid(dtgAssignedSpecies, My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.TableName, Nothing)
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Binds the picklist binding source to the SpeciesPickList table of the shared DataSet; the
    ''' Find in the constructor depends on this binding.
    ''' </summary>
    Private Sub SetSpeciesPickListBindingSources()
        Try
            SpeciesPickListBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.TableName
            SpeciesPickListBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Produces the inverse of the assigned filter. It takes the helper's "&lt;GUID column&gt; IN
    ''' (Convert" text and rewrites it to "NOT IN", so the available grid shows every species the
    ''' assigned grid hides. Only that exact fragment is rewritten; any other text is returned as
    ''' built. On an exception, the error is logged and the function returns Nothing.
    ''' </summary>
    Private Function GetAvailableFilterString() As String
        Try
            Dim filterString As New System.Text.StringBuilder()

            filterString.Append(GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName, _AssignedLocalSpeciesGuids, False))
            filterString.Replace(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName & " IN (Convert", My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName & " NOT IN (Convert")


            Return filterString.ToString

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Function
    ''' <summary>
    ''' Uses the same helper call as GetAvailableFilterString, without the NOT rewrite, so the two
    ''' grids always show complementary rows.
    ''' </summary>
    Private Function GetAssignedFilterString() As String
        Try
            Dim filterString As New System.Text.StringBuilder()

            filterString.Append(GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName, _AssignedLocalSpeciesGuids, False))

            Return filterString.ToString

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Returns the LocalSpeciesRow behind the available grid's current row. It returns Nothing when
    ''' no row is current, or when the bound item is not a DataRowView over a LocalSpeciesRow, in
    ''' which case the exception is logged.
    ''' </summary>
    Private Function GetCurrentAvailableSpeciesRow() As LocalSpeciesRow
        Try
            Dim drv As DataRowView
            If Not dtgAvailableSpecies.CurrentRow Is Nothing Then
                drv = CType(dtgAvailableSpecies.CurrentRow.DataBoundItem, DataRowView)
                Return CType(drv.Row, LocalSpeciesRow)
            Else
                Return Nothing
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Works like GetCurrentAvailableSpeciesRow, but reads the assigned grid.
    ''' </summary>
    Private Function GetCurrentAssignedSpeciesRow() As LocalSpeciesRow
        Try
            Dim drv As DataRowView
            If Not dtgAssignedSpecies.CurrentRow Is Nothing Then
                drv = CType(dtgAssignedSpecies.CurrentRow.DataBoundItem, DataRowView)
                Return CType(drv.Row, LocalSpeciesRow)
            Else
                Return Nothing
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function

#End Region

#Region " Interface Implementations "

    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Return _SpeciesPickListRow
        End Get
    End Property
    Public Overrides Function Delete_Records() As Boolean
        Try

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Pushes pending control edits into the picklist row, so its error state and the change check
    ''' see the latest values.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            SpeciesPickListBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Order matters here: EndEdit first commits bound values, then row errors block the save, then
    ''' the data instance update runs only when changes exist. A save with no changes returns True.
    ''' An exception is logged and returns False, the Boolean default.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try
            EndEdit()

            If _SpeciesPickListRow.HasErrors Then
                MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", "SpeciesPickList", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            If Me.HasChanges Then
                ' Only a successful update sets a new save point; on failure the user is warned
                ' and False is returned.
                If My.Application.CurrentPELTALINDataInstance.UpdateLocalSpecies() Then
                    Me.SetNewSavePoint()
                    Return True
                Else
                    MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", "SpeciesPickList has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

End Class
End Namespace
