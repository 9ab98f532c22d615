' Loads summary data for the item the user selected and passes a completed table to ImportData for
' statistical analysis. All four routines follow the same path. Each fills a
' PELTALINSummaryDataSet and filters its summary table to the item chosen in cboAnalysisSpecies.
' It then adds a placeholder row for every Macroplot and MonStatus pair that has rows in the full
' table but no row for that item, fills empty attribute values, and calls ImportData with column
' names and the current combo box and radio button selections. The point routines match on the
' Item column, while the two density routines first build a composite ItemCode from Item, Status,
' SizeCl and AgeCl. Any exception is logged and the routine ends without importing.
Imports PELTALIN.ClassLibrary.BaseControls.UserControls
Imports PELTALIN.DataAccessModule
Imports PELTALIN.StatisticalAnalysis
Imports PELTALIN.DataAccessModule.LookupTableEnumerations
Imports PELTALIN.StatisticalAnalysis.Population
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Load Data from the Database"

    'veg
    Private Sub GetARSPointsAnalysisData()

        ' Any failure in loading, filtering or importing is caught at the bottom of this block, so
        ' the caller never sees an exception.
        Try

            Dim vDataSet As New PELTALINDataAccess.PELTALINSummaryDataSet
            Dim vDataTable As New DataTable
            Dim vFilteredDataTable As New DataTable
            Dim vDataView As New DataView
            Dim vItemCode As New System.Text.StringBuilder
            Dim vIndividual As String
            Dim vUnit As String
            Dim vGroup As String
            Dim vAttributeName As String
            Dim vAttributeUnit As String
            Dim vSummer As Boolean = False
            ' Set to True at the start of each outer pass and cleared once a matching Macroplot
            ' and MonStatus pair is found in the filtered table.
            Dim vAddNewRowToFilteredDataTable As Boolean = Nothing

            'Get data
            FillARSPointsSummaryData(vDataSet, False, False)

            ' The full table is kept alongside the filtered copy because it is the source of every
            ' Macroplot and MonStatus pair that must appear in the analysis.
            vDataTable = vDataSet.DataSum_ARSPoints
            vDataView.Table = vDataTable
            ' Single quotes in the selection are doubled so the value stays one valid filter
            ' literal; for example a'b becomes a''b inside the quotes.
            vDataView.RowFilter = "Item" + " = '" + cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") + "'"
            ' ToTable copies the matching rows into a new table, so the placeholder rows added
            ' below never change the dataset's own table.
            vFilteredDataTable = vDataView.ToTable

            ' If the selected item has no rows at all, nothing is imported and no placeholders are
            ' built.
            If vFilteredDataTable.Rows.Count = 0 Then Exit Sub

            ' Each row of the full table is checked against the filtered table so that every
            ' sampled plot and status appears in the analysis, including plots where the item was
            ' not recorded.
            For Each vDataRow As DataRow In vDataTable.Rows

                vAddNewRowToFilteredDataTable = True

                ' The inner loop also sees placeholder rows added earlier in this loop. If three
                ' full-table rows share Macroplot P1 and MonStatus S1 with no matching item row,
                ' the first adds a placeholder and the next two find it, so only one is added.
                For Each newVDataRow As DataRow In vFilteredDataTable.Rows
                    ' Both conditions are evaluated because And does not short-circuit; a row
                    ' counts as already present only when Macroplot and MonStatus both match as
                    ' strings.
                    If ((CStr(vDataRow.Item("Macroplot"))) = (CStr(newVDataRow.Item("Macroplot")))) And (CStr(vDataRow.Item("MonStatus")) = CStr(newVDataRow.Item("MonStatus"))) Then
                        vAddNewRowToFilteredDataTable = False
                        Exit For
                    End If
                Next newVDataRow

                If vAddNewRowToFilteredDataTable Then
                    ' NewRow gives a row with the filtered table's schema; the attribute column
                    ' stays null here and is filled by the loop further down.
                    Dim newItemsRow As DataRow = vFilteredDataTable.NewRow()
                    With newItemsRow
                        ' Only the grouping and identifying columns are copied; null source values
                        ' are skipped and leave the new column null.
                        If Not vDataRow.IsNull("Strata") Then newItemsRow.Item("Strata") = CType(vDataRow.Item("Strata"), String)
                        If Not vDataRow.IsNull("RegUnit") Then newItemsRow.Item("RegUnit") = CType(vDataRow.Item("RegUnit"), String)
                        If Not vDataRow.IsNull("Macroplot_GUID") Then newItemsRow.Item("Macroplot_GUID") = CType(vDataRow.Item("Macroplot_GUID"), Guid)
                        If Not vDataRow.IsNull("Macroplot") Then newItemsRow.Item("Macroplot") = CType(vDataRow.Item("Macroplot"), String)
                        If Not vDataRow.IsNull("MonStatusOrd") Then newItemsRow.Item("MonStatusOrd") = CType(vDataRow.Item("MonStatusOrd"), String)
                        If Not vDataRow.IsNull("MonStatus") Then newItemsRow.Item("MonStatus") = CType(vDataRow.Item("MonStatus"), String)
                        ' The placeholder carries the selected item name, so it filters and
                        ' reports as a row of that item with no measured value.
                        newItemsRow.Item("Item") = cboAnalysisSpecies.SelectedItem.ToString
                    End With
                    vFilteredDataTable.Rows.Add(newItemsRow)
                End If

            Next vDataRow

            ' Row 0 of the full table exists because the filtered table had at least one row; its
            ' ProjUnit value is passed to ImportData as the individual label.
            vIndividual = vDataTable.Rows(0).Item("ProjUnit").ToString

            ' The result is the name of the grouping column handed to ImportData, so the text
            ' check must match the combo box entry exactly.
            If cboStratification.Text = "No Stratification" Then
                vGroup = "NoStrata"
            Else
                vGroup = "Strata"
            End If

            ' Only the Cover attribute is handled in this routine; it is summed, reported in
            ' percent, and read from the Cover column.
            Select Case cboAnalysisAttribute.SelectedItem.ToString

                Case "Cover"

                    vAttributeName = "Cover"
                    vSummer = True
                    vAttributeUnit = "Percent"

            End Select

            ' Summed attributes treat a missing value as zero, since an item absent from a plot
            ' adds nothing. Other attributes receive -999 instead, keeping them apart from a
            ' measured zero. For Cover, every placeholder row ends with 0.0.
            For Each newVDataRow As DataRow In vFilteredDataTable.Rows
                If vSummer Then
                    If newVDataRow.IsNull(vAttributeName) Then
                        newVDataRow.Item(vAttributeName) = 0.0
                    End If
                Else
                    If newVDataRow.IsNull(vAttributeName) Then
                        newVDataRow.Item(vAttributeName) = -999
                    End If
                End If
            Next newVDataRow

            ' The literal arguments name the columns for the status order, the status label and
            ' the sampling unit; they must exist in the filtered table under these exact names.
            ImportData(vFilteredDataTable, _
                            vGroup, _
                            "MonStatusOrd", _
                            "MonStatus", _
                            "Macroplot", _
                            vAttributeName, _
                            vIndividual, _
                            cboAnalysisReport.SelectedItem.ToString, _
                            cboAnalysisAttribute.SelectedItem.ToString, _
                            vAttributeUnit, _
                            cboAnalysisSpecies.SelectedItem.ToString)

        Catch ex As Exception
            ' The exception is logged and the routine returns; no partial import has happened
            ' because ImportData is the last step inside the Try.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same work as the ARS points routine, but reads the cover points layer summary
    ''' table.
    ''' </summary>
    Private Sub GetCoverPointsLayerAnalysisData()

        Try

            Dim vDataSet As New PELTALINDataAccess.PELTALINSummaryDataSet
            Dim vDataTable As New DataTable
            Dim vFilteredDataTable As New DataTable
            Dim vDataView As New DataView
            Dim vItemCode As New System.Text.StringBuilder
            Dim vIndividual As String
            Dim vUnit As String
            Dim vGroup As String
            Dim vAttributeName As String
            Dim vAttributeUnit As String
            Dim vSummer As Boolean = False
            Dim vAddNewRowToFilteredDataTable As Boolean = Nothing

            'Get data
            FillCoverPointsLayerSummaryData(vDataSet, False, False)

            ' This table is expected to hold the same Item, Macroplot, MonStatus, Strata, RegUnit,
            ' Macroplot_GUID, MonStatusOrd, ProjUnit and Cover columns used below.
            vDataTable = vDataSet.DataSum_CoverPointsLayer
            vDataView.Table = vDataTable
            ' Apostrophes are doubled here as well so item names containing them still filter
            ' correctly.
            vDataView.RowFilter = "Item" + " = '" + cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") + "'"
            vFilteredDataTable = vDataView.ToTable

            ' Exits when the chosen item never occurs in this layer's data, so ImportData is not
            ' called.
            If vFilteredDataTable.Rows.Count = 0 Then Exit Sub

            ' Placeholder rows are added for Macroplot and MonStatus pairs lacking the item, one
            ' per pair, since later rows for the same pair find the placeholder already added.
            For Each vDataRow As DataRow In vDataTable.Rows

                vAddNewRowToFilteredDataTable = True

                For Each newVDataRow As DataRow In vFilteredDataTable.Rows
                    If ((CStr(vDataRow.Item("Macroplot"))) = (CStr(newVDataRow.Item("Macroplot")))) And (CStr(vDataRow.Item("MonStatus")) = CStr(newVDataRow.Item("MonStatus"))) Then
                        vAddNewRowToFilteredDataTable = False
                        Exit For
                    End If
                Next newVDataRow

                If vAddNewRowToFilteredDataTable Then
                    Dim newItemsRow As DataRow = vFilteredDataTable.NewRow()
                    With newItemsRow
                        If Not vDataRow.IsNull("Strata") Then newItemsRow.Item("Strata") = CType(vDataRow.Item("Strata"), String)
                        If Not vDataRow.IsNull("RegUnit") Then newItemsRow.Item("RegUnit") = CType(vDataRow.Item("RegUnit"), String)
                        If Not vDataRow.IsNull("Macroplot_GUID") Then newItemsRow.Item("Macroplot_GUID") = CType(vDataRow.Item("Macroplot_GUID"), Guid)
                        If Not vDataRow.IsNull("Macroplot") Then newItemsRow.Item("Macroplot") = CType(vDataRow.Item("Macroplot"), String)
                        If Not vDataRow.IsNull("MonStatusOrd") Then newItemsRow.Item("MonStatusOrd") = CType(vDataRow.Item("MonStatusOrd"), String)
                        If Not vDataRow.IsNull("MonStatus") Then newItemsRow.Item("MonStatus") = CType(vDataRow.Item("MonStatus"), String)
                        ' The placeholder is labelled with the selected item so the analysis
                        ' counts this plot and status as sampled.
                        newItemsRow.Item("Item") = cboAnalysisSpecies.SelectedItem.ToString
                    End With
                    vFilteredDataTable.Rows.Add(newItemsRow)
                End If

            Next vDataRow

            ' Read from the full table; a non-empty filtered table guarantees at least one row
            ' here.
            vIndividual = vDataTable.Rows(0).Item("ProjUnit").ToString

            If cboStratification.Text = "No Stratification" Then
                vGroup = "NoStrata"
            Else
                vGroup = "Strata"
            End If

            ' Cover is again the only attribute handled, so the column, unit and summing flag
            ' match the points routine.
            Select Case cboAnalysisAttribute.SelectedItem.ToString

                Case "Cover"

                    vAttributeName = "Cover"
                    vSummer = True
                    vAttributeUnit = "Percent"

            End Select

            ' Missing Cover values in placeholders and in real rows both become 0.0 because Cover
            ' is summed.
            For Each newVDataRow As DataRow In vFilteredDataTable.Rows
                If vSummer Then
                    If newVDataRow.IsNull(vAttributeName) Then
                        newVDataRow.Item(vAttributeName) = 0.0
                    End If
                Else
                    If newVDataRow.IsNull(vAttributeName) Then
                        newVDataRow.Item(vAttributeName) = -999
                    End If
                End If
            Next newVDataRow

            ' The report, attribute and item selections are read from the combo boxes again at
            ' this point and passed through as text.
            ImportData(vFilteredDataTable, _
                            vGroup, _
                            "MonStatusOrd", _
                            "MonStatus", _
                            "Macroplot", _
                            vAttributeName, _
                            vIndividual, _
                            cboAnalysisReport.SelectedItem.ToString, _
                            cboAnalysisAttribute.SelectedItem.ToString, _
                            vAttributeUnit, _
                            cboAnalysisSpecies.SelectedItem.ToString)

        Catch ex As Exception
            ' Logging ends the routine quietly; the analysis simply receives no data from this
            ' call.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    'features
    Private Sub GetDEQuadAnalysisData()

        ' Failures while filling, building codes, filtering or importing all land in the handler
        ' at the end.
        Try

            Dim vDataSet As PELTALINDataAccess.PELTALINSummaryDataSet
            Dim vDataTable As New DataTable
            Dim vFilteredDataTable As New DataTable
            Dim vDataView As New DataView
            Dim vItemCode As New System.Text.StringBuilder
            Dim vIndividual As String
            Dim vUnit As String
            Dim vGroup As String
            Dim vAttributeName As String
            Dim vAttributeUnit As String
            Dim vSummer As Boolean = False
            Dim vAddNewRowToFilteredDataTable As Boolean = Nothing

            'Get data
            vDataSet = New PELTALINDataAccess.PELTALINSummaryDataSet
            ' The density quadrat summary table is filled into the new dataset before any column
            ' is added to it.
            FillDEQuadSummaryDataAnalysis(vDataSet)

            'Filter data
            vDataTable = vDataSet.DataSumDEQuad
            ' The ItemCode column is added to the dataset's table itself, so the code is available
            ' to the row filter below.
            vDataTable.Columns.Add("ItemCode")

            ' Each row gets a code of Item followed by Status, SizeCl and AgeCl, each prefixed by
            ' an underscore and skipped when null or empty. For example Item ABC, Status empty,
            ' SizeCl 2 and AgeCl null give ABC_2.
            For Each row As DataRow In vDataTable.Rows

                ' The builder is emptied for every row so one row's code does not run into the
                ' next.
                vItemCode.Remove(0, vItemCode.Length)

                If Not row.IsNull("Item") Then vItemCode.Append(CType(row.Item("Item"), String))
                ' Status is appended only when it is both non-null and non-empty, so an empty
                ' status leaves no stray underscore.
                If Not row.IsNull("Status") Then If CType(row.Item("Status"), String) <> "" Then vItemCode.Append("_" + CType(row.Item("Status"), String))
                If Not row.IsNull("SizeCl") Then If CType(row.Item("SizeCl"), String) <> "" Then vItemCode.Append("_" + CType(row.Item("SizeCl"), String))
                If Not row.IsNull("AgeCl") Then If CType(row.Item("AgeCl"), String) <> "" Then vItemCode.Append("_" + CType(row.Item("AgeCl"), String))

                ' The builder's current text becomes this row's code before the builder is reused.
                row.Item("ItemCode") = vItemCode
            Next

            vDataView.Table = vDataTable
            ' The selection is compared with the composite code, not with Item, so the combo box
            ' entries must be built the same way.
            vDataView.RowFilter = "ItemCode" + " = '" + cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") + "'"
            vFilteredDataTable = vDataView.ToTable

            ' No rows carry the chosen code, so there is nothing to analyse.
            If vFilteredDataTable.Rows.Count = 0 Then Exit Sub

            For Each vDataRow As DataRow In vDataTable.Rows

                vAddNewRowToFilteredDataTable = True

                ' Pairs of Macroplot and MonStatus already covered by real or earlier placeholder
                ' rows are skipped, giving one placeholder per missing pair.
                For Each newVDataRow As DataRow In vFilteredDataTable.Rows
                    If ((CStr(vDataRow.Item("Macroplot"))) = (CStr(newVDataRow.Item("Macroplot")))) And (CStr(vDataRow.Item("MonStatus")) = CStr(newVDataRow.Item("MonStatus"))) Then
                        vAddNewRowToFilteredDataTable = False
                        Exit For
                    End If
                Next newVDataRow

                If vAddNewRowToFilteredDataTable Then
                    Dim newItemsRow As DataRow = vFilteredDataTable.NewRow()
                    With newItemsRow
                        If Not vDataRow.IsNull("Strata") Then newItemsRow.Item("Strata") = CType(vDataRow.Item("Strata"), String)
                        If Not vDataRow.IsNull("RegUnit") Then newItemsRow.Item("RegUnit") = CType(vDataRow.Item("RegUnit"), String)
                        If Not vDataRow.IsNull("Macroplot_GUID") Then newItemsRow.Item("Macroplot_GUID") = CType(vDataRow.Item("Macroplot_GUID"), Guid)
                        If Not vDataRow.IsNull("Macroplot") Then newItemsRow.Item("Macroplot") = CType(vDataRow.Item("Macroplot"), String)
                        If Not vDataRow.IsNull("MonStatusOrd") Then newItemsRow.Item("MonStatusOrd") = CType(vDataRow.Item("MonStatusOrd"), String)
                        If Not vDataRow.IsNull("MonStatus") Then newItemsRow.Item("MonStatus") = CType(vDataRow.Item("MonStatus"), String)
                        ' Placeholders get Item set to the selected entry, which here is a
                        ' composite code; their ItemCode column stays null.
                        newItemsRow.Item("Item") = cboAnalysisSpecies.SelectedItem.ToString
                    End With
                    vFilteredDataTable.Rows.Add(newItemsRow)
                End If

            Next vDataRow

            ' Taken from the full table, which has at least one row because the filtered table is
            ' non-empty.
            vIndividual = vDataTable.Rows(0).Item("ProjUnit").ToString

            If cboStratification.Text = "No Stratification" Then
                vGroup = "NoStrata"
            Else
                vGroup = "Strata"
            End If

            ' Setting units a little differently for different attributes.
            Select Case cboAnalysisAttribute.SelectedItem.ToString
                ' Count reads the Quad column and is summed, so missing counts become zero.
                Case "Count"
                    ' Counts; Estimated using mean or weighted mean.
                    vAttributeName = "Quad"
                    vSummer = True
                    vAttributeUnit = "Count per Quadrat"
                ' Density reads the AcreHa column; the unit label follows the English or Metric
                ' radio button.
                Case "Density"
                    ' Density; Estimated using ratio-of-means estimator.
                    vAttributeName = "AcreHa"
                    vSummer = True
                    If radEnglish.Checked = True Then
                        vAttributeUnit = "Count per Acre"
                    ElseIf radMetric.Checked = True Then
                        vAttributeUnit = "Count per Hectare"
                    End If
                ' Height is not summed, so a plot without a height value gets -999 instead of
                ' zero.
                Case "Height"
                    ' Height; Averaged
                    vAttributeName = "Height"
                    vSummer = False
                    If radEnglish.Checked = True Then
                        vAttributeUnit = "Feet"
                    ElseIf radMetric.Checked = True Then
                        vAttributeUnit = "Meters"
                    End If
            End Select

            ' After this loop no row has a null value in the analysed column.
            For Each newVDataRow As DataRow In vFilteredDataTable.Rows
                If vSummer Then
                    If newVDataRow.IsNull(vAttributeName) Then
                        newVDataRow.Item(vAttributeName) = 0.0
                    End If
                Else
                    If newVDataRow.IsNull(vAttributeName) Then
                        newVDataRow.Item(vAttributeName) = -999
                    End If
                End If
            Next newVDataRow

            ' Along with the filtered table, the routine passes the column names, the ProjUnit
            ' label, the unit text and the three combo box selections.
            ImportData(vFilteredDataTable, _
                            vGroup, _
                            "MonStatusOrd", _
                            "MonStatus", _
                            "Macroplot", _
                            vAttributeName, _
                            vIndividual, _
                            cboAnalysisReport.SelectedItem.ToString, _
                            cboAnalysisAttribute.SelectedItem.ToString, _
                            vAttributeUnit, _
                            cboAnalysisSpecies.SelectedItem.ToString)

        Catch ex As Exception
            ' Logs the exception and leaves without calling ImportData.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Works like the quadrat routine but reads the density belt summary table and uses the Belt
    ''' column for counts.
    ''' </summary>
    Private Sub GetDEBeltAnalysisData()

        Try

            Dim vDataSet As PELTALINDataAccess.PELTALINSummaryDataSet
            Dim vDataTable As New DataTable
            Dim vFilteredDataTable As New DataTable
            Dim vDataView As New DataView
            Dim vItemCode As New System.Text.StringBuilder
            Dim vIndividual As String
            Dim vUnit As String
            Dim vGroup As String
            Dim vAttributeName As String
            Dim vAttributeUnit As String
            Dim vSummer As Boolean = False
            Dim vAddNewRowToFilteredDataTable As Boolean = Nothing

            'Get data
            vDataSet = New PELTALINDataAccess.PELTALINSummaryDataSet
            ' The belt summary table must be filled before the ItemCode column is added and
            ' computed.
            FillDEBeltSummaryDataAnalysis(vDataSet)

            'Filter data
            vDataTable = vDataSet.DataSumDEBelt
            ' Adds the composite code column to the belt table so it can be matched against the
            ' selected item.
            vDataTable.Columns.Add("ItemCode")

            For Each row As DataRow In vDataTable.Rows

                vItemCode.Remove(0, vItemCode.Length)

                ' The code starts with Item, and Status, SizeCl and AgeCl are appended the same
                ' way as for quadrats, each skipped when null or empty.
                If Not row.IsNull("Item") Then vItemCode.Append(CType(row.Item("Item"), String))
                If Not row.IsNull("Status") Then If CType(row.Item("Status"), String) <> "" Then vItemCode.Append("_" + CType(row.Item("Status"), String))
                If Not row.IsNull("SizeCl") Then If CType(row.Item("SizeCl"), String) <> "" Then vItemCode.Append("_" + CType(row.Item("SizeCl"), String))
                If Not row.IsNull("AgeCl") Then If CType(row.Item("AgeCl"), String) <> "" Then vItemCode.Append("_" + CType(row.Item("AgeCl"), String))

                row.Item("ItemCode") = vItemCode
            Next

            vDataView.Table = vDataTable
            ' Doubling apostrophes keeps the filter valid for codes that contain them.
            vDataView.RowFilter = "ItemCode" + " = '" + cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") + "'"
            vFilteredDataTable = vDataView.ToTable

            ' Stops when the selected code has no rows in the belt data.
            If vFilteredDataTable.Rows.Count = 0 Then Exit Sub

            For Each vDataRow As DataRow In vDataTable.Rows

                vAddNewRowToFilteredDataTable = True

                ' A placeholder is added only when no filtered row, real or added earlier, already
                ' has this Macroplot and MonStatus.
                For Each newVDataRow As DataRow In vFilteredDataTable.Rows
                    If ((CStr(vDataRow.Item("Macroplot"))) = (CStr(newVDataRow.Item("Macroplot")))) And (CStr(vDataRow.Item("MonStatus")) = CStr(newVDataRow.Item("MonStatus"))) Then
                        vAddNewRowToFilteredDataTable = False
                        Exit For
                    End If
                Next newVDataRow

                If vAddNewRowToFilteredDataTable Then
                    Dim newItemsRow As DataRow = vFilteredDataTable.NewRow()
                    With newItemsRow
                        If Not vDataRow.IsNull("Strata") Then newItemsRow.Item("Strata") = CType(vDataRow.Item("Strata"), String)
                        If Not vDataRow.IsNull("RegUnit") Then newItemsRow.Item("RegUnit") = CType(vDataRow.Item("RegUnit"), String)
                        If Not vDataRow.IsNull("Macroplot_GUID") Then newItemsRow.Item("Macroplot_GUID") = CType(vDataRow.Item("Macroplot_GUID"), Guid)
                        If Not vDataRow.IsNull("Macroplot") Then newItemsRow.Item("Macroplot") = CType(vDataRow.Item("Macroplot"), String)
                        If Not vDataRow.IsNull("MonStatusOrd") Then newItemsRow.Item("MonStatusOrd") = CType(vDataRow.Item("MonStatusOrd"), String)
                        If Not vDataRow.IsNull("MonStatus") Then newItemsRow.Item("MonStatus") = CType(vDataRow.Item("MonStatus"), String)
                        ' The selected composite code is written to Item; Strata and the other
                        ' identifiers come from the full-table row.
                        newItemsRow.Item("Item") = cboAnalysisSpecies.SelectedItem.ToString
                    End With
                    vFilteredDataTable.Rows.Add(newItemsRow)
                End If

            Next vDataRow

            ' The project unit label comes from the first row of the belt table.
            vIndividual = vDataTable.Rows(0).Item("ProjUnit").ToString

            If cboStratification.Text = "No Stratification" Then
                vGroup = "NoStrata"
            Else
                vGroup = "Strata"
            End If

            ' Setting units a little differently for different attributes.
            Select Case cboAnalysisAttribute.SelectedItem.ToString
                ' Counts per belt are summed, so empty Belt values become zero.
                Case "Count"
                    ' Counts; Estimated using mean or weighted mean.
                    vAttributeName = "Belt"
                    vSummer = True
                    vAttributeUnit = "Count per Belt"
                ' Density uses AcreHa with a per-acre or per-hectare label depending on the unit
                ' radio buttons.
                Case "Density"
                    ' Density; Estimated using ratio-of-means estimator.
                    vAttributeName = "AcreHa"
                    vSummer = True
                    If radEnglish.Checked = True Then
                        vAttributeUnit = "Count per Acre"
                    ElseIf radMetric.Checked = True Then
                        vAttributeUnit = "Count per Hectare"
                    End If
                ' Height is averaged rather than summed, and the unit label is feet or meters.
                Case "Height"
                    ' Height; Averaged
                    vAttributeName = "Height"
                    vSummer = False
                    If radEnglish.Checked = True Then
                        vAttributeUnit = "Feet"
                    ElseIf radMetric.Checked = True Then
                        vAttributeUnit = "Meters"
                    End If
            End Select

            ' Empty values become 0.0 for Count and Density and -999 for Height, following the
            ' flag set in the Select Case.
            For Each newVDataRow As DataRow In vFilteredDataTable.Rows
                If vSummer Then
                    If newVDataRow.IsNull(vAttributeName) Then
                        newVDataRow.Item(vAttributeName) = 0.0
                    End If
                Else
                    If newVDataRow.IsNull(vAttributeName) Then
                        newVDataRow.Item(vAttributeName) = -999
                    End If
                End If
            Next newVDataRow

            ' The status order, status and sampling-unit columns are named here; the attribute
            ' column is Belt, AcreHa or Height, depending on the selection.
            ImportData(vFilteredDataTable, _
                            vGroup, _
                            "MonStatusOrd", _
                            "MonStatus", _
                            "Macroplot", _
                            vAttributeName, _
                            vIndividual, _
                            cboAnalysisReport.SelectedItem.ToString, _
                            cboAnalysisAttribute.SelectedItem.ToString, _
                            vAttributeUnit, _
                            cboAnalysisSpecies.SelectedItem.ToString)


        Catch ex As Exception
            ' Any error is logged, and the analysis receives no data from this call.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

End Class
End Namespace
