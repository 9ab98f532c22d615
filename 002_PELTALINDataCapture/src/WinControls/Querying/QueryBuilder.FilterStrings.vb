' Builds the filter expression strings the query builder applies to its species list and hands
' back for method data, plots, protocols and sample events, each from the current state of the
' control's list boxes, check boxes, date pickers and pick list. Each builder collects names or
' GUIDs from the selected items, turns them into comparison or IN clauses, follows each clause
' with a joiner, and trims the last joiner by its length before returning. MakeSpeciesFilter
' applies its result straight to FilterSpeciesBindingSource and stores state in
' _MethodDataTableAdapter and _SpeciesGuids; the others return strings for their callers to
' combine. SelectedMethodRow is shared by the method-dependent builders and yields a row only when
' exactly one method is selected. Exceptions are logged through LogExceptionInFunction rather than
' rethrown, so a builder that fails before assigning rtn returns Nothing.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataCapture.Classes.DBInterfaces
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities.DataSetTools
Imports PELTALIN.Utilities.DataViewTools

Namespace WinControls.Querying

    Partial Public Class QueryBuilder
        Inherits System.Windows.Forms.UserControl

#Region " Fields "

#End Region

#Region " Methods "

#Region " Methods / Filters "

        ''' <summary>
        ''' Rebuilds the species list filter. It starts with the species that actually occur in the
        ''' selected method's data, then narrows them by genus, life form, life cycle, three
        ''' tri-state flags, non-vascular exclusion and pick list. The clauses are joined with AND,
        ''' so each selection can only shrink the list.
        ''' </summary>
        Private Sub MakeSpeciesFilter()

            Try
                Dim method As PMDataSet.MethodRow = SelectedMethodRow()
                ' With no single method selected, the routine leaves the current binding source
                ' filter unchanged.
                If method Is Nothing Then Exit Sub
                Dim speciesFilter As New System.Text.StringBuilder

                If _SpeciesAttributeDataColumnName Is Nothing Then
                    ' "0 = 1" is never true, so without a species attribute column the species
                    ' list shows no rows at all.
                    speciesFilter.Append("0 = 1")

                Else

                    Dim sampleEvents As List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow) = Me.SelectedSampleEvents()
                    Dim methodDA As PELTALINDataAccess.DataTableTableAdapter
                    ' The adapter is created on first use and kept in _MethodDataTableAdapter;
                    ' every later call reuses the stored adapter instead of building a new one.
                    If _MethodDataTableAdapter Is Nothing Then
                        methodDA = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, method, sampleEvents, My.Application.CurrentPELTALINDataInstance)
                        _MethodDataTableAdapter = methodDA
                    Else
                        methodDA = _MethodDataTableAdapter
                    End If

                    Dim peltalinHelper As New DataSetHelper(My.Application.CurrentPELTALINDataInstance.DataSet)
                    ' The species column serves as both the field list and the group-by column
                    ' with no filter, so the rows returned are treated as the species values
                    ' grouped out of the method's attribute data; column 0 of each row is read
                    ' below.
                    Dim speciesTable As DataTable = peltalinHelper.SelectGroupByInto( _
                        "", _
                        methodDA.MethodAttributeDataTable, _
                        _SpeciesAttributeDataColumnName, _
                        "", _
                        _SpeciesAttributeDataColumnName, False)

                    ' _SpeciesGuids is replaced on every call, and null species values in the
                    ' method data are skipped, so only real GUIDs reach the IN clause.
                    _SpeciesGuids = New List(Of Guid)
                    For Each row As DataRow In speciesTable.Rows
                        If Not IsDBNull(row(0)) Then
                            _SpeciesGuids.Add(row(0))
                        End If
                    Next

                    ' This first clause is always present, which is why later clauses can be
                    ' appended with a trailing AND and trimmed only once at the end.
                    speciesFilter.Append(GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName, _
                                                                 _SpeciesGuids))
                    speciesFilter.Append(_AndString)

                    Dim dr As DataRow


                    ' Filter selections
                    If Me.lstFilterGenus.SelectedItems.Count > 0 Then
                        ' Each value is written followed by "', '" and then the final ", '" is
                        ' removed. For selections A and B the text runs "(LSparent_Genus IN ('A',
                        ' 'B', '", trimming leaves "...('A', 'B'", and the closing gives
                        ' "(LSparent_Genus IN ('A', 'B')) AND ".
                        speciesFilter.Append("(LSparent_Genus IN ('")
                        For Each sIndex As Integer In Me.lstFilterGenus.SelectedIndices
                            If TypeOf Me.lstFilterGenus.Items(sIndex) Is DataRowView Then
                                dr = CType(Me.lstFilterGenus.Items(sIndex), DataRowView).Row
                                speciesFilter.Append(dr.Item(0).ToString & "', '")
                            End If
                        Next
                        speciesFilter.Remove(speciesFilter.Length - Len(", '"), Len(", '"))
                        speciesFilter.Append(")) AND ")
                    End If

                    ' Life forms are matched by GUID rather than by name. The lookup row's GUID is
                    ' compared against each species' preferred life form column.
                    If Me.lstFilterLifeForm.SelectedItems.Count > 0 Then
                        Dim lifeFormIds As New List(Of Guid)
                        For Each sIndex As Integer In Me.lstFilterLifeForm.SelectedIndices
                            If TypeOf Me.lstFilterLifeForm.Items(sIndex) Is DataRowView Then
                                dr = CType(Me.lstFilterLifeForm.Items(sIndex), DataRowView).Row
                                lifeFormIds.Add(dr.Item(My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_GUIDColumn.ColumnName))
                            End If
                        Next
                        speciesFilter.Append(GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName, _
                                                                    lifeFormIds) & _
                                             _AndString)
                    End If

                    If Me.lstFilterLifecycle.SelectedItems.Count > 0 Then
                        ' Life cycles are matched by name text, using the same append-and-trim
                        ' pattern as the genus clause.
                        speciesFilter.Append("(" & My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_LifeCycleColumn.ColumnName & " IN ('")
                        For Each sIndex As Integer In Me.lstFilterLifecycle.SelectedIndices
                            If TypeOf Me.lstFilterLifecycle.Items(sIndex) Is DataRowView Then
                                dr = CType(Me.lstFilterLifecycle.Items(sIndex), DataRowView).Row
                                speciesFilter.Append(dr.Item(My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeCycle.LU_LifeCycle_NameColumn.ColumnName).ToString & "', '")
                            End If
                        Next
                        speciesFilter.Remove(speciesFilter.Length - Len(", '"), Len(", '"))
                        speciesFilter.Append(")) AND ")
                    End If

                    ' These flags are tri-state. Checked and Unchecked each add an opposite
                    ' clause, and Indeterminate adds nothing, so that flag does not filter. For
                    ' the biological flag, Checked selects NotBiological = 0.
                    Select Case Me.chkSpecies_Biological.CheckState
                        Case CheckState.Checked
                            speciesFilter.Append("(LSParent_NotBiological = 0) AND ")
                        Case CheckState.Unchecked
                            speciesFilter.Append("(LSParent_NotBiological = 1) AND ")
                    End Select

                    Select Case Me.chkSpecies_Native.CheckState
                        Case CheckState.Checked
                            speciesFilter.Append("(" & My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_NativityColumn.ColumnName & " = 1) AND ")
                        Case CheckState.Unchecked
                            speciesFilter.Append("(" & My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_NativityColumn.ColumnName & " = 0) AND ")
                    End Select

                    Select Case Me.chkSpecies_Concern.CheckState
                        Case CheckState.Checked
                            speciesFilter.Append("(" & My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_ConcernColumn.ColumnName & " = 1) AND ")
                        Case CheckState.Unchecked
                            speciesFilter.Append("(" & My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_ConcernColumn.ColumnName & " = 0) AND ")
                    End Select

                    If Me.chkSpecies_NoNonVascular.Checked Then
                        ' This drops every species whose preferred life form equals one fixed
                        ' GUID.
                        speciesFilter.Append("(NOT " & My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName & " = '0064dfb8-c6fb-4c91-88e1-dd2b82da80e0') AND ")
                    End If

                    If Me.cboPickList.SelectedIndex > -1 Then
                        ' The pick list link table is filtered to the chosen list, and its species
                        ' GUIDs become an IN clause on LocalSpecies.
                        Dim pickListSpecieses As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.Select(GetFilterStringByGuid( _
                            My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn.ColumnName, _
                            CType(Me.cboPickList.SelectedValue, Guid)))

                        Dim guids As New List(Of Guid)
                        For Each drSpecies As PELTALINDataAccess.PELTALINDataSet.MM_LocalSpecies_SpeciesPickListRow In pickListSpecieses
                            guids.Add(drSpecies.MM_LocalSpecies_GUID)
                        Next

                        speciesFilter.Append("(")
                        speciesFilter.Append( _
                            GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName, guids))
                        speciesFilter.Append(") AND ")

                    End If

                    ' The last Len(_AndString) characters are the trailing joiner. The length
                    ' guard keeps Remove from running on a builder too short to hold one.
                    If speciesFilter.Length > Len(_AndString) Then
                        speciesFilter.Remove(speciesFilter.Length - Len(_AndString), Len(_AndString))
                    End If

                End If
                ' Assigning Filter re-filters the bound species list at once. An exception above
                ' skips this line, so the previous filter stays in place.
                Me.FilterSpeciesBindingSource.Filter = speciesFilter.ToString


            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Returns a clause on the method data's species column, not on LocalSpecies. It uses the
        ''' checked species, or every species currently listed when none is checked, so the result
        ''' follows whatever MakeSpeciesFilter left visible. It returns "" when no species column is
        ''' known.
        ''' </summary>
        Private Function MakeSelectedSpeciesFilter() As String

            Dim rtn As String
            Dim speciesFilter As New System.Text.StringBuilder


            Dim dr As DataRow
            Try
                Dim guids As List(Of Guid)

                If _SpeciesAttributeDataColumnName IsNot Nothing Then

                    guids = New List(Of Guid)

                    If Me.lstFilterSpecies.SelectedItems.Count > 0 Then

                        For Each sIndex As Integer In Me.lstFilterSpecies.SelectedIndices
                            ' Only DataRowView items carry a GUID; any other item is skipped.
                            If TypeOf Me.lstFilterSpecies.Items(sIndex) Is DataRowView Then
                                dr = CType(Me.lstFilterSpecies.Items(sIndex), DataRowView).Row
                                guids.Add(CType(dr.Item(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName), Guid))
                            End If
                        Next

                    Else

                        For i As Integer = 0 To Me.lstFilterSpecies.Items.Count - 1
                            If TypeOf Me.lstFilterSpecies.Items(i) Is DataRowView Then
                                dr = CType(Me.lstFilterSpecies.Items(i), DataRowView).Row
                                guids.Add(CType(dr.Item(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName), Guid))
                            End If
                        Next

                    End If

                    ' Adding Guid.Empty means the list handed to GetFilterStringByGuids is never
                    ' empty, even when the species list shows nothing.
                    If guids.Count = 0 Then guids.Add(Guid.Empty)

                    speciesFilter.Append(GetFilterStringByGuids(_SpeciesAttributeDataColumnName, guids))
                    rtn = speciesFilter.ToString

                Else

                    rtn = ""

                End If

            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try

            Return rtn

        End Function

        ''' <summary>
        ''' Builds conditions on method data columns. The result is "" when neither check box is
        ''' set, and the caller is expected to handle an empty filter.
        ''' </summary>
        Private Function MakeMethodDataFilter() As String

            Dim rtn As String
            Try
                Dim methodDataFilter As New System.Text.StringBuilder


                If chkSpecies_LivePerennialsAndAllAnnuals.Checked Then
                    ' DataColumn expressions bind AND tighter than OR, so this reads as Annual OR
                    ' (Status <> 'D' AND Perennial). All annuals pass, but perennials pass only
                    ' when their status is not 'D'.
                    methodDataFilter.Append("((LocalSpecies_LifeCycle = 'Annual')")
                    methodDataFilter.Append(" OR (Status<> 'D') AND (LocalSpecies_LifeCycle = 'Perennial'))")
                    methodDataFilter.Append(_AndString)
                End If

                If chkSpecies_ExcludeDeadDownTrees.Checked Then
                    ' The explicit null branch keeps rows with no crown class. Only rows carrying
                    ' one of the three listed codes are excluded.
                    methodDataFilter.Append("( (NOT CrwnCl = 'DD' AND NOT CrwnCl = 'BBD' AND NOT CrwnCl = 'CUS') OR (CrwnCl Is Null) )")
                    methodDataFilter.Append(_AndString)
                End If

                If methodDataFilter.Length > Len(_AndString) Then
                    methodDataFilter.Remove(methodDataFilter.Length - Len(_AndString), Len(_AndString))
                End If

                rtn = methodDataFilter.ToString

            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try

            Return rtn

        End Function

        ''' <summary>
        ''' Builds IN clauses on MacroPlot type and purpose. The list items are used through
        ''' ToString directly, with no DataRowView unwrapping, so these lists are expected to hold
        ''' plain values.
        ''' </summary>
        Private Function MakePlotTypePurposeFilter() As String
            Dim rtn As String
            Dim plotTypePurposeFilter As New System.Text.StringBuilder

            Try

                If Me.lstFilterMacroplot_Type.SelectedItems.Count > 0 Then
                    plotTypePurposeFilter.Append("(" & My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_TypeColumn.ColumnName & " IN ('")
                    For Each sIndex As Integer In Me.lstFilterMacroplot_Type.SelectedIndices
                        plotTypePurposeFilter.Append(Me.lstFilterMacroplot_Type.Items(sIndex).ToString & "', '")
                    Next
                    plotTypePurposeFilter.Remove(plotTypePurposeFilter.Length - Len(", '"), Len(", '"))
                    plotTypePurposeFilter.Append(")) AND ")
                End If

                If Me.lstFilterMacroplot_Purpose.SelectedItems.Count > 0 Then
                    plotTypePurposeFilter.Append("(" & My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_PurposeColumn.ColumnName & " IN ('")
                    For Each sIndex As Integer In Me.lstFilterMacroplot_Purpose.SelectedIndices
                        plotTypePurposeFilter.Append(Me.lstFilterMacroplot_Purpose.Items(sIndex).ToString & "', '")
                    Next
                    plotTypePurposeFilter.Remove(plotTypePurposeFilter.Length - Len(", '"), Len(", '"))
                    plotTypePurposeFilter.Append(")) AND ")
                End If

                ' The two clauses end with a literal ") AND ", and this trim relies on it being
                ' the same length as _AndString.
                If plotTypePurposeFilter.Length > Len(_AndString) Then
                    plotTypePurposeFilter.Remove(plotTypePurposeFilter.Length - Len(_AndString), Len(_AndString))
                End If

                rtn = plotTypePurposeFilter.ToString

            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try

            Return rtn

        End Function

        ''' <summary>
        ''' Restricts to the protocols linked to the selected method through MM_Protocol_Method. It
        ''' returns "" unless exactly one method is selected, which also ensures methodRow is not
        ''' Nothing below.
        ''' </summary>
        Private Function MakeProtocolFilter() As String
            Dim rtn As String
            Dim sb As New System.Text.StringBuilder

            Try

                If Me.lstFilterMethod_Method.SelectedItems.Count = 1 Then
                    Dim protocolGuids As New List(Of Guid)
                    Dim methodRow As PMDataSet.MethodRow = SelectedMethodRow()
                    For Each mmpmRow As PMDataSet.MM_Protocol_MethodRow In methodRow.GetMM_Protocol_MethodRows
                        protocolGuids.Add(mmpmRow.MM_Protocol_GUID)
                    Next
                    ' The column name comes from the protocol data set's link table, so the caller
                    ' must apply this to a view that has an MM_Protocol_GUID column.
                    sb.Append( _
                        GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Protocol_Method.MM_Protocol_GUIDColumn.ColumnName,
                                               protocolGuids) & _
                        _AndString)
                End If

                If sb.Length > Len(_AndString) Then
                    sb.Remove(sb.Length - Len(_AndString), Len(_AndString))
                End If

                rtn = sb.ToString

            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try

            Return rtn

        End Function

        ''' <summary>
        ''' Limits plots to those linked to _ProjectUnitRow through MM_ProjectUnit_MacroPlot rows.
        ''' It returns "" when no project unit is set. Guid.Empty is added when the unit has no
        ''' linked plots, so a clause is still produced.
        ''' </summary>
        Private Function MakePlotProjectUnitFilter() As String
            Dim rtn As String
            Dim sb As New System.Text.StringBuilder

            Dim guids As New List(Of Guid)
            Try
                If _ProjectUnitRow IsNot Nothing Then
                    For Each mmPU_mp As PELTALINDataAccess.PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In _ProjectUnitRow.GetMM_ProjectUnit_MacroPlotRows
                        guids.Add(mmPU_mp.MM_MacroPlot_GUID)
                    Next
                    If guids.Count = 0 Then guids.Add(Guid.Empty)
                    sb.Append( _
                        GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName,
                                               guids _
                                               ))
                End If

                rtn = sb.ToString

            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try

            Return rtn

        End Function

        ''' <summary>
        ''' Returns a MacroPlot GUID clause for the selected plots, or for every listed plot when
        ''' none is selected. Unlike the species version, it always produces a clause, because the
        ''' empty-list case adds Guid.Empty.
        ''' </summary>
        Private Function MakeSelectedPlotFilter() As String
            Dim rtn As String

            Dim plotGUIDFilter As New System.Text.StringBuilder

            Dim guids As New List(Of Guid)

            Try
                Dim dr As DataRow
                If Me.lstFilterMacroplot_Macroplot.SelectedItems.Count > 0 Then

                    For Each sIndex As Integer In Me.lstFilterMacroplot_Macroplot.SelectedIndices
                        If TypeOf Me.lstFilterMacroplot_Macroplot.Items(sIndex) Is DataRowView Then
                            dr = CType(Me.lstFilterMacroplot_Macroplot.Items(sIndex), DataRowView).Row
                            guids.Add(CType(dr.Item(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName), Guid))
                        End If
                    Next

                Else

                    For i As Integer = 0 To Me.lstFilterMacroplot_Macroplot.Items.Count - 1
                        If TypeOf Me.lstFilterMacroplot_Macroplot.Items(i) Is DataRowView Then
                            dr = CType(Me.lstFilterMacroplot_Macroplot.Items(i), DataRowView).Row
                            guids.Add(CType(dr.Item(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName), Guid))
                        End If
                    Next

                End If
                If guids.Count = 0 Then guids.Add(Guid.Empty)
                plotGUIDFilter.Append(GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName, guids))

                rtn = plotGUIDFilter.ToString

            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try

            Return rtn

        End Function

        ''' <summary>
        ''' Builds the sample event restrictions: an optional date window, plus monitoring statuses
        ''' translated into sample event GUIDs through the link table.
        ''' </summary>
        Private Function MakeSampleEventFilter() As String

            Dim rtn As String
            Dim sb As New System.Text.StringBuilder

            Dim monitoringStatusGuids As New List(Of Guid)
            Dim sampleEventGuids As New List(Of Guid)
            Try

                If dtpSampleEvent_MinDate.Checked Then
                    ' The # delimiters make a date literal at midnight, and the comparison is
                    ' strict. A value at exactly midnight of the minimum day fails, while any
                    ' later time that day passes.
                    sb.Append("(SampleEvent_Date > #")
                    ' Formatting with the invariant culture in MM/dd/yyyy keeps the literal
                    ' month-first whatever the user's locale is.
                    sb.Append(Me.dtpSampleEvent_MinDate.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture))
                    sb.Append("#) AND ")
                End If

                ' Also strict, against midnight of the following day: events on the chosen day pass.
                If dtpSampleEvent_MaxDate.Checked Then
                    sb.Append("(SampleEvent_Date < #")
                    sb.Append(Me.dtpSampleEvent_MaxDate.Value.Date.AddDays(1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture))
                    sb.Append("#) AND ")
                End If

                ' Only DataRowView items are read, because the monitoring status GUID comes from
                ' the underlying row.
                For Each sIndex As Integer In Me.lstFilterMonitoringStatus_MonitoringStatus.SelectedIndices
                    If TypeOf Me.lstFilterMonitoringStatus_MonitoringStatus.Items(sIndex) Is DataRowView Then
                        Dim dr As DataRow = CType(Me.lstFilterMonitoringStatus_MonitoringStatus.Items(sIndex), DataRowView).Row
                        monitoringStatusGuids.Add(CType(dr.Item(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_GUIDColumn.ColumnName), Guid))
                    End If
                Next

                If monitoringStatusGuids.Count > 0 Then

                    ' Status GUIDs are not stored on SampleEvent itself. The link table is queried
                    ' for its sample event GUID column, filtered to the chosen statuses, and those
                    ' GUIDs become the clause on SampleEvent.
                    Dim peltalinHelper As New DataSetHelper(My.Application.CurrentPELTALINDataInstance.DataSet)

                    Dim sampleEventTable As DataTable = peltalinHelper.SelectInto( _
                        "", _
                        My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent, _
                        My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn.ColumnName, _
                        My.Application.CurrentPELTALINDataInstance.DataInstanceType.ToString, _
                        GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn.ColumnName, monitoringStatusGuids), _
                        "")

                    For Each row As DataRow In sampleEventTable.Rows
                        ' Column 0 is the only selected field, the sample event GUID. No null
                        ' check is made here, unlike the species grouping above.
                        sampleEventGuids.Add(row(0))
                    Next

                    sb.Append(GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName, sampleEventGuids))
                    sb.Append(_AndString)
                End If

                If sb.Length > Len(_AndString) Then
                    ' Replace is limited to the final Len(_AndString) characters, so only the
                    ' trailing joiner is removed and earlier joiners stay intact. The effect is
                    ' the same as the Remove used by the other builders.
                    sb.Replace(_AndString, "", sb.Length - Len(_AndString), Len(_AndString))
                End If

                rtn = sb.ToString


            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try

            Return rtn

        End Function

#End Region


#End Region

#Region " Properties "

        ''' <summary>
        ''' Returns the selected method only when exactly one item is selected; otherwise it returns
        ''' Nothing. The item is unwrapped from its DataRowView and cast to MethodRow, so the list
        ''' must be bound to method table rows. A failed cast is logged and also yields Nothing.
        ''' </summary>
        Private Function SelectedMethodRow() As PMDataSet.MethodRow
            Dim rtn As PMDataSet.MethodRow
            Try
                If Me.lstFilterMethod_Method.SelectedItems.Count = 1 Then
                    Dim dr As DataRowView = CType(Me.lstFilterMethod_Method.SelectedItem, DataRowView)
                    Dim drow As DataRow = dr.Row
                    rtn = CType(drow, PMDataSet.MethodRow)
                Else
                    rtn = Nothing
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try

            Return rtn

        End Function

#End Region

    End Class

End Namespace
