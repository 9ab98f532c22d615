' Builds the "more fields" part of the query builder and works out which sample events the current
' filters select. All of it reads from the shared My.Application.CurrentPELTALINDataInstance data
' and its protocol data. Each Fill method clears its panel and then rebuilds it with
' AddCheckToPanel, which tags every checkbox with a column name and wires it to CheckBoxHandler.
' ToggleSpeciesControls and FillMoreFieldsComboBoxes enable, reset or narrow controls based on
' whether species are wanted and which method is selected. SelectedSampleEvents chains two joins
' and a group-by, each step reading the previous result back from the DataSet by name, to turn the
' protocol, sample event and plot filter strings into SampleEvent rows.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.Utilities
Imports PELTALIN.Utilities.DataSetTools
Imports PELTALIN.ErrorModule

Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns one SampleEvent row per distinct SampleEvent_GUID that passes all three filters. If
    ''' anything throws, the exception is logged and the function ends without reaching Return, so
    ''' the caller gets Nothing rather than an empty list.
    ''' </summary>
    Private Function SelectedSampleEvents() As List(Of SampleEventRow)
        Try
            ' The three filter strings are built before any query runs; each one is applied at a
            ' different stage below: protocol on the first join, sample event on the second, plot
            ' on the group-by.
            Dim sqlProtocolFilter As String = MakeProtocolFilter()
            Dim sqlSampleEventFilter As String = MakeSampleEventFilter()
            Dim sqlSelectedPlotFilter As String = MakeSelectedPlotFilter()

            Dim oDSH As New DataSetHelper(My.Application.CurrentPELTALINDataInstance.DataSet)
            ' First stage: starts from the protocol/sample-event link table and pulls the event's
            ' GUID, date and plot GUID through the SampleEvent_MM_SampleEvent_Protocol_FK
            ' relation, keeping only rows that pass the protocol filter.
            Dim joinProtocolAndSampleEvent As DataTable = oDSH.SelectJoinInto("", My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol, _
                                                                              "MM_Protocol_GUID, " & _
                                                                              "SampleEvent_MM_SampleEvent_Protocol_FK.SampleEvent_GUID, " & _
                                                                              "SampleEvent_MM_SampleEvent_Protocol_FK.SampleEvent_Date, " & _
                                                                              "SampleEvent_MM_SampleEvent_Protocol_FK.SampleEvent_Plot_GUID", _
                                                                              sqlProtocolFilter, "")

            ' Second stage reads the first result back from the shared DataSet by its TableName.
            ' It also builds the relation name "MacroPlot_<that name>_FK" from the same name, so
            ' both lookups depend on the name the helper gave the first result.
            Dim selectedEvents As DataTable = oDSH.SelectJoinInto("", My.Application.CurrentPELTALINDataInstance.DataSet.Tables(joinProtocolAndSampleEvent.TableName), _
                                                                        "SampleEvent_GUID, SampleEvent_Date, " & _
                                                                        "MacroPlot_" & joinProtocolAndSampleEvent.TableName & "_FK.MacroPlot_GUID", _
                                                                        sqlSampleEventFilter, "")

            ' Grouping on SampleEvent_GUID collapses duplicates, so an event linked to two
            ' protocols appears once. The plot filter is applied at this stage.
            Dim distinctSelectedPlots As DataTable = oDSH.SelectGroupByInto("", My.Application.CurrentPELTALINDataInstance.DataSet.Tables(selectedEvents.TableName), "SampleEvent_GUID", sqlSelectedPlotFilter, "SampleEvent_GUID", False)

            Dim priorityList As New List(Of SampleEventRow)
            ' row(0) is the grouped SampleEvent_GUID column. FindBySampleEvent_GUID looks it up by
            ' primary key and yields Nothing when no matching row exists, so the list can hold
            ' Nothing entries.
            For Each row As DataRow In distinctSelectedPlots.Rows
                priorityList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row(0)))
            Next

            Return priorityList
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Switches the species part of the query on or off. When switching off, it also clears every
    ''' species-related choice, so a later query cannot carry a hidden species condition.
    ''' </summary>
    Private Sub ToggleSpeciesControls(ByVal HasSpecies As Boolean)
        Try
            ' Turning species on only lifts the filters on the life form, life cycle and genus
            ' lists. The species list filter set in the off branch is left as it is here.
            If HasSpecies Then
                'Disregard the filter if we are turning on species search
                If Len(FilterLifeFormBindingSource.Filter) > 0 Then FilterLifeFormBindingSource.RemoveFilter()
                If Len(FilterLifeCycleBindingSource.Filter) > 0 Then FilterLifeCycleBindingSource.RemoveFilter()
                If Len(FilterGenusBindingSource.Filter) > 0 Then FilterGenusBindingSource.RemoveFilter()
            Else
                'Apply the filter if we are disabling species search
                FilterLifeFormBindingSource.Filter = "( 0 = 1 )"
                FilterLifeCycleBindingSource.Filter = "( 0 = 1 )"
                FilterGenusBindingSource.Filter = "( 0 = 1 )"

                'Reset any species related selection:
                FilterSpeciesBindingSource.Filter = "( 0 = 1 )"

                ' The three species checkboxes are put back to their third, indeterminate state
                ' rather than to checked or unchecked.
                chkSpecies_Biological.CheckState = CheckState.Indeterminate
                chkSpecies_Concern.CheckState = CheckState.Indeterminate
                chkSpecies_Native.CheckState = CheckState.Indeterminate

                ' These options are unchecked before their panels are disabled below, so no
                ' disabled control keeps a checked value.
                chkSpecies_ExcludeDeadDownTrees.Checked = False
                chkSpecies_LivePerennialsAndAllAnnuals.Checked = False
                chkSpecies_NoNonVascular.Checked = False
                chkUsePicklist.Checked = False
            End If
            pnlSpecies_Checkboxes1.Enabled = HasSpecies
            pnlSpecies_Checkboxes2.Enabled = HasSpecies
            chkUsePicklist.Enabled = HasSpecies
            pnlSpeciesFields.Enabled = HasSpecies
            gbxSpeciesGroupBy.Enabled = HasSpecies

            ' The two options below depend on the selected method's attributes. If no method row
            ' comes back, both keep whatever Enabled state they already had.
            Dim mRow As ProtocolManagerDataAccess.PMDataSet.MethodRow = SelectedMethodRow()

            If mRow IsNot Nothing Then
                ' Each option starts disabled and is enabled only if the method has the matching
                ' attribute. For example, a method with attributes "Status" and "Height" enables
                ' this option but leaves the dead-and-down-trees option disabled. This runs after
                ' the HasSpecies step, so it can override the enabling done there.
                chkSpecies_LivePerennialsAndAllAnnuals.Enabled = False
                For Each aRow As ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow In mRow.GetMethodAttributeRows
                    If aRow.MethodAtt_FieldName = "Status" Then
                        chkSpecies_LivePerennialsAndAllAnnuals.Enabled = True
                        Exit For
                    End If
                Next
                ' Same pattern as above, keyed on a "CrwnCl" attribute. The loop stops at the
                ' first match.
                chkSpecies_ExcludeDeadDownTrees.Enabled = False
                For Each aRow As ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow In mRow.GetMethodAttributeRows
                    If aRow.MethodAtt_FieldName = "CrwnCl" Then
                        chkSpecies_ExcludeDeadDownTrees.Enabled = True
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds all four checkbox panels in a fixed order. Each Fill method catches and logs its
    ''' own errors, so a failure in one panel does not stop the others from being filled.
    ''' </summary>
    Private Sub FillMoreFieldsCheckedLists()
        Try
            FillMacroplotFields()
            FillSampleEventFields()
            FillMonitoringStatusFields()
            FillSpeciesFields()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the panel first keeps repeated calls from stacking duplicate checkboxes. Each Tag
    ''' comes from the typed table's column name, so it follows the schema, while the Text is a
    ''' hand-written label.
    ''' </summary>
    Private Sub FillMacroplotFields()
        Try
            pnlMacroplotFields.Controls.Clear()
            Dim MacroPlotDataTable As MacroPlotDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot
            ' Checkboxes appear top to bottom in the same order as these calls (Purpose first),
            ' because of how AddCheckToPanel docks them.
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_PurposeColumn.ColumnName, "Purpose")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_TypeColumn.ColumnName, "Type")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_DD_LatColumn.ColumnName, "Latitude")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_DD_LongColumn.ColumnName, "Longitude")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_UTM_XColumn.ColumnName, "UTM X")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_UTM_YColumn.ColumnName, "UTM Y")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_UTMzoneColumn.ColumnName, "UTM Zone")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_PDOPColumn.ColumnName, "PDOP")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_PrecisionColumn.ColumnName, "Precision")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_DateInColumn.ColumnName, "Date In")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_ElevationColumn.ColumnName, "Elevation")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_AzimuthColumn.ColumnName, "Azimuth")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_AspectColumn.ColumnName, "Aspect")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_SlopeHillColumn.ColumnName, "Slope of Hill")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_SlopeTransectColumn.ColumnName, "Slope of Transect")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_StartPointColumn.ColumnName, "Start Point")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_DirectionsColumn.ColumnName, "Directions")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_CommentColumn.ColumnName, "Comment")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_UV1Column.ColumnName, "UV1")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_UV2Column.ColumnName, "UV2")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_UV3Column.ColumnName, "UV3")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_UV4Column.ColumnName, "UV4")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_UV5Column.ColumnName, "UV5")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_UV6Column.ColumnName, "UV6")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_UV7Column.ColumnName, "UV7")
            AddCheckToPanel(pnlMacroplotFields, MacroPlotDataTable.MacroPlot_UV8Column.ColumnName, "UV8")

            ' This only drops the local reference; the MacroPlot table stays in the shared
            ' DataSet.
            MacroPlotDataTable = Nothing
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same rebuild pattern for sample event columns. Labels can differ from column names: the
    ''' default monitoring status column is shown as "Legacy Monitoring Status".
    ''' </summary>
    Private Sub FillSampleEventFields()
        Try
            pnlSampleEventFields.Controls.Clear()
            Dim sampleEventTable As SampleEventDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent
            AddCheckToPanel(pnlSampleEventFields, sampleEventTable.SampleEvent_DefaultMonitoringStatusColumn.ColumnName, "Legacy Monitoring Status")
            sampleEventTable.SampleEvent_DefaultMonitoringStatusColumn.ColumnName.ToString()
            AddCheckToPanel(pnlSampleEventFields, sampleEventTable.SampleEvent_TreatmentUnitColumn.ColumnName, "Burn/Treatment Unit")
            AddCheckToPanel(pnlSampleEventFields, sampleEventTable.SampleEvent_WhoColumn.ColumnName, "Team")
            AddCheckToPanel(pnlSampleEventFields, sampleEventTable.SampleEvent_CommentColumn.ColumnName, "Comment")
            AddCheckToPanel(pnlSampleEventFields, sampleEventTable.SampleEvent_UV1Column.ColumnName, "User Variable 1")
            AddCheckToPanel(pnlSampleEventFields, sampleEventTable.SampleEvent_UV2Column.ColumnName, "User Variable 2")
            AddCheckToPanel(pnlSampleEventFields, sampleEventTable.SampleEvent_UV3Column.ColumnName, "User Variable 3")

            sampleEventTable = Nothing
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same rebuild pattern for monitoring status columns.
    ''' </summary>
    Private Sub FillMonitoringStatusFields()
        Try
            pnlMonitoringStatusFields.Controls.Clear()
            Dim MonitoringStatusDataTable As MonitoringStatusDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus
            AddCheckToPanel(pnlMonitoringStatusFields, MonitoringStatusDataTable.MonitoringStatus_PrefixColumn.ColumnName, "Prefix")
            AddCheckToPanel(pnlMonitoringStatusFields, MonitoringStatusDataTable.MonitoringStatus_BaseColumn.ColumnName, "Base")
            AddCheckToPanel(pnlMonitoringStatusFields, MonitoringStatusDataTable.MonitoringStatus_SuffixColumn.ColumnName, "Suffix")
            ' The label for the Order column is taken from the _ClassifyOrderColumnName field
            ' rather than a literal, so this checkbox's text follows that field.
            AddCheckToPanel(pnlMonitoringStatusFields, MonitoringStatusDataTable.MonitoringStatus_OrderColumn.ColumnName, _ClassifyOrderColumnName)
            AddCheckToPanel(pnlMonitoringStatusFields, MonitoringStatusDataTable.MonitoringStatus_CommentColumn.ColumnName, "Comment")
            AddCheckToPanel(pnlMonitoringStatusFields, MonitoringStatusDataTable.MonitoringStatus_UV1Column.ColumnName, "User Variable 1")
            AddCheckToPanel(pnlMonitoringStatusFields, MonitoringStatusDataTable.MonitoringStatus_UV2Column.ColumnName, "User Variable 2")
            AddCheckToPanel(pnlMonitoringStatusFields, MonitoringStatusDataTable.MonitoringStatus_UV3Column.ColumnName, "User Variable 3")
            MonitoringStatusDataTable = Nothing
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds species checkboxes from a mix of LocalSpecies column names and literal
    ''' "LSparent_"/"LSParent_" strings. The literals are not tied to the typed table, so renaming a
    ''' column will not update them; they are kept exactly as written, casing included.
    ''' </summary>
    Private Sub FillSpeciesFields()
        Try
            pnlSpeciesFields.Controls.Clear()
            Dim localSpeciesTable As LocalSpeciesDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies
            AddCheckToPanel(pnlSpeciesFields, "LSParent_ITIS_TSN", "ITIS TSN")
            AddCheckToPanel(pnlSpeciesFields, "LSparent_ScientificName", "Scientific Name")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_CommonNameColumn.ColumnName, "Common Name")
            AddCheckToPanel(pnlSpeciesFields, "LSparent_Genus", "Genus")
            AddCheckToPanel(pnlSpeciesFields, "LSparent_Family", "Family")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName, "Preferred Lifeform")
            AddCheckToPanel(pnlSpeciesFields, "LSparent_DefaultLifeFormGUID", "Default Lifeform")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_LifeCycleColumn.ColumnName, "Lifecycle")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_NativityColumn.ColumnName, "Nativity")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_InvasiveColumn.ColumnName, "Invasive")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_CulturalColumn.ColumnName, "Cultural")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_ConcernColumn.ColumnName, "Concern")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_RetiredColumn.ColumnName, "Retired")
            AddCheckToPanel(pnlSpeciesFields, "LSparent_PreferredName", "Preferred Name")
            AddCheckToPanel(pnlSpeciesFields, "LSparent_NotBiological", "Not Biological")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_CommentColumn.ColumnName, "Comment")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_UV1Column.ColumnName, "User Variable 1")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_UV2Column.ColumnName, "User Variable 2")
            AddCheckToPanel(pnlSpeciesFields, localSpeciesTable.LocalSpecies_UV3Column.ColumnName, "User Variable 3")

            localSpeciesTable = Nothing
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public way to run the classify "apply" logic from outside. The click handler receives
    ''' Nothing for both sender and e, so it must not depend on either.
    ''' </summary>
    Public Sub ApplyClassify()
        btnClassifyApply_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Creates one checkbox whose Text is the label the user sees and whose Tag is the field name
    ''' the rest of the query code works with.
    ''' </summary>
    Private Sub AddCheckToPanel(ByVal pnl As Panel, ByVal fieldName As String, ByVal displayText As String)
        Try
            Dim chk As New CheckBox
            chk.Text = displayText
            chk.Tag = fieldName
            chk.Padding = New Padding(3, 0, 0, 0)
            ' With Dock Top, WinForms lays out docked controls in reverse order of the Controls
            ' collection. Add puts the new checkbox last in that collection, and BringToFront
            ' moves it to index 0, so it is docked last and sits below every earlier checkbox.
            ' Together these keep the panel in call order.
            chk.Dock = DockStyle.Top
            pnl.Controls.Add(chk)
            chk.BringToFront()
            ' The handler is attached after the checkbox is fully set up and added, so building
            ' the panel does not raise CheckedChanged; only later toggles, by the user or by code,
            ' reach CheckBoxHandler.
            AddHandler chk.CheckedChanged, AddressOf CheckBoxHandler
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Points the five calculation combo boxes at the protocol data and limits their choices to
    ''' suitable numeric fields of the selected method. With no method, or several methods selected,
    ''' every list is emptied.
    ''' </summary>
    Private Sub FillMoreFieldsComboBoxes()
        Dim mRow As ProtocolManagerDataAccess.PMDataSet.MethodRow
        Try
            ' mRow is only assigned when exactly one method is selected. The same test guards its
            ' use further down, so mRow is never read while still Nothing.
            If lstFilterMethod_Method.SelectedIndices.Count = 1 Then
                mRow = CType(CType(lstFilterMethod_Method.SelectedItem, DataRowView).Row, ProtocolManagerDataAccess.PMDataSet.MethodRow)
            End If
            ' The four area-related sources list SampleAttribute rows, while the DBH2 source lists
            ' MethodAttribute rows. Each source's filter and its combo's display and value columns
            ' must use the matching table.
            CalcAreaLengthFieldBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            CalcAreaLengthFieldBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.TableName
            CalcAreaWidthFieldBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            CalcAreaWidthFieldBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.TableName
            CalcAreaNumTranFieldBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            CalcAreaNumTranFieldBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.TableName
            CalcAreaNumQuadTranFieldBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            CalcAreaNumQuadTranFieldBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.TableName
            CalcDBH2FieldBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            CalcDBH2FieldBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.TableName
            If lstFilterMethod_Method.SelectedIndices.Count = 1 Then
                Dim MethodAttGuidList As New List(Of Guid)
                Dim SampleAttGuidList As New List(Of Guid)

                ' Keeps only attributes whose data type is named "Long" or "Float" and that have
                ' no code rows. For example, a Float "Length" and a Long "Transects" are kept, but
                ' a Long "Condition" with code rows is dropped.
                For Each aRow As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow In mRow.GetSampleAttributeRows
                    If (aRow.LU_DataTypeRow.LU_DataType_Name = "Long" Or aRow.LU_DataTypeRow.LU_DataType_Name = "Float") And aRow.GetSampleAttributeCodeRows.Length = 0 Then
                        SampleAttGuidList.Add(aRow.SampleAtt_GUID)
                    End If
                Next
                For Each aRow As ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow In mRow.GetMethodAttributeRows
                    If (aRow.LU_DataTypeRow.LU_DataType_Name = "Long" Or aRow.LU_DataTypeRow.LU_DataType_Name = "Float") And aRow.GetMethodAttributeCodeRows.Length = 0 Then
                        MethodAttGuidList.Add(aRow.MethodAtt_GUID)
                    End If
                Next
                ' If no method attribute qualifies, Guid.Empty is added so the list handed to
                ' GetFilterStringByGuids is never empty.
                If MethodAttGuidList.Count = 0 Then MethodAttGuidList.Add(Guid.Empty)

                If MethodAttGuidList.Count = 0 Then MethodAttGuidList.Add(Guid.Empty)
                ' The four area combos all share the same sample attribute list, so each one
                ' offers the same numeric fields.
                CalcAreaLengthFieldBindingSource.Filter = DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_GUIDColumn.ColumnName, SampleAttGuidList, False)
                CalcAreaWidthFieldBindingSource.Filter = DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_GUIDColumn.ColumnName, SampleAttGuidList, False)

                CalcAreaNumTranFieldBindingSource.Filter = DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_GUIDColumn.ColumnName, SampleAttGuidList, False)
                CalcAreaNumQuadTranFieldBindingSource.Filter = DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_GUIDColumn.ColumnName, SampleAttGuidList, False)

                CalcDBH2FieldBindingSource.Filter = DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_GUIDColumn.ColumnName, MethodAttGuidList, False)
            Else
                ' "0 = 1" matches no row, so without exactly one method selected every calculation
                ' combo is empty.
                CalcAreaLengthFieldBindingSource.Filter = "0 = 1"
                CalcAreaWidthFieldBindingSource.Filter = "0 = 1"

                CalcAreaNumTranFieldBindingSource.Filter = "0 = 1"
                CalcAreaNumQuadTranFieldBindingSource.Filter = "0 = 1"

                CalcDBH2FieldBindingSource.Filter = "0 = 1"
            End If
            ' The combo shows the attribute caption but its SelectedValue is the field name, which
            ' is what later code reads.
            cboCalcAreaLength.DataSource = CalcAreaLengthFieldBindingSource
            cboCalcAreaLength.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_CaptionColumn.ColumnName
            cboCalcAreaLength.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_FieldNameColumn.ColumnName
            ' Binding a data source selects the first item, so the index is reset to -1 to leave
            ' no field chosen until the user picks one.
            cboCalcAreaLength.SelectedIndex = -1

            cboCalcAreaWidth.DataSource = CalcAreaWidthFieldBindingSource
            cboCalcAreaWidth.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_CaptionColumn.ColumnName
            cboCalcAreaWidth.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_FieldNameColumn.ColumnName
            cboCalcAreaWidth.SelectedIndex = -1

            cboCalcAreaNumTran.DataSource = CalcAreaNumTranFieldBindingSource
            cboCalcAreaNumTran.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_CaptionColumn.ColumnName
            cboCalcAreaNumTran.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_FieldNameColumn.ColumnName
            cboCalcAreaNumTran.SelectedIndex = -1

            cboCalcAreaNumQuadTran.DataSource = CalcAreaNumQuadTranFieldBindingSource
            cboCalcAreaNumQuadTran.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_CaptionColumn.ColumnName
            cboCalcAreaNumQuadTran.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_FieldNameColumn.ColumnName
            cboCalcAreaNumQuadTran.SelectedIndex = -1

            ' The DBH2 combo uses MethodAttribute's caption and field name columns to match its
            ' MethodAttribute-based source; the area combos above use SampleAttribute's.
            cboCalcDBH2Field.DataSource = CalcDBH2FieldBindingSource
            cboCalcDBH2Field.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_CaptionColumn.ColumnName
            cboCalcDBH2Field.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_FieldNameColumn.ColumnName
            cboCalcDBH2Field.SelectedIndex = -1
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
End Class
End Namespace
