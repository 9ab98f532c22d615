' Restores a saved query onto the query builder's controls: its filters, output field check boxes,
' calculated-attribute choices and group-by options. Each public Set method takes a DataTable
' holding one saved setting and writes it into one control or one panel of check boxes.
' Single-choice settings read only the first row. Multi-choice settings read every row and add to
' the current selection without clearing it first. Items in bound lists are matched by GUID
' against the row behind each DataRowView, text lists by exact item name, and field check boxes by
' Tag, so a list must already be filled before its method runs, since unmatched values are
' skipped.
#Region "Imports"
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Windows.Forms
Imports PELTALIN
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities


#End Region

Namespace WinControls.Querying
    Partial Public Class QueryBuilder
        Inherits System.Windows.Forms.UserControl

#Region "Settings: Active Queries"
        
#Region "Setting: Protocol"
        ''' <summary>
        ''' Only the first row is used, and an empty table leaves the combo box as it was. The
        ''' Protocol_GUID value is read as text and parsed into a Guid, so a DBNull or malformed
        ''' value throws instead of being skipped. If no item matches, the current selection stays.
        ''' </summary>
        Public Sub SetProtocol(ByVal table As DataTable)
            If table.Rows.Count > 0 Then
                Dim r As DataRow = table.Rows(0)

                For Each drv As DataRowView In cboProtocol.Items
                    ' Guid values are compared, not strings, so two spellings of the same GUID
                    ' that differ only in letter case or braces still match. Each item must be a
                    ' DataRowView over a ProtocolRow, or the cast throws InvalidCastException.
                    If DirectCast(drv.Row, PMDataSet.ProtocolRow).Protocol_GUID = New Guid(CStr(r("Protocol_GUID"))) Then
                        ' Setting SelectedIndex raises the combo box's SelectedIndexChanged event,
                        ' so its handlers run before the loop exits.
                        cboProtocol.SelectedIndex = cboProtocol.Items.IndexOf(drv)
                        Exit For
                    End If
                Next
            End If

        End Sub
#End Region
#Region "Setting: Method"
        ''' <summary>
        ''' Same first-row GUID lookup as SetProtocol, applied to the method list through
        ''' SelectedIndex rather than SelectedIndices. Only the first matching item is selected, and
        ''' an empty table changes nothing.
        ''' </summary>
        Public Sub SetMethod(ByVal table As DataTable)
            If (table.Rows.Count > 0) Then
                Dim r As DataRow = table.Rows(0)

                For Each drv As DataRowView In lstFilterMethod_Method.Items
                    If DirectCast(drv.Row, PMDataSet.MethodRow).Method_GUID = New Guid(CStr(r("Method_GUID"))) Then
                        lstFilterMethod_Method.SelectedIndex = lstFilterMethod_Method.Items.IndexOf(drv)
                        Exit For
                    End If
                Next
            End If

        End Sub
#End Region
#Region "Setting: MacroPlot Type"
        ''' <summary>
        ''' Every row is applied, and each found type is added to whatever is already selected,
        ''' because SelectedIndices is never cleared here.
        ''' </summary>
        Public Sub SetMacroPlotTypes(ByVal table As DataTable)
            For Each r As DataRow In table.Rows
                ' FindStringExact needs the whole name to match, ignoring case, so a stored type
                ' never selects a longer item name. Names that match nothing are skipped.
                If lstFilterMacroplot_Type.FindStringExact(CStr(r("Type"))) >= 0 Then
                    lstFilterMacroplot_Type.SelectedIndices.Add(lstFilterMacroplot_Type.FindStringExact(CStr(r("Type"))))
                End If
            Next
        End Sub
#End Region
#Region "Setting: MacroPlot Purpose"
        Public Sub SetMacroPlotPurposes(ByVal table As DataTable)
            For Each r As DataRow In table.Rows
                ' The same whole-name matching applies here as for plot types: only the purpose
                ' whose name equals the stored text is selected.
                If lstFilterMacroplot_Purpose.FindStringExact(CStr(r("Purpose"))) >= 0 Then
                    lstFilterMacroplot_Purpose.SelectedIndices.Add(lstFilterMacroplot_Purpose.FindStringExact(CStr(r("Purpose"))))
                End If
            Next
        End Sub
#End Region
#Region "Setting: MacroPlot"
        ''' <summary>
        ''' Matching is by MacroPlot_Name text, not by GUID. FindStringExact returns the first
        ''' matching index, so if two macroplots share a name, only the first of them can be
        ''' selected.
        ''' </summary>
        Public Sub SetMacroPlots(ByVal table As DataTable)
            For Each r As DataRow In table.Rows
                If lstFilterMacroplot_Macroplot.FindStringExact(CStr(r("MacroPlot_Name"))) >= 0 Then
                    lstFilterMacroplot_Macroplot.SelectedIndices.Add(lstFilterMacroplot_Macroplot.FindStringExact(CStr(r("MacroPlot_Name"))))
                End If
            Next
        End Sub
#End Region
#Region "Setting: Monitoring Status"
        ''' <summary>
        ''' Restores a multi-selection by GUID. Each saved row is compared with every list item,
        ''' with no early exit, so every item whose row carries that GUID is selected. The cost is
        ''' rows times items.
        ''' </summary>
        Public Sub SetMonitoringStatuses(ByVal table As DataTable)

            For Each r As DataRow In table.Rows
                For i As Integer = 0 To lstFilterMonitoringStatus_MonitoringStatus.Items.Count - 1
                    Dim drv As DataRowView = DirectCast(lstFilterMonitoringStatus_MonitoringStatus.Items(i), DataRowView)


                    ' The saved GUID is parsed again on every inner pass. A row with a DBNull or
                    ' malformed MonitoringStatus_GUID throws and stops the method, leaving the
                    ' earlier rows' selections in place.
                    If (DirectCast(drv.Row, PELTALINDataSet.MonitoringStatusRow).MonitoringStatus_GUID = New Guid(CStr(r("MonitoringStatus_GUID")))) Then
                        ' drv was taken from Items(i), so IndexOf returns i unless the same object
                        ' appears earlier in the list.
                        lstFilterMonitoringStatus_MonitoringStatus.SelectedIndices.Add(lstFilterMonitoringStatus_MonitoringStatus.Items.IndexOf(drv))
                    End If
                Next
            Next
        End Sub
#End Region
#Region "Setting: Date of Sampling Event"
        ''' <summary>
        ''' Checked is set first because Value is only assigned when the saved date was checked. An
        ''' unchecked saved date keeps the picker's previous Value, and its Value column is never
        ''' read, so it may hold DBNull.
        ''' </summary>
        Public Sub SetSampleEvent_MaxDate(ByVal table As DataTable)
            If table.Rows.Count > 0 Then
                Dim r As DataRow = table.Rows(0)

                dtpSampleEvent_MaxDate.Checked = CBool(r("Checked"))
                ' Assigning a date outside the picker's MinDate–MaxDate range throws
                ' ArgumentOutOfRangeException.
                If dtpSampleEvent_MaxDate.Checked Then dtpSampleEvent_MaxDate.Value = CDate(r("Value"))
            End If

        End Sub
        ''' <summary>
        ''' Mirrors SetSampleEvent_MaxDate for the lower bound: the check state comes first, and the
        ''' date is applied only when checked.
        ''' </summary>
        Public Sub SetSampleEvent_MinDate(ByVal table As DataTable)
            If table.Rows.Count > 0 Then
                Dim r As DataRow = table.Rows(0)

                dtpSampleEvent_MinDate.Checked = CBool(r("Checked"))
                If dtpSampleEvent_MinDate.Checked Then dtpSampleEvent_MinDate.Value = CDate(r("Value"))
            End If
        End Sub
#End Region
#Region "Setting: Species QC areas"
        ''' <summary>
        ''' Six species flags come from the first row. All six columns must exist, and none may hold
        ''' DBNull, or CBool throws partway through. The boxes are set in the order written, so each
        ''' CheckedChanged handler sees the boxes before it already updated.
        ''' </summary>
        Public Sub SetSpecies(ByVal table As DataTable)
            If table.Rows.Count > 0 Then
                Dim r As DataRow = table.Rows(0)

                chkSpecies_Biological.Checked = CBool(r("Biological"))
                chkSpecies_Concern.Checked = CBool(r("Concern"))
                chkSpecies_Native.Checked = CBool(r("Native"))
                chkSpecies_ExcludeDeadDownTrees.Checked = CBool(r("ExcludeDeadDownTrees"))
                chkSpecies_LivePerennialsAndAllAnnuals.Checked = CBool(r("LivePerennialsAndAllAnnuals"))
                chkSpecies_NoNonVascular.Checked = CBool(r("NoNonVascular"))
            End If
        End Sub
#End Region
#Region "Setting: Genus Filter"
        ''' <summary>
        ''' Genus names are matched as whole, case-insensitive text through FindStringExact. Genera
        ''' missing from the list are skipped, and existing selections are kept.
        ''' </summary>
        Public Sub SetGenus(ByVal table As DataTable)

            For Each r As DataRow In table.Rows
                If lstFilterGenus.FindStringExact(CStr(r("LSparent_Genus"))) >= 0 Then
                    lstFilterGenus.SelectedIndices.Add(lstFilterGenus.FindStringExact(CStr(r("LSparent_Genus"))))
                End If

            Next

        End Sub
#End Region
#Region "Setting: Life-Form filter"
        ''' <summary>
        ''' Same nested GUID scan as SetMonitoringStatuses. Every list item must wrap an
        ''' LU_LifeFormRow, or the cast throws InvalidCastException.
        ''' </summary>
        Public Sub SetLifeForm(ByVal table As DataTable)

            For Each r As DataRow In table.Rows
                For i As Integer = 0 To lstFilterLifeForm.Items.Count - 1
                    Dim drv As DataRowView = DirectCast(lstFilterLifeForm.Items(i), DataRowView)

                    If DirectCast(drv.Row, PELTALINDataSet.LU_LifeFormRow).LU_LifeForm_GUID = New Guid(CStr(r("LU_LifeForm_GUID"))) Then
                        lstFilterLifeForm.SelectedIndices.Add(lstFilterLifeForm.Items.IndexOf(drv))
                    End If
                Next
            Next
        End Sub
#End Region
#Region "Setting: LifeCycle filter"
        ''' <summary>
        ''' Same nested GUID scan, over life-cycle rows.
        ''' </summary>
        Public Sub SetLifeCycle(ByVal table As DataTable)


            For Each r As DataRow In table.Rows
                For i As Integer = 0 To lstFilterLifecycle.Items.Count - 1
                    Dim drv As DataRowView = DirectCast(lstFilterLifecycle.Items(i), DataRowView)

                    If DirectCast(drv.Row, PELTALINDataSet.LU_LifeCycleRow).LU_LifeCycle_GUID = New Guid(CStr(r("LU_LifeCycle_GUID"))) Then
                        lstFilterLifecycle.SelectedIndices.Add(lstFilterLifecycle.Items.IndexOf(drv))
                    End If
                Next
            Next
        End Sub
#End Region
#Region "Setting: Use PickList checkbox"
        ''' <summary>
        ''' A single saved flag from the first row. An empty table leaves the box unchanged.
        ''' </summary>
        Public Sub SetUsePicklist(ByVal table As DataTable)
            If table.Rows.Count > 0 Then
                Dim r As DataRow = table.Rows(0)
                chkUsePicklist.Checked = CBool(r("Checked"))
            End If
        End Sub
#End Region
#Region "Setting: Species PickList"
        ''' <summary>
        ''' Picks the saved species pick list in the combo box by GUID, using the same first-row,
        ''' first-match lookup as SetProtocol.
        ''' </summary>
        Public Sub SetSpeciesPicklist(ByVal table As DataTable)
            If table.Rows.Count > 0 Then
                Dim r As DataRow = table.Rows(0)

                For Each drv As DataRowView In cboPickList.Items
                    If DirectCast(drv.Row, PELTALINDataSet.SpeciesPickListRow).SpeciesPickList_GUID = New Guid(CStr(r("SpeciesPickList_GUID"))) Then
                        cboPickList.SelectedIndex = cboPickList.Items.IndexOf(drv)
                        Exit For
                    End If
                Next
            End If

        End Sub
#End Region
#Region "Setting: Local Species"
        ''' <summary>
        ''' This compares every saved row with every species item and parses a Guid each time. For
        ''' example, 50 saved species against 2,000 list items means 100,000 comparisons, so a large
        ''' species list makes restoring slow.
        ''' </summary>
        Public Sub SetLocalSpecies(ByVal table As DataTable)
            ' now select appropriate LocalSpecies
            For Each r As DataRow In table.Rows
                For i As Integer = 0 To lstFilterSpecies.Items.Count - 1
                    Dim drv As DataRowView = DirectCast(lstFilterSpecies.Items(i), DataRowView)
                    If (DirectCast(drv.Row, PELTALINDataSet.LocalSpeciesRow).LocalSpecies_GUID = New Guid(CStr(r("LocalSpecies_GUID")))) Then
                        lstFilterSpecies.SelectedIndices.Add(lstFilterSpecies.Items.IndexOf(drv))
                    End If
                Next
            Next


        End Sub

#End Region
#End Region

#Region "Setting: SampleEvent field checkboxes"

        ''' <summary>
        ''' Each row pairs a Tag with a Checked flag. The check box whose Tag text equals the row's
        ''' Tag takes that flag. Only direct children of the panel are searched, and non-CheckBox
        ''' controls are ignored. Check boxes with no matching row keep their current state.
        ''' </summary>
        Public Sub SetSampleEventFields(ByVal table As DataTable)
            If table.Rows.Count > 0 Then
                For Each r As DataRow In table.Rows
                    For Each c As Control In pnlSampleEventFields.Controls
                        If TypeOf c Is CheckBox Then
                            ' Tags are compared as strings, so a check box's Tag must be
                            ' convertible to text. If two boxes share a Tag, both get the same
                            ' value.
                            If CStr(DirectCast(c, CheckBox).Tag) = CStr(r("Tag")) Then
                                DirectCast(c, CheckBox).Checked = CBool(r("Checked"))
                            End If
                        End If
                    Next
                Next
            End If
        End Sub
#End Region
#Region "Setting; MonitoringStatus field checkboxes"
        ''' <summary>
        ''' Same Tag-to-Checked restore as SetSampleEventFields, for the monitoring-status field
        ''' panel.
        ''' </summary>
        Public Sub SetMonitoringStatusFields(ByVal table As DataTable)
            If table.Rows.Count > 0 Then
                For Each r As DataRow In table.Rows
                    For Each c As Control In pnlMonitoringStatusFields.Controls
                        If TypeOf c Is CheckBox Then
                            If CStr(DirectCast(c, CheckBox).Tag) = CStr(r("Tag")) Then
                                DirectCast(c, CheckBox).Checked = CBool(r("Checked"))
                            End If
                        End If
                    Next
                Next
            End If
        End Sub
#End Region

#Region "Setting: Macroplot field checkboxes"
        ''' <summary>
        ''' Same Tag-to-Checked restore, for the macroplot field panel.
        ''' </summary>
        Public Sub SetMacroPlotFields(ByVal table As DataTable)
            If table.Rows.Count > 0 Then
                For Each r As DataRow In table.Rows
                    For Each c As Control In pnlMacroplotFields.Controls
                        If TypeOf c Is CheckBox Then
                            If CStr(DirectCast(c, CheckBox).Tag) = CStr(r("Tag")) Then
                                DirectCast(c, CheckBox).Checked = CBool(r("Checked"))
                            End If
                        End If
                    Next
                Next
            End If
        End Sub
#End Region


#Region "Setting: species field checkboxes"
        ''' <summary>
        ''' Same Tag-to-Checked restore, for the species field panel. A saved row whose Tag matches
        ''' no box here is ignored.
        ''' </summary>
        Public Sub SetSpeciesFields(ByVal table As DataTable)
            If table.Rows.Count > 0 Then
                For Each r As DataRow In table.Rows
                    For Each c As Control In pnlSpeciesFields.Controls
                        If TypeOf c Is CheckBox Then
                            If CStr(DirectCast(c, CheckBox).Tag) = CStr(r("Tag")) Then
                                DirectCast(c, CheckBox).Checked = CBool(r("Checked"))
                            End If
                        End If
                    Next
                Next
            End If
        End Sub
#End Region

#Region "Settings: Calculated Sample Attributes"
#Region "Setting: Calculated Area -- Plot Length Drop-down"
        ''' <summary>
        ''' Selects the sample attribute used as plot length. The first row's SampleAtt_GUID is
        ''' matched against SampleAttributeRow items, and the first match wins.
        ''' </summary>
        Public Sub SetCalcAreaLength(ByVal table As DataTable)
            'now set the desired item in the drop-down
            If table.Rows.Count > 0 Then
                Dim r As DataRow = table.Rows(0)

                For Each drv As DataRowView In cboCalcAreaLength.Items
                    If DirectCast(drv.Row, PMDataSet.SampleAttributeRow).SampleAtt_GUID = New Guid(CStr(r("SampleAtt_GUID"))) Then
                        cboCalcAreaLength.SelectedIndex = cboCalcAreaLength.Items.IndexOf(drv)
                        Exit For
                    End If
                Next
            End If

        End Sub
#End Region
#Region "Setting: Calculated Area -- NumQuadTran (4 Field Plots) Drop-down"
        ''' <summary>
        ''' Same sample-attribute GUID lookup as SetCalcAreaLength, for the NumQuadTran combo box.
        ''' </summary>
        Public Sub SetCalcAreaNumQuadTran(ByVal table As DataTable)
            'now set the desired item in the drop-down
            If table.Rows.Count > 0 Then
                Dim r As DataRow = table.Rows(0)

                For Each drv As DataRowView In cboCalcAreaNumQuadTran.Items
                    If DirectCast(drv.Row, PMDataSet.SampleAttributeRow).SampleAtt_GUID = New Guid(CStr(r("SampleAtt_GUID"))) Then
                        cboCalcAreaNumQuadTran.SelectedIndex = cboCalcAreaNumQuadTran.Items.IndexOf(drv)
                        Exit For
                    End If
                Next
            End If

        End Sub
#End Region
#Region "Setting: Calculated Area -- NumTran Drop-down"
        ''' <summary>
        ''' Same sample-attribute GUID lookup, for the NumTran combo box.
        ''' </summary>
        Public Sub SetCalcAreaNumTran(ByVal table As DataTable)
            'now set the desired item in the drop-down
            If table.Rows.Count > 0 Then
                Dim r As DataRow = table.Rows(0)

                For Each drv As DataRowView In cboCalcAreaNumTran.Items
                    If DirectCast(drv.Row, PMDataSet.SampleAttributeRow).SampleAtt_GUID = New Guid(CStr(r("SampleAtt_GUID"))) Then
                        cboCalcAreaNumTran.SelectedIndex = cboCalcAreaNumTran.Items.IndexOf(drv)
                        Exit For
                    End If
                Next
            End If

        End Sub

#End Region
#Region "Setting: Calculated Area -- Width From Point1 to Point2 Drop-down"
        ''' <summary>
        ''' Same sample-attribute GUID lookup, for the width combo box.
        ''' </summary>
        Public Sub SetCalcAreaWidth(ByVal table As DataTable)
            'now set the desired item in the drop-down
            If table.Rows.Count > 0 Then
                Dim r As DataRow = table.Rows(0)

                For Each drv As DataRowView In cboCalcAreaWidth.Items
                    If DirectCast(drv.Row, PMDataSet.SampleAttributeRow).SampleAtt_GUID = New Guid(CStr(r("SampleAtt_GUID"))) Then
                        cboCalcAreaWidth.SelectedIndex = cboCalcAreaWidth.Items.IndexOf(drv)
                        Exit For
                    End If
                Next
            End If

        End Sub
#End Region

#Region "Setting: Calculated Species -- DBH2 Field Drop-down"

        ''' <summary>
        ''' Unlike the area combo boxes, this one is bound to method attributes, so items are cast
        ''' to MethodAttributeRow and compared on MethodAtt_GUID.
        ''' </summary>
        Public Sub SetCalcDBH2(ByVal table As DataTable)
            If table.Rows.Count > 0 Then
                Dim r As DataRow = table.Rows(0)

                For Each drv As DataRowView In cboCalcDBH2Field.Items
                    If DirectCast(drv.Row, PMDataSet.MethodAttributeRow).MethodAtt_GUID = New Guid(CStr(r("MethodAtt_GUID"))) Then
                        cboCalcDBH2Field.SelectedIndex = cboCalcDBH2Field.Items.IndexOf(drv)
                        Exit For
                    End If
                Next

            End If


        End Sub
#End Region
#End Region

#Region "Querying: set checkboxes"
        ''' <summary>
        ''' Only enabled boxes are changed, and a disabled box's column is never read. For example,
        ''' if cbxCalcDBH2 is disabled, a saved DBH2 value of True is ignored and the box keeps its
        ''' current state.
        ''' </summary>
        Public Sub SetCalcBoxes(ByVal table As DataTable)
            If table.Rows.Count > 0 Then

                Dim r As DataRow = table.Rows(0)
                If cbxCalcArea.Enabled Then
                    cbxCalcArea.Checked = CBool(r("Area"))
                End If
                If cbxCalcSubSamp.Enabled Then
                    cbxCalcSubSamp.Checked = CBool(r("SubSamp"))
                End If
                If cbxCalcDBH2.Enabled Then
                    cbxCalcDBH2.Checked = CBool(r("DBH2"))
                End If
            End If

        End Sub
#End Region

#Region "Group By Settings"
        ''' <summary>
        ''' Each group-by option is optional in the table: a missing column sets that control to
        ''' False, so a table lacking some columns still loads. Any failure, such as a DBNull value,
        ''' is logged, and the rest of the controls are left untouched. The controls set before the
        ''' failure keep their new values.
        ''' </summary>
        Public Sub SetGroupBy(ByVal table As DataTable)

            Try

                If table.Rows.Count > 0 Then
                    Dim r As DataRow = table.Rows(0)

                    'SE Check boxes
                    If table.Columns.Contains("cbxMacroPlotGroupBy") Then
                        cbxMacroPlotGroupBy.Checked = CBool(r("cbxMacroPlotGroupBy"))
                    Else
                        cbxMacroPlotGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radEventNothingGroupBy") Then
                        ' Setting a RadioButton's Checked to True clears the other radio buttons
                        ' in its container when AutoCheck is on. If two saved columns in the same
                        ' container are both True, the one assigned later wins.
                        radEventNothingGroupBy.Checked = CBool(r("radEventNothingGroupBy"))
                    Else
                        radEventNothingGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radDateGroupBy") Then
                        radDateGroupBy.Checked = CBool(r("radDateGroupBy"))
                    Else
                        radDateGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radSEBurnUnitGroupBy") Then
                        radSEBurnUnitGroupBy.Checked = CBool(r("radSEBurnUnitGroupBy"))
                    Else
                        radSEBurnUnitGroupBy.Checked = False
                    End If

                    If table.Columns.Contains("radSEDefaultMonStatusGroupBy") Then
                        radSEDefaultMonStatusGroupBy.Checked = CBool(r("radSEDefaultMonStatusGroupBy"))
                    Else
                        radSEDefaultMonStatusGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radSEUV1GroupBy") Then
                        radSEUV1GroupBy.Checked = CBool(r("radSEUV1GroupBy"))
                    Else
                        radSEUV1GroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radSEUV2GroupBy") Then
                        radSEUV2GroupBy.Checked = CBool(r("radSEUV2GroupBy"))
                    Else
                        radSEUV2GroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radSEUV3GroupBy") Then
                        radSEUV3GroupBy.Checked = CBool(r("radSEUV3GroupBy"))
                    Else
                        radSEUV3GroupBy.Checked = False
                    End If
                    'MS check boxes
                    If table.Columns.Contains("radStatusGroupBy") Then
                        ' The monitoring-status options follow the same rule: missing columns
                        ' become False, and a later True radio button in the same container
                        ' overrides an earlier one.
                        radStatusGroupBy.Checked = CBool(r("radStatusGroupBy"))
                    Else
                        radStatusGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radStatusPrefix") Then
                        radStatusPrefix.Checked = CBool(r("radStatusPrefix"))
                    Else
                        radStatusPrefix.Checked = False
                    End If
                    If table.Columns.Contains("radStatusBase") Then
                        radStatusBase.Checked = CBool(r("radStatusBase"))
                    Else
                        radStatusBase.Checked = False
                    End If
                    If table.Columns.Contains("radStatusSuffix") Then
                        radStatusSuffix.Checked = CBool(r("radStatusSuffix"))
                    Else
                        radStatusSuffix.Checked = False
                    End If

                    'Sp check boxes
                    If table.Columns.Contains("radSpeciesGroupBy") Then
                        ' The species group-by options are applied in this order. When radio
                        ' buttons share a container, the last True assignment decides which one
                        ' stays checked.
                        radSpeciesGroupBy.Checked = CBool(r("radSpeciesGroupBy"))
                    Else
                        radSpeciesGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radGenusGroupBy") Then
                        radGenusGroupBy.Checked = CBool(r("radGenusGroupBy"))
                    Else
                        radGenusGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radFamilyGroupBy") Then
                        radFamilyGroupBy.Checked = CBool(r("radFamilyGroupBy"))
                    Else
                        radFamilyGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radLifeformGroupBy") Then
                        radLifeformGroupBy.Checked = CBool(r("radLifeformGroupBy"))
                    Else
                        radLifeformGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radLifecycleGroupBy") Then
                        radLifecycleGroupBy.Checked = CBool(r("radLifecycleGroupBy"))
                    Else
                        radLifecycleGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radNotPlantGroupBy") Then
                        radNotPlantGroupBy.Checked = CBool(r("radNotPlantGroupBy"))
                    Else
                        radNotPlantGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radNativityGroupBy") Then
                        radNativityGroupBy.Checked = CBool(r("radNativityGroupBy"))
                    Else
                        radNativityGroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radLifeformNativityGroupBy") Then
                        radLifeformNativityGroupBy.Checked = CBool(r("radLifeformNativityGroupBy"))
                    Else
                        radLifeformNativityGroupBy.Checked = False
                    End If

                    If table.Columns.Contains("radSpeciesUV1GroupBy") Then
                        radSpeciesUV1GroupBy.Checked = CBool(r("radSpeciesUV1GroupBy"))
                    Else
                        radSpeciesUV1GroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radSpeciesUV2GroupBy") Then
                        radSpeciesUV2GroupBy.Checked = CBool(r("radSpeciesUV2GroupBy"))
                    Else
                        radSpeciesUV2GroupBy.Checked = False
                    End If
                    If table.Columns.Contains("radSpeciesUV3GroupBy") Then
                        radSpeciesUV3GroupBy.Checked = CBool(r("radSpeciesUV3GroupBy"))
                    Else
                        radSpeciesUV3GroupBy.Checked = False
                    End If


                End If

            Catch ex As Exception
                ' The exception is logged and not rethrown, so the caller carries on with the
                ' controls partly restored.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try


        End Sub

        ''' <summary>
        ''' Restores the sample-attribute group-by multi-selection with the same nested GUID scan as
        ''' SetLifeForm. Selections are added to the current ones, never cleared first.
        ''' </summary>
        Public Sub SetSampleAttGroupBy(ByVal table As DataTable)

            For Each r As DataRow In table.Rows
                For i As Integer = 0 To lstSampleAttGroupByFields.Items.Count - 1
                    Dim drv As DataRowView = DirectCast(lstSampleAttGroupByFields.Items(i), DataRowView)

                    If DirectCast(drv.Row, PMDataSet.SampleAttributeRow).SampleAtt_GUID = New Guid(CStr(r("SampleAtt_GUID"))) Then
                        lstSampleAttGroupByFields.SelectedIndices.Add(lstSampleAttGroupByFields.Items.IndexOf(drv))
                    End If
                Next
            Next
        End Sub

#End Region

    End Class
End Namespace
