' Builds the per-plot input tables for the analysis builder's seedling and sapling species
' density, fuel load, log and photo load attributes, and hands each one to ImportData. Each of the
' four methods follows the same order. It fills a new summary dataset through its
' Fill...SummaryData helper and reads the project unit from the first row. It then turns the
' stratification combo and the selected analysis attribute into a column name and a units caption,
' and overwrites nulls in that column with -999. Finally it passes the table with the report,
' attribute and species text taken from the form's combos and radio buttons. Only the seedling and
' sapling method narrows rows to one species and pads missing plot visits with zero rows, and
' every method logs exceptions instead of raising them.
Option Strict Off
Option Explicit On

Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule
Imports System.Windows.Forms
Imports System.Data.SqlServerCe

Namespace WinControls.Analysis
Partial Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Prepares the density table for one species. It keeps the rows of the chosen species plus the
    ''' matching "Not Sampled" rows, adds a zero row for every Macroplot and MonStatus pair where
    ''' the species is missing, and sends the result to ImportData.
    ''' </summary>
    Private Sub GetSeedSapSppAnalysisData()

        Try

            Dim dtSeedSapSpp As New DataTable
            Dim dtSeedSapSppFilt As New DataTable
            Dim em As DataRow
            Dim row As DataRow
            Dim twoDimDt As New DataView

            Dim analysisAttName As String
            Dim analysisAttNameDisplay As String
            Dim unitsText As String
            Dim stratification As String
            Dim isValueNumberInUnit As Boolean
            Dim addRecord As Boolean

            Dim unit As String

            Dim dsPELTALINSeedSapSppSummary As PELTALINSummaryDataSet = New PELTALINSummaryDataSet

            ' Fills the DataSumTDSpp table of a dataset created just above, so each call works on
            ' freshly loaded rows rather than on an earlier result.
            FillSeedSapSppSummaryData(dsPELTALINSeedSapSppSummary, False)
            dtSeedSapSpp = dsPELTALINSeedSapSppSummary.DataSumTDSpp

            ' With no summary rows the method returns inside the Try, so nothing is imported and
            ' no message is shown.
            If dtSeedSapSpp.Rows.Count = 0 Then
                Return
            End If

            ' Only the first row is read for the unit, so every row is treated as sharing that
            ' row's ProjUnit.
            unit = dtSeedSapSpp.Rows(0).Item("ProjUnit").ToString

            ' Any combo text other than exactly "No Stratification" counts as stratified,
            ' including empty text.
            If cboStratification.Text = "No Stratification" Then
                stratification = "NoStrata"
            Else
                stratification = "Strata"
            End If

            ' Four attribute labels are mapped here, each to a summary column and a density
            ' caption. For any other label, addRecord stays False and the species-only filter
            ' below is used. If neither unit radio button is checked, unitsText stays Nothing.
            Select Case cboAnalysisAttribute.SelectedItem.ToString
                Case "Live Seedling Density"
                    analysisAttNameDisplay = "LiveSeedling"
                    analysisAttName = "Seedlings"
                    isValueNumberInUnit = False
                    addRecord = True
                    If radEnglish.Checked Then
                        unitsText = "Trees per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Trees per Hectare"
                    End If
                Case "Dead Seedling Density"
                    analysisAttNameDisplay = "DeadSeedling"
                    analysisAttName = "Seedlings"
                    isValueNumberInUnit = False
                    addRecord = True
                    If radEnglish.Checked Then
                        unitsText = "Trees per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Trees per Hectare"
                    End If
                Case "Live Sapling Density"
                    analysisAttNameDisplay = "LiveSapling"
                    analysisAttName = "Saplings"
                    isValueNumberInUnit = False
                    addRecord = True
                    If radEnglish.Checked Then
                        unitsText = "Trees per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Trees per Hectare"
                    End If
                Case "Dead Sapling Density"
                    analysisAttNameDisplay = "DeadSapling"
                    analysisAttName = "Saplings"
                    isValueNumberInUnit = False
                    addRecord = True
                    If radEnglish.Checked Then
                        unitsText = "Trees per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Trees per Hectare"
                    End If
           End Select

            twoDimDt.Table = dtSeedSapSpp

            ' Single quotes are doubled so that a species name containing an apostrophe stays a
            ' valid string literal in the RowFilter expression. For example, O'Neil becomes
            ' 'O''Neil'.
            Dim speciesFilter As String = Replace(cboAnalysisSpecies.SelectedItem.ToString, "'", "''")
            ' For LiveSapling and species X, the sapling branch builds "(Species = 'X' AND
            ' LiveSapling Is Not Null) OR (Species = 'Saplings Not Sampled' AND LiveSapling Is
            ' Null)". This keeps the species rows that hold a value, plus the placeholder rows
            ' whose value is null.
            If addRecord Then
                If analysisAttName = "Trees" Then 
                    twoDimDt.RowFilter = "(Species = '" & speciesFilter & "' AND " & analysisAttNameDisplay & " Is Not Null) OR (Species = 'Trees Not Sampled' AND " & analysisAttNameDisplay & " Is Null)"
                ElseIf analysisAttName = "Saplings" Then    
                    twoDimDt.RowFilter = "(Species = '" & speciesFilter & "' AND " & analysisAttNameDisplay & " Is Not Null) OR (Species = 'Saplings Not Sampled' AND " & analysisAttNameDisplay & " Is Null)"
                Else
                    ' Seedling attributes reach this branch, since analysisAttName is "Seedlings"
                    ' for them, and the filter then matches 'Seedlings Not Sampled' rows.
                    twoDimDt.RowFilter = "(Species = '" & speciesFilter & "' AND " & analysisAttNameDisplay & " Is  Not Null) OR (Species = 'Seedlings Not Sampled' AND " & analysisAttNameDisplay & " Is Null)"
                End If
            Else
                twoDimDt.RowFilter = "Species = '" & speciesFilter & "'"
            End If
            ' ToTable copies the visible rows into a new table with the same columns, so the rows
            ' added below never touch dtSeedSapSpp.
            dtSeedSapSppFilt = twoDimDt.ToTable

            ' If nothing matches the filter, the method returns before padding, so no zero rows
            ' are produced for the other plots.
            If dtSeedSapSppFilt.Rows.Count = 0 Then
                Return
            End If

            ' The loop walks every species row of the full summary, so a visit appears once for
            ' each species recorded there. The first of those rows adds the zero row, and later
            ' rows for the same visit find that new row in dtSeedSapSppFilt and add nothing. For
            ' example, visit A1 / 01Post with rows for species P and Q but none for X gets exactly
            ' one zero row for X.
            For Each row In dtSeedSapSpp.Rows
                Dim addDensRecord As Boolean = True
                For Each em In dtSeedSapSppFilt.Rows
                    ' And evaluates both comparisons, and CStr on a DBNull value throws. A null
                    ' Macroplot or MonStatus in either table therefore ends in the Catch.
                    If CStr(row("Macroplot")) = CStr(em("Macroplot")) And CStr(row("MonStatus")) = CStr(em("MonStatus")) Then
                        addDensRecord = False
                        Exit For
                    End If
                Next em

                If addDensRecord Then     'only execute if addDensRecord is true
                    ' Only the key columns are copied, and only when they are non-null. Any column
                    ' not set in this block stays DBNull in the new row.
                    Dim rowSppAdd As DataRow = dtSeedSapSppFilt.NewRow
                    With rowSppAdd
                        If Not row.IsNull("Strata") Then .Item("Strata") = CStr(row("Strata"))
                        If Not row.IsNull("RegUnit") Then .Item("RegUnit") = CStr(row("RegUnit"))
                        If Not row.IsNull("Macroplot_GUID") Then .Item("Macroplot_GUID") = CType(row("Macroplot_GUID"), Guid)
                        If Not row.IsNull("Macroplot") Then .Item("Macroplot") = CStr(row("Macroplot"))
                        If Not row.IsNull("MonStatusOrd") Then .Item("MonStatusOrd") = CStr(row("MonStatusOrd"))
                        If Not row.IsNull("MonStatus") Then .Item("MonStatus") = CStr(row("MonStatus"))
                        ' The selected species is written as shown in the combo, without the quote
                        ' doubling used for the filter.
                        .Item("Species") = cboAnalysisSpecies.SelectedItem.ToString
                        ' Every density column gets 0, including the chosen attribute column. A
                        ' padded visit therefore reports zero density, and the null replacement
                        ' below leaves it alone.
                        .Item("Mature") = 0
                        .Item("Sapling") = 0
                        .Item("Seedling") = 0
                        .Item("Snag") = 0
                        .Item("Total") = 0
                        .Item("BA") = 0
                        .Item("LiveSeedling") = 0
                        .Item("DeadSeedling") = 0
                        .Item("LiveSapling") = 0
                        .Item("DeadSapling") = 0
                        .Item("BASapling") = 0
                    End With
                    dtSeedSapSppFilt.Rows.Add(rowSppAdd)
                End If
            Next row

            'ensure the species selected appears in the species column of the table
            For Each em In dtSeedSapSppFilt.Rows        'This is necessary to avoid row with blank in 'Species' column
                ' Rows that came in through the "Not Sampled" branch carry that literal as their
                ' Species. Rewriting them gives every row passed on the selected species name.
                If CStr(em.Item("Species")) <> cboAnalysisSpecies.SelectedItem.ToString Then
                    em.Item("Species") = cboAnalysisSpecies.SelectedItem.ToString
                End If
            Next

            ' All four mapped attributes set isValueNumberInUnit to False, so only the -999 branch
            ' runs for them. Species rows were filtered to non-null values and padded rows hold 0,
            ' so the nulls replaced here are those of the "Not Sampled" rows. Those rows leave
            ' with -999, while padded visits leave with 0.
            For Each em In dtSeedSapSppFilt.Rows
                If isValueNumberInUnit Then
                    If em.IsNull(analysisAttNameDisplay) Then
                        em.Item(analysisAttNameDisplay) = 0.0
                    End If
                Else
                    If em.IsNull(analysisAttNameDisplay) Then
                        em.Item(analysisAttNameDisplay) = -999      'using this just so that is not null
                    End If
                End If
            Next

            'stratification, "MonStatusOrd","MonStatus","Macroplot", analysis attribute, unit, ...
            'The reporting, attribute, etc. controls pass validation so I'm not validating these params
            ImportData(dtSeedSapSppFilt, stratification, "MonStatusOrd", "MonStatus", "Macroplot", analysisAttNameDisplay, unit,
                        cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, unitsText, cboAnalysisSpecies.SelectedItem.ToString)

        Catch ex As Exception
            ' Any failure, such as a DBNull conversion or an unknown column, is logged and
            ' swallowed, so the caller receives no signal and no data is imported.
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Prepares fuel load data for ImportData. Unlike the species method, it applies no row filter
    ''' and no padding, so every summary row is passed on.
    ''' </summary>
    Private Sub GetFLAnalysisData()

        Try

            Dim dtFL As New DataTable
            Dim row As DataRow
            Dim unit As String
            Dim strataText As String
            Dim unitsText As String
            Dim analysisAttNameDisplay As String

            Dim dsFFIFLSummary As PELTALINSummaryDataSet = New PELTALINSummaryDataSet

            ' Loads DataSumFL into a new dataset; the rows are changed in place below, and only
            ' this local dataset is affected.
            FillFLSummaryData(dsFFIFLSummary, False)
            dtFL = dsFFIFLSummary.DataSumFL

            If dtFL.Rows.Count = 0 Then
                Return
            End If

            ' As in the other methods, the first row's ProjUnit stands for the whole table.
            unit = dtFL.Rows(0).Item("ProjUnit").ToString

            If cboStratification.Text = "No Stratification" Then
                strataText = "NoStrata"
            Else
                strataText = "Strata"
            End If

            ' Thirteen attribute labels map to summary columns. Weight classes get tons per acre
            ' or kilograms per square meter, and the three depth labels get inches or centimeters.
            Select Case cboAnalysisAttribute.SelectedItem.ToString
                Case "1-hr"
                    analysisAttNameDisplay = "OneHr"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "10-hr"
                    analysisAttNameDisplay = "TenHr"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "100-hr"
                    analysisAttNameDisplay = "HunHr"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "1-100-hr"
                    analysisAttNameDisplay = "FineWood"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "1000-hr Sound"
                    analysisAttNameDisplay = "ThSound"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "1000-hr Rotten"
                    analysisAttNameDisplay = "ThRotten"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "1-1000hr"
                    analysisAttNameDisplay = "TotalWood"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "Duff"
                    analysisAttNameDisplay = "Duff"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "Litter"
                    analysisAttNameDisplay = "Litter"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "Total"
                    analysisAttNameDisplay = "TotalAll"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "Duff depth"
                    analysisAttNameDisplay = "DuffDep"
                    If radEnglish.Checked Then
                        unitsText = "Inches"
                    ElseIf radMetric.Checked Then
                        unitsText = "Centimeters"
                    End If
                Case "Litter depth"
                    analysisAttNameDisplay = "LittDep"
                    If radEnglish.Checked Then
                        unitsText = "Inches"
                    ElseIf radMetric.Checked Then
                        unitsText = "Centimeters"
                    End If
                Case "Duff + Litter depth"
                    analysisAttNameDisplay = "TotDep"
                    If radEnglish.Checked Then
                        unitsText = "Inches"
                    ElseIf radMetric.Checked Then
                        unitsText = "Centimeters"
                    End If
            End Select

            ' Only the selected column has its nulls replaced by -999; the other columns keep
            ' their nulls. For example, with "Duff depth" selected, a null DuffDep becomes -999
            ' while a null Litter in the same row stays null.
            For Each row In dtFL.Rows
                If row.IsNull(analysisAttNameDisplay) Then
                    row.Item(analysisAttNameDisplay) = -999
                End If
            Next

            ' An empty species label is passed because this data is not split by species.
            ImportData(dtFL, strataText, "MonStatusOrd", "MonStatus", "Macroplot", analysisAttNameDisplay, unit, _
                                              cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, unitsText, "")

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Prepares coarse log data for ImportData, following the same load, map, replace-null and
    ''' import order as the fuel load method.
    ''' </summary>
    Private Sub GetFALogsAnalysisData()

        Try

            Dim dtFA_Logs As New DataTable
            Dim rowFA_Logs As DataRow
            Dim unit As String
            Dim stratification As String
            Dim unitsText As String
            Dim analysisAttNameDisplay As String

            Dim dsFFIFA_LogsSummary As PELTALINSummaryDataSet = New PELTALINSummaryDataSet

            ' Fills DataSumFA_Logs in a fresh dataset, so any earlier result of this method is not
            ' reused.
            FillFA_LogsSummaryData(dsFFIFA_LogsSummary, False)
            dtFA_Logs = dsFFIFA_LogsSummary.DataSumFA_Logs

            If dtFA_Logs.Rows.Count = 0 Then
                Return
            End If

            unit = dtFA_Logs.Rows(0).Item("ProjUnit").ToString

            If cboStratification.Text = "No Stratification" Then
                stratification = "NoStrata"
            Else
                stratification = "Strata"
            End If

            ' Nine labels map to columns. Weight labels use kilograms per square meter in metric,
            ' while volume and count labels use per-hectare captions, so the metric area basis
            ' depends on the attribute.
            Select Case cboAnalysisAttribute.SelectedItem.ToString
                Case "1000-hr"
                    analysisAttNameDisplay = "ThHr"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "1000-hr Sound"
                    analysisAttNameDisplay = "ThSound"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "1000-hr Rotten"
                    analysisAttNameDisplay = "ThRotten"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "Volume"
                    analysisAttNameDisplay = "Vol"
                    If radEnglish.Checked Then
                        unitsText = "Cubic Feet per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Cubic Meters per Hectare"
                    End If
                Case "Volume Sound"
                    analysisAttNameDisplay = "VolSound"
                    If radEnglish.Checked Then
                        unitsText = "Cubic Feet per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Cubic Meters per Hectare"
                    End If
                Case "Volume Rotten"
                    analysisAttNameDisplay = "VolRotten"
                    If radEnglish.Checked Then
                        unitsText = "Cubic Feet per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Cubic Meters per Hectare"
                    End If
                Case "Count"
                    analysisAttNameDisplay = "Count"
                    If radEnglish.Checked Then
                        unitsText = "Count per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Count per Hectare"
                    End If
                Case "Count Sound"
                    analysisAttNameDisplay = "CountSound"
                    If radEnglish.Checked Then
                        unitsText = "Count per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Count per Hectare"
                    End If
                Case "Count Rotten"
                    analysisAttNameDisplay = "CountRotten"
                    If radEnglish.Checked Then
                        unitsText = "Count per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Count per Hectare"
                    End If
            End Select

            ' Nulls in the chosen column become -999 so that no row reaches ImportData with an
            ' empty value for the analyzed attribute.
            For Each rowFA_Logs In dtFA_Logs.Rows
                If rowFA_Logs.IsNull(analysisAttNameDisplay) Then
                    rowFA_Logs.Item(analysisAttNameDisplay) = -999
                End If
            Next

            ' As in the fuel load method, the species argument is empty and the same three key
            ' column names are passed.
            ImportData(dtFA_Logs, stratification, "MonStatusOrd", "MonStatus", "Macroplot", analysisAttNameDisplay, unit, _
                                              cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, unitsText, "")

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Prepares photo load data for ImportData; its seven attribute labels all report weight, in
    ''' tons per acre or kilograms per square meter.
    ''' </summary>
    Private Sub GetPhotoLoadAnalysisData()

        Try

            Dim dtPL As New DataTable
            Dim row As DataRow
            Dim unit As String
            Dim strataText As String
            Dim analysisAttNameDisplay As String
            Dim unitsText As String

            Dim dsPELTALINPhotoLoadSummary As PELTALINSummaryDataSet = New PELTALINSummaryDataSet

            ' Loads DataSumPhotoLoad into a new dataset; an empty result makes the method return
            ' before any mapping is done.
            FillPhotoLoadSummaryData(dsPELTALINPhotoLoadSummary, False)
            dtPL = dsPELTALINPhotoLoadSummary.DataSumPhotoLoad

            If dtPL.Rows.Count = 0 Then
                Return
            End If

            unit = dtPL.Rows(0).Item("ProjUnit").ToString

            ' The stratification key is chosen by the same exact text match as in the other
            ' methods.
            If cboStratification.Text = "No Stratification" Then
                strataText = "NoStrata"
            Else
                strataText = "Strata"
            End If

            Select Case cboAnalysisAttribute.SelectedItem.ToString
                Case "1-hr"
                    analysisAttNameDisplay = "OneHr"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "10-hr"
                    analysisAttNameDisplay = "TenHr"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "100-hr"
                    analysisAttNameDisplay = "HunHr"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "1000-hr"
                    analysisAttNameDisplay = "ThHr"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "Shrub"
                    analysisAttNameDisplay = "Shrub"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "Herb"
                    analysisAttNameDisplay = "Herb"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
                Case "Other"
                    analysisAttNameDisplay = "Other"
                    If radEnglish.Checked Then
                        unitsText = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        unitsText = "Kilograms per Square Meter"
                    End If
            End Select

            ' The same -999 replacement is applied, limited to the selected attribute column.
            For Each row In dtPL.Rows
                If row.IsNull(analysisAttNameDisplay) Then
                    row.Item(analysisAttNameDisplay) = -999
                End If
            Next

            ' Passes the photo load table with an empty species label; any exception raised here
            ' or above is logged by the Catch below and not rethrown.
            ImportData(dtPL, strataText, "MonStatusOrd", "MonStatus", "Macroplot", analysisAttNameDisplay, unit, _
                                              cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, unitsText, "")

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

End Class
End Namespace
