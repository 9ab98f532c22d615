Imports PELTALIN.ErrorModule
Imports PELTALIN.DataCapture.Utils
Imports PELTALIN.Utilities
Imports PELTALIN.DataAccessModule

Namespace WinControls.Species
''' <summary>
''' This form has two modes, chosen by constructor. With no row it adds the selected master species
''' as new local species. With a row it links that unknown row to one master species and then
''' closes.
''' </summary>
Public Class LocalSpecies_Creator
    Private _ReferencedMasterSpeciesGuids As List(Of Guid)
    Private _LocalSpeciesRowToModify As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow
    Private _TSNNonNumberEntered As Boolean = False
#Region "Creator"
    Public Sub New()
        Try
            InitializeComponent()
            ' This prefixes the solution name onto the designer title " | Local Species Creator".
            Me.Text = My.Application.gbl_CurrentSolutionName & " | " & Me.Text
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub
    Public Sub New(ByVal LocalSpeciesRowToModify As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow)
        Try
            InitializeComponent()
            _LocalSpeciesRowToModify = LocalSpeciesRowToModify
            dtgMasterSpecies.MultiSelect = False 'Can only update related aux species of 1 specified master at a time
            ' The identify mode replaces the title and relabels Save, since only one row is
            ' updated.
            Me.Text = My.Application.gbl_CurrentSolutionName & " | Identify Unknown"
            btnSave.Text = "Apply"
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub
    Private Sub LocalSpecies_Creator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            MasterSpeciesBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.TableName
            MasterSpeciesBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            dtgMasterSpecies.DataSource = MasterSpeciesBindingSource
            Dim direction As ComponentModel.ListSortDirection = System.ComponentModel.ListSortDirection.Ascending
            ' This sorts on whatever column is at index 4 of the bound grid. Changing the
            ' MasterSpecies column order changes the sort key.
            dtgMasterSpecies.Sort(dtgMasterSpecies.Columns(4), _
                                  direction)

            'Get list of referenced guids for faster lookup in code
            _ReferencedMasterSpeciesGuids = New List(Of Guid)
            Dim ls As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow
            ' Rows with a null master GUID are skipped. Duplicates are kept, which only repeats a
            ' GUID in the filter.
            For Each ls In My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.Rows
                If Not ls.IsLocalSpecies_MasterSpeciesGUIDNull Then _
                    _ReferencedMasterSpeciesGuids.Add(ls.LocalSpecies_MasterSpeciesGUID)
            Next
            ' This must run after the GUID list is built, since the filter is derived from it.
            MasterSpeciesBindingSource.Filter = GetUsedSpeciesFilterString()
            DataGridView_Helpers.FormatGrid(dtgMasterSpecies, My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.TableName, Nothing)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub
#End Region
    Private Sub txtTSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTSN.KeyDown
        Try
            ' The flag is reset on every key. KeyPress follows KeyDown for the same key and reads
            ' this value.
            _TSNNonNumberEntered = False
            If (e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9) OrElse e.Shift Then
                If (e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9) Then
                    'backspace is Keys.Back
                    If e.KeyCode <> Keys.Back Then
                        _TSNNonNumberEntered = True
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Only KeyPress can swallow the character, so the decision made in KeyDown is applied here.
    ''' </summary>
    Private Sub txtTSN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTSN.KeyPress
        Try
            'Did value with key down
            If _TSNNonNumberEntered Then e.Handled = True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub txtFilters_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScientificName.TextChanged, _
        txtCommonName.TextChanged, txtSymbol.TextChanged, txtTSN.TextChanged
        Try
            ' Editing any filter box drops back to the default view. The user must re-apply, so
            ' the grid never shows results for text that has since changed.
            If chkApplyFilter.Checked Then
                chkApplyFilter.Checked = False 'By changing to false the chkApply_CheckChanged event gets raised
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub chkApplyFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApplyFilter.CheckedChanged
        Try
            Dim rowFilter As String
            ' Clearing first keeps a selection made under the previous filter from being carried
            ' into a save.
            dtgMasterSpecies.ClearSelection()
            If Not chkApplyFilter.Checked Then
                'Show Used Species (which is the default state)
                'Set the text in the middle hdc
                chkApplyFilter.Text = "Apply Filter"
                'Set the row filter as it appears when the page first loads
                rowFilter = GetUsedSpeciesFilterString()
            Else
                'Show all species based on the current filter 
                'Set the text in the middle hdc
                chkApplyFilter.Text = "Filter Applied"
                'Set the grid to use this string as its filter
                rowFilter = GetFilterString()
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            MasterSpeciesBindingSource.Filter = rowFilter
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Every level at or above Reader is refused, so more privileged roles must have lower
            ' values in AccessRole. Exit Try skips the save without closing the form.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End If
            Cursor.Current = Cursors.WaitCursor
            If _LocalSpeciesRowToModify Is Nothing Then
                'Adds 1 or more species and adjusts filter so that newly added rows get removed from masterspecies grid
                AddLocalSpecies()
                ' GetFilterString already includes the guids added inside AddLocalSpecies. The
                ' rows just added therefore disappear from the grid, whatever the Apply Filter
                ' state is.
                MasterSpeciesBindingSource.Filter = GetFilterString()
            Else
                'Can only identify a unknown (which is an aux species related to localspecies) once
                ' Taken first: the update unlinks the row from its aux species.
                Dim auxSpeciesRow As PELTALINDataAccess.PELTALINDataSet.AuxSpeciesRow = _LocalSpeciesRowToModify.AuxSpeciesRow
                ' A failed update leaves the unknown and its aux species as they were and the form
                ' open.
                If UpdateExistingSpecies() Then
                    'Mark physically deletes the auxspecies with no existing children
                    MarkDeleted_Helpers.AuxSpeciesMarkDeleted(auxSpeciesRow)
                    Me.Close()
                End If
            End If
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub dtgMasterSpecies_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dtgMasterSpecies.DataError
        Try
            ' Rethrowing routes grid data errors to the warning log. Because this handler exists,
            ' the grid does not show its own error dialog.
            Throw e.Exception
        Catch ex As Exception
            ExceptionHandling.LogWarning(ex)
        End Try
    End Sub
#Region "Filtering"
    ''' <summary>
    ''' Non-empty boxes are ANDed together with the used-species exclusion. The text filters use
    ''' LIKE, and TSN uses an exact numeric match.
    ''' </summary>
    Private Function GetFilterString() As String
        Try
            Dim str As New Text.StringBuilder
            'Show only species that a) match filters and b) have not been added before 
            'or in case of the utility are not already referenced by localspecies
            If _ReferencedMasterSpeciesGuids.Count > 0 Then
                ' The used-species clause is added only when there are referenced guids.
                str.Append("(")
                str.Append(GetUsedSpeciesFilterString())
                str.Append(") AND ")
            End If

            If Not (txtCommonName.Text = "") Then
                str.Append("(")
                str.Append(My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_CommonNameColumn.ColumnName)
                str.Append(" LIKE '")
                ' Single quotes are doubled so user text cannot end the literal. '%' is passed
                ' through as the wildcard the header advertises.
                str.Append(txtCommonName.Text.Replace("'", "''"))
                str.Append("') AND ")
            End If
            If Not (txtScientificName.Text = "") Then
                str.Append("(")
                str.Append(My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_ScientificNameColumn.ColumnName)
                str.Append(" LIKE '")
                str.Append(txtScientificName.Text.Replace("'", "''"))
                str.Append("') AND ")
            End If
            If Not (txtSymbol.Text = "") Then
                str.Append("(")
                str.Append(My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_SymbolColumn.ColumnName)
                str.Append(" LIKE '")
                str.Append(txtSymbol.Text.Replace("'", "''"))
                str.Append("') AND ")
            End If
            If Not (txtTSN.Text = "") Then
                str.Append("(")
                str.Append(My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_ITIS_TSNColumn.ColumnName)
                str.Append(" = ")
                ' The key handlers only screen typed keys. A non-numeric or out-of-range Long
                ' value reaching here makes Parse throw, the exception is logged, and the function
                ' returns Nothing.
                str.Append(Long.Parse(txtTSN.Text))
                str.Append(") AND ")
            End If
            ' The trailing " AND " is 5 characters long, so this trims exactly the last joiner.
            ' For example, "(CommonName LIKE 'oak%') AND (TSN = 12345) AND " becomes "(CommonName
            ' LIKE 'oak%') AND (TSN = 12345)". With no referenced guids and all boxes empty, the
            ' string stays empty and the grid shows every master species.
            If str.Length >= 5 Then str.Replace(" AND ", "", str.Length - 5, 5)
            Return str.ToString
        Catch ex As Exception
            ' Falling out of the Catch returns Nothing. When assigned to the BindingSource, that
            ' clears the filter.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' This builds the default view: all master species not yet referenced by a local species.
    ''' </summary>
    Private Function GetUsedSpeciesFilterString() As String
        Try
            Dim str As New Text.StringBuilder
            ' The Replace below only changes output that contains "<GUID column> IN (Convert". It
            ' turns that list into NOT IN, so master species already linked to a local species are
            ' hidden. Any other form from the helper is returned unchanged.
            str.Append(DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_GUIDColumn.ColumnName, _
                                                            Me._ReferencedMasterSpeciesGuids, False))
            'Unlike in other screens where there are already "old" local species mentioned in the config screen
            'Here you want to show all master species linked to all configured local species except for thoses
            'already added. So if there are list of master guids and there are none selected at this point
            'then the intent is to show them all.
            'user needs to see "related" master species to check off new ones
            str.Replace(My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_GUIDColumn.ColumnName & " IN (Convert", _
                        My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.MasterSpecies_GUIDColumn.ColumnName & " NOT IN (Convert")
            Return str.ToString
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function
#End Region
#Region "Save"
    Private Sub AddLocalSpecies()
        Try
            ' With nothing selected, nothing is added. If one row throws, rows added before it
            ' stay added and later selections are skipped, because the Catch sits outside the
            ' loop.
            For Each selRow As DataGridViewRow In dtgMasterSpecies.SelectedRows
                Dim masterSpeciesRow As PELTALINDataAccess.PELTALINDataSet.MasterSpeciesRow = DirectCast(DirectCast(selRow.DataBoundItem, Data.DataRowView).Row, PELTALINDataAccess.PELTALINDataSet.MasterSpeciesRow)
                Dim newSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.NewLocalSpeciesRow
                With newSpeciesRow
                    .LocalSpecies_GUID = System.Guid.NewGuid
                    .LocalSpecies_RegistrationUnitGUID = My.Application.gbl_RegistrationUnitGUID
                    .LocalSpecies_MasterSpeciesGUID = masterSpeciesRow.MasterSpecies_GUID
                    If Not masterSpeciesRow.IsMasterSpecies_SymbolNull Then
                        .LocalSpecies_Symbol = masterSpeciesRow.MasterSpecies_Symbol
                    Else
                        ' Symbol and default life form are required. Throwing here aborts the
                        ' remaining selected rows as well.
                        Throw New Exception("Got NULL species symbol from master species")
                    End If
                    If Not masterSpeciesRow.IsMasterSpecies_DefaultLifeFormGUIDNull Then
                        .LocalSpecies_PreferedLifeForm_GUID = masterSpeciesRow.MasterSpecies_DefaultLifeFormGUID
                    Else
                        Throw New Exception("Got NULL lifeform from master species")
                    End If
                    If Not masterSpeciesRow.IsMasterSpecies_CommonNameNull Then
                        .LocalSpecies_CommonName = masterSpeciesRow.MasterSpecies_CommonName
                    End If
                    If Not masterSpeciesRow.IsMasterSpecies_LifecycleNull Then
                        .LocalSpecies_LifeCycle = masterSpeciesRow.MasterSpecies_Lifecycle
                    End If
                    .LocalSpecies_UserAdded = False
                    ' Nativity is read without a null check, so a master species with a null
                    ' Nativity makes the typed getter throw.
                    .LocalSpecies_Nativity = masterSpeciesRow.MasterSpecies_Nativity
                    .LocalSpecies_Invasive = False
                    .LocalSpecies_Cultural = False
                    .LocalSpecies_Concern = False
                    .LocalSpecies_Retired = False
                    'this way when localspecies_activeview is updated the localspeciesfieldslookup is updated as will
                    'This copy gets deleted when the lookup table gets refreshed based on last update date
                    'thus showing the user a default value. When these values get inserted into LSConcern, LSCultural, etc
                    'they will be populated with the user metadata field values at that time but these net new values
                    'will be copied back to this table at the next refresh of this cached table
                    If Not masterSpeciesRow.IsMasterSpecies_CommonNameNull Then
                        ' These columns are set by name rather than through typed properties. The
                        ' names must match LocalSpecies columns exactly, or Item throws.
                        newSpeciesRow.Item("LSParent_CommonName") = masterSpeciesRow.MasterSpecies_CommonName
                    End If
                    If Not masterSpeciesRow.IsMasterSpecies_ScientificNameNull Then
                        newSpeciesRow.Item("LSParent_ScientificName") = masterSpeciesRow.MasterSpecies_ScientificName
                    End If
                    If Not masterSpeciesRow.IsMasterSpecies_ITIS_TSNNull Then
                        newSpeciesRow.Item("LSParent_ITIS_TSN") = masterSpeciesRow.MasterSpecies_ITIS_TSN
                    End If
                End With
                ' The row is added only after all fields are filled, so the table checks it
                ' complete.
                My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.AddLocalSpeciesRow(newSpeciesRow)
                ' Without this, the filter rebuilt after saving would still list the species just
                ' added, and it could be added twice.
                _ReferencedMasterSpeciesGuids.Add(newSpeciesRow.LocalSpecies_MasterSpeciesGUID)
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' False when no master species is selected or it lacks a symbol or life form; the row then
    ''' keeps its old values.
    ''' </summary>
    Private Function UpdateExistingSpecies() As Boolean
        Try
            ' Only the first selected row is used. MultiSelect is off in this mode.
            Dim masterSpeciesRow As DataRow = DirectCast(DirectCast(Me.dtgMasterSpecies.SelectedRows(0).DataBoundItem, Data.DataRowView).Row, PELTALINDataAccess.PELTALINDataSet.MasterSpeciesRow)
            Dim dRow As PELTALINDataAccess.PELTALINDataSet.MasterSpeciesRow = DirectCast(masterSpeciesRow, PELTALINDataAccess.PELTALINDataSet.MasterSpeciesRow)
            Dim lsRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = _LocalSpeciesRowToModify
            ' An edit the builder left open is ended first, so a failed update cancels only its
            ' own changes.
            lsRow.EndEdit()
            lsRow.BeginEdit()
            With lsRow
                .LocalSpecies_MasterSpeciesGUID = dRow.MasterSpecies_GUID
                ' Once linked to a master species, the row no longer points at an auxiliary
                ' species.
                .SetLocalSpecies_AuxSpeciesGUIDNull()
                If Not dRow.IsMasterSpecies_SymbolNull Then
                    .LocalSpecies_Symbol = dRow.MasterSpecies_Symbol
                Else
                    Throw New Exception("Got NULL species symbol from master species")
                End If
                If Not dRow.IsMasterSpecies_DefaultLifeFormGUIDNull Then
                    .LocalSpecies_PreferedLifeForm_GUID = dRow.MasterSpecies_DefaultLifeFormGUID
                Else
                    Throw New Exception("Got NULL lifeform from master species")
                End If
                If Not dRow.IsMasterSpecies_CommonNameNull Then
                    .LocalSpecies_CommonName = dRow.MasterSpecies_CommonName
                End If
                If Not dRow.IsMasterSpecies_LifecycleNull Then
                    .LocalSpecies_LifeCycle = dRow.MasterSpecies_Lifecycle
                End If
                If Not dRow.IsMasterSpecies_ScientificNameNull Then
                    _LocalSpeciesRowToModify.Item("LSParent_ScientificName") = dRow.MasterSpecies_ScientificName
                End If
                If Not dRow.IsMasterSpecies_ITIS_TSNNull Then
                    _LocalSpeciesRowToModify.Item("LSParent_ITIS_TSN") = dRow.MasterSpecies_ITIS_TSN
                End If
                .LocalSpecies_UserAdded = False
                .LocalSpecies_Nativity = dRow.MasterSpecies_Nativity
                .LocalSpecies_Invasive = False
                .LocalSpecies_Cultural = False
                .LocalSpecies_Concern = False
                .LocalSpecies_Retired = False
            End With
            lsRow.EndEdit()
            Return True
        Catch ex As Exception
            _LocalSpeciesRowToModify.CancelEdit()
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Return False
        End Try
    End Function
#End Region
End Class
End Namespace
