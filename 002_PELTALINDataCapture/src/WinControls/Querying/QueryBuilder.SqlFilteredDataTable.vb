' Builds a two-part UNION SQL query for the first selected protocol method, runs it, reshapes the
' result in memory and binds it to the given grid. Method and sample attribute definitions are
' read from the database to build two parallel column lists. The first SELECT groups sample-table
' rows and puts typed NULL placeholders in attribute columns. The second selects attribute rows
' joined through sample, event, plot and project-unit tables, with placeholders in sample columns.
' Project-unit, sample-event, species, macroplot, monitoring-status and combo-box calculation
' choices feed both halves, then species syncing, classify and group-by passes, cleanup helpers
' and grid formatting follow in a fixed order.
Imports System.Text
Imports PELTALIN.DataCapture.Classes
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule
Imports PELTALIN.Utilities.DataSetTools
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Only Method(0) is read, and it must be a DataRowView whose Row is a MethodRow. When
    ''' GroupByStrings is not Nothing it must hold at least two entries: index 0 is the
    ''' comma-separated aggregate list and index 1 the comma-separated group-by field list. Each
    ''' ClassifyStrings entry is split on ":" and its second part must be a method attribute field
    ''' name. Returns the final bound table, or Nothing when the query yields Nothing or any
    ''' exception is caught.
    ''' </summary>
    Private Function GetFilteredDataTableSqlMt(ByRef mydatagrid As DataGridView,
                                               ByVal myProjectUnitRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow,
                                               ByVal method As System.Windows.Forms.ListBox.SelectedObjectCollection,
                                               ByVal SampleEventRows As Generic.List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow),
                                               ByVal SpeciesFilter As String,
                                               ByVal ClassifyStrings As System.Collections.Generic.List(Of String),
                                               ByVal GroupByStrings As System.Collections.Generic.List(Of String)) As DataTable

        ' Stays Nothing unless every step through grid binding completes; it is the only value
        ' returned.
        Dim func As DataTable = Nothing

        Dim AttResultsDataTable As New DataTable
        Dim MethodResultsDataTable As New DataTable
        Dim LSResultsDataTable As New DataTable
        Dim ResultsDataTable As New DataTable
        Dim DSHelper As DataSetHelper
        Dim sbClassifyStringCombined As Text.StringBuilder
        ' Ordered, de-duplicated method attribute field names; classify strings later overwrite
        ' entries in place, so classified columns keep their MethodAtt_Order position.
        Dim cpyDisplayFields As List(Of String) = New List(Of String)
        Dim FieldRegExArr() As String
        ' Comma-terminated list of LSParent, lifeform and preferred-lifeform fields; when
        ' non-empty it is handed to syncMasterSpeciesTable after the query runs.
        Dim _SQLGuidGroupConcatString As String = ""
        ' Comma-separated names of selected and calculated fields, used after the query to add
        ' non-grouped fields to AggregateFieldList so they survive the classify projection.
        Dim _SqlselectDataTypeString As String = ""
        Dim bln_IDontWantToDoJoins = False

        ' Compared by string form with each attribute's data type GUID to decide whether a
        ' placeholder column is a plain NULL or CONVERT(float, null).
        Dim _CovDataType As New Guid("8afa371f-6e79-44e2-aa53-a07d8c4e4bc9")
        Dim _NumDataType As New Guid("429a3dd5-ffc9-48a9-9598-0a6abbc37e1c")

        Dim isNumeric As Boolean
        Dim isCov As Boolean

        Dim aggList As IList(Of DataTableAggregateFunction) = New List(Of DataTableAggregateFunction)

        ' Field names the classify projection must keep: group-by fields, aggregate source fields
        ' and other selected fields, filled in that order.
        Dim AggregateFieldList As List(Of String) = New List(Of String)
        Dim AggFieldNames As String = ""

        Dim strColList As String

        Try

            Dim strSampleEventWhere As String
            ' An empty result means no sample events were chosen; the WHERE builders below then
            ' add 1=0 so the query returns no rows instead of every row.
            strSampleEventWhere = GetSampleEventWhere(SampleEventRows)
            Dim strSpeciesWhere = GetSpeciesWhere(SpeciesFilter)

            Dim blnIsLocalSpeciesQueryMethod = False

            ' A non-DataRowView item makes this cast throw, which the Catch logs and turns into a
            ' Nothing result.
            Dim DRV = CType(Method(0), System.Data.DataRowView)

            Dim methodRow = DRV.Row

            Dim localMethodRow = CType(methodRow, ProtocolManagerDataAccess.PMDataSet.MethodRow)

            'Attribute Table Name
            Dim strDataBaseAttributeTableName = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.GetDataBaseAttributeTableName(localMethodRow)
            'Sample Table Name
            Dim strDatabaseSampleTableName = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.GetDataBaseSampleTableName(localMethodRow)

            ' Ordering by MethodAtt_Order fixes the order of strFieldList and cpyDisplayFields,
            ' and therefore the column order of both UNION halves.
            Dim SQLSelectMethodAtts As String = "SELECT * FROM MethodAttribute WHERE MethodAtt_Method_ID = " & localMethodRow.Method_ID.ToString
            SQLSelectMethodAtts &= " ORDER BY MethodAtt_Order"

            Dim MethodAttDataTable As DataTable = My.Application.CurrentPELTALINDataInstance.ExecuteSQLAgainstDatabaseGetDataTable(SQLSelectMethodAtts, My.Application.CurrentPELTALINDataInstance.ConnectionString)

            Dim strMethodAttSelectFields As String = ""
            Dim strAttTypeValues As String = " "
            Dim withOutAndString As String = ""
            Dim strAttFieldNames As String = " "

            Dim strFieldList As List(Of String) = New List(Of String)
            Dim AttFieldList As List(Of String) = New List(Of String)

            ' Field name to expression for the second (attribute-row) SELECT, while
            ' MethodAttHashTableWithConvert holds the expression for the first (grouped sample)
            ' SELECT. A method attribute gets a real column in the second and a placeholder in the
            ' first; a sample attribute gets the reverse. That keeps both halves column-for-column
            ' aligned.
            Dim AttHashTable As Hashtable = New Hashtable
            Dim MethodAttHashTableWithConvert As Hashtable = New Hashtable

            Dim LastMethod As String = ""


            For Each row As DataRow In MethodAttDataTable.Rows

                ' isNumeric drives the placeholder type below; isCov is set from the other GUID in
                ' the same way.
                If row("MethodAtt_DataType_GUID").ToString.Equals(_CovDataType.ToString) Then
                    isNumeric = True
                Else
                    isNumeric = False
                End If

                If row("MethodAtt_DataType_GUID").ToString.Equals(_NumDataType.ToString) Then
                    isCov = True
                Else
                    isCov = False
                End If

                ' strFieldList is shared with the sample attribute loop, so a name seen here is
                ' not re-added there and keeps its first position.
                If Not strFieldList.Contains(row("MethodAtt_FieldName")) Then
                    strFieldList.Add(row("MethodAtt_FieldName"))
                End If

                ' Looking up a missing Hashtable key returns Nothing, so the first registration of
                ' a field wins and Add never sees a duplicate key.
                If AttHashTable(row("MethodAtt_FieldName")) Is Nothing Then
                    AttHashTable.Add(row("MEthodAtt_FieldName"), " [" & row("MethodAtt_FieldName") & "]")
                End If


                If MethodAttHashTableWithConvert(row("MethodAtt_FieldName")) Is Nothing Then
                    ' Example: a field Height whose type GUID matches _CovDataType gets "CONVERT
                    ' (float, null) As [Height]" in the first SELECT and " [Height]" in the
                    ' second, so the UNION column resolves to a numeric type rather than an
                    ' untyped NULL.
                    If Not isNumeric Then
                        MethodAttHashTableWithConvert.Add(row("MethodAtt_FieldName"), "NULL [" & row("MethodAtt_FieldName") & "]")
                    Else
                        MethodAttHashTableWithConvert.Add(row("MethodAtt_FieldName"), "CONVERT (float, null) As [" & row("MethodAtt_FieldName") & "]")
                    End If
                End If

                If Not AttFieldList.Contains(row("MethodAtt_FieldName")) Then
                    AttFieldList.Add(row("MethodAtt_FieldName"))
                End If

                If Not cpyDisplayFields.Contains(row("MethodAtt_FieldName")) Then
                    cpyDisplayFields.Add(row("MethodAtt_FieldName"))
                End If


            Next

            Dim SQLSelectSampleAtts As String = "SELECT * FROM SampleAttribute WHERE SampleAtt_Method_ID = " & localMethodRow.Method_ID.ToString
            SQLSelectSampleAtts &= " ORDER BY SampleAtt_Order"

            Dim SampleAttDataTable As DataTable = My.Application.CurrentPELTALINDataInstance.ExecuteSQLAgainstDatabaseGetDataTable(SQLSelectSampleAtts, My.Application.CurrentPELTALINDataInstance.ConnectionString)

            Dim strMethodAttDBTypeValues As String = ""
            ' Opening FROM clause of the first SELECT; the left outer join keeps sample rows that
            ' have no attribute row.
            Dim strSampleAttDBSelectFields As String = " FROM " & strDatabaseSampleTableName & " sd Left Outer JOIN  " & strDataBaseAttributeTableName & " sa ON sd.SampleData_SampleRow_GUID = sa.AttributeData_SampleRow_GUID  " & vbCrLf
            ' strWhereClause filters the first SELECT; strWhereClause_Classification gathers its
            ' GROUP BY list, each entry comma-prefixed, with the leading comma removed when the
            ' statement is assembled.
            Dim strWhereClause As String = "WHERE "
            Dim strWhereClause_Classification As String = "  "

            For Each row As DataRow In SampleAttDataTable.Rows

                If row("SampleAtt_DataType_GUID").ToString.Equals(_CovDataType.ToString) Then
                    isNumeric = True
                Else
                    isNumeric = False
                End If

                If row("SampleAtt_DataType_GUID").ToString.Equals(_NumDataType.ToString) Then
                    isCov = True
                Else
                    isCov = False
                End If

                If Not strFieldList.Contains(row("SampleAtt_FieldName")) Then
                    strFieldList.Add(row("SampleAtt_FieldName"))
                End If

                ' Sample attributes are real columns in the grouped first SELECT, so each must
                ' also appear in its GROUP BY list.
                If MethodAttHashTableWithConvert(row("SampleAtt_FieldName")) Is Nothing Then
                    MethodAttHashTableWithConvert.Add(row("SampleAtt_FieldName"), " [" & row("SampleAtt_FieldName") & "]")
                    strWhereClause_Classification &= ", [" & row("SampleAtt_FieldName") & "]"
                End If

                If AttHashTable(row("SampleAtt_FieldName")) Is Nothing Then
                    ' In the second SELECT sample attributes are placeholders, typed float when
                    ' isNumeric is set, mirroring the method attribute case.
                    If Not isNumeric Then
                        AttHashTable.Add(row("SampleAtt_FieldName"), "NULL [" & row("SampleAtt_FieldName") & "]")
                    Else
                        AttHashTable.Add(row("SampleAtt_FieldName"), "CONVERT (float, null) As [" & row("SampleAtt_FieldName") & "]")
                    End If
                End If

                If Not AttFieldList.Contains(row("SampleAtt_FieldName")) Then
                    AttFieldList.Add(row("SampleAtt_FieldName"))
                End If

            Next

            strMethodAttDBTypeValues = " "

            'Method Attributes
            strMethodAttSelectFields = " "

            ' Both select lists are emitted in strFieldList order with a trailing comma per entry;
            ' the trailing comma is trimmed after the extra fields are appended.
            For Each KeyValue As String In strFieldList
                If MethodAttHashTableWithConvert(KeyValue) <> "" Then
                    strMethodAttDBTypeValues &= vbCrLf & MethodAttHashTableWithConvert(KeyValue) & ","
                End If
                strMethodAttSelectFields &= vbCrLf & AttHashTable(KeyValue) & ","
            Next

            ' These names are produced by the calculation blocks further down, so the extra-field
            ' loops skip them to avoid duplicate columns.
            Dim CalculateFields As List(Of String) = New List(Of String)
            CalculateFields.Add("CalcArea")
            CalculateFields.Add("NumSubsamples")
            CalculateFields.Add("DBH^2")

            Dim speciesMap As Hashtable = GetSpeciesMap()

            ' Extra display fields fall into three cases. LSParent or lifeform fields are only
            ' recorded for the species sync and group-by, and preferred-lifeform ones also get a
            ' column. Other LocalSpecies_ fields are added only when a species filter is set.
            ' Every other field becomes a real column in both halves and in the GROUP BY.
            For Each myField As String In GetMoreFields(False, False)
                If Not CalculateFields.Contains(myField) Then
                    If myField.StartsWith("LSParent") Or myField.StartsWith("LSparent") Or myField.StartsWith("LocalSpecies_") Then
                        If myField.StartsWith("LSParent") Or myField.StartsWith("LSparent") Or myField.ToUpper.Contains("LIFEFORM") Then

                            _SQLGuidGroupConcatString &= myField & ","
                            _SqlselectDataTypeString &= myField & ","

                            strAttFieldNames &= "," & myField

                            If myField.ToUpper.Contains("PREFERED") Then
                                strMethodAttSelectFields &= myField & ","

                                strMethodAttDBTypeValues &= "NULL [" & myField & "]" & ","
                            End If

                        Else
                            If strSpeciesWhere <> "" Then
                                strMethodAttSelectFields &= myField & ","

                                strAttFieldNames &= ",[" & myField & "]"
                                _SqlselectDataTypeString &= myField & ","
                                ' Flag-like species fields get a bit 0 placeholder in the first
                                ' SELECT instead of NULL, so the UNION column stays bit-typed.
                                If myField.ToUpper.Contains("NATIVITY") Or myField.ToUpper.Contains("INVASIVE") Or myField.ToUpper.Contains("CULTURAL") Or myField.ToUpper.Contains("RETIRED") Or myField.ToUpper.Contains("CONCERN") Then
                                    strMethodAttDBTypeValues &= " CONVERT (bit, 0) As [" & myField & "],"
                                Else
                                    strMethodAttDBTypeValues &= " NULL [" & myField & "],"
                                End If
                            End If
                        End If
                    Else 'Anything else
                        ' Prepending puts these fields ahead of the attribute columns; with extra
                        ' fields MacroPlot_Name then SampleEvent_Date, the final order is
                        ' SampleEvent_Date, MacroPlot_Name, then the attributes.
                        strMethodAttSelectFields = "[" & myField & "], " & strMethodAttSelectFields
                        strMethodAttDBTypeValues = "[" & myField & "], " & strMethodAttDBTypeValues
                        strAttFieldNames &= ",[" & myField & "]"
                        strWhereClause_Classification &= ",[" & myField & "]"
                        _SqlselectDataTypeString &= myField & ","

                    End If
                End If
            Next

            'remove last commas
            strMethodAttDBTypeValues = strMethodAttDBTypeValues.TrimEnd(",") & " "
            strMethodAttSelectFields = strMethodAttSelectFields.TrimEnd(",") & " "

            ' The first SELECT always joins event, plot and project unit, so plot, event and unit
            ' columns can be selected and filtered.
            strSampleAttDBSelectFields &= " JOIN SampleEvent se ON se.SampleEvent_GUID = sd.SampleData_SampleEvent_GUID  " & vbCrLf
            strSampleAttDBSelectFields &= " JOIN MacroPlot mp ON mp.MacroPlot_GUID = se.SampleEvent_Plot_GUID " & vbCrLf

            ' With a project unit the monitoring-status joins are always added and both WHERE
            ' bodies restrict to that unit's GUID. withOutAndString is the WHERE body of the
            ' second SELECT, built in step with strWhereClause.
            If (myProjectUnitRow IsNot Nothing) Then
                strSampleAttDBSelectFields &= " JOIN MM_ProjectUnit_MacroPlot mmpm ON mmpm.MM_MacroPlot_GUID = mp.MacroPlot_GUID "
                strSampleAttDBSelectFields &= " JOIN ProjectUnit pu ON mmpm.MM_ProjectUnit_GUID = pu.ProjectUnit_GUID "
                strSampleAttDBSelectFields &= " JOIN MM_MonitoringStatus_SampleEvent mmms ON mmms.MM_SampleEvent_GUID = se.SampleEvent_GUID "
                strSampleAttDBSelectFields &= " JOIN MonitoringStatus ms ON ms.MonitoringStatus_ProjectUnit_GUID = pu.ProjectUnit_GUID AND ms.MonitoringStatus_GUID = mmms.MM_MonitoringStatus_GUID "

                withOutAndString &= " pu.ProjectUnit_GUID = '" & myProjectUnitRow.ProjectUnit_GUID.ToString & "' "
                withOutAndString &= "AND ms.MonitoringStatus_ProjectUnit_GUID = pu.ProjectUnit_GUID "

                strWhereClause &= " pu.ProjectUnit_GUID = '" & myProjectUnitRow.ProjectUnit_GUID.ToString & "' "

                If strSampleEventWhere <> "" Then
                    strWhereClause &= _AndString & strSampleEventWhere
                    withOutAndString &= _AndString & strSampleEventWhere
                Else
                    ' No sample events selected: 1=0 makes both halves empty rather than
                    ' unfiltered.
                    strWhereClause &= " AND 1=0 "
                    withOutAndString &= " AND 1=0 "
                End If

            Else
                ' Without a project unit, monitoring-status tables are joined only when statuses
                ' are selected, because only the status-name filter added later refers to them.
                strSampleAttDBSelectFields &= " JOIN MM_ProjectUnit_MacroPlot mmpm ON mmpm.MM_MacroPlot_GUID = mp.MacroPlot_GUID "
                strSampleAttDBSelectFields &= " JOIN ProjectUnit pu ON mmpm.MM_ProjectUnit_GUID = pu.ProjectUnit_GUID "
                If Me.lstFilterMonitoringStatus_MonitoringStatus.SelectedItems.Count > 0 Then
                    strSampleAttDBSelectFields &= " JOIN MM_MonitoringStatus_SampleEvent mmms ON mmms.MM_SampleEvent_GUID = se.SampleEvent_GUID "
                    strSampleAttDBSelectFields &= " JOIN MonitoringStatus ms ON ms.MonitoringStatus_ProjectUnit_GUID = pu.ProjectUnit_GUID AND ms.MonitoringStatus_GUID = mmms.MM_MonitoringStatus_GUID "
                End If

                If strSampleEventWhere <> "" Then
                    strWhereClause &= strSampleEventWhere
                    withOutAndString &= strSampleEventWhere

                Else
                    strWhereClause &= " 1=0 "
                    withOutAndString &= " 1=0 "
                End If

            End If

            ' The species condition goes only into the second SELECT, and never for
            ' plot-description attribute tables.
            If strSpeciesWhere <> "" And Not strDataBaseAttributeTableName.ToUpper.Contains("PLOTDESCRIPTION") Then
                If withoutandstring <> "" Then
                    withoutandstring &= _AndString & strSpeciesWhere
                Else
                    withoutandstring &= strSpeciesWhere
                End If
            End If

            Dim calculationsStringInPMPGetSQLMT As New Hashtable
            Dim CalculationsStr As String = ""
            Dim strAggregateParameters As String = ""

            ' CalcArea uses four, three or two source fields depending on which combo boxes have a
            ' selection; without length and width no CalcArea column is made. If the sum of the
            ' fields, NULLs as 0, is 0, the result is NULL; otherwise it is their product with
            ' NULLs as 1. Example: length 20, width NULL, transects 2, quadrats 5 gives a sum of
            ' 27 and an area of 20*1*2*5 = 200.
            If cbxCalcArea.Checked Then
                If (cboCalcAreaLength.SelectedValue IsNot Nothing) And (cboCalcAreaWidth.SelectedValue IsNot Nothing) And (cboCalcAreaNumTran.SelectedValue IsNot Nothing) And (cboCalcAreaNumQuadTran.SelectedValue IsNot Nothing) Then

                    ' The real expression goes into the first SELECT via CalculationsStr and a
                    ' NULL [CalcArea] into the second via strAggregateParameters; its source
                    ' fields join the GROUP BY because the first SELECT is grouped.
                    CalculationsStr &= ",(CASE WHEN  " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaNumQuadTran.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) = 0.00 THEN NULL ELSE " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaNumQuadTran.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) END ) [CalcArea] "

                    calculationsStringInPMPGetSQLMT.Add("CalcArea", "CASE WHEN  " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaNumQuadTran.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) = 0.00 THEN NULL ELSE " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaNumQuadTran.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) END ")

                    strAggregateParameters &= " , NULL [CalcArea] "
                    _SqlselectDataTypeString &= ",CalcArea"

                    strWhereClause_Classification &= " , [" & cboCalcAreaLength.SelectedValue.ToString & "] , [" & cboCalcAreaWidth.SelectedValue.ToString & "] , [" & cboCalcAreaNumTran.SelectedValue.ToString & "] , [" & cboCalcAreaNumQuadTran.SelectedValue.ToString & "]"

                ElseIf (cboCalcAreaLength.SelectedValue IsNot Nothing) And (cboCalcAreaWidth.SelectedValue IsNot Nothing) And (cboCalcAreaNumTran.SelectedValue IsNot Nothing) Then

                    CalculationsStr &= ",(CASE WHEN  " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) = 0.00 THEN NULL ELSE " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00)  END ) [CalcArea] "

                    calculationsStringInPMPGetSQLMT.Add("CalcArea", "CASE WHEN  " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) = 0.00 THEN NULL ELSE " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00)  END ")


                    strAggregateParameters &= " , NULL [CalcArea] "
                    _SqlselectDataTypeString &= ",CalcArea"

                    strWhereClause_Classification &= " , [" & cboCalcAreaLength.SelectedValue.ToString & "] , [" & cboCalcAreaWidth.SelectedValue.ToString & "] , [" & cboCalcAreaNumTran.SelectedValue.ToString & "]"

                ElseIf (cboCalcAreaLength.SelectedValue IsNot Nothing) And (cboCalcAreaWidth.SelectedValue IsNot Nothing) Then

                    CalculationsStr &= ",(CASE WHEN  " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00)  = 0.00 THEN NULL ELSE " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00)  END ) [CalcArea] "

                    calculationsStringInPMPGetSQLMT.Add("CalcArea", "CASE WHEN  " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00)  = 0.00 THEN NULL ELSE " &
                                             "COALESCE(CAST(" & cboCalcAreaLength.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                             "COALESCE(CAST(" & cboCalcAreaWidth.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00)  END ")

                    strAggregateParameters &= " , NULL [CalcArea] "
                    _SqlselectDataTypeString &= ",CalcArea"

                    strWhereClause_Classification &= " , [" & cboCalcAreaLength.SelectedValue.ToString & "] , [" & cboCalcAreaWidth.SelectedValue.ToString & "]"

                End If
            End If

            ' NumSubsamples is transects times quadrats per transect, with the same
            ' zero-sum-to-NULL rule; 4 transects and 3 quadrats give 12. With only transects
            ' chosen it is just that field cast to numeric.
            If cbxCalcSubSamp.Checked Then
                If (cboCalcAreaNumTran.SelectedValue IsNot Nothing) And (cboCalcAreaNumQuadTran.SelectedValue IsNot Nothing) Then
                    CalculationsStr &= ",(CASE WHEN  " &
                                            "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                            "COALESCE(CAST(" & cboCalcAreaNumQuadTran.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) = 0.00 THEN NULL ELSE " &
                                            "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                            "COALESCE(CAST(" & cboCalcAreaNumQuadTran.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) END ) [NumSubsamples] "

                    calculationsStringInPMPGetSQLMT.Add("NumSubsamples", "CASE WHEN  " &
                                            "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) + " &
                                            "COALESCE(CAST(" & cboCalcAreaNumQuadTran.SelectedValue.ToString & " AS NUMERIC(16,2)),0.00) = 0.00 THEN NULL ELSE " &
                                            "COALESCE(CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) * " &
                                            "COALESCE(CAST(" & cboCalcAreaNumQuadTran.SelectedValue.ToString & " AS NUMERIC(16,2)),1.00) END ")

                    strAggregateParameters &= " , NULL [NumSubSamples] "
                    _SqlselectDataTypeString &= ",NumSubSamples"

                    strWhereClause_Classification &= " , [" & cboCalcAreaNumTran.SelectedValue.ToString & "] , [" & cboCalcAreaNumQuadTran.SelectedValue.ToString & "]"
                ElseIf cboCalcAreaNumTran.SelectedValue IsNot Nothing Then
                    CalculationsStr &= ",CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)) [NumSubsamples]"

                    calculationsStringInPMPGetSQLMT.Add("NumSubsamples", "CAST(" & cboCalcAreaNumTran.SelectedValue.ToString & " AS NUMERIC(16,2)) ")

                    strAggregateParameters &= " , NULL [NumSubSamples] "
                    _SqlselectDataTypeString &= ",NumSubSamples"

                    strWhereClause_Classification &= " , [" & cboCalcAreaNumTran.SelectedValue.ToString & "]"
                End If

            End If

            ' DBH^2 is placed the other way round: the real expression goes into the second SELECT
            ' and the NULL placeholder into the first. The value is cast to NUMERIC(16,2) and
            ' squared, so 12.3 gives 151.29.
            If cbxCalcDBH2.Checked Then
                If cboCalcDBH2Field.SelectedValue IsNot Nothing Then
                    strAggregateParameters &= ",ROUND( CAST(" & cboCalcDBH2Field.SelectedValue.ToString & " AS NUMERIC(16,2)) * " &
                                                        "CAST(" & cboCalcDBH2Field.SelectedValue.ToString & " AS NUMERIC(16,2)),2) [DBH^2] "
                    calculationsStringInPMPGetSQLMT.Add("DBH^2", "ROUND( CAST(" & cboCalcDBH2Field.SelectedValue.ToString & " AS NUMERIC(16,2)) * " &
                                                          "CAST(" & cboCalcDBH2Field.SelectedValue.ToString & " AS NUMERIC(16,2)),2) ")

                    CalculationsStr &= " , NULL [DBH^2] "
                    _SqlselectDataTypeString &= ",DBH^2"

                End If
            End If
            ' SQLSelect is never run; it only serves as a text list for the case-insensitive
            ' containment test that decides which group-by fields still need columns.
            Dim SQLSelect As String = " SELECT "
            Dim _SpecAttColumnToSqlValue As String = ""
            Dim arr1 = MakeFieldString(GetMoreFields(False, False)).Split(",")
            For myIndex = 0 To arr1.Length - 1
                Dim myField = arr1(myIndex)
                If (Not CalculateFields.Contains(myField.Trim)) Then

                    If myField.ToUpper.Contains("LSPARENT") Then
                        _SQLGuidGroupConcatString &= myField.Trim & ","
                    Else
                        SQLSelect &= "[" & myField.Trim & "],"
                    End If

                End If

            Next

            SQLSelect = SQLSelect.TrimEnd(",")
            'MT-73 Fix
            For Each st As String In AttFieldList
                SQLSelect &= ",[" & st & "] "
            Next

            ' When the method holds the species column and the table is not a plot-description
            ' table, the second SELECT joins localspecies to fetch the master and auxiliary
            ' species GUIDs, and the first gets NULLs for them. Those two helper columns are
            ' dropped again before display.
            If (strFieldList.Contains(_SpeciesAttributeDataColumnName) Or blnIsLocalSpeciesQueryMethod) And
            Not strDataBaseAttributeTableName.ToUpper.Contains("PLOTDESCRIPTION") Then

                If withoutandstring <> "" Then
                    withoutandstring &= _AndString & GetSpeciesAttWhere(SpeciesFilter, strDataBaseAttributeTableName)
                Else
                    withoutandstring &= GetSpeciesAttWhere(SpeciesFilter, strDataBaseAttributeTableName)
                End If

                strAttTypeValues &= " " & strDataBaseAttributeTableName & " JOIN localspecies ls on " & strDataBaseAttributeTableName & "." & _SpeciesAttributeDataColumnName & "  = ls.localspecies_guid "
                strMethodAttSelectFields &= ",[LocalSpecies_MasterSpeciesGuid], [LocalSpecies_AuxSpeciesGuid] "
                strMethodAttDBTypeValues &= ", NULL [LocalSpecies_MasterSpeciesGuid], NULL [LocalSpecies_AuxSpeciesGuid]"
            Else
                strAttTypeValues &= " " & strDataBaseAttributeTableName
            End If

            ' FROM body of the second SELECT: attribute table joined to sample, event, plot and
            ' project unit, mirroring the first SELECT's joins.
            strAttTypeValues &= " JOIN " & strDatabaseSampleTableName & " ON " & strDataBaseAttributeTableName & ".AttributeData_SampleRow_GUID = " & strDatabaseSampleTableName & ".SampleData_SampleRow_GUID  " & vbCrLf
            strAttTypeValues &= " JOIN SampleEvent se ON se.SampleEvent_GUID = " & strDatabaseSampleTableName & ".SampleData_SampleEvent_GUID  " & vbCrLf
            strAttTypeValues &= " JOIN MacroPlot mp ON mp.MacroPlot_GUID = se.SampleEvent_Plot_GUID " & vbCrLf
            strAttTypeValues &= " JOIN MM_ProjectUnit_MacroPlot mmpm ON mmpm.MM_MacroPlot_GUID = mp.MacroPlot_GUID "
            strAttTypeValues &= " JOIN ProjectUnit pu ON mmpm.MM_ProjectUnit_GUID = pu.ProjectUnit_GUID "

            ' Monitoring-status joins follow the same condition as in the first SELECT, so the
            ' status-name filter resolves in both halves.
            If (myProjectUnitRow IsNot Nothing) OrElse Me.lstFilterMonitoringStatus_MonitoringStatus.SelectedItems.Count > 0 Then
                strAttTypeValues &= " JOIN MM_MonitoringStatus_SampleEvent mmms ON mmms.MM_SampleEvent_GUID = se.SampleEvent_GUID "
                strAttTypeValues &= " JOIN MonitoringStatus ms ON ms.MonitoringStatus_ProjectUnit_GUID = pu.ProjectUnit_GUID AND ms.MonitoringStatus_GUID = mmms.MM_MonitoringStatus_GUID "
            End If

            ' Group-by fields not already present in SQLSelect (substring test) and not LSParent
            ' are added to both select lists, but only LocalSpecies, SampleEvent, MonitoringStatus
            ' or MacroPlot names. LocalSpecies ones are placeholders in the first SELECT and stay
            ' out of its GROUP BY; the rest are real in both and grouped.
            If GroupByStrings IsNot Nothing Then

                Dim myGroupByFields() = GroupByStrings(1).Split(",")
                For Each mygroupbyfield In myGroupByFields


                    Dim newgroupbyfield As String = mygroupbyfield
                    ' A plot GUID group-by is replaced by the plot name, so the grid groups on a
                    ' readable value.
                    If newgroupbyfield.ToUpper.Contains("MACROPLOT_GUID") Then
                        newgroupbyfield = "Macroplot_Name"
                    End If

                    If Not SQLSelect.ToUpper.Contains(newgroupbyfield.ToUpper) And Not newgroupbyfield.ToUpper.Contains("LSPARENT") Then 'Mt-63

                        If newgroupbyfield.ToUpper.Contains("LOCALSPECIES") Or newgroupbyfield.ToUpper.Contains("SAMPLEEVENT") Or
                            newgroupbyfield.ToUpper.Contains("MONITORINGSTATUS") Or newgroupbyfield.ToUpper.Contains("MACROPLOT") Then
                            If newgroupbyfield.ToUpper.Contains("LOCALSPECIES") Then
                                If newgroupbyfield.ToUpper.Contains("NATIVITY") Then
                                    strMethodAttSelectFields &= " ," & newgroupbyfield & " "
                                    strMethodAttDBTypeValues &= " , CONVERT (bit, 0) As [" & newgroupbyfield & "] "
                                Else
                                    strMethodAttSelectFields &= " ," & newgroupbyfield & " "
                                    strMethodAttDBTypeValues &= " , NULL [" & newgroupbyfield & "] "
                                End If
                            Else
                                strMethodAttSelectFields &= " ," & newgroupbyfield & " "
                                strMethodAttDBTypeValues &= " ," & newgroupbyfield & " "
                                strWhereClause_Classification &= " ,[" & newgroupbyfield & "] "
                            End If

                        End If

                    End If

                    ' LSParent and preferred group-by fields join the species sync list, skipped
                    ' when their text already appears there.
                    If Not _SQLGuidGroupConcatString.Contains(newgroupbyfield) And newgroupbyfield.ToUpper.Contains("LSPARENT") Then
                        _SQLGuidGroupConcatString &= newgroupbyfield.Trim & ","
                    ElseIf Not _SQLGuidGroupConcatString.Contains(newgroupbyfield) And newgroupbyfield.ToUpper.Contains("PREFERED".ToUpper) Then
                        _SQLGuidGroupConcatString &= newgroupbyfield.Trim & ","
                    End If
                Next

            End If

            ' Macroplot and monitoring-status names are quoted with single quotes doubled, so a
            ' value such as Plot A'1 becomes 'Plot A''1' inside the IN list.
            Dim strSpeciesDataFilter = " AND MAcroplot_Name In ("
            Dim strSpeciesDataFilterLS = " AND MonitoringStatus_Name In ("


            Dim strListMacroplot = ""
            For Each x As System.Data.DataRowView In Me.lstFilterMacroplot_Macroplot.SelectedItems
                strListMacroplot &= "'" & x(1).ToString.Replace("'", "''") & "' ,"
            Next 'x

            Dim strListMonitoringStatuses As String = ""
            For Each x As System.Data.DataRowView In Me.lstFilterMonitoringStatus_MonitoringStatus.SelectedItems
                strListMonitoringStatuses &= "'" & x(10).ToString.Replace("'", "''") & "' ,"
            Next 'x

            ' The LSParent helpers rewrite field names in the group-by list, the select list and
            ' the second FROM body before the statement is assembled.
            strAttFieldNames = FixLSParentFieldForGroupBy(strAttFieldNames)

            SQLSelect = FixLSParentFieldForQueryMt(SQLSelect)

            strAttTypeValues = FixLSParentFieldForQuery(strAttTypeValues)

            Dim myFromClause As String
            ' withoutandstring always holds at least a sample-event or 1=0 condition by this
            ' point, so this WHERE is never empty.
            myFromClause = strAttTypeValues & " WHERE " & withoutandstring
            Dim withoutFieldFilter As String = " FROM " & myFromClause & vbCrLf

            ' ThirdPartFilter is appended after the second SELECT's WHERE. The macroplot and
            ' status filters go to both halves, the method data filter only to the second.
            Dim ThirdPartFilter As String = ""
            Dim strMethodAttWhereOrFieldFilter As String = MakeMethodDataFilter()
            If strMethodAttWhereOrFieldFilter.Length > 0 Then
                ThirdPartFilter &= _AndString & MakeMethodDataFilter()
            End If

            If strListMacroplot <> "" Then
                strWhereClause &= strSpeciesDataFilter & strListMacroplot.TrimEnd(",") & ")"
                ThirdPartFilter &= strSpeciesDataFilter & strListMacroplot.TrimEnd(",") & ")"
            End If

            If strListMonitoringStatuses <> "" Then
                strWhereClause &= strSpeciesDataFilterLS & strListMonitoringStatuses.TrimEnd(",") & ")"
                ThirdPartFilter &= strSpeciesDataFilterLS & strListMonitoringStatuses.TrimEnd(",") & ")"
            End If

            Dim _SpecAttToUse As String = MakeMethodDataFilter()
            ' A non-empty method data filter also adds LocalSpecies_LifeCycle to both halves, real
            ' in the second and NULL in the first.
            If _SpecAttToUse <> "" Then
                ThirdPartFilter &= _AndString & _SpecAttToUse
                strMethodAttDBTypeValues &= ", NULL [LocalSpecies_LifeCycle] "
                strMethodAttSelectFields &= ", [LocalSpecies_LifeCycle] "
            End If

            ' Guards against emitting a bare WHERE keyword when no condition was added.
            If strWhereClause.Trim.ToUpper = "WHERE" Then
                strWhereClause = ""
            End If

            ' Both halves must keep the same column count in the same order: any field added to
            ' one select list needs a matching entry in the other. UNION without ALL also removes
            ' duplicate rows.
            Dim Sqlstr As String = "Select " & strMethodAttDBTypeValues & CalculationsStr &
            strSampleAttDBSelectFields & strWhereClause & " Group By " &
            strWhereClause_Classification.Trim.TrimStart(",")
            'Second part of select statement in Union
            Dim SecondPart As String = "Select " & strMethodAttSelectFields & strAggregateParameters & " " & withoutFieldFilter & " " & ThirdPartFilter
            Dim SqlStrUni = Sqlstr & vbCrLf & " UNION " & vbCrLf & SecondPart

            ' A Nothing result leaves the Try early, so the grid is not touched and Nothing is
            ' returned.
            ResultsDataTable = My.Application.CurrentPELTALINDataInstance.ExecuteSQLAgainstDatabaseGetDataTable(SqlStrUni, My.Application.CurrentPELTALINDataInstance.ConnectionString)

            If ResultsDataTable Is Nothing Then Exit Try
            ResultsDataTable.TableName = "SampleEvent"

            Dim SampleEventBindingSource As New BindingSource

            ' Species sync runs only when LSParent, lifeform or preferred fields were collected.
            If _SQLGuidGroupConcatString <> "" Then
                ResultsDataTable = syncMasterSpeciesTable(ResultsDataTable, _SQLGuidGroupConcatString, GroupByStrings)
            End If

            Dim dsTemp As New DataSet
            dsTemp.Tables.Add(ResultsDataTable)

            ' DataSetHelper works over a temporary DataSet that holds the result; its SelectInto
            ' and SelectGroupByInto calls return new tables that replace ResultsDataTable.
            DSHelper = New DataSetHelper(dsTemp)

            ' Maps group-by names to result column names. A plot GUID becomes MacroPlot_Name,
            ' SPP_GUID becomes LocalSpecies_Symbol and preferred-lifeform names become
            ' Preferred_Lifeform. LifeCycle, Nativity, SampleEvent, MonitoringStatus and MacroPlot
            ' names stay whole. Any other name with an underscore keeps only its second segment,
            ' so Tree_Height becomes Height.
            If GroupByStrings IsNot Nothing Then
                'do auto grouping stuff
                Dim lstGroupByFields As New ArrayList
                Dim myGroupByFields() = GroupByStrings(1).Split(",")
                For Each mygroupbyfield In myGroupByFields
                    Dim newgroupbyfield As String = mygroupbyfield
                    newgroupbyfield = FixLSParentFieldForQueryMt(newgroupbyfield)

                    If newgroupbyfield.ToUpper.Contains("MACROPLOT_GUID") Then
                        newgroupbyfield = "MacroPlot_Name"

                    End If

                    If newgroupbyfield.Contains("_") Then
                        If newgroupbyfield.ToUpper = "SPP_GUID" Then
                            newgroupbyfield = "LocalSpecies_Symbol"
                            AggregateFieldList.Add(newgroupbyfield)
                            lstGroupByFields.Add(newgroupbyfield)
                        ElseIf newgroupbyfield.ToUpper.Contains("PREFEREDLIFEFORM") Then
                            newgroupbyfield = "Preferred_Lifeform"
                            AggregateFieldList.Add(newgroupbyfield)
                            lstGroupByFields.Add(newgroupbyfield)
                        ElseIf newgroupbyfield.ToUpper.Contains("LIFECYCLE") Or newgroupbyfield.ToUpper.Contains("NATIVITY") Or
                            newgroupbyfield.ToUpper.Contains("SAMPLEEVENT") Or newgroupbyfield.ToUpper.Contains("MONITORINGSTATUS") Or
                            newgroupbyfield.ToUpper.Contains("MACROPLOT") Then
                            AggregateFieldList.Add(newgroupbyfield)
                            lstGroupByFields.Add(newgroupbyfield)
                        Else
                            AggregateFieldList.Add(newgroupbyfield.Split("_")(1))
                            lstGroupByFields.Add(newgroupbyfield.Split("_")(1))
                        End If
                    Else
                        AggregateFieldList.Add(newgroupbyfield)
                        lstGroupByFields.Add(newgroupbyfield)
                    End If

                Next

                aggList.Add(New DataTableAggregateFunction With {.enmFunction = AggregateFunction.Count, .ColumnName = FixLSParentFieldForQueryMt(lstGroupByFields.Item(0).ToString), .OutPutColumnName = " "})

                ' Each aggregate item has the form FUNC(Field) OutputName, with one space and bare
                ' commas between items. For SUM(Height) TotalHeight, the split gives type SUM,
                ' source field Height and output TotalHeight, and Height is kept for the
                ' projection. ROWCOUNT items and items without a space are skipped.
                Dim myAggFields() = GroupByStrings(0).Split(",")

                For Each myaggfield In myAggFields
                    If myaggfield.ToUpper.Contains("SUM") Or (myaggfield.ToUpper.Contains("COUNT") And Not myaggfield.ToUpper.Contains("ROWCOUNT")) Then
                        Dim fieldnamearr() = myaggfield.Split(" ")
                        If fieldnamearr.Length > 1 Then
                            Dim newname = fieldnamearr(1)
                            Dim _aggType = fieldnamearr(0).Split("(")(0)
                            Dim newfieldname = fieldnamearr(0).Split("(")(1).TrimEnd(")")
                            If Not AggregateFieldList.Contains(newfieldname) Then
                                AggregateFieldList.Add(newfieldname)
                            End If
                            If _aggType.ToUpper = "SUM" Then
                                aggList.Add(New DataTableAggregateFunction With {.enmFunction = AggregateFunction.Sum, .ColumnName = newfieldname, .OutPutColumnName = newname})
                            ElseIf _aggType.ToUpper = "COUNT" Then
                                aggList.Add(New DataTableAggregateFunction With {.enmFunction = AggregateFunction.Count, .ColumnName = newfieldname, .OutPutColumnName = newname})
                            End If

                        End If

                    End If

                Next


                ' Every other selected field is kept unless it is empty (trailing comma), already
                ' listed or one of the core plot, date and species columns. Lifeform GUID names
                ' become their display column names and the MasterSpecies_ prefix is dropped.
                _SqlselectDataTypeString = FixLSParentFieldForQueryMt(_SqlselectDataTypeString)

                For Each f As String In _SqlselectDataTypeString.Split(",")

                    If f <> String.Empty AndAlso (Not AggregateFieldList.Contains(f)) AndAlso (f.ToUpper <> "SampleEvent_Date".ToUpper) AndAlso (f.ToUpper <> "MacroPlot_Name".ToUpper) AndAlso
                        (f.ToUpper <> "LocalSpecies_Symbol".ToUpper) AndAlso (f.ToUpper <> "MacroPlot_GUID".ToUpper) Then

                        If f.ToUpper.Contains("DefaultLifeFormGUID".ToUpper) Then
                            f = "Default_Lifeform"
                        Else
                            If f.ToUpper.Contains("PreferedLifeForm".ToUpper) Then
                                f = "Preferred_Lifeform"
                            End If
                        End If

                        f = f.Replace("MasterSpecies_", "")

                        If Not AggregateFieldList.Contains(f) Then
                            AggregateFieldList.Add(f)
                        End If

                    End If


                Next

                For Each v As String In AggregateFieldList
                    AggFieldNames &= v & ","
                Next

            End If


            ' Classify runs before grouping so the group-by pass sees classified columns. The
            ' projection list is the extra fields plus every display field, classified entries
            ' replaced in place. AggregateFieldList names not already contained (case-insensitive)
            ' are appended, so grouping and aggregate sources survive.
            If ClassifyStrings IsNot Nothing Then
                If ClassifyStrings.Count > 0 Then


                    For Each str As String In ClassifyStrings
                        FieldRegExArr = str.Split(":")

                        ' IndexOf gives -1 when the field after the colon is not a method
                        ' attribute name; the indexer then throws and the Catch logs it.
                        cpyDisplayFields(cpyDisplayFields.IndexOf(FieldRegExArr(1))) = str


                    Next

                    sbClassifyStringCombined = New Text.StringBuilder
                    'MT-119

                    For Each _displayFieldName As String In cpyDisplayFields
                        If sbClassifyStringCombined.Length > 0 Then
                            sbClassifyStringCombined.Append(", ")
                        End If
                        sbClassifyStringCombined.Append(_displayFieldName)

                    Next


                    For Each thiscol As DataColumn In ResultsDataTable.Columns
                        strColList &= thiscol.ColumnName & ","
                    Next

                    Dim strMoreFields As String = MakeFieldString(GetMoreFields(False, False)) & ", " & sbClassifyStringCombined.ToString

                    'MT-20
                    For Each s As String In AggregateFieldList
                        If Not StrMoreFields.ToUpper.Contains(s.ToUpper) Then
                            StrMoreFields &= "," & s
                        End If
                    Next


                    ''Do Second Select from datatable for Custom Field Selections
                    ResultsDataTable = DSHelper.SelectInto("", ResultsDataTable, strMoreFields, My.Application.InstanceType.ToString, "", "")

                End If
            End If

            ' Both lists are uppercased, with LSPARENT_ removed and the preferred-lifeform GUID
            ' name mapped to PREFERRED_LIFEFORM, to match the renamed result columns.
            If GroupByStrings IsNot Nothing Then
                'do auto grouping stuff

                Dim GroupByField As String = GroupByStrings(0).ToUpper.Replace("LSPARENT_", "").Replace("LOCALSPECIES_PREFEREDLIFEFORM_GUID", "PREFERRED_LIFEFORM")
                Dim DistinctField As String = GroupByStrings(1).ToUpper.Replace("LSPARENT_", "").Replace("LOCALSPECIES_PREFEREDLIFEFORM_GUID", "PREFERRED_LIFEFORM")

                ' The rename happens only when the target name is free, since renaming a
                ' DataColumn to an existing name throws.
                If ResultsDataTable.Columns.Contains("LocalSpecies_PreferedLifeform_GUID") AndAlso Not ResultsDataTable.Columns.Contains("Preferred_Lifeform") Then
                    ResultsDataTable.Columns("LocalSpecies_PreferedLifeform_GUID").ColumnName = "Preferred_Lifeform"
                End If

                'now do autogroup query
                ResultsDataTable = DSHelper.SelectGroupByInto("", ResultsDataTable, GroupByField, "", DistinctField, True)

            End If

            ' Post-processing runs in this order: summary calculations, null-row removal, species
            ' field conversion, removal of the master and auxiliary GUID helper columns, then GUID
            ' field removal.
            ResultsDataTable = SummaryCalculations(ResultsDataTable)

            ResultsDataTable = RemoveNullRecords(ResultsDataTable)

            'convert non-number to number species attributes
            ResultsDataTable = FixCustomSpeciesFields(ResultsDataTable)

            'remove extra columns
            If ResultsDataTable.Columns.Contains("LocalSpecies_MasterSpeciesGuid") Then ResultsDataTable.Columns.Remove("LocalSpecies_MasterSpeciesGuid")
            If ResultsDataTable.Columns.Contains("LocalSpecies_AuxSpeciesGuid") Then ResultsDataTable.Columns.Remove("LocalSpecies_AuxSpeciesGuid")

            ResultsDataTable = RemoveGuidField(ResultsDataTable)

            SampleEventBindingSource.DataSource = ResultsDataTable

            ' Frozen columns are cleared before the data source changes, and the extender's events
            ' stay suspended while the grid is rebound and formatted.
            For Each col As DataGridViewColumn In mydatagrid.Columns
                col.Frozen = False
            Next

            mydatagrid.ReadOnly = True
            If _DataGridViewExtender IsNot Nothing Then
                _DataGridViewExtender.unFreezeAll()
                'setup column moving through drag and drop
                _DataGridViewExtender.SuspendEvents = True
            End If

            mydatagrid.DataSource = SampleEventBindingSource

            Utils.DataGridView_Helpers.FormatGrid(mydatagrid, "QueryBuilder", ResultsDataTable)

            'Populate calculation fields
            PopulateCalcComboBoxes(ResultsDataTable)

            ' Events resume only after the grid is formatted and the calculation combo boxes are
            ' refilled from the new columns.
            If _DataGridViewExtender IsNot Nothing Then
                _DataGridViewExtender.SuspendEvents = False
            End If

            ' Set only after binding, formatting and combo-box population all succeed.
            func = ResultsDataTable

        Catch ex As Exception

            ' Any failure while building, running or binding is logged here; grid changes made
            ' before the failure stay in place and Nothing is returned.
            LogExceptionInFunction(ex, False)

        End Try

        Return func
    End Function

End Class
End Namespace
