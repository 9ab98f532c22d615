' Builds the SQL pieces behind the query grid and the report criteria. GetGroupByFields reads the
' grouping and summing controls and returns a select list and a GROUP BY list. ReloadDataGrid
' passes that pair to the Access or other-database filter routine, along with the selected method,
' sample events, species filter and classify strings. The WHERE helpers rewrite sample-event rows
' and a species filter expression as OR chains on aliased GUID columns. FixLSParentFieldForQuery
' and GetSpeciesMap map the LSparent_* names used in these lists to MasterSpecies/AuxSpecies
' expressions.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.Reporting
Imports System.Text

Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

#Region "Attributes"
#End Region

    ''' <summary>
    ''' Returns Nothing before the control is loaded, when no group-by field is chosen, or after a
    ''' logged exception. Otherwise it returns two strings: item 0 is the comma-joined select list
    ''' and item 1 is the comma-joined group-by list. Sum columns alone never produce a result,
    ''' because the final check needs a non-empty group-by list.
    ''' </summary>
    Private Function GetGroupByFields() As List(Of String)
        Dim retVal As List(Of String) = Nothing

        Try
            ' The checks below read list selections and the protocol dataset, so nothing is built
            ' until the control has finished loading.
            If _IsLoaded Then
                Dim GroupByFields As New List(Of String)
                Dim SelectFields As New List(Of String)
                ' The macroplot is grouped on its GUID only, but GetMoreMacroplotFields adds extra
                ' columns to the select list so that the grid can show readable macroplot data.
                If cbxMacroPlotGroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName)
                    For Each Field As String In GetMoreMacroplotFields(False, False)
                        SelectFields.Add(Field)
                    Next
                End If
                ' The sample-event and status options form one ElseIf chain, so at most one of
                ' them is applied; if several were checked, the earliest in this order wins.
                If radDateGroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_DateColumn.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_DateColumn.ColumnName)
                ElseIf radSEBurnUnitGroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_TreatmentUnitColumn.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_TreatmentUnitColumn.ColumnName)
                ElseIf radSEDefaultMonStatusGroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_DefaultMonitoringStatusColumn.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_DefaultMonitoringStatusColumn.ColumnName)
                ElseIf radSEUV1GroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_UV1Column.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_UV1Column.ColumnName)
                ElseIf radSEUV2GroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_UV2Column.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_UV2Column.ColumnName)
                ElseIf radSEUV3GroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_UV3Column.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.SampleEvent_UV3Column.ColumnName)
                ElseIf radStatusGroupBy.Checked Then
                    ' Grouping by status name selects the columns from
                    ' GetMoreMonitoringStatusFields instead of the name itself.
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_NameColumn.ColumnName)
                    For Each Field As String In GetMoreMonitoringStatusFields(False, False)
                        SelectFields.Add(Field)
                    Next
                ElseIf radStatusPrefix.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_PrefixColumn.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_PrefixColumn.ColumnName)
                ElseIf radStatusBase.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_BaseColumn.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_BaseColumn.ColumnName)
                ElseIf radStatusSuffix.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_SuffixColumn.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_SuffixColumn.ColumnName)
                End If

                Dim AttributeDataRow As DataRow
                Dim intLst As Integer
                ' Each selected sample attribute becomes both a group-by column and a plain select
                ' column. Items that are not DataRowView are skipped, so only rows bound from the
                ' attribute table contribute.
                For Each intLst In lstSampleAttGroupByFields.SelectedIndices
                    If TypeOf lstSampleAttGroupByFields.Items(intLst) Is DataRowView Then
                        AttributeDataRow = CType(lstSampleAttGroupByFields.Items(intLst), DataRowView).Row
                        GroupByFields.Add(AttributeDataRow.Item(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_FieldNameColumn.ColumnName).ToString())
                        SelectFields.Add(AttributeDataRow.Item(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_FieldNameColumn.ColumnName).ToString())
                    End If
                Next

                ' Sum attributes are added only to the select list, as "sum(Field) sum_Field", so
                ' they aggregate within the groups and are not grouped on themselves.
                For Each intLst In lstSampleAttSumFields.SelectedIndices
                    If TypeOf lstSampleAttSumFields.Items(intLst) Is DataRowView Then
                        AttributeDataRow = CType(lstSampleAttSumFields.Items(intLst), DataRowView).Row
                        Dim str As New StringBuilder()
                        str.Append("sum(").Append(AttributeDataRow.Item(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_FieldNameColumn.ColumnName).ToString()).Append(") sum_").Append(AttributeDataRow.Item(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.SampleAtt_FieldNameColumn.ColumnName).ToString())
                        SelectFields.Add(str.ToString())
                    End If
                Next
                ' The fixed calculated columns are select-only aggregates with a sum_ alias, just
                ' like the attribute sums above.
                If cbxCalcArea.Checked Then
                    SelectFields.Add("sum(CalcArea) sum_CalcArea")
                End If
                If cbxCalcSubSamp.Checked Then
                    SelectFields.Add("sum(NumSubsamples) sum_NumSubsamples")
                End If
                If cbxCalcDBH2.Checked Then
                    SelectFields.Add("sum(DBH^2) sum_DBH^2")
                End If
                ' The species-level options form a second ElseIf chain that is independent of the
                ' sample-event chain, so one option from each chain can combine. The LSparent_*
                ' names here are among the names rewritten by FixLSParentFieldForQuery and
                ' GetSpeciesMap.
                If radSpeciesGroupBy.Checked Then
                    GroupByFields.Add("Spp_GUID")
                    For Each Field As String In GetMoreSpeciesFields(False, False)
                        SelectFields.Add(Field)
                    Next
                ElseIf radGenusGroupBy.Checked Then
                    GroupByFields.Add("LSparent_Genus")
                    SelectFields.Add("LSparent_Genus")
                ElseIf radFamilyGroupBy.Checked Then
                    GroupByFields.Add("LSparent_Family")
                    SelectFields.Add("LSparent_Family")
                ElseIf radLifeformGroupBy.Checked Then
                    ' Access takes the lifeform column name from the typed dataset, while other
                    ' databases use the literal LocalSpecies_PreferedLifeform_GUID spelling.
                    If My.Application.InstanceType = DatabaseInstanceType.Access Then
                        GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName)
                        SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName)
                    Else
                        GroupByFields.Add("LocalSpecies_PreferedLifeform_GUID")
                        SelectFields.Add("LocalSpecies_PreferedLifeform_GUID")
                    End If

                ElseIf radLifecycleGroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_LifeCycleColumn.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_LifeCycleColumn.ColumnName)
                ElseIf radNotPlantGroupBy.Checked Then
                    GroupByFields.Add("LSparent_NotBiological")
                    SelectFields.Add("LSparent_NotBiological")
                ElseIf radNativityGroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_NativityColumn.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_NativityColumn.ColumnName)
                ElseIf radLifeformNativityGroupBy.Checked Then
                    ' The two branches add lifeform and nativity in opposite orders: Access groups
                    ' lifeform first, the other branch nativity first. This also changes which
                    ' column the RowCount below counts, since it uses GroupByFields(0).
                    If My.Application.InstanceType = DatabaseInstanceType.Access Then
                        GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName)
                        GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_NativityColumn.ColumnName)
                        SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName)
                        SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_NativityColumn.ColumnName)
                    Else
                        GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_NativityColumn.ColumnName)
                        SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_NativityColumn.ColumnName)
                        GroupByFields.Add("LocalSpecies_PreferedLifeform_GUID")
                        SelectFields.Add("LocalSpecies_PreferedLifeform_GUID")
                    End If
                ElseIf radSpeciesUV1GroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_UV1Column.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_UV1Column.ColumnName)
                ElseIf radSpeciesUV2GroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_UV2Column.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_UV2Column.ColumnName)
                ElseIf radSpeciesUV3GroupBy.Checked Then
                    GroupByFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_UV3Column.ColumnName)
                    SelectFields.Add(My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.LocalSpecies_UV3Column.ColumnName)
                End If
                ' Method attributes follow the same pattern as sample attributes: selected
                ' group-by items go into both lists, and sum items go into the select list only as
                ' sum aggregates.
                For Each intLst In lstMethodAttGroupByFields.SelectedIndices
                    If TypeOf lstMethodAttGroupByFields.Items(intLst) Is DataRowView Then
                        AttributeDataRow = CType(lstMethodAttGroupByFields.Items(intLst), DataRowView).Row
                        GroupByFields.Add(AttributeDataRow.Item(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_FieldNameColumn.ColumnName).ToString())
                        SelectFields.Add(AttributeDataRow.Item(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_FieldNameColumn.ColumnName).ToString())
                    End If
                Next
                For Each intLst In lstMethodAttSumFields.SelectedIndices
                    If TypeOf lstMethodAttSumFields.Items(intLst) Is DataRowView Then
                        AttributeDataRow = CType(lstMethodAttSumFields.Items(intLst), DataRowView).Row
                        Dim str As New StringBuilder()
                        str.Append("sum(").Append(AttributeDataRow.Item(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_FieldNameColumn.ColumnName).ToString()).Append(") sum_").Append(AttributeDataRow.Item(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_FieldNameColumn.ColumnName).ToString())
                        SelectFields.Add(str.ToString())
                    End If
                Next

                ' Example: with only the date option and CalcArea checked, the select list becomes
                ' "<date column>,sum(CalcArea) sum_CalcArea,count(<date column>) RowCount" and the
                ' group-by list is "<date column>". Because this count is added whenever any group
                ' field exists, the select list is never empty in that case.
                If GroupByFields.Count > 0 Then
                    'Have to add a dummy field to the select fields that is count of the first group by field so there is no error.
                    Dim str As New StringBuilder()
                    str.Append("count(").Append(GroupByFields(0)).Append(") RowCount")
                    SelectFields.Add(str.ToString())
                End If

                ' Each list is joined with a trailing comma after every item, and one trailing
                ' character is then removed. An empty list stays empty.
                Dim GroupByFieldsString As New StringBuilder
                Dim SelectFieldsString As New StringBuilder
                For Each str As String In GroupByFields
                    GroupByFieldsString.Append(str)
                    GroupByFieldsString.Append(",")
                Next
                For Each str As String In SelectFields
                    SelectFieldsString.Append(str)
                    SelectFieldsString.Append(",")
                Next
                ' Len(",") is 1, so this drops exactly the last comma.
                If GroupByFieldsString.Length > 0 Then
                    GroupByFieldsString.Remove(GroupByFieldsString.Length - Len(","), Len(","))
                End If
                If SelectFieldsString.Length > 0 Then
                    SelectFieldsString.Remove(SelectFieldsString.Length - Len(","), Len(","))
                End If
                If SelectFieldsString.Length > 0 And GroupByFieldsString.Length > 0 Then
                    retVal = New List(Of String)
                    retVal.Add(SelectFieldsString.ToString)
                    retVal.Add(GroupByFieldsString.ToString)
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
        Return retVal
    End Function


    ''' <summary>
    ''' Queries only when exactly one method is selected. With zero or several selected, dt stays an
    ''' empty new DataTable and no query runs.
    ''' </summary>
    Private Sub ReloadDataGrid()
        Dim dt As New DataTable
        Try
            If Me.lstFilterMethod_Method.SelectedItems.Count = 1 Then
                ' Access instances use GetFilteredDataTableLst and all other instance types use
                ' GetFilteredDataTableSqlMt. Both receive the grid, the project unit row, the
                ' selected method, the sample events, the species filter, the classify strings and
                ' the result of GetGroupByFields, which may be Nothing.
                If My.Application.InstanceType = DatabaseInstanceType.Access Then
                    dt = GetFilteredDataTableLst(dtgFilter, _ProjectUnitRow, lstFilterMethod_Method.SelectedItems, SelectedSampleEvents, MakeSelectedSpeciesFilter, MakeClassifyStrings, GetGroupByFields)
                Else
                    dt = GetFilteredDataTableSqlMt(dtgFilter, _ProjectUnitRow, lstFilterMethod_Method.SelectedItems, SelectedSampleEvents, MakeSelectedSpeciesFilter, MakeClassifyStrings, GetGroupByFields)
                End If
            End If
            ' Renames the raw default monitoring status column for display; this happens only when
            ' that column came back in the result.
            If dt.Columns.Contains("SampleEvent_DefaultMonitoringStatus") Then
                dt.Columns("SampleEvent_DefaultMonitoringStatus").ColumnName = "Legacy Monitoring Status"
            End If
            ' The extender is created once, on the first reload, and later reloads reuse it, so
            ' its settings are applied only that first time.
            If _DataGridViewExtender Is Nothing Then
                _DataGridViewExtender = New ClassLibrary.Utils.DataGridViewExtender(dtgFilter, My.Application.CurrentPELTALINDataInstance.UserID, My.Application.CurrentPELTALINDataInstance.ConnectionString, My.Application.CurrentPELTALINDataInstance.DataSet.DataGridViewSettings, My.Application.gbl_UserAccessLevel, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, My.Application.CurrentPELTALINDataInstance)
                _DataGridViewExtender.AllowIndexColumn = True
                _DataGridViewExtender.applySettings()
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Joins field names with ", ". For every instance type except SQL Server,
    ''' MonitoringStatus_Name is first appended to the caller's own list if it is missing, so the
    ''' list passed in is modified. Example: {"A","B"} on Access gives "A, B,
    ''' MonitoringStatus_Name".
    ''' </summary>
    Private Function MakeFieldString(ByVal FieldList As List(Of String)) As String
        Dim RetString As String
        ' Compares the upper-cased enum name, so the match does not depend on the letter case of
        ' the enum member.
        If My.Application.CurrentPELTALINDataInstance.DataInstanceType.ToString().ToUpper() <> "SQLSERVER" Then
            If Not FieldList.Contains("MonitoringStatus_Name") Then FieldList.Add("MonitoringStatus_Name")
        End If
        Try
            Dim FldNames As New StringBuilder
            For Each FieldName As String In FieldList
                If FldNames.Length > 0 Then
                    FldNames.Append(", ")
                End If
                FldNames.Append(FieldName)
            Next
            RetString = FldNames.ToString
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

        Return RetString
    End Function

#Region "Report Criteria Functions"
    ''' <summary>
    ''' Example: two rows with GUIDs g1 and g2 give "(se.SampleEvent_GUID = 'g1'  OR
    ''' se.SampleEvent_GUID = 'g2' )". An empty list returns "", so callers must handle a missing
    ''' clause. The se alias must exist in the query that receives this text.
    ''' </summary>
    Public Function GetSampleEventWhere(ByVal SampleEventRows As List(Of PELTALINDataSet.SampleEventRow)) As String
        Dim retVal As String = ""
        For Each SERow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow In SampleEventRows
            If retVal = "" Then
                retVal = "(se.SampleEvent_GUID = '" & SERow.SampleEvent_GUID.ToString & "' "
            Else
                retVal = retVal & " OR se.SampleEvent_GUID = '" & SERow.SampleEvent_GUID.ToString & "' "
            End If
        Next
        ' The closing parenthesis is added only when at least one row opened the clause.
        If retVal <> "" Then retVal = retVal & ")"
        Return retVal
    End Function


    ''' <summary>
    ''' Turns a filter expression of the form "... IN (Convert('a', 'System.Guid'), Convert('b',
    ''' 'System.Guid'))" into an OR chain on ls.LocalSpecies_GUID. A filter without an IN list
    ''' returns "".
    ''' </summary>
    Private Function GetSpeciesWhere(ByVal SpeciesFilter As String) As String
        If Not SpeciesFilter.Contains("IN") Then Return ""
        If SpeciesFilter.Contains("00000000") Then Return "" 'Special case filter to disregard species.

        Dim arSpecies() As String
        Dim SpeciesWhere As String
        ' Only the text after the first "IN" is parsed. The Replace calls strip the Convert
        ' wrappers, every parenthesis and the type argument, leaving " 'a', 'b'". Splitting on
        ' commas yields " 'a'" and " 'b'", with their quotes and leading spaces kept. The result
        ' is "(ls.LocalSpecies_GUID =  'a' OR ls.LocalSpecies_GUID =  'b' ) ".
        Dim str As String = SpeciesFilter.Substring(SpeciesFilter.IndexOf("IN") + 2)
        str = str.Replace("Convert", "").Replace("(", "").Replace(")", "").Replace(", 'System.Guid'", "")
        arSpecies = str.Split(CChar(","))

        For i As Integer = 0 To arSpecies.Length - 1
            If i = 0 Then
                SpeciesWhere = "(ls.LocalSpecies_GUID = " & arSpecies(i)
            Else
                SpeciesWhere = SpeciesWhere & " OR ls.LocalSpecies_GUID = " & arSpecies(i)
            End If
        Next
        SpeciesWhere = SpeciesWhere & " ) "
        Return SpeciesWhere
    End Function

    ''' <summary>
    ''' Parses the species filter the same way as GetSpeciesWhere, but compares each GUID against
    ''' AttributeName.spp_GUID. Example: AttributeName "sa" with GUIDs a and b gives "(sa.spp_GUID =
    ''' 'a' OR sa.spp_GUID =  'b' )". Returns "" when the filter has no IN list.
    ''' </summary>
    Private Function GetSpeciesAttWhere(ByVal SpeciesFilter As String, ByVal AttributeName As String) As String
        Dim retVal As String
        Dim isSpeciesAttribute As Boolean = False
        If Not SpeciesFilter.Contains("IN") Then Return ""
        ' When the filter refers to the species attribute data column, that column name replaces
        ' every spp_GUID in the finished clause. The column to compare therefore follows the
        ' column the filter was built on.
        If SpeciesFilter.Contains(_SpeciesAttributeDataColumnName) Then isSpeciesAttribute = True

        Dim arSpecies() As String
        Dim str As String = SpeciesFilter.Substring(SpeciesFilter.IndexOf("IN") + 2)
        str = str.Replace("Convert", "").Replace("(", "").Replace(")", "").Replace(", 'System.Guid'", "")
        arSpecies = str.Split(CChar(","))

        For i As Integer = 0 To arSpecies.Length - 1
            If i = 0 Then
                retVal = "(" + AttributeName + ".spp_GUID = " & arSpecies(i)
            Else
                retVal += " OR " + AttributeName + ".spp_GUID = " & arSpecies(i)
            End If
        Next
        retVal += " )"
        If isSpeciesAttribute Then
            retVal = retVal.Replace("spp_GUID", _SpeciesAttributeDataColumnName)
        End If
        Return retVal
    End Function
#End Region

    ''' <summary>
    ''' Maps each LSparent_* name to the MasterSpecies/AuxSpecies expression behind it, without an
    ''' alias. Where both tables can hold the value, ISNULL prefers MasterSpecies and falls back to
    ''' AuxSpecies. Hashtable.Add throws on a repeated key, so every key added here must stay
    ''' distinct.
    ''' </summary>
    Private Function GetSpeciesMap() As Hashtable
        Dim retVal As New Hashtable
        retVal.Add("LSparent_SymbolKey", "MasterSpecies.MasterSpecies_SymbolKey")
        retVal.Add("LSparent_Synonym_SymbolKey", "MasterSpecies.MasterSpecies_Synonym_SymbolKey")
        retVal.Add("LSparent_Symbol", "ISNULL(MasterSpecies.MasterSpecies_Symbol,AuxSpecies.AuxSpecies_Symbol)")
        retVal.Add("LSparent_DefaultLifeFormGUID", "ISNULL(MasterSpecies.MasterSpecies_DefaultLifeFormGUID,AuxSpecies.AuxSpecies_DefaultLifeFormGUID)")
        retVal.Add("LSparent_ScientificName", "ISNULL(MasterSpecies.MasterSpecies_ScientificName, AuxSpecies.AuxSpecies_ScientificName)")
        retVal.Add("LSparent_CommonName", "MasterSpecies.MasterSpecies_CommonName")
        retVal.Add("LSParent_ITIS_TSN", "ISNULL(MasterSpecies.MasterSpecies_ITIS_TSN,AuxSpecies.AuxSpecies_ITIS_TSN)")
        retVal.Add("LSparent_Genus", "ISNULL(MasterSpecies.MasterSpecies_Genus, AuxSpecies.AuxSpecies_Genus)")
        retVal.Add("LSparent_NotBiological", "ISNULL(MasterSpecies.MasterSpecies_NotBiological, AuxSpecies.AuxSpecies_NotBiological)")
        retVal.Add("LSparent_Family", "ISNULL(MasterSpecies.MasterSpecies_Family,AuxSpecies.AuxSpecies_Family)")
        retVal.Add("LSparent_LifeForm1GUID", "MasterSpecies.MasterSpecies_LifeForm1GUID")
        retVal.Add("LSparent_LifeForm2GUID", "MasterSpecies.MasterSpecies_LifeForm2GUID")
        retVal.Add("LSparent_LifeForm3GUID", "MasterSpecies.MasterSpecies_LifeForm3GUID")
        retVal.Add("LSparent_Nativity", "MasterSpecies.MasterSpecies_Nativity")
        retVal.Add("LSparent_Lifecycle", "MasterSpecies.MasterSpecies_Lifecycle")
        retVal.Add("LSparent_PreferredName", "MasterSpecies.MasterSpecies_PreferredName")
        retVal.Add("LSparent_IsUnlisted", "AuxSpecies.AuxSpecies_IsUnlisted")
        retVal.Add("LSparent_IsUnknown", "AuxSpecies.AuxSpecies_IsUnknown")
        Return retVal
    End Function

    ''' <summary>
    ''' Replaces each LSparent_* name in a select list with its source expression plus "AS" and the
    ''' same name, so result columns keep their LSparent_ names. The expressions match those in
    ''' GetSpeciesMap. String.Replace is case-sensitive, so LSParent_ITIS_TSN is matched only with
    ''' that capital P.
    ''' </summary>
    Private Function FixLSParentFieldForQuery(ByVal BadString As String) As String
        ' The two SymbolKey names are replaced before LSparent_Symbol, and LSparent_Symbol uses a
        ' whole-word regex. Because "K" is a word character, \b does not match inside
        ' "LSparent_SymbolKey", so neither the original names nor the inserted aliases are
        ' rewritten a second time.
        BadString = BadString.Replace("LSparent_SymbolKey", "MasterSpecies.MasterSpecies_SymbolKey AS LSparent_SymbolKey")
        BadString = BadString.Replace("LSparent_Synonym_SymbolKey", "MasterSpecies.MasterSpecies_Synonym_SymbolKey AS LSparent_Synonym_SymbolKey")
        BadString = System.Text.RegularExpressions.Regex.Replace(BadString, "\bLSparent_Symbol\b", "ISNULL(MasterSpecies.MasterSpecies_Symbol,AuxSpecies.AuxSpecies_Symbol) AS LSparent_Symbol")
        BadString = BadString.Replace("LSparent_DefaultLifeFormGUID", "ISNULL(MasterSpecies.MasterSpecies_DefaultLifeFormGUID,AuxSpecies.AuxSpecies_DefaultLifeFormGUID) AS LSparent_DefaultLifeFormGUID")
        BadString = BadString.Replace("LSparent_ScientificName", "ISNULL(MasterSpecies.MasterSpecies_ScientificName, AuxSpecies.AuxSpecies_ScientificName) AS LSparent_ScientificName")
        BadString = BadString.Replace("LSparent_CommonName", "MasterSpecies.MasterSpecies_CommonName AS LSparent_CommonName")
        BadString = BadString.Replace("LSParent_ITIS_TSN", "ISNULL(MasterSpecies.MasterSpecies_ITIS_TSN,AuxSpecies.AuxSpecies_ITIS_TSN) AS LSParent_ITIS_TSN")
        BadString = BadString.Replace("LSparent_Genus", "ISNULL(MasterSpecies.MasterSpecies_Genus, AuxSpecies.AuxSpecies_Genus) AS LSparent_Genus")
        BadString = BadString.Replace("LSparent_NotBiological", "ISNULL(MasterSpecies.MasterSpecies_NotBiological, AuxSpecies.AuxSpecies_NotBiological) AS LSparent_NotBiological")
        BadString = BadString.Replace("LSparent_Family", "ISNULL(MasterSpecies.MasterSpecies_Family,AuxSpecies.AuxSpecies_Family) AS LSparent_Family")
        BadString = BadString.Replace("LSparent_LifeForm1GUID", "MasterSpecies.MasterSpecies_LifeForm1GUID AS LSparent_LifeForm1GUID")
        BadString = BadString.Replace("LSparent_LifeForm2GUID", "MasterSpecies.MasterSpecies_LifeForm2GUID AS LSparent_LifeForm2GUID")
        BadString = BadString.Replace("LSparent_LifeForm3GUID", "MasterSpecies.MasterSpecies_LifeForm3GUID AS LSparent_LifeForm3GUID")
        BadString = BadString.Replace("LSparent_Nativity", "MasterSpecies.MasterSpecies_Nativity AS LSparent_Nativity")
        BadString = BadString.Replace("LSparent_Lifecycle", "MasterSpecies.MasterSpecies_Lifecycle AS LSparent_Lifecycle")
        BadString = BadString.Replace("LSparent_PreferredName", "MasterSpecies.MasterSpecies_PreferredName AS LSparent_PreferredName")
        BadString = BadString.Replace("LSparent_IsUnlisted", "AuxSpecies.AuxSpecies_IsUnlisted AS LSparent_IsUnlisted")
        BadString = BadString.Replace("LSparent_IsUnknown", "AuxSpecies.AuxSpecies_IsUnknown AS LSparent_IsUnknown")
        Return BadString
    End Function

End Class
End Namespace
