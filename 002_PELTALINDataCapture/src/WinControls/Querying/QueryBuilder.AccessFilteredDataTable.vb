' Builds one flat query table for the selected protocol method and shows it in the given grid. A
' table adapter supplies the sample-level and method-level attribute tables; the sample event,
' monitoring status, macroplot and species tables are merged into its dataset and linked by named
' relations. DataSetHelper's SelectJoinInto then reads fields through those relations, written as
' "RelationName.Column". Rows are joined in stages: sample events, optionally limited to one
' project unit, then macroplots, then method attribute rows, optional species data, and finally
' sample attribute rows appended as extra rows. Optional calculated columns, classification or
' grouping and cleanup helpers follow before binding.
Imports System.Text
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataCapture.WinControls.Extensions
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.LocalProtocolDataAccess
Imports PELTALIN.Utilities.DataSetTools
Imports PELTALIN.ErrorModule

Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

#Region "Public Methods"

#End Region

#Region "Private Methods"
#Region "Filter Data"
    ''' <summary>
    ''' Expects at least one selected item in method, and that item must be a DataRowView over a
    ''' MethodRow. When GroupByStrings is not Nothing it needs at least two entries. Any exception,
    ''' including one from a bad argument, is logged, and the function then returns Nothing.
    ''' </summary>
    Private Function GetFilteredDataTableLst(ByRef mydatagrid As DataGridView, _
                                              ByVal myProjectUnitRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow, _
                                              ByVal method As ListBox.SelectedObjectCollection, _
                                              ByVal SampleEventRows As List(Of PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow), _
                                              ByVal SpeciesFilter As String, _
                                              ByVal ClassifyStrings As List(Of String), _
                                              ByVal GroupByStrings As List(Of String)) As DataTable

        Dim result As New DataTable
        Dim joinedSampleEventTable As New DataTable
        Dim joinedSampleDataTable As New DataTable
        ' Sample attribute names are added first and method attribute names after them; the
        ' classification step later rewrites entries in this list in place.
        Dim namelist As New List(Of String) 'List to hold all Column names so we can distinguish them
        Try
            'Get all the data and display it
            Dim pmMethod As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow = DirectCast(DirectCast(method(0), DataRowView).Row, PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow)
            Dim mybindingsource As New BindingSource

            ' The adapter is built for the current protocol, the selected method and the given
            ' sample events, and its DataSet is the working set for every join below.
            Dim tableadapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, pmMethod, SampleEventRows, My.Application.CurrentPELTALINDataInstance)
            Dim dth As New DataSetHelper(tableadapter.DataSet)

            ' Merging with MissingSchemaAction.Add copies these tables, with their schema, into
            ' the adapter's dataset. That must happen before the Relations.Add calls, which look
            ' the tables up by name.
            tableadapter.DataSet.Merge(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent, True, MissingSchemaAction.Add)
            tableadapter.DataSet.Merge(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent, True, MissingSchemaAction.Add)
            tableadapter.DataSet.Merge(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus, True, MissingSchemaAction.Add)
            tableadapter.DataSet.Merge(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot, True, MissingSchemaAction.Add)
            tableadapter.DataSet.Merge(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies, True, MissingSchemaAction.Add)

            ' The last argument False creates the relations without foreign key constraints, so
            ' child rows whose parent is missing do not make Add throw. The relation names are
            ' reused verbatim as prefixes in the field strings below.
            Dim datarelation As DataRelation = tableadapter.DataSet.Relations.Add("SampleEvent_MM_MonitoringStatus_SampleEvent_FK", tableadapter.DataSet.Tables(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName).Columns(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName), tableadapter.DataSet.Tables(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.TableName).Columns(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn.ColumnName), False)
            Dim datarelation2 As DataRelation = tableadapter.DataSet.Relations.Add("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK", tableadapter.DataSet.Tables(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.TableName).Columns(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_GUIDColumn.ColumnName), tableadapter.DataSet.Tables(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.TableName).Columns(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn.ColumnName), False)


            ' ''make table of relevant sampleevents
            ''1. Get list of fields from sample event table that we want to use for sort/filter fields
            ''2. Create string SampleEvent.fieldName1, SampleEvent.fieldName2, SampleEvent.etc
            Dim sampleEventMonitoringStat_Join As DataTable
            ' With a project unit, the link table is joined to both SampleEvent and
            ' MonitoringStatus and kept only where MM_ProjectUnit_GUID matches that unit's GUID as
            ' a quoted literal. Without one, the full SampleEvent table is used with no project
            ' filter.
            If myProjectUnitRow IsNot Nothing Then
                Dim SampleEventMonitoringStat As New StringBuilder
                ' Each field is written as relation name plus column, so the helper reads it from
                ' the parent row reached through that relation.
                SampleEventMonitoringStat.Append("SampleEvent_MM_MonitoringStatus_SampleEvent_FK." & My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName)
                SampleEventMonitoringStat.Append(", SampleEvent_MM_MonitoringStatus_SampleEvent_FK." & My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_Plot_GUIDColumn.ColumnName)
                SampleEventMonitoringStat.Append(", MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK." & My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName)
                For Each SEfld As String In GetMoreSampleEventFields(True, False)
                    SampleEventMonitoringStat.Append(", SampleEvent_MM_MonitoringStatus_SampleEvent_FK." & SEfld)
                Next
                For Each MSfld As String In GetMoreMonitoringStatusFields(True, False)
                    SampleEventMonitoringStat.Append(", MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK." & MSfld)
                Next
                ' An empty first argument leaves the naming to the helper. The resulting TableName
                ' is looked up in the adapter's dataset in the next step, so the relation there
                ' needs the table to be present.
                sampleEventMonitoringStat_Join = dth.SelectJoinInto("", tableadapter.DataSet.Tables(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.TableName), SampleEventMonitoringStat.ToString, "MM_ProjectUnit_GUID = '" & myProjectUnitRow.ProjectUnit_GUID.ToString & "'", "")
            Else
                sampleEventMonitoringStat_Join = tableadapter.DataSet.Tables(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName)
            End If


            ' Both branches produce a column named like SampleEvent_Plot_GUID, which is why the
            ' same column name can be used here whichever table was chosen.
            tableadapter.DataSet.Relations.Add("MacroPlotJoin", tableadapter.DataSet.Tables(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.TableName).Columns(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName), tableadapter.DataSet.Tables(sampleEventMonitoringStat_Join.TableName).Columns(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_Plot_GUIDColumn.ColumnName), False)


            Dim macroplotfields As New StringBuilder
            ' Produces text such as "MacroPlotJoin.f1, MacroPlotJoin.f2". The length check puts
            ' commas only between items.
            For Each mfld As String In GetMoreMacroplotFields(True, False)
                If macroplotfields.Length > 0 Then macroplotfields.Append(", ")
                macroplotfields.Append("MacroPlotJoin." & mfld)
            Next

            ' Join holds one row per sample event with its macroplot fields and chosen event and
            ' status fields. The event GUID and plot GUID are selected on purpose because the
            ' SA_MA_Join and SA_Join relations below key on them.
            Dim Join As DataTable = dth.SelectJoinInto("", tableadapter.DataSet.Tables(sampleEventMonitoringStat_Join.TableName), macroplotfields.ToString & ", " & MakeFieldString(GetMoreSampleEventMonitoringStatusFields(True, False)) & ", " & My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName & ", " & My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_Plot_GUIDColumn.ColumnName, "", "")

            'Create a string of all Sample Data Attributes
            Dim SD_Attribute_string As New Text.StringBuilder
            ' MA_PlusSE_ID_Attribute_string ends up holding the plain sample attribute names.
            ' SD_Attribute_string collects sample attribute names prefixed with "Join." plus
            ' unprefixed method attribute names.
            Dim MA_PlusSE_ID_Attribute_string As New Text.StringBuilder
            ' Holds the plain method attribute names, which are reused in several later
            ' selections.
            Dim MA_Attribute_string As New Text.StringBuilder
            Dim MA_PlusSE_Methodattributestring As New StringBuilder
            ' Only AttributeDataColumn columns count as attributes; key and id columns of the
            ' table are skipped.
            For Each col As DataColumn In tableadapter.SampleAttributeDataTable.Columns
                If TypeOf col Is AttributeDataColumn Then
                    If SD_Attribute_string.Length > 0 Then SD_Attribute_string.Append(", ")
                    SD_Attribute_string.Append("Join." & TryCast(col, AttributeDataColumn).ColumnName)

                    If MA_PlusSE_ID_Attribute_string.Length > 0 Then MA_PlusSE_ID_Attribute_string.Append(", ")
                    MA_PlusSE_ID_Attribute_string.Append(TryCast(col, AttributeDataColumn).ColumnName)

                    namelist.Add(TryCast(col, AttributeDataColumn).ColumnName)
                End If
            Next

            ' Method attribute names go into SD_Attribute_string without a prefix because they are
            ' read straight from the method attribute table.
            For Each col As DataColumn In tableadapter.MethodAttributeDataTable.Columns
                If TypeOf col Is AttributeDataColumn Then
                    If SD_Attribute_string.Length > 0 Then SD_Attribute_string.Append(", ")
                    SD_Attribute_string.Append(TryCast(col, AttributeDataColumn).ColumnName)

                    If MA_Attribute_string.Length > 0 Then MA_Attribute_string.Append(", ")
                    MA_Attribute_string.Append(TryCast(col, AttributeDataColumn).ColumnName)

                    namelist.Add(TryCast(col, AttributeDataColumn).ColumnName)
                End If
            Next

            ' For sample attributes "A, B" and method attributes "C" this gives "A, B, C", the
            ' attribute column list of the ungrouped result.
            MA_PlusSE_Methodattributestring.Append(MA_PlusSE_ID_Attribute_string.ToString & ", " & MA_Attribute_string.ToString)

            ' Reads the listed fields from the method attribute table, keeping the sample event
            ' GUID and both row ids so each attribute row can be tied back to its event.
            Dim MethodAttributeData_Join As DataTable = dth.SelectJoinInto("", tableadapter.MethodAttributeDataTable, SD_Attribute_string.ToString & ", " & "Join.SampleData_SampleEvent_GUID, AttributeData_SampleRow_ID, AttributeData_DataRow_ID", "", "")

            ' Join is the parent side with one row per sample event, so every method attribute row
            ' finds its event and plot data through this relation.
            tableadapter.DataSet.Relations.Add("SA_MA_Join", Join.Columns(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName), MethodAttributeData_Join.Columns("SampleData_SampleEvent_GUID"), False)


            Dim MethodattributeJoinFields As New StringBuilder
            ' Every Join column is prefixed with SA_MA_Join, so each method attribute row inherits
            ' all sample event and macroplot fields.
            For Each mfld As DataColumn In Join.Columns
                If MethodattributeJoinFields.Length > 0 Then MethodattributeJoinFields.Append(", ")
                MethodattributeJoinFields.Append("SA_MA_Join." & mfld.ColumnName)
            Next

            ' The result has one row per method attribute row, flattened with its sample event,
            ' plot and status fields.
            joinedSampleEventTable = dth.SelectJoinInto("", tableadapter.DataSet.Tables(MethodAttributeData_Join.TableName), MethodattributeJoinFields.ToString & ", " & MA_Attribute_string.ToString, "", "")


            ' LCase makes the check case-insensitive, so "Plot Description" methods skip the
            ' species join. It is also skipped when no species attribute column name has been set.
            If LCase(pmMethod.Method_Name).Contains("plot description") = False AndAlso Not _SpeciesAttributeDataColumnName Is Nothing Then

                ' Links each local species to the method attribute rows whose species column holds
                ' that species' GUID.
                tableadapter.DataSet.Relations.Add("SpeciesJoin", tableadapter.DataSet.Tables(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.TableName).Columns(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName), joinedSampleEventTable.Columns(_SpeciesAttributeDataColumnName), False)


                Dim speciesstring As New StringBuilder
                For Each sfld As String In GetMoreSpeciesFields(True, False)
                    If speciesstring.Length > 0 Then speciesstring.Append(", ")
                    speciesstring.Append("SpeciesJoin." & sfld)
                Next

                ' This reselection keeps only the listed event, status, macroplot, species and
                ' method attribute fields, and applies SpeciesFilter as the row filter.
                joinedSampleEventTable = dth.SelectJoinInto("", tableadapter.DataSet.Tables(joinedSampleEventTable.TableName), MakeFieldString(GetMoreSampleEventMonitoringStatusFields(True, False)) & ", " & MakeFieldString(GetMoreMacroplotFields(True, False)) & ", " & speciesstring.ToString & ", " & MA_Attribute_string.ToString, SpeciesFilter, "")

                'Here we try to exlude all the null types both date Nulls and Blank nulls.
                If MakeMethodDataFilter().Length > 0 Then
                    Dim columnstring As New StringBuilder
                    For Each col As DataColumn In joinedSampleEventTable.Columns
                        If columnstring.Length > 0 Then columnstring.Append(",")
                        columnstring.Append(col.ColumnName)
                    Next
                    ' All current columns are kept by listing every column name, so only the rows
                    ' change.
                    joinedSampleEventTable = dth.SelectInto("", tableadapter.DataSet.Tables(joinedSampleEventTable.TableName), columnstring.ToString, My.Application.InstanceType.ToString, MakeMethodDataFilter(), "")
                End If
            End If
            ' Same key as SA_MA_Join, but the child is the sample attribute table, giving each
            ' sample attribute row its event and plot fields.
            tableadapter.DataSet.Relations.Add("SA_Join", Join.Columns(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName), tableadapter.SampleAttributeDataTable.Columns("SampleData_SampleEvent_GUID"), False)

            Dim SampleAttributeJoinFields As New StringBuilder
            For Each mfld As DataColumn In Join.Columns
                If SampleAttributeJoinFields.Length > 0 Then SampleAttributeJoinFields.Append(", ")
                SampleAttributeJoinFields.Append("SA_Join." & mfld.ColumnName)
            Next

            ' One row per sample attribute row, with the Join fields and the plain sample
            ' attribute values.
            joinedSampleDataTable = dth.SelectJoinInto("", tableadapter.SampleAttributeDataTable, SampleAttributeJoinFields.ToString & ", " & MA_PlusSE_ID_Attribute_string.ToString, "", "")



            ' Sample attribute columns are added so sample rows can be appended to the method
            ' rows. Columns.Add throws on a name already present, so sample attribute names must
            ' differ from the existing columns.
            For Each mycol As DataColumn In tableadapter.SampleAttributeDataTable.Columns
                If TypeOf mycol Is AttributeDataColumn Then
                    joinedSampleEventTable.Columns.Add(mycol.ColumnName, mycol.DataType)
                End If
            Next

            ' Values are copied by column name; a source column with no match in the target makes
            ' the lookup return Nothing and is skipped. On these appended rows the method
            ' attribute columns stay empty, and on method rows the sample attribute columns stay
            ' empty.
            For Each myrow As DataRow In joinedSampleDataTable.Rows
                Dim myCustomrow As DataRow
                myCustomrow = joinedSampleEventTable.NewRow
                For Each mycol As DataColumn In myrow.Table.Columns
                    If joinedSampleEventTable.Columns(mycol.ColumnName) IsNot Nothing Then
                        myCustomrow(mycol.ColumnName) = myrow(mycol)
                    End If
                Next
                joinedSampleEventTable.Rows.Add(myCustomrow)
            Next

            ' Uses the largest set of chosen dimensions: all four, else length, width and
            ' transects, else length and width. For example, length 10, width 2, 3 transects and 4
            ' quadrats gives 240; with no quadrat field chosen it gives 60.
            If cbxCalcArea.Checked = True Then
                'Add a CalcArea field and populate if the user has selected 2 or more dimensions
                If Not cboCalcAreaLength.SelectedValue Is Nothing And Not cboCalcAreaWidth.SelectedValue Is Nothing And Not cboCalcAreaNumTran.SelectedValue Is Nothing And Not cboCalcAreaNumQuadTran.SelectedValue Is Nothing Then
                    joinedSampleEventTable.Columns.Add("CalcArea", GetType(Double))
                    For Each row As DataRow In joinedSampleEventTable.Rows
                        ' A row where any chosen cell is not numeric keeps CalcArea empty instead
                        ' of raising a conversion error.
                        If IsNumeric(row.Item(cboCalcAreaLength.SelectedValue.ToString)) And IsNumeric(row.Item(cboCalcAreaWidth.SelectedValue.ToString)) And IsNumeric(row.Item(cboCalcAreaNumTran.SelectedValue.ToString)) And IsNumeric(row.Item(cboCalcAreaNumQuadTran.SelectedValue.ToString)) Then
                            row.Item("CalcArea") = CDbl(row.Item(cboCalcAreaLength.SelectedValue.ToString)) * CDbl(row.Item(cboCalcAreaWidth.SelectedValue.ToString)) * CDbl(row.Item(cboCalcAreaNumTran.SelectedValue.ToString)) * CDbl(row.Item(cboCalcAreaNumQuadTran.SelectedValue.ToString))
                        End If
                    Next
                Else
                    If Not cboCalcAreaLength.SelectedValue Is Nothing And Not cboCalcAreaWidth.SelectedValue Is Nothing And Not cboCalcAreaNumTran.SelectedValue Is Nothing Then
                        joinedSampleEventTable.Columns.Add("CalcArea", GetType(Double))
                        For Each row As DataRow In joinedSampleEventTable.Rows
                            If IsNumeric(row.Item(cboCalcAreaLength.SelectedValue.ToString)) And IsNumeric(row.Item(cboCalcAreaWidth.SelectedValue.ToString)) And IsNumeric(row.Item(cboCalcAreaNumTran.SelectedValue.ToString)) Then
                                row.Item("CalcArea") = CDbl(row.Item(cboCalcAreaLength.SelectedValue.ToString)) * CDbl(row.Item(cboCalcAreaWidth.SelectedValue.ToString)) * CDbl(row.Item(cboCalcAreaNumTran.SelectedValue.ToString))
                            End If
                        Next
                    Else
                        ' When length or width is not chosen, no CalcArea column is added at all.
                        If Not cboCalcAreaLength.SelectedValue Is Nothing And Not cboCalcAreaWidth.SelectedValue Is Nothing Then
                            joinedSampleEventTable.Columns.Add("CalcArea", GetType(Double))
                            For Each row As DataRow In joinedSampleEventTable.Rows
                                If IsNumeric(row.Item(cboCalcAreaLength.SelectedValue.ToString)) And IsNumeric(row.Item(cboCalcAreaWidth.SelectedValue.ToString)) Then
                                    row.Item("CalcArea") = CDbl(row.Item(cboCalcAreaLength.SelectedValue.ToString)) * CDbl(row.Item(cboCalcAreaWidth.SelectedValue.ToString))
                                End If
                            Next
                        End If
                    End If
                End If
            End If

            ' Transects 3 and quadrats per transect 4 give 12 subsamples; with only the transect
            ' field chosen the value is 3.
            If cbxCalcSubSamp.Checked = True Then
                'Add a NumSubsamples field and populate if the user has selected the transect and quadrat counts
                If Not cboCalcAreaNumTran.SelectedValue Is Nothing And Not cboCalcAreaNumQuadTran.SelectedValue Is Nothing Then
                    joinedSampleEventTable.Columns.Add("NumSubsamples", GetType(Double))
                    For Each row As DataRow In joinedSampleEventTable.Rows
                        If IsNumeric(row.Item(cboCalcAreaNumTran.SelectedValue.ToString)) And IsNumeric(row.Item(cboCalcAreaNumQuadTran.SelectedValue.ToString)) Then
                            row.Item("NumSubsamples") = CDbl(row.Item(cboCalcAreaNumTran.SelectedValue.ToString)) * CDbl(row.Item(cboCalcAreaNumQuadTran.SelectedValue.ToString))
                        End If
                    Next
                Else
                    ' With no transect field chosen, the NumSubsamples column is not created.
                    If Not cboCalcAreaNumTran.SelectedValue Is Nothing Then
                        joinedSampleEventTable.Columns.Add("NumSubsamples", GetType(Double))
                        For Each row As DataRow In joinedSampleEventTable.Rows
                            If IsNumeric(row.Item(cboCalcAreaNumTran.SelectedValue.ToString)) Then
                                row.Item("NumSubsamples") = CDbl(row.Item(cboCalcAreaNumTran.SelectedValue.ToString))
                            End If
                        Next
                    End If
                End If
            End If

            ' Squares the chosen field and rounds to four decimals; for example, 12.345 gives
            ' 152.399025, stored as 152.399.
            If cbxCalcDBH2.Checked = True Then
                If Not cboCalcDBH2Field.SelectedValue Is Nothing Then
                    joinedSampleEventTable.Columns.Add("DBH^2", GetType(Double))
                    For Each row As DataRow In joinedSampleEventTable.Rows
                        If IsNumeric(row.Item(Me.cboCalcDBH2Field.SelectedValue.ToString)) Then
                            row.Item("DBH^2") = Math.Round(CDbl(row.Item(cboCalcDBH2Field.SelectedValue.ToString)) * CDbl(row.Item(cboCalcDBH2Field.SelectedValue.ToString)), 4)
                        End If
                    Next
                End If
            End If


            ' Each entry must contain a colon, and the part after the first colon must be an
            ' attribute name in namelist. For "Class:Height", the entry "Height" is replaced by
            ' "Class:Height". If the name is missing, IndexOf returns -1 and the assignment
            ' throws.
            If ClassifyStrings IsNot Nothing AndAlso ClassifyStrings.Count > 0 Then
                For Each classstr As String In ClassifyStrings
                    'Change selected attribute names to the ':' string
                    Dim classarray() As String = classstr.Split(":"c)
                    namelist(namelist.IndexOf(classarray(1))) = classstr
                Next

                Dim fieldstring2 As New StringBuilder

                For Each namestr As String In namelist
                    If fieldstring2.Length > 0 Then
                        fieldstring2.Append(", ")
                    End If
                    fieldstring2.Append(namestr)
                Next
                ' Reselects the table with the standard fields plus the rewritten attribute list,
                ' so classified attributes appear under their full ':' entries.
                joinedSampleEventTable = dth.SelectInto("", tableadapter.DataSet.Tables(joinedSampleEventTable.TableName), MakeFieldString(GetMoreFields(True, False)) & ", " & fieldstring2.ToString, My.Application.InstanceType.ToString, "", "")
            End If

            ' Item 0 is passed as the field list and Item 1 as the grouping argument. A list with
            ' fewer than two items throws.
            If GroupByStrings IsNot Nothing Then
                result = dth.SelectGroupByInto("", tableadapter.DataSet.Tables(joinedSampleEventTable.TableName), GroupByStrings.Item(0), "", GroupByStrings.Item(1), True)
            Else
                ' The ungrouped result is sorted by sample event date, then macroplot name, then
                ' Visited descending.
                result = dth.SelectInto("", tableadapter.DataSet.Tables(joinedSampleEventTable.TableName), MakeFieldString(GetMoreFields(False, False)) & ", " & MA_PlusSE_Methodattributestring.ToString, My.Application.InstanceType.ToString, "", My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_DateColumn.ColumnName & ", " & My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_NameColumn.ColumnName & ", Visited DESC")
            End If

            ' Each helper takes the previous table and returns a new one, so summaries are
            ' computed before null records, species fixes and the GUID field are handled.
            result = SummaryCalculations(result)
            result = RemoveNullRecords(result)
            result = FixCustomSpeciesFields(result)
            result = RemoveGuidField(result)

            mybindingsource.DataSource = result
            ' Unfreezing every column before the data source changes avoids frozen-column settings
            ' carried over from the previous result.
            For Each col As DataGridViewColumn In mydatagrid.Columns
                col.Frozen = False
            Next
            mydatagrid.ReadOnly = True

            ' Extender events stay suspended while the grid is rebound, formatted and the combo
            ' boxes refilled, and are switched back on afterwards.
            If _DataGridViewExtender IsNot Nothing Then
                _DataGridViewExtender.unFreezeAll()
                _DataGridViewExtender.SuspendEvents = True
            End If
            mydatagrid.DataSource = mybindingsource

            'Set the datagrid props and columns
            Utils.DataGridView_Helpers.FormatGrid(mydatagrid, "QueryBuilder", result)

            ' Refills the calculation combo boxes from the columns of the new result.
            Me.PopulateCalcComboBoxes(result)
            If _DataGridViewExtender IsNot Nothing Then
                _DataGridViewExtender.SuspendEvents = False
            End If

            Return result
        Catch ex As Exception
            ' The False argument is passed to the logger. With no Return on this path, the
            ' function yields Nothing.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function


#End Region


#End Region

End Class
End Namespace
