' Drives the classify grid and the group-by and sum field lists of the query builder. Once one
' method is selected, the classify field combo and the four field lists are narrowed to that
' method's attributes through binding source filters; until then the filter "0 = 1" keeps them
' empty. Class rows live in a private DataTable added to the shared protocol DataSet, and new grid
' rows are primed from the grid's current row. The Apply button rebinds the field lists before
' reloading the grid, because the sum list leaves out any attribute that has class rows.
' Classified attributes are encoded as strings for the query. Exceptions are logged and not
' rethrown.
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataCapture.Utils.DataGridView_Helpers
Imports PELTALIN.Utilities.DataViewTools
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

#Region " Member Variables "
#End Region

#Region " Classify "

    ''' <summary>
    ''' Each of the four listed contexts is routed to LogWarning by throwing a message that the
    ''' Catch below takes at once. Context is a flags value and these tests compare for equality, so
    ''' a combined context such as Parsing plus Commit skips all four and goes on to the constraint
    ''' test.
    ''' </summary>
    Private Sub dtgClasses_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) _
        Handles dtgClasses.DataError
        Try
            If e.Context = DataGridViewDataErrorContexts.Commit Then
                Throw New Exception("Classify datagrid Commit error")
            End If
            If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
                Throw New Exception("Classify datagrid Cell change")
            End If
            If e.Context = DataGridViewDataErrorContexts.Parsing Then
                Throw New Exception("Classify datagrid parsing error")
            End If
            If e.Context = DataGridViewDataErrorContexts.LeaveControl Then
                Throw New Exception("Classify datagrid leave control error")
            End If
            ' A constraint violation puts error text on both the row and the cell and stops the
            ' grid from throwing, so the user sees a marker on the bad entry instead of an
            ' exception.
            If TypeOf (e.Exception) Is ConstraintException Then
                Dim grid As DataGridView = CType(sender, DataGridView)
                grid.Rows(e.RowIndex).ErrorText = "an error"
                grid.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"
                e.ThrowException = False
            End If
        Catch ex As Exception

            LogWarning(ex)

        End Try
    End Sub

    ''' <summary>
    ''' A new row continues the range of the grid's current row. If the current row ends at "&lt;=
    ''' 10", the new row gets order plus one, "&gt; 10" as its low bound, "&lt;= MAX" as its high
    ''' bound and an empty label. A missing current row or missing cells cause an exception that is
    ''' only logged.
    ''' </summary>
    Private Sub dtgClasses_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) _
        Handles dtgClasses.DefaultValuesNeeded
        Try
            If e.Row.DataGridView Is Nothing Then Exit Sub
            If cboClassifyField.SelectedValue Is Nothing Then Exit Sub
            'Prime cell values for classify.
            With e.Row
                .Cells(_ClassifyGUIDcolumnName).Value = CType(cboClassifyField.SelectedValue, Guid)
                ' The order column is typed Long, but the value is cast to Integer here before one
                ' is added.
                .Cells(_ClassifyOrderColumnName).Value = CType(dtgClasses.CurrentRow.Cells(_ClassifyOrderColumnName).Value, Integer) + 1
                ' The low operator is chosen to meet the previous high operator with no gap or
                ' overlap: "<" is followed by ">=", and any other operator, such as "<=", by ">".
                If CType(dtgClasses.CurrentRow.Cells(_ClassifyHighOpColumnName).Value, String) = "<" Then
                    .Cells(_ClassifyLowOpColumnName).Value = ">="
                Else
                    .Cells(_ClassifyLowOpColumnName).Value = ">"
                End If
                ' A non-numeric previous cutoff such as "MAX" leaves the new low cutoff empty.
                If IsNumeric(CType(dtgClasses.CurrentRow.Cells(_ClassifyHighCutoffColumnName).Value, String)) Then
                    .Cells(_ClassifyLowCutoffColumnName).Value = CType(dtgClasses.CurrentRow.Cells(_ClassifyHighCutoffColumnName).Value, String)
                End If
                .Cells(_ClassifyHighOpColumnName).Value = "<="
                .Cells(_ClassifyHighCutoffColumnName).Value = "MAX"
                .Cells(_ClassifyClassLabelColumnName).Value = ""
            End With

        Catch ex As Exception

            LogWarning(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Ends editing in the grid and rebuilds the field lists and the results from the current class
    ''' rows.
    ''' </summary>
    Private Sub btnClassifyApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnClassifyApply.Click

        Try
            'Make sure last row has a number set for highCutoff column so that not null errors don't occur.
            If Not dtgClasses.CurrentRow Is Nothing Then
                If dtgClasses.CurrentRow.IsNewRow Then
                    dtgClasses.CurrentCell = dtgClasses(_ClassifyHighCutoffColumnName, 0)
                End If
            End If
            ' BindGroupByControls must run before ReloadDataGrid, because it reads
            ' _ClassifyDataTable to decide which attributes may still appear in the sum list.
            If _IsLoaded Then
                Cursor.Current = Cursors.WaitCursor
                BindGroupByControls()
                ReloadDataGrid()
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' ClearAll empties the class table. Otherwise one seed row remains for the selected field:
    ''' order 0, "&gt; MIN" to "&lt;= 0", labelled "Missing". The next row primed by
    ''' DefaultValuesNeeded then starts at "&gt; 0".
    ''' </summary>
    Private Sub ClearClasses(ByVal ClearAll As Boolean)

        Try
            If _ClassifyDataTable Is Nothing Then
                Exit Sub
            End If
            If ClearAll Then
                _ClassifyDataTable.Clear()
            Else
                ' The seed row's values follow the column order set up in BindClassifyControls.
                ' SelectedValue must not be Nothing here, or the exception is only logged.
                _ClassifyDataTable.Clear()
                _ClassifyDataTable.Rows.Add( _
                    cboClassifyField.SelectedValue.ToString, "0", _
                    ">", "MIN", "<=", "0", "Missing")
                ' Row index 1 is the row after the seed row.
                dtgClasses.CurrentCell = dtgClasses(_ClassifyHighCutoffColumnName, 1)
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Limits the classify field combo to the Long and Float attributes of the one selected method.
    ''' With no selection, or with several selected, the filter is left unchanged.
    ''' </summary>
    Private Sub FilterClassifyControls()
        Dim mr As MethodRow
        'data types that can be classified.
        Dim GuidList As New List(Of Guid)
        Try
            If lstFilterMethod_Method.SelectedIndices.Count = 1 Then
                mr = CType(CType(lstFilterMethod_Method.SelectedItem, DataRowView).Row, MethodRow)
                For Each ar As MethodAttributeRow In mr.GetMethodAttributeRows
                    If ar.LU_DataTypeRow.LU_DataType_Name = "Long" Or _
                       ar.LU_DataTypeRow.LU_DataType_Name = "Float" Then
                        GuidList.Add(ar.MethodAtt_GUID)
                    End If
                Next
                ' When no attribute qualifies, one placeholder GUID is added so the list given to
                ' the filter builder is never empty.
                If GuidList.Count = 0 Then
                    GuidList.Add(Guid.Empty)
                End If
                ClassifyMethodAttributeBindingSource.Filter = _
                    GetFilterStringByGuids( _
                    My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_GUIDColumn.ColumnName, GuidList, False)
                ' The selection is cleared so that no field from an earlier method stays selected.
                cboClassifyField.SelectedIndex = -1
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Binds the classify combo and grid and creates the class table that holds one row per class
    ''' range.
    ''' </summary>
    Private Sub BindClassifyControls()

        Try
            'bind the classify field to method attributes.
            ClassifyMethodAttributeBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            ClassifyMethodAttributeBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.TableName
            ' Matches no rows, so the combo stays empty until FilterClassifyControls sets a real
            ' filter.
            ClassifyMethodAttributeBindingSource.Filter = "0 = 1"
            cboClassifyField.DataSource = ClassifyMethodAttributeBindingSource
            cboClassifyField.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_CaptionColumn.ColumnName
            cboClassifyField.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_GUIDColumn.ColumnName

            'bind the grid to a data table that will be used to build the query.
            _ClassifyDataTable = New DataTable
            ' Column order matters: ClearClasses adds rows by position, and MakeClassifyStrings
            ' takes Columns(0) as the GUID column.
            _ClassifyDataTable.Columns.Add(_ClassifyGUIDcolumnName, GetType(Guid))
            _ClassifyDataTable.Columns.Add(_ClassifyOrderColumnName, GetType(Long))
            _ClassifyDataTable.Columns.Add(_ClassifyLowOpColumnName, GetType(String))
            _ClassifyDataTable.Columns.Add(_ClassifyLowCutoffColumnName, GetType(String))
            _ClassifyDataTable.Columns.Add(_ClassifyHighOpColumnName, GetType(String))
            _ClassifyDataTable.Columns.Add(_ClassifyHighCutoffColumnName, GetType(String))
            _ClassifyDataTable.Columns.Add(_ClassifyClassLabelColumnName, GetType(String))
            ' The table is added to the protocol DataSet so that ClassifyBindingSource can bind to
            ' it by table name. The table is created without a name, so the DataSet supplies one.
            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Tables.Add(_ClassifyDataTable)
            ClassifyBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            ClassifyBindingSource.DataMember = _ClassifyDataTable.TableName
            ' The grid starts with no visible rows.
            ClassifyBindingSource.Filter = "0 = 1"
            dtgClasses.DataSource = ClassifyBindingSource
            FormatGrid(dtgClasses, "Classify", _ClassifyDataTable)

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Builds one string for each attribute in the classify combo's filtered list that has two or
    ''' more class rows. Cutoffs, labels and high operators are each joined with ";". The result is
    ''' Nothing if the table has no rows or if an exception is logged.
    ''' </summary>
    Private Function MakeClassifyStrings() As List(Of String)
        Dim ret1 As List(Of String)
        Dim ret As List(Of String)
        Dim highCutoff, classLabel, highOp As Text.StringBuilder
        Dim sampleMRow As DataRow
        Dim sampleAttRow As MethodAttributeRow
        Dim rows() As DataRow
        Dim row As DataRow
        Try
            If _ClassifyDataTable.Rows.Count > 0 Then
                ret = New List(Of String)
                'Unique classes plus method_atts.
                'Classes are categorical and method atts are numeric.
                'You can't consider the class without the method att since
                For i As Integer = 0 To ClassifyMethodAttributeBindingSource.List.Count - 1
                    sampleMRow = CType(ClassifyMethodAttributeBindingSource.Item(i), DataRowView).Row
                    sampleAttRow = CType(sampleMRow, MethodAttributeRow)
                    ' Picks the class rows for this attribute by matching its GUID in the first
                    ' column.
                    rows = _ClassifyDataTable.Select(GetFilterStringByGuid( _
                        _ClassifyDataTable.Columns(0).ColumnName, sampleAttRow.MethodAtt_GUID))
                    ' A single row, such as the "Missing" seed row alone, produces no string.
                    If rows.Length > 1 Then 'there are multiple classes for this method att.
                        highCutoff = New Text.StringBuilder
                        classLabel = New Text.StringBuilder
                        highOp = New Text.StringBuilder
                        ' Rows are taken in the order Select returns them. Spaces are removed from
                        ' cutoffs, and spaces in labels become underscores, so the ";", "|" and
                        ' ":" separators stay clear.
                        For Each row In rows
                            If highCutoff.Length > 0 Then
                                highCutoff.Append(";")
                            End If
                            If classLabel.Length > 0 Then
                                classLabel.Append(";")
                            End If
                            If highOp.Length > 0 Then
                                highOp.Append(";")
                            End If
                            highCutoff.Append(row.Item(_ClassifyHighCutoffColumnName).ToString.Replace(" ", ""))
                            classLabel.Append(row.Item(_ClassifyClassLabelColumnName).ToString.Replace(" ", "_"))
                            highOp.Append(row.Item(_ClassifyHighOpColumnName).ToString)
                        Next row
                        'Remove the last cutoff from the high cutoff.
                        highCutoff.Remove(highCutoff.ToString.LastIndexOf(";"c), highCutoff.Length - highCutoff.ToString.LastIndexOf(";"c))
                        ' The last cutoff, normally "MAX", has just been removed. The rest must be
                        ' numeric once ";" and "." are taken out. For cutoffs "0;10.5;MAX" the
                        ' trimmed value "0;10.5" is tested as "0105".
                        If Not IsNumeric(highCutoff.ToString.Replace(";", "").Replace(".", "")) Then
                            Throw New Exception("Upper cuttoff vaues must be numeric (except for the last one).")
                        End If
                        ' Decimal points are written as "*". Rows "Missing" (0), "Low" (10.5) and
                        ' "High" (MAX), all with "<=", give
                        ' "Classify0;10*5|Missing;Low;High|<=;<=;<=:" followed by the attribute's
                        ' field name.
                        highCutoff.Replace(".", "*")
                        ret.Add("Classify" + highCutoff.ToString + "|" + classLabel.ToString + "|" + _
                            highOp.ToString + ":" + sampleAttRow.MethodAtt_FieldName)
                    End If
                Next
            End If
            ret1 = ret
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
        Return ret1

    End Function

#End Region

#Region " Group By "

    ''' <summary>
    ''' One handler serves every group-by, sum and calculation control and refreshes which
    ''' calculation group boxes are enabled. Setting DataSource and calling ClearSelected in
    ''' BindGroupByControls raise SelectedIndexChanged, so this handler can also run during a rebind
    ''' when _IsLoaded is already true.
    ''' </summary>
    Private Sub GroupByHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lstMethodAttGroupByFields.SelectedIndexChanged, lstSampleAttGroupByFields.SelectedIndexChanged, _
            radLifeformGroupBy.CheckedChanged, radLifecycleGroupBy.CheckedChanged, _
            radFamilyGroupBy.CheckedChanged, radGenusGroupBy.CheckedChanged, _
            radSpeciesGroupBy.CheckedChanged, radSpeciesNothingGroupBy.CheckedChanged, _
            radLifeformNativityGroupBy.CheckedChanged, radNativityGroupBy.CheckedChanged, _
            radNotPlantGroupBy.CheckedChanged, radDateGroupBy.CheckedChanged, _
            radEventNothingGroupBy.CheckedChanged, radStatusGroupBy.CheckedChanged, _
            cbxMacroPlotGroupBy.CheckedChanged, radStatusSuffix.CheckedChanged, _
            radStatusBase.CheckedChanged, radStatusPrefix.CheckedChanged, _
            cbxBasalAreaCalculation.CheckedChanged, cbxFrequencyCalculation.CheckedChanged, _
            cbxCoverCalculation.CheckedChanged, cbxDensityCalculation.CheckedChanged, _
            lstMethodAttSumFields.SelectedIndexChanged, lstSampleAttSumFields.SelectedIndexChanged, _
            radSEUV1GroupBy.CheckedChanged, radSEBurnUnitGroupBy.CheckedChanged, _
            radSEDefaultMonStatusGroupBy.CheckedChanged, radSEUV3GroupBy.CheckedChanged, _
            radSEUV2GroupBy.CheckedChanged

        Try
            If _IsLoaded Then
                Cursor.Current = Cursors.WaitCursor
                EnableDisableCalcGroupBoxes()
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Rebinds the two sum lists and the two group-by lists to the attributes of the one selected
    ''' method. With no selection, or with several selected, each list is filtered to nothing. Each
    ''' list's selection is cleared, so earlier choices are lost on every rebind.
    ''' </summary>
    Private Sub BindGroupByControls()
        Dim mr As MethodRow
        Try
            'data types that can be grouped or summarized.
            Dim guidList As New List(Of Guid)
            ' mr is set only when exactly one method is selected, and every later use is behind
            ' the same test.
            If lstFilterMethod_Method.SelectedIndices.Count = 1 Then
                mr = CType(CType(lstFilterMethod_Method.SelectedItem, DataRowView).Row, MethodRow)
            End If
            'bind the sum method field list box to method attributes.
            SumMethodAttributeBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            SumMethodAttributeBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.TableName
            If lstFilterMethod_Method.SelectedIndices.Count = 1 Then
                ' A method attribute can be summed only if it is Long or Float, has no code rows
                ' and has no class rows. An attribute with class rows is sent through
                ' MakeClassifyStrings instead.
                For Each mar As MethodAttributeRow In mr.GetMethodAttributeRows
                    'Only create SUM calculations for long and float data type method attribute fields.
                    If (mar.LU_DataTypeRow.LU_DataType_Name = "Long" Or _
                       mar.LU_DataTypeRow.LU_DataType_Name = "Float") And _
                       mar.GetMethodAttributeCodeRows.Length = 0 And _
                       _ClassifyDataTable.Select(GetFilterStringByGuid(_ClassifyGUIDcolumnName, mar.MethodAtt_GUID)).Length = 0 Then
                        guidList.Add(mar.MethodAtt_GUID)
                    End If
                Next
                ' A placeholder GUID keeps the list given to the filter builder from being empty.
                If guidList.Count = 0 Then
                    guidList.Add(Guid.Empty)
                End If
                SumMethodAttributeBindingSource.Filter = _
                    GetFilterStringByGuids( _
                    My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_GUIDColumn.ColumnName, guidList, False)
            Else
                SumMethodAttributeBindingSource.Filter = "0 = 1"
            End If
            lstMethodAttSumFields.DataSource = SumMethodAttributeBindingSource
            lstMethodAttSumFields.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_CaptionColumn.ColumnName
            lstMethodAttSumFields.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_GUIDColumn.ColumnName
            lstMethodAttSumFields.ClearSelected()

            'bind the sum sample field list box to sample attributes.
            SumSampleAttributeBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            SumSampleAttributeBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.TableName
            If lstFilterMethod_Method.SelectedIndices.Count = 1 Then
                ' guidList is reused for each list, so it is cleared first.
                guidList.Clear()
                ' Sample attributes follow the same type and code rules as method attributes, but
                ' the class table is not checked, since classification applies only to method
                ' attributes.
                For Each sar As SampleAttributeRow In mr.GetSampleAttributeRows
                    'Only create SUM calculations for long and float data type sample attribute fields.
                    If (sar.LU_DataTypeRow.LU_DataType_Name = "Long" Or _
                        sar.LU_DataTypeRow.LU_DataType_Name = "Float") And _
                        sar.GetSampleAttributeCodeRows.Length = 0 Then
                        guidList.Add(sar.SampleAtt_GUID)
                    End If
                Next
                If guidList.Count = 0 Then
                    guidList.Add(Guid.Empty)
                End If
                SumSampleAttributeBindingSource.Filter = _
                        GetFilterStringByGuids( _
                        My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_GUIDColumn.ColumnName, guidList, False)
            Else
                SumSampleAttributeBindingSource.Filter = "0 = 1"
            End If
            lstSampleAttSumFields.DataSource = SumSampleAttributeBindingSource
            lstSampleAttSumFields.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_CaptionColumn.ColumnName
            lstSampleAttSumFields.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_GUIDColumn.ColumnName
            lstSampleAttSumFields.ClearSelected()
            'Bind the group by lists
            'Bind group by method attributes
            GroupByMethodAttributeBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            GroupByMethodAttributeBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.TableName
            If lstFilterMethod_Method.SelectedIndices.Count = 1 Then
                guidList.Clear()
                ' Any attribute of the method can be a group-by field, whatever its data type.
                For Each mar As MethodAttributeRow In mr.GetMethodAttributeRows
                    guidList.Add(mar.MethodAtt_GUID)
                Next
                If guidList.Count = 0 Then
                    guidList.Add(Guid.Empty)
                End If
                GroupByMethodAttributeBindingSource.Filter = _
                    GetFilterStringByGuids( _
                    My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_GUIDColumn.ColumnName, guidList, False)
            Else
                GroupByMethodAttributeBindingSource.Filter = "0 = 1"
            End If
            lstMethodAttGroupByFields.DataSource = GroupByMethodAttributeBindingSource
            lstMethodAttGroupByFields.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_CaptionColumn.ColumnName
            lstMethodAttGroupByFields.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_GUIDColumn.ColumnName
            lstMethodAttGroupByFields.ClearSelected()
            'Bind group by sample attributes
            GroupBySampleAttributeBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            GroupBySampleAttributeBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.TableName
            If lstFilterMethod_Method.SelectedIndices.Count = 1 Then
                guidList.Clear()
                For Each sar As SampleAttributeRow In mr.GetSampleAttributeRows
                    guidList.Add(sar.SampleAtt_GUID)
                Next
                If guidList.Count = 0 Then
                    guidList.Add(Guid.Empty)
                End If
                GroupBySampleAttributeBindingSource.Filter = _
                    GetFilterStringByGuids( _
                    My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_GUIDColumn.ColumnName, guidList, False)
            Else
                GroupBySampleAttributeBindingSource.Filter = "0 = 1"
            End If
            lstSampleAttGroupByFields.DataSource = GroupBySampleAttributeBindingSource
            lstSampleAttGroupByFields.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_CaptionColumn.ColumnName
            lstSampleAttGroupByFields.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_GUIDColumn.ColumnName
            lstSampleAttGroupByFields.ClearSelected()

            ' The status grouping options can only be used when a project unit row is set.
            radStatusGroupBy.Enabled = _ProjectUnitRow IsNot Nothing
            radStatusPrefix.Enabled = _ProjectUnitRow IsNot Nothing
            radStatusBase.Enabled = _ProjectUnitRow IsNot Nothing
            radStatusSuffix.Enabled = _ProjectUnitRow IsNot Nothing

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub
#End Region

End Class
End Namespace
