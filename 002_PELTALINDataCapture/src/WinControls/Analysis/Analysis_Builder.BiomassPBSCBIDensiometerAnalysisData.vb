Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.StatisticalAnalysisModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region " Data Access for Home grown Analysis "

    Private Sub GetBiomassAnalysisData()
        'anything else I need to do to prepare/initialize
        Try
            Dim BiomassAnalysisDataSet As New PELTALINDataAccess.PELTALINSummaryDataSet
            Dim BiomassAnalysisTable As DataTable = New DataTable, FilteredTable As New DataTable, WorkView As New DataView
            Dim TempString As New System.Text.StringBuilder
            Dim TempProjUnit As String, TempReportStrataName As String, AttributeName, AttributeUnits As String
            Dim TempRow As DataRow, NewRow As DataRow, NeedsRow As Boolean
            Dim TempBool As Boolean

            'Get the summary data from the database
            FillBiomassSummaryDataAnalysis(BiomassAnalysisDataSet)
            BiomassAnalysisTable = BiomassAnalysisDataSet.DataSumBiomass

            'add a column to the table so I can filter by just one species
            BiomassAnalysisTable.Columns.Add("ItemCode")

            'This code section populates the column such that it concatenates the item and the monitoring status code together
            Dim myRow As DataRow
            For Each myRow In BiomassAnalysisTable.Rows
                ' The builder is reused for every row, so it is cleared first. Otherwise each key
                ' would carry the text of earlier rows.
                TempString.Remove(0, TempString.Length)
                If myRow.IsNull("Item") = False Then
                    TempString.Append(CType(myRow.Item("Item"), String))
                End If
                If myRow.IsNull("Status") = False Then
                    If CType(myRow.Item("Status"), String) <> "" Then
                        TempString.Append("_" + CType(myRow.Item("Status"), String))
                    End If
                End If
                ' The key is the item, plus "_" and the status when the status is not empty. For
                ' example, item "X" with status "D" gives "X_D", and item "X" with an empty or
                ' null status gives "X".
                myRow.Item("ItemCode") = TempString
            Next

            'filter by just one species
            WorkView.Table = BiomassAnalysisTable
            ' The filter matches the whole key. A selection without the status suffix matches only
            ' rows that had no status.
            WorkView.RowFilter = "ItemCode = '" + cboAnalysisSpecies.SelectedItem.ToString + "'"
            FilteredTable = WorkView.ToTable()

            ' The loop below only adds rows for the chosen species. When the species has no real
            ' rows at all, nothing is imported and no report is built.
            If FilteredTable.Rows.Count = 0 Then
                Exit Sub
            End If

            ' Fill in zeroes in the table for missing records.
            For Each TempRow In BiomassAnalysisTable.Rows
                NeedsRow = True
                For Each NewRow In FilteredTable.Rows
                    ' The casts need non-null Macroplot and MonStatus on every row. A null raises
                    ' an exception, which is caught below, and then nothing is imported.
                    If CType(TempRow("Macroplot"), String) = CType(NewRow("Macroplot"), String) And CType(TempRow("MonStatus"), String) = CType(NewRow("MonStatus"), String) Then
                        'This status already has a row for this Macroplot, no need for another one.
                        NeedsRow = False
                        Exit For
                    End If
                Next
                'Add the new row to our table
                If NeedsRow Then
                    NewRow = FilteredTable.NewRow
                    With NewRow
                        If TempRow.IsNull("Strata") = False Then .Item("Strata") = CType(TempRow("Strata"), String)
                        If TempRow.IsNull("RegUnit") = False Then .Item("RegUnit") = CType(TempRow("RegUnit"), String)
                        If TempRow.IsNull("Macroplot_GUID") = False Then .Item("Macroplot_GUID") = CType(TempRow("Macroplot_GUID"), Guid)
                        If TempRow.IsNull("Macroplot") = False Then .Item("Macroplot") = CType(TempRow("Macroplot"), String)
                        If TempRow.IsNull("MonStatusOrd") = False Then .Item("MonStatusOrd") = CType(TempRow("MonStatusOrd"), String)
                        If TempRow.IsNull("MonStatus") = False Then .Item("MonStatus") = CType(TempRow("MonStatus"), String)
                        ' Added rows take the selected value as their Item, so they report under
                        ' the same species as the real rows.
                        .Item("Item") = cboAnalysisSpecies.SelectedItem.ToString
                    End With
                    FilteredTable.Rows.Add(NewRow)
                End If
            Next

            ' The project unit is read from the first row of the unfiltered table. All rows are
            ' expected to belong to one unit.
            TempProjUnit = BiomassAnalysisTable.Rows(0).Item("ProjUnit").ToString
            ' The stratification text must match exactly. Any other text selects the stratified
            ' report.
            If cboStratification.Text = "No Stratification" Then
                TempReportStrataName = "NoStrata"
            Else
                TempReportStrataName = "Strata"
            End If

            ' TempBool is set only in this branch. It picks zero-filling for biomass below.
            Select Case cboAnalysisAttribute.SelectedItem.ToString
                Case Is = "Biomass"
                    AttributeName = "Biomass"
                    TempBool = True
                    ' Only the units label depends on the radio buttons. The values are passed
                    ' through as they were filled.
                    If radEnglish.Checked Then
                        AttributeUnits = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        AttributeUnits = "Kilograms per Square Meter"
                    End If
            End Select

            For Each TempRow In FilteredTable.Rows
                ' For biomass a missing value means zero. This gives the added rows a real value
                ' instead of null.
                If TempBool Then
                    If TempRow.IsNull(AttributeName) Then
                        TempRow(AttributeName) = CType(0 ,Double)
                    End If
                Else
                    If TempRow.IsNull(AttributeName) Then
                        TempRow(AttributeName) = CInt(-999)
                    End If
                End If
            Next

            ' The filtered table now holds both the real rows and the zero-filled rows.
            ImportData(FilteredTable, TempReportStrataName, "MonStatusOrd", "MonStatus", "Macroplot", AttributeName, TempProjUnit, cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, AttributeUnits, cboAnalysisSpecies.SelectedItem.ToString)
        Catch ex As Exception
            ' Any failure is logged here and not rethrown, so the caller gets no report and no
            ' error.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub GetPBSAnalysisData()
        'anything else I need to do to prepare/initialize
        Try
            Dim PBSAnalysisDataSet As New PELTALINDataAccess.PELTALINSummaryDataSet
            Dim PBSAnalysisTable As DataTable
            Dim TempProjUnit As String, TempReportStrataName As String
            Dim AttributeName As String, AttributeUnits As String
            Dim TempRow As DataRow

            'Get the summary data from the database
            FillPBSSummaryData(PBSAnalysisDataSet, False)
            PBSAnalysisTable = PBSAnalysisDataSet.DataSumPBS

            ' This guard is needed because the project unit is read from Rows(0) below.
            If PBSAnalysisTable.Rows.Count = 0 Then
                Exit Sub
            End If

            TempProjUnit = PBSAnalysisTable.Rows(0).Item("ProjUnit").ToString
            If cboStratification.Text = "No Stratification" Then
                TempReportStrataName = "NoStrata"
            Else
                TempReportStrataName = "Strata"
            End If

            'this picks the reporting attribute (
            'also this needs to translate what we want in the DB to what we expect on the report.  Sometimes this seems more complicated than it needs to be.
            Select Case cboAnalysisAttribute.SelectedItem.ToString
                ' The combo text must match these labels exactly to select a column. The column
                ' names must exist in DataSumPBS.
                Case Is = "Vegetation Severity" : AttributeName = "VegSev" : AttributeUnits = "Unitless Rating"
                Case Is = "Substrate Severity" : AttributeName = "SubSev" : AttributeUnits = "Unitless Rating"
            End Select

            'this eliminates any NULL values that pass through the code.  It at least makes data consisten if there are missing subplots and changes when this report
            'was built.  This might become moot if the PBS code is changed to actually fill in the zeros for missing data.
            For Each TempRow In PBSAnalysisTable.Rows
                ' Nulls are replaced with zero so ImportData never receives a missing value for
                ' the attribute.
                If TempRow.IsNull(AttributeName) Then
                    TempRow(AttributeName) = CType(0 ,Double)
                End If
            Next

            ' Severity is not reported per species, so the species argument is empty.
            ImportData(PBSAnalysisTable, TempReportStrataName, "MonStatusOrd", "MonStatus", "Macroplot", AttributeName, TempProjUnit, cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, AttributeUnits, "")
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub GetCBIAnalysisData()
        'anything else I need to do to prepare/initialize
        Try
            Dim CBIAnalysisDataSet As New PELTALINDataAccess.PELTALINSummaryDataSet
            Dim CBIAnalysisTable As DataTable
            Dim TempProjUnit As String, TempReportStrataName As String
            Dim AttributeName As String, AttributeUnits As String
            Dim TempRow As DataRow

            'Get the summary data from the database
            FillCBISummaryData(CBIAnalysisDataSet, False)
            CBIAnalysisTable = CBIAnalysisDataSet.CBI_Data

            If CBIAnalysisTable.Rows.Count = 0 Then
                Exit Sub
            End If

            TempProjUnit = CBIAnalysisTable.Rows(0).Item("ProjUnit").ToString
            If cboStratification.Text = "No Stratification" Then
                TempReportStrataName = "NoStrata"
            Else
                TempReportStrataName = "Strata"
            End If

            'this picks the reporting attribute (this is that the reporting strata is.
            'also this needs to translate what we want in the DB to what we expect on the report.  Sometimes this seems more complicated than it needs to be.
            Select Case cboAnalysisAttribute.SelectedItem.ToString
                ' Each label maps to a mean column in CBI_Data. All of them are reported as
                ' unitless ratings.
                Case "Substrate" : AttributeName = "Sub_Mean" : AttributeUnits = "Unitless Rating"
                Case "Low Shrub" : AttributeName = "Herb_Mean" : AttributeUnits = "Unitless Rating"
                Case "Tall Shrub/Sapling" : AttributeName = "TallShr_Mean" : AttributeUnits = "Unitless Rating"
                Case "Intermediate Trees" : AttributeName = "IntTr_Mean" : AttributeUnits = "Unitless Rating"
                Case "Big Trees" : AttributeName = "BigTr_Mean" : AttributeUnits = "Unitless Rating"
                Case "Understory" : AttributeName = "Sum_US_Mean" : AttributeUnits = "Unitless Rating"
                Case "Overstory" : AttributeName = "Sum_OS_Mean" : AttributeUnits = "Unitless Rating"
                Case "Total Plot" : AttributeName = "Sum_PT_Mean" : AttributeUnits = "Unitless Rating"
            End Select

            'this eliminates any NULL values that pass through the code.  It at least makes data consisten if there are missing subplots and changes when this report
            'was built.  This might become moot if the CBI code is changed to actually fill in the zeros for missing data.
            For Each TempRow In CBIAnalysisTable.Rows
                ' Missing means are treated as zero so every plot visit carries a number.
                If TempRow.IsNull(AttributeName) Then
                    TempRow(AttributeName) = CType(0 ,Double)
                End If
            Next

            ImportData(CBIAnalysisTable, TempReportStrataName, "MonStatusOrd", "MonStatus", "Macroplot", AttributeName, TempProjUnit, cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, AttributeUnits, "")
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub GetDensiometerAnalysisData()
        'anything else I need to do to prepare/initialize
        Try
            Dim DensiometerAnalysisDataSet As New PELTALINDataAccess.PELTALINSummaryDataSet
            Dim DensiometerAnalysisTable As DataTable
            Dim TempProjUnit As String, TempReportStrataName As String
            Dim AttributeName As String, AttributeUnits As String
            Dim TempRow As DataRow

            'Get the summary data from the database
            FillDensiometerSummaryData(DensiometerAnalysisDataSet, False)
            DensiometerAnalysisTable = DensiometerAnalysisDataSet.DataSum_Densiometer

            If DensiometerAnalysisTable.Rows.Count = 0 Then
                Exit Sub
            End If

            TempProjUnit = DensiometerAnalysisTable.Rows(0).Item("ProjUnit").ToString
            If cboStratification.Text = "No Stratification" Then
                TempReportStrataName = "NoStrata"
            Else
                TempReportStrataName = "Strata"
            End If

            'this picks the reporting attribute (
            'also this needs to translate what we want in the DB to what we expect on the report.  Sometimes this seems more complicated than it needs to be.
            Select Case cboAnalysisAttribute.SelectedItem.ToString
                ' The two labels read different columns, but both are labelled as unitless
                ' ratings.
                Case Is = "Densiometer" : AttributeName = "DenAvg" : AttributeUnits = "Unitless Rating"
                Case Is = "Canopy Cover" : AttributeName = "Cover" : AttributeUnits = "Unitless Rating"
            End Select

            'this eliminates any NULL values that pass through the code.  It at least makes data consisten if there are missing values and changes when this report
            'was built.
            For Each TempRow In DensiometerAnalysisTable.Rows
                If TempRow.IsNull(AttributeName) Then
                    TempRow(AttributeName) = CType(0 ,Double)
                End If
            Next

            ImportData(DensiometerAnalysisTable, TempReportStrataName, "MonStatusOrd", "MonStatus", "Macroplot", AttributeName, TempProjUnit, cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, AttributeUnits, "")
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub SetAnalysisBindingSources()
        'this should populate data bound controls for this module
        Try
            MonitoringStatusBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.TableName
            MonitoringStatusBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            ' The filter limits monitoring statuses to the current project unit. _ProjectUnitRow
            ' must be set before this runs.
            MonitoringStatusBindingSource.Filter = DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName, _ProjectUnitRow.ProjectUnit_GUID)
            MonitoringStatusBindingSource.Sort = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_NameColumn.ColumnName
            Dim MacroplotTable As DataTable = My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot
            ' The macroplots for the unit are read from the many-to-many link table between
            ' project units and macroplots.
            _MacroplotGuids = RelationshipTools.GetRelatedGUIDs(MacroplotTable, _
                                              My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUIDColumn.ColumnName, _ProjectUnitRow.ProjectUnit_GUID, _
                                              My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot.MM_MacroPlot_GUIDColumn.ColumnName)
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

End Class
End Namespace
