' Restores saved query settings into the builder's list boxes, combo boxes and check boxes, and
' prepares result tables for display. The Set… routines each take a saved settings table: the list
' routines select every entry whose GUID matches a saved row, and the calculation routines read
' only the first row. syncMasterSpeciesTable fills species and lifeform columns into a filtered
' table in place, looking first in the master species lookup and then in the auxiliary species
' lookup. The two GetGroupedBy overloads build one row per distinct group-by value and fill
' aggregate columns through DataTable.Compute. RemoveGuidField drops GUID-typed columns from a
' table before display.
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataCapture.ViewModel.Querying

Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl


#Region "Parser Functions"

#Region " Used for setting values "

    ''' <summary>
    ''' Function that sets the value in the listbox for MethodAttribute group bys. 
    ''' </summary>
    ''' <param name="table"></param>
    ''' <remarks></remarks>
    Public Sub SetMethodAttGroupBy(ByVal table As DataTable)

        ' Each saved row is checked against every list entry, so the work grows as saved rows
        ' times list items. Matches are added to the existing selection and nothing is deselected
        ' first. A saved value that is DBNull or not a valid GUID string throws here and stops the
        ' loop.
        For Each dr As DataRow In table.Rows

            'Loop through each item and check if the MethodAtt_GUID in item data is equal to the field
            For i As Integer = 0 To lstMethodAttGroupByFields.Items.Count - 1

                'Cast the item as a DataRowView so that the MethodAtt_GUID can be used for comparison
                Dim drView As DataRowView
                ' Every list item must be a DataRowView over a MethodAttributeRow, otherwise this
                ' cast or the one below throws InvalidCastException.
                drView = CType(lstMethodAttGroupByFields.Items.Item(i), DataRowView)

                'Check whether MethodAtt_GUID is equal
                If CType(drView.Row, PMDataSet.MethodAttributeRow).MethodAtt_GUID _
                = New Guid(CType(dr.Item("MethodAtt_GUID"), String)) Then

                    'Select added items in the listbox
                    lstMethodAttGroupByFields.SelectedIndices.Add(lstMethodAttGroupByFields.Items.IndexOf(drView))

                End If
            Next

        Next

    End Sub

    ''' <summary>
    ''' Function for setting Sample Attributesum fields. 
    ''' </summary>
    ''' <param name="table"></param>
    ''' <remarks></remarks>
    Public Sub SetSampleAttSum(ByVal table As DataTable)

        ' Same matching as SetMethodAttGroupBy, but against the sample attribute sum list and its
        ' SampleAtt_GUID values. The saved table must have a SampleAtt_GUID column holding GUID
        ' text.
        For Each dr As DataRow In table.Rows
            For i As Integer = 0 To lstSampleAttSumFields.Items.Count - 1
                Dim drView As DataRowView
                ' Items are expected to wrap SampleAttributeRow rows. The Row cast on the next
                ' line fails for any other row type.
                drView = CType(lstSampleAttSumFields.Items.Item(i), DataRowView)
                ' Both sides are compared as Guid values, so upper or lower case in the saved text
                ' does not matter.
                If CType(drView.Row, PMDataSet.SampleAttributeRow).SampleAtt_GUID _
                = New Guid(CType(dr.Item("SampleAtt_GUID"), String)) Then
                    ' IndexOf finds the same DataRowView object that was read at index i, so the
                    ' index added equals i. Adding an index that is already selected leaves the
                    ' selection unchanged.
                    lstSampleAttSumFields.SelectedIndices.Add(lstSampleAttSumFields.Items.IndexOf(drView))
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Function that sets the value for MethodAttributesum (Calculated fields). 
    ''' </summary>
    ''' <param name="table"></param>
    ''' <remarks></remarks>
    Public Sub SetMethodAttSum(ByVal table As DataTable)

        ' Same matching as SetMethodAttGroupBy, applied to the calculated-field sum list. The
        ' saved table supplies MethodAtt_GUID values as text.
        For Each dr As DataRow In table.Rows

            For i As Integer = 0 To lstMethodAttSumFields.Items.Count - 1
                Dim drView As DataRowView
                ' Items must be DataRowViews whose rows are MethodAttributeRow, the same row type
                ' used by the group-by list.
                drView = CType(lstMethodAttSumFields.Items.Item(i), DataRowView)
                If CType(drView.Row, PMDataSet.MethodAttributeRow).MethodAtt_GUID _
                = New Guid(CType(dr.Item("MethodAtt_GUID"), String)) Then
                    ' The selection is cumulative, so calling this twice with different tables
                    ' leaves the union of both selected.
                    lstMethodAttSumFields.SelectedIndices.Add(lstMethodAttSumFields.Items.IndexOf(drView))
                End If
            Next

        Next

    End Sub

    ''' <summary>
    ''' Only the first saved row is used. With no rows, or with Checked false, the density controls
    ''' keep their current values and the check box is not touched.
    ''' </summary>
    Public Sub SetDensityCalculation(ByVal table As DataTable)

        If table.Rows.Count > 0 Then
            Dim dr As DataRow
            dr = table.Rows.Item(0)
            ' Checked must hold a Boolean-convertible value. DBNull throws InvalidCastException
            ' here.
            If CType(dr.Item("Checked"), Boolean) Then
                ' Setting Text on each combo puts the saved string in the box whether or not it
                ' matches an entry in the list.
                cboDensityArea.Text = CType(dr.Item("Area"), String)
                cboDensityMA1.Text = CType(dr.Item("MA1"), String)
                cboDensityCount.Text = CType(dr.Item("Count"), String)
                cboDensityConversion.Text = CType(dr.Item("Conversion"), String)
                ' Enabled is set before Checked so the box can be switched on even if it started
                ' disabled.
                cbxDensityCalculation.Enabled = True
                cbxDensityCalculation.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same first-row pattern as SetDensityCalculation, restoring the cover calculation from the
    ''' SubSamp, MA1 and Field columns.
    ''' </summary>
    Public Sub SetCoverCalculation(ByVal table As DataTable)

        If table.Rows.Count > 0 Then
            Dim dr As DataRow
            dr = table.Rows.Item(0)
            If CType(dr.Item("Checked"), Boolean) Then
                cboCoverSubSamp.Text = CType(dr.Item("SubSamp"), String)
                cboCoverMA1.Text = CType(dr.Item("MA1"), String)
                cboCoverField.Text = CType(dr.Item("Field"), String)
                cbxCoverCalculation.Enabled = True
                cbxCoverCalculation.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same first-row pattern, restoring the frequency calculation from only the SubSamp and Field
    ''' columns.
    ''' </summary>
    Public Sub SetFrequencyCalculation(ByVal table As DataTable)

        If table.Rows.Count > 0 Then
            Dim dr As DataRow
            dr = table.Rows.Item(0)
            If (CType(dr.Item("Checked"), Boolean)) Then
                cboFrequencySubSamp.Text = CType(dr.Item("SubSamp"), String)
                cboFrequencyField.Text = CType(dr.Item("Field"), String)
                cbxFrequencyCalculation.Enabled = True
                cbxFrequencyCalculation.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same first-row pattern, restoring the basal area calculation from the PlotArea, MA1, Field
    ''' and Conversion columns.
    ''' </summary>
    Public Sub SetBasalAreaCalculation(ByVal table As DataTable)

        If table.Rows.Count > 0 Then
            Dim dr As DataRow
            dr = table.Rows.Item(0)
            If CType(dr.Item("Checked"), Boolean) Then
                cboBasalAreaPlotArea.Text = CType(dr.Item("PlotArea"), String)
                cboBasalAreaMA1.Text = CType(dr.Item("MA1"), String)
                cboBasalAreaField.Text = CType(dr.Item("Field"), String)
                cboBasalAreaConversion.Text = CType(dr.Item("Conversion"), String)
                cbxBasalAreaCalculation.Enabled = True
                cbxBasalAreaCalculation.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads FieldGUID from the first saved row and selects the first classify combo entry whose
    ''' MethodAtt_GUID equals it. If no entry matches, or the table is empty, the current selection
    ''' stays.
    ''' </summary>
    Public Sub SetClassifyField(ByVal table As DataTable)

        If table.Rows.Count > 0 Then
            Dim dr As DataRow
            dr = table.Rows.Item(0)

            Dim field As Guid = New Guid(CType(dr.Item("FieldGUID"), String))

            ' Each combo item must be a DataRowView, because the For Each casts it implicitly.
            For Each item As DataRowView In cboClassifyField.Items
                If CType(item.Row, PMDataSet.MethodAttributeRow).MethodAtt_GUID = field Then
                    cboClassifyField.SelectedItem = item
                    Exit For
                End If
            Next
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Function for setting table in ClassifyGrid (First field selected). 
    ''' </summary>
    ''' <param name="table"></param>
    ''' <remarks></remarks>
    Public Sub SetClassifyGridTable(ByVal table As DataTable)

        ' The table is kept in _ClassifyDataTable and also bound to the grid, so edits made in the
        ' grid go to that same table object.
        Try
            _ClassifyDataTable = table
            dtgClasses.DataSource = _ClassifyDataTable
        Catch ex As Exception
            ' A binding failure is logged and not rethrown, so the caller gets no sign that the
            ' grid is unbound.
            LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Adds a column for each requested species field to filteredTable, filled per row from the
    ''' master or auxiliary species lookup, and returns the same table. On any exception it logs and
    ''' returns Nothing, so callers must check for Nothing.
    ''' </summary>
    Public Function syncMasterSpeciesTable(ByVal filteredTable As DataTable, ByVal fieldList As String, ByVal GroupByList As List(Of String)) As DataTable
        Try
            Dim AuxSppTable = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies
            Dim LifeFormLookup = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm
            ' fieldList is comma-separated with no trimming, so " MasterSpecies_Symbol" with a
            ' leading space is kept as a separate, different name.
            Dim arr = fieldList.Split(",".ToCharArray)
            Dim FinalFields As New ArrayList

            Dim refereedLifeformName As String

            ' Removes duplicates while keeping the first-seen order. One empty entry, for example
            ' from a trailing comma, can survive and is skipped later.
            For Each it In arr
                If Not FinalFields.Contains(it) Then
                    FinalFields.Add(it)
                End If
            Next

            'species master only - dow as needed. Make sure not called with view open.    

            If My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.Count = 0 Then
                ' The master species table is filled only when it is empty. Later calls reuse
                ' whatever is already loaded.
                My.Application.CurrentPELTALINDataInstance.FillMasterSpecies()
            End If
            Dim speciesMasterTable = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies

            ' Columns are made writable so the loops below can overwrite values in columns that
            ' already exist.
            For Each col As DataColumn In filteredTable.Columns
                col.ReadOnly = False
            Next

            For Each it As String In FinalFields

                ' The auxiliary-side column name is the field name with LocalSpecies swapped for
                ' AuxSpecies. Names without LocalSpecies pass through unchanged.
                refereedLifeformName = it.Replace("LocalSpecies", "AuxSpecies")


                'make name symbol and preffered name consistent
                If it <> "" Then
                    ' A species GUID field is shown as the species symbol. The master column
                    ' MasterSpecies_Symbol and the auxiliary column AuxSpecies_Symbol are used
                    ' instead.
                    If it.ToUpper = "SPP_GUID" Then
                        it = "MasterSpecies_Symbol"
                        refereedLifeformName = "AuxSpecies_Symbol"
                    End If
                    ' For a parent field such as LSParent_Foo_Bar the parts are LSParent, Foo and
                    ' Bar. That gives MasterSpecies_Foo_Bar and AuxSpecies_Foo_Bar. A name with no
                    ' underscore throws at tmp(1), and the whole call returns Nothing.
                    If it.IndexOf("LSPARENT", StringComparison.OrdinalIgnoreCase) >= 0 Then
                        Dim tmp As String() = it.Split("_")
                        it = "MasterSpecies_" & tmp(1)
                        refereedLifeformName = "AuxSpecies_" & tmp(1)
                        If tmp.Length > 1 Then
                            For indx = 2 To tmp.Length - 1 Step 1
                                it += "_" & tmp(indx)
                                refereedLifeformName += "_" & tmp(indx)
                            Next
                        End If
                    End If
                    ' Strips the first 14 characters, the length of "MasterSpecies_", so
                    ' MasterSpecies_DefaultLifeformGuid gives DefaultLifeformGuid. A name shorter
                    ' than 14 characters throws, and the call returns Nothing.
                    Dim ItCol As String = it.Remove(0, 14)
                    Dim refereedLifeformCol As String = refereedLifeformName.Remove(0, 14)
                    ' Each row must have a LocalSpecies_MasterSpeciesGuid column. Its text is used
                    ' in the lookup filter below.
                    For Each rw As DataRow In filteredTable.Rows
                        Dim speciesGuid As String = rw("LocalSpecies_MasterSpeciesGuid").ToString

                        'exec query 
                        Dim row As DataRow() = speciesMasterTable.Select("MasterSpecies_Guid = '" & speciesGuid & "'")
                        ' A master species match takes priority. The auxiliary lookup below is
                        ' tried only when no master row is found.
                        If row.Length > 0 Then
                            ' The master species' default lifeform GUID is resolved to a name
                            ' through the LU_LifeForm lookup.
                            Dim LifeFormGuid As String = row(0)("MasterSpecies_DefaultLifeFormGUID").ToString
                            Dim lifeFormRows As DataRow() = LifeFormLookup.Select("LU_Lifeform_GUID = '" & LifeFormGuid & "'")
                            Dim sppAttributeName = "Default_Lifeform"
                            ' A default lifeform request fills a Default_Lifeform column with the
                            ' lifeform name instead of writing a column named after the field. If
                            ' the lifeform is not found, the cell is left as it was.
                            If ItCol.ToUpper = "DefaultLifeformGuid".ToUpper Then
                                If lifeFormRows.Length > 0 Then
                                    If rw.Table.Columns.Contains(sppAttributeName) Then
                                        rw(sppAttributeName) = lifeFormRows(0).Item("LU_Lifeform_Name").ToString
                                    Else
                                        ' Columns.Add adds the column to the whole table, so later
                                        ' rows find it already present. New cells in other rows
                                        ' start as DBNull.
                                        rw.Table.Columns.Add(sppAttributeName)
                                        rw(sppAttributeName) = lifeFormRows(0).Item("LU_Lifeform_Name").ToString
                                    End If
                                End If
                            Else

                                ' The preferred lifeform comes from this row's own
                                ' LocalSpecies_PreferedLifeform_GUID, not from the master list.
                                ' This branch also matches fields that contain PREFERRED but not
                                ' NAME. The auxiliary branch below does not.
                                If ItCol.ToUpper = "referedLifeform_GUID".ToUpper Or ItCol.ToUpper.Contains("REFERED") Or (it.ToUpper.Contains("PREFERRED") And Not (it.ToUpper.Contains("NAME"))) Then
                                    ' The row's own preferred lifeform GUID is looked up and its
                                    ' name is written to Preferred_Lifeform.
                                    Dim preferredLifeFormGuid As String = rw("LocalSpecies_PreferedLifeform_GUID").ToString
                                    lifeFormRows = LifeFormLookup.Select("LU_Lifeform_GUID = '" & preferredLifeFormGuid & "'")
                                    sppAttributeName = "Preferred_Lifeform"
                                    If lifeFormRows.Length > 0 Then
                                        If rw.Table.Columns.Contains(sppAttributeName) Then
                                            rw(sppAttributeName) = lifeFormRows(0).Item("LU_Lifeform_Name").ToString
                                        Else
                                            rw.Table.Columns.Add(sppAttributeName)
                                            rw(sppAttributeName) = lifeFormRows(0).Item("LU_Lifeform_Name").ToString
                                        End If
                                    End If
                                Else
                                    ' MasterSpecies master name can not be updated.
                                    If rw.Table.Columns.Contains(ItCol) Then
                                        ' Copies the master row's value from the full field name,
                                        ' for example MasterSpecies_Symbol, into the short column
                                        ' Symbol. The master table must contain that full column
                                        ' name.
                                        rw(ItCol) = row(0)(it).ToString
                                    Else
                                        rw.Table.Columns.Add(ItCol)
                                        rw(ItCol) = row(0)(it).ToString
                                    End If
                                End If
                            End If
                        Else
                            'Updated picklist structure to use AuxSpecies lookups when no species found in Master Species lookups, if the AuxSpecies guid is also not found then do not elute the species lookup info
                            Dim AuxSpeciesGuid As String = rw("LocalSpecies_AuxSpeciesGuid").ToString
                            ' Fallback lookup by LocalSpecies_AuxSpeciesGuid. If it also finds
                            ' nothing, the row is left unchanged for this field.
                            Dim row2() As DataRow = AuxSppTable.Select("AuxSpecies_Guid = '" & AuxSpeciesGuid & "'")
                            If row2.Length > 0 Then
                                ' The auxiliary species' default lifeform is resolved the same way
                                ' as for master species.
                                Dim LifeFormGuid As String = row2(0)("AuxSpecies_DefaultLifeFormGUID").ToString
                                Dim lifeFormRows As DataRow() = LifeFormLookup.Select("LU_Lifeform_GUID = '" & LifeFormGuid & "'")
                                Dim sppAttributeName = "Default_Lifeform"
                                ' Same Default_Lifeform handling as the master branch, using the
                                ' auxiliary species' lifeform GUID.
                                If ItCol.ToUpper = "DefaultLifeformGuid".ToUpper Then
                                    If lifeFormRows.Length > 0 Then
                                        If rw.Table.Columns.Contains(sppAttributeName) Then
                                            rw(sppAttributeName) = lifeFormRows(0).Item("LU_Lifeform_Name").ToString
                                        Else
                                            rw.Table.Columns.Add(sppAttributeName)
                                            rw(sppAttributeName) = lifeFormRows(0).Item("LU_Lifeform_Name").ToString
                                        End If
                                    End If
                                Else

                                    ' The preferred lifeform test here checks only ItCol for
                                    ' REFERED. A field matched only by PREFERRED in the master
                                    ' branch falls through to the general copy below.
                                    If ItCol.ToUpper = "referedLifeform_GUID".ToUpper Or ItCol.ToUpper.Contains("REFERED") Then
                                        Dim preferredLifeFormGuid As String = rw("LocalSpecies_PreferedLifeform_GUID").ToString
                                        lifeFormRows = LifeFormLookup.Select("LU_Lifeform_GUID = '" & preferredLifeFormGuid & "'")
                                        sppAttributeName = "Preferred_Lifeform"
                                        If lifeFormRows.Length > 0 Then
                                            If rw.Table.Columns.Contains(sppAttributeName) Then
                                                rw(sppAttributeName) = lifeFormRows(0).Item("LU_Lifeform_Name").ToString
                                            Else
                                                rw.Table.Columns.Add(sppAttributeName)
                                                rw(sppAttributeName) = lifeFormRows(0).Item("LU_Lifeform_Name").ToString
                                            End If
                                        End If
                                    Else
                                        ' A PreferredName field gets no value from the auxiliary
                                        ' table, so that column stays as it was for these rows.
                                        If Not ItCol.ToUpper = "PREFERREDNAME" Then
                                            If rw.Table.Columns.Contains(ItCol) Then
                                                ' Reads the auxiliary row by the AuxSpecies-prefixed
                                                ' name, for example AuxSpecies_Symbol, and writes it
                                                ' under the same short column name used for master
                                                ' rows.
                                                rw(ItCol) = row2(0)(refereedLifeformName).ToString
                                            Else
                                                rw.Table.Columns.Add(ItCol)
                                                rw(ItCol) = row2(0)(refereedLifeformName).ToString
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    Next
                End If

            Next

            ' The returned table is the caller's own instance, now with extra columns and
            ' overwritten values.
            Return filteredTable
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            ' Nothing signals failure. Changes already made to filteredTable before the exception
            ' remain in it.
            Return Nothing
        End Try
    End Function


#Region "Befor Sum Grid"


    ''' <summary>
    ''' Produces one row per distinct combination of the group-by columns, plus a Double column for
    ''' each aggregate. Each aggregate cell is filled by Compute over the source rows that match
    ''' that group.
    ''' </summary>
    Private Function GetGroupedBy(ByVal _dtSource As DataTable, _
    ByVal _groupByColumnNames As IList(Of String), ByVal _fieldsForCalculation As IList(Of DataTableAggregateFunction)) As DataTable

        ' ToTable(True, …) keeps only the group-by columns and removes duplicate combinations.
        ' This yields the group keys.
        Dim _dtGroup As DataTable = _dtSource.DefaultView.ToTable(True, _groupByColumnNames.ToArray())
        Dim _filterExpression As String
        Dim _value As String
        'add empty Columns for our calculations 
        For Each _aggFunction As DataTableAggregateFunction In _fieldsForCalculation

            Dim _dataColumn As New DataColumn()
            ' Every output column is Double, whatever type the aggregated source column has.
            _dataColumn.DataType = Type.GetType("System.Double")
            _dataColumn.ColumnName = _aggFunction.OutPutColumnName.ToString

            'For DBH^2

            If _dataColumn.ColumnName.Contains("DBH^2") Then
                ' Compute below uses the column name without brackets, so "^" cannot appear in
                ' it. This renames the column in the caller's source table. Each table is renamed
                ' only while it still has a column named "DBH^2", and the grouped table only has
                ' one if DBH^2 is a group-by column.
                If _dtSource.Columns.Contains("DBH^2") Then _dtSource.Columns("DBH^2").ColumnName = "DBH_SQ"
                ' The grouped table gets the same rename as the source so that group-by names and
                ' filter expressions line up.
                If _dtGroup.Columns.Contains("DBH^2") Then _dtGroup.Columns("DBH^2").ColumnName = "DBH_SQ"
            End If
            ' The output column is added after any rename, so its own name keeps DBH^2 if the
            ' output name has it.
            _dtGroup.Columns.Add(_dataColumn)

        Next

        'loop thru each row of grouped table
        Dim i As Integer = 0
        ' For each group row, a filter is built from its key values and every aggregate is
        ' computed over the source with that filter.
        While i < _dtGroup.Rows.Count
            _filterExpression = String.Empty

            'loop thru each column that we are grouping by then get filer
            Dim j As Integer = 0

            While j < _groupByColumnNames.Count

                ' The separator goes in only after an earlier condition. A first blank key
                ' therefore adds no leading separator.
                If j > 0 AndAlso _filterExpression <> String.Empty Then
                    _filterExpression += _AndString
                End If
                If _groupByColumnNames(j).ToString = "DBH^2" Then
                    ' This overwrites the entry in the caller's list, so the caller sees DBH_SQ
                    ' after the call.
                    _groupByColumnNames(j) = "DBH_SQ"
                End If

                _value = _dtGroup.Rows(i)(_groupByColumnNames(j)).ToString

                ' Int32, Decimal and Double keys are written unquoted. Every other type is quoted
                ' as text.
                If _dtGroup.Columns(_groupByColumnNames(j)).DataType Is GetType(Int32) Or _
                    _dtGroup.Columns(_groupByColumnNames(j)).DataType Is GetType(Decimal) Or _
                    _dtGroup.Columns(_groupByColumnNames(j)).DataType Is GetType(Double) Then

                    If _dtGroup.Rows(i)(_groupByColumnNames(j)).ToString <> "" Then
                        _filterExpression += (_groupByColumnNames(j) & " = " & _dtGroup.Rows(i)(_groupByColumnNames(j)).ToString)
                    Else
                        ' A blank key adds no condition, and the last four characters of the
                        ' filter are removed. The group's aggregate then covers source rows with
                        ' any value in that column.
                        If _filterExpression.Length >= 4 Then
                            _filterExpression = _filterExpression.Substring(0, (_filterExpression.Length - 4))
                        End If
                    End If

                Else
                    If _dtGroup.Rows(i)(_groupByColumnNames(j)).ToString <> "" Then
                        ' Single quotes in text keys are doubled so the filter stays a valid
                        ' string literal. For example, O'Brien becomes 'O''Brien'.
                        _filterExpression += (_groupByColumnNames(j) & " = '" & _dtGroup.Rows(i)(_groupByColumnNames(j)).ToString.Replace("'", "''") & "'")
                    Else
                        If _filterExpression.Length >= 4 Then
                            _filterExpression = _filterExpression.Substring(0, (_filterExpression.Length - 4))
                        End If
                    End If
                End If

                j += 1
            End While

            For Each _aggFunction As DataTableAggregateFunction In _fieldsForCalculation

                Dim _computeExpression As String = _aggFunction.enmFunction.ToString & "([" & _
                _aggFunction.ColumnName & "])" & _filterExpression

                If _aggFunction.ColumnName.Contains("DBH^2") Then
                    ' The rename happens after the expression above is built and before the
                    ' Compute calls below, which use the renamed column.
                    _aggFunction.ColumnName = "DBH_SQ"
                End If

                Dim _sum As Double
                ' The aggregate name comes from the enum member name. Compute returns DBNull when
                ' no rows match or all values are null, and this is treated as 0.
                If Not IsDBNull(_dtSource.Compute(_aggFunction.enmFunction.ToString & "(" & _aggFunction.ColumnName & ")", _filterExpression)) Then
                    _sum = CDbl(_dtSource.Compute(_aggFunction.enmFunction.ToString & "(" & _aggFunction.ColumnName & ")", _filterExpression))
                Else
                    _sum = 0.0
                End If
                ' Only a positive result is stored, so a zero or negative total leaves the Double
                ' cell as DBNull.
                If _sum > 0.0 Then
                    _dtGroup.Rows(i)(_aggFunction.OutPutColumnName) = _dtSource.Compute(_aggFunction.enmFunction.ToString & "(" & _aggFunction.ColumnName & ")", _filterExpression)
                Else
                    If _dtGroup.Rows(i).Table.Columns(_aggFunction.OutPutColumnName).DataType.ToString = "System.String" Then
                        _dtGroup.Rows(i)(_aggFunction.OutPutColumnName) = ""
                    End If
                End If
            Next

            i += 1
        End While

        Return _dtGroup

    End Function

    ''' <summary>
    ''' Generates the grouped-by
    ''' </summary>
    ''' <param name="dt">Table to get the group by from</param>
    ''' <param name="columnNamesInDt">Fields for calculation</param>
    ''' <param name="groupByColumnNames">Grouping by column names</param>
    ''' <param name="typeOfCalculation">Either - MIN, MAX, AVG or SUM </param>
    ''' <returns>Grouped fields</returns>
    ''' <remarks></remarks>
    Private Function GetGroupedBy(ByVal dt As DataTable, _
                                  ByVal columnNamesInDt As String, _
                                  ByVal groupByColumnNames As String, _
                                  ByVal typeOfCalculation As String) As DataTable

        ' With no calculation fields or no group-by column, the input table is returned as is, not
        ' a grouped copy.
        If columnNamesInDt = String.Empty OrElse groupByColumnNames = String.Empty Then Return dt

        ' Groups by one column only. groupByColumnNames is a single column name despite the
        ' plural.
        Dim dtGroup As DataTable = dt.DefaultView.ToTable(True, groupByColumnNames)
        ' Calculation field names are split on commas without trimming. Each name must match a
        ' source column exactly.
        Dim commaSeparator() As String = columnNamesInDt.Split(","c)

        For i As Integer = 0 To commaSeparator.Length - 1      ' fields for calculations
            ' VB reads this as (name = groupBy) = False, meaning the name differs from the
            ' group-by column. The group column is not added twice.
            If commaSeparator(i) = groupByColumnNames = False Then
                ' Columns.Add with only a name creates a String column, so aggregate results are
                ' stored as text.
                dtGroup.Columns.Add(commaSeparator(i))
            End If

        Next

        ' Each group row is filled by one Compute per calculation field, filtered on the quoted
        ' group value.
        For i As Integer = 0 To dtGroup.Rows.Count - 1      ' loop thru grouped rows
            For j As Integer = 0 To commaSeparator.Length - 1   ' loop thru fields for calculations
                ' The group-by column is skipped so its key value is not overwritten by an
                ' aggregate.
                If commaSeparator(j) = groupByColumnNames = False Then

                    ' current value of field that corresponds to grouped table row

                    ' dtgrp will show count of each types

                    'example of src table
                    ' 'group by' fieldname
                    ' Mushroom                 Above basal
                    ' Mushroom                 Below basal
                    ' Mushroom                 basal
                    ' Mushroom                 basal 5 cm
                    ' Mushroom                 basal 50 cm
                    ' wood                     Above basal
                    ' wood                     basal
                    ' wood                     basal 5 cm


                    dtGroup.Rows(i).Item(commaSeparator(j)) = dt.Compute(typeOfCalculation & "(" & commaSeparator(j) & ")", groupByColumnNames & " = '" & dtGroup.Rows(i).Item(groupByColumnNames).ToString.Replace("'", "''") & "'")
                End If

            Next

        Next

        ' The result holds the group column plus one text column per calculation field, in the
        ' order given.
        Return dtGroup

    End Function
#End Region


    ''' <summary>
    ''' remove place holder fields created for machine generated uuid(guid).
    ''' </summary>
    ''' <param name="tempTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RemoveGuidField(ByVal tempTable As DataTable) As DataTable
        ' No copy is made. tmpTable2 refers to the caller's table, so its GUID columns are removed
        ' in place.
        Dim tmpTable2 As DataTable = tempTable

        ' Names are collected first because removing columns while enumerating the Columns
        ' collection would break the For Each.
        Dim toDelete As List(Of String) = New List(Of String)()
        For Each col As DataColumn In tmpTable2.Columns
            ' Matching on the type's short name catches System.Guid columns, whatever their column
            ' name.
            If col.DataType.Name = "Guid" Then
                toDelete.Add(col.ColumnName)
            End If
        Next

        For Each name As String In toDelete
            ' The Contains check means a name that is already gone is skipped without an error.
            If tmpTable2.Columns.Contains(name) Then tmpTable2.Columns.Remove(name)
        Next

        ' The same table object the caller passed in is returned.
        Return tmpTable2
    End Function

#End Region

End Class
End Namespace
