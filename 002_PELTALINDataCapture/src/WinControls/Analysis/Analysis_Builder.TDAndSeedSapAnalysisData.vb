' These routines build the input for an analysis report. Each one passes a new
' PELTALINSummaryDataSet to a Fill routine, reads one table from it, and maps the attribute
' combo's text to a metric column and a unit header. Null metric cells are then filled with a
' sentinel, and the table goes to ImportData together with the stratification mode and the names
' of the ordering, status and plot columns. GetTDSppAnalysisData also narrows the rows to the
' selected species. It then adds zero rows so that every Macroplot and MonStatus pair in the input
' still appears. Everything runs inside a Try, so an exception partway through stops the routine
' before ImportData is reached.
Imports System.Data.SqlClient
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataCapture.DataClasses.DataSetup
Imports PELTALIN.DataCapture.DataCaptureSystem
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary.dataUtilities
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

        ''' <summary>
        ''' Builds a tree data analysis across all species. It reads the DataSumTD table and passes
        ''' it to ImportData without filtering rows, with an empty species argument.
        ''' </summary>
        Private Sub GetTDAnalysisData()

            ' Column name in DataSumTD holding the chosen attribute, and the key used for the null
            ' fill and for ImportData.
            Dim strMetricCode As String
            ' Axis or column label text, chosen from the attribute and the English or metric radio
            ' button.
            Dim strMetricHeader As String
            ' Picks the value the null fill writes: 0 when True, -999 when False.
            Dim blnIsPercentage As Boolean
            Dim DT As New System.Data.DataTable

            Try
                Dim sumData As New PELTALINSummaryDataSet

                ' The dataset must be filled before DataSumTD is read on the next step. The
                ' meaning of the False argument is not shown here.
                FillTDSummaryData(sumData, False)

                DT = sumData.DataSumTD

                ' With no summary rows there is nothing to report, and Rows(0) below would fail,
                ' so the routine returns without importing.
                If DT.Rows.Count = 0 Then
                    Exit Sub
                End If

                ' Only the first row's ProjUnit is read, and it stands for the whole table in the
                ' ImportData call.
                Dim projUnit As String = DT.Rows(0).Item("ProjUnit").ToString

                Dim stratification As String

                ' Only the exact text "No Stratification" gives "NoStrata". Any other combo text,
                ' including an empty one, gives "Strata".
                If cboStratification.Text = "No Stratification" Then
                    stratification = "NoStrata"
                Else
                    stratification = "Strata"
                End If

                ' If the attribute text matches no Case, strMetricCode and strMetricHeader are
                ' never assigned. If neither radio button is checked, the header is also left
                ' unset.
                Select Case cboAnalysisAttribute.SelectedItem.ToString
                    ' Every density attribute uses a per-area count header. For example, "Snag
                    ' Density" with radEnglish checked gives code "Snag" and header "Trees per
                    ' Acre".
                    Case "Individuals Density"
                        strMetricCode = "Mature"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Sapling Density"
                        strMetricCode = "Sapling"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Seedling Density"
                        strMetricCode = "Seedling"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Live Seedling Density"
                        strMetricCode = "LiveSeedling"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Dead Seedling Density"
                        strMetricCode = "DeadSeedling"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Live Sapling Density"
                        strMetricCode = "LiveSapling"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Dead Sapling Density"
                        strMetricCode = "DeadSapling"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Snag Density"
                        strMetricCode = "Snag"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Total Tree Density"
                        strMetricCode = "Total"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    ' Basal area keeps a per-area header, but in square units rather than trees.
                    Case "Individuals Basal Area"
                        strMetricCode = "BA"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Square Feet per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Square Meters per Hectare"
                        End If
                    ' QMD and the height attributes that follow use a plain length unit, since
                    ' they are not per-area values.
                    Case "Individuals QMD"
                        strMetricCode = "QMD"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Inches"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Centimeters"
                        End If
                    Case "Individuals Height"
                        strMetricCode = "Height"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Feet"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Meters"
                        End If
                    Case "Individuals Live Crown Base Height"
                        strMetricCode = "LiCrBHt"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Feet"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Meters"
                        End If
                    Case "Individuals Crown Fuel Base Height"
                        strMetricCode = "CrFuBHt"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Feet"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Meters"
                        End If
                    ' Crown scorch gets the header "Percent" under both unit systems, yet
                    ' blnIsPercentage stays False like every other case, so its nulls also become
                    ' -999.
                    Case "Individuals Crown Scorch Percent"
                        strMetricCode = "CrScPct"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Percent"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Percent"
                        End If
                    Case "Individuals Scorch Height"
                        strMetricCode = "ScorchHt"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Feet"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Meters"
                        End If
                    Case "Individuals Char Height"
                        strMetricCode = "CharHt"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Feet"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Meters"
                        End If
                End Select

                ' Fills nulls only in the chosen metric column. For example, a macroplot row with
                ' DBNull in "QMD" gets -999, so the column reaching ImportData holds no DBNull
                ' cells.
                For Each r As DataRow In DT.Rows
                    If blnIsPercentage Then
                        If r.IsNull(strMetricCode) Then r.Item(strMetricCode) = 0R
                    Else
                        If r.IsNull(strMetricCode) Then r.Item(strMetricCode) = -999
                    End If
                Next

                ' Passes the grouping columns by name: MonStatusOrd for ordering, MonStatus for
                ' status, and Macroplot for the plot. The empty last argument marks that no
                ' species was chosen.
                ImportData(DT, stratification, "MonStatusOrd", "MonStatus", "Macroplot", strMetricCode, projUnit, cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, strMetricHeader, "")

            Catch ex As Exception
                ' Any exception from the fill, the row loop or ImportData ends up here. It is
                ' handed to LogExceptionInFunction and is not rethrown by this routine.
                LogExceptionInFunction(ex, False)
            End Try

        End Sub
        ''' <summary>
        ''' Builds the seedling and sapling analysis. It follows the same steps as GetTDAnalysisData
        ''' but fills the dataset with FillSeedSapSummaryData and accepts only four live/dead
        ''' attributes.
        ''' </summary>
        Private Sub GetSeedSapAnalysisData()

            Dim strMetricCode As String
            Dim strMetricHeader As String
            Dim blnIsPercentage As Boolean
            Dim DT As New System.Data.DataTable

            Try
                Dim sumData As New PELTALINSummaryDataSet

                ' Only the Fill call differs from the tree data routine. The table read afterwards
                ' is still DataSumTD.
                FillSeedSapSummaryData(sumData, False)

                ' DataSumTD is read from the dataset that FillSeedSapSummaryData just filled.
                DT = sumData.DataSumTD

                ' An empty result returns early, before Rows(0) is read for ProjUnit.
                If DT.Rows.Count = 0 Then
                    Exit Sub
                End If

                Dim projUnit As String = DT.Rows(0).Item("ProjUnit").ToString

                Dim stratification As String

                ' Uses the same stratification mapping as the tree data routine: only "No
                ' Stratification" yields "NoStrata".
                If cboStratification.Text = "No Stratification" Then
                    stratification = "NoStrata"
                Else
                    stratification = "Strata"
                End If

                ' Only the four live/dead seedling and sapling attributes are handled here. Any
                ' other attribute text leaves the metric code and header unassigned.
                Select Case cboAnalysisAttribute.SelectedItem.ToString
                    Case "Live Seedling Density"
                        strMetricCode = "LiveSeedling"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Dead Seedling Density"
                        strMetricCode = "DeadSeedling"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Live Sapling Density"
                        strMetricCode = "LiveSapling"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Dead Sapling Density"
                        strMetricCode = "DeadSapling"
                        blnIsPercentage = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                End Select

                ' As in the tree data routine, every handled case sets blnIsPercentage to False,
                ' so null cells in the metric column become -999.
                For Each r As DataRow In DT.Rows
                    If blnIsPercentage Then
                        If r.IsNull(strMetricCode) Then r.Item(strMetricCode) = 0R
                    Else
                        If r.IsNull(strMetricCode) Then r.Item(strMetricCode) = -999
                    End If
                Next

                ' ProjUnit again comes from the first summary row, and the species argument is
                ' empty because no species filter is applied.
                ImportData(DT, stratification, "MonStatusOrd", "MonStatus", "Macroplot", strMetricCode, projUnit, cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, strMetricHeader, "")

            Catch ex As Exception
                ' Failures are logged through the same handler as the other routines, and nothing
                ' is imported.
                LogExceptionInFunction(ex, False)
            End Try

        End Sub
        ''' <summary>
        ''' Builds a single-species analysis from DataSumTDSpp. It filters to the species in
        ''' cboAnalysisSpecies, keeps placeholder "Not Sampled" rows for count metrics, and adds
        ''' zero rows so every plot and status in the input is present.
        ''' </summary>
        Private Sub GetTDSppAnalysisData()

            Dim strMetricCode As String
            Dim strMetricHeader As String
            Dim blnIsPercentage As Boolean
            ' Starts as the table's ProjUnit but is overwritten by each Case with "Trees",
            ' "Saplings" or "Seedlings". That value picks the placeholder species name in the
            ' filter and is passed to ImportData as the unit.
            Dim strProjectUnit As String
            ' True for the counts and basal area, False for QMD, heights and scorch. It decides
            ' whether the row filter also keeps "Not Sampled" rows.
            Dim blnIsTotalTree As Boolean
            Dim dtDatainput As New System.Data.DataTable
            Dim DT As New System.Data.DataTable
            Dim DT2 As New System.Data.DataTable
            Dim dv1 As New System.Data.DataView
            Dim dv2 As New System.Data.DataView

            Try
                Dim sumData As New PELTALINSummaryDataSet

                ' Fills DataSumTDSpp, which holds rows per species, unlike the DataSumTD table the
                ' other two routines read.
                FillTDSppSummaryData(sumData, False)

                dtDatainput = sumData.DataSumTDSpp

                ' An empty DataSumTDSpp ends the method before Rows(0) is read, and nothing is
                ' imported.
                If dtDatainput.Rows.Count = 0 Then
                    Exit Sub
                End If

                ' This value survives only when no Case matches, because every Case below replaces
                ' it.
                strProjectUnit = dtDatainput.Rows(0).Item("ProjUnit").ToString

                Dim stratification As String

                ' Uses the same stratification mapping as the other two routines.
                If cboStratification.Text = "No Stratification" Then
                    stratification = "NoStrata"
                Else
                    stratification = "Strata"
                End If

                'Initialize some variables
                Select Case cboAnalysisAttribute.SelectedItem.ToString
                    ' Each density case ties the metric to a placeholder group. For example, "Live
                    ' Sapling Density" sets "LiveSapling" and "Saplings", so the filter keeps
                    ' "Saplings Not Sampled" rows.
                    Case "Individuals Density"
                        strMetricCode = "Mature"
                        strProjectUnit = "Trees"
                        blnIsPercentage = False
                        blnIsTotalTree = True
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Sapling Density"
                        strMetricCode = "Sapling"
                        strProjectUnit = "Saplings"
                        blnIsPercentage = False
                        blnIsTotalTree = True
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Seedling Density"
                        strMetricCode = "Seedling"
                        strProjectUnit = "Seedlings"
                        blnIsPercentage = False
                        blnIsTotalTree = True
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Live Seedling Density"
                        strMetricCode = "LiveSeedling"
                        strProjectUnit = "Seedlings"
                        blnIsPercentage = False
                        blnIsTotalTree = True
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Dead Seedling Density"
                        strMetricCode = "DeadSeedling"
                        strProjectUnit = "Seedlings"
                        blnIsPercentage = False
                        blnIsTotalTree = True
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Live Sapling Density"
                        strMetricCode = "LiveSapling"
                        strProjectUnit = "Saplings"
                        blnIsPercentage = False
                        blnIsTotalTree = True
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Dead Sapling Density"
                        strMetricCode = "DeadSapling"
                        strProjectUnit = "Saplings"
                        blnIsPercentage = False
                        blnIsTotalTree = True
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Snag Density"
                        strMetricCode = "Snag"
                        strProjectUnit = "Trees"
                        blnIsPercentage = False
                        blnIsTotalTree = True
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    Case "Total Tree Density"
                        strMetricCode = "Total"
                        strProjectUnit = "Trees"
                        blnIsPercentage = False
                        blnIsTotalTree = True
                        If radEnglish.Checked Then
                            strMetricHeader = "Trees per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Trees per Hectare"
                        End If
                    ' Basal area counts as a total-tree metric, so it gets the "Trees Not Sampled"
                    ' filter even though its header is an area.
                    Case "Individuals Basal Area"
                        strMetricCode = "BA"
                        strProjectUnit = "Trees"
                        blnIsPercentage = False
                        blnIsTotalTree = True
                        If radEnglish.Checked Then
                            strMetricHeader = "Square Feet per Acre"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Square Meters per Hectare"
                        End If
                    ' QMD and the cases after it set blnIsTotalTree to False, so the filter keeps
                    ' every row of the species, including those with a null metric, and keeps no
                    ' placeholder rows.
                    Case "Individuals QMD"
                        strMetricCode = "QMD"
                        strProjectUnit = "Trees"
                        blnIsPercentage = False
                        blnIsTotalTree = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Inches"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Centimeters"
                        End If
                    Case "Individuals Height"
                        strMetricCode = "Height"
                        strProjectUnit = "Trees"
                        blnIsPercentage = False
                        blnIsTotalTree = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Feet"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Meters"
                        End If
                    Case "Individuals Live Crown Base Height"
                        strMetricCode = "LiCrBHt"
                        strProjectUnit = "Trees"
                        blnIsPercentage = False
                        blnIsTotalTree = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Feet"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Meters"
                        End If
                    Case "Individuals Crown Fuel Base Height"
                        strMetricCode = "CrFuBHt"
                        strProjectUnit = "Trees"
                        blnIsPercentage = False
                        blnIsTotalTree = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Feet"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Meters"
                        End If
                    Case "Individuals Crown Scorch Percent"
                        strMetricCode = "CrScPct"
                        strProjectUnit = "Trees"
                        blnIsPercentage = False
                        blnIsTotalTree = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Percent"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Percent"
                        End If
                    Case "Individuals Scorch Height"
                        strMetricCode = "ScorchHt"
                        strProjectUnit = "Trees"
                        blnIsPercentage = False
                        blnIsTotalTree = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Feet"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Meters"
                        End If
                    Case "Individuals Char Height"
                        strMetricCode = "CharHt"
                        strProjectUnit = "Trees"
                        blnIsPercentage = False
                        blnIsTotalTree = False
                        If radEnglish.Checked Then
                            strMetricHeader = "Feet"
                        ElseIf radMetric.Checked Then
                            strMetricHeader = "Meters"
                        End If
                End Select

                ' dv1 filters dtDatainput without changing it. The unfiltered rows are still
                ' needed for the padding loop further down.
                dv1.Table = dtDatainput
                ' For count metrics the filter keeps the chosen species where the metric has a
                ' value, plus the placeholder rows where it is null. For example, with "Snag
                ' Density" and species X, the kept rows are X rows with a Snag value and "Trees
                ' Not Sampled" rows with a null Snag.
                If blnIsTotalTree Then
                    If strProjectUnit = "Trees" Then
                        ' Single quotes in the species name are doubled so the name stays one
                        ' string literal in the filter expression. For example, a'b becomes a''b.
                        dv1.RowFilter = "(Species = '" & cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") & "' AND " & strMetricCode & " Is Not Null) OR (Species = 'Trees Not Sampled' AND " & strMetricCode & " Is Null)"
                    ElseIf strProjectUnit = "Saplings" Then
                        dv1.RowFilter = "(Species = '" & cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") & "' AND " & strMetricCode & " Is Not Null) OR (Species = 'Saplings Not Sampled' AND " & strMetricCode & " Is Null)"
                    Else
                        dv1.RowFilter = "(Species = '" & cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") & "' AND " & strMetricCode & " Is  Not Null) OR (Species = 'Seedlings Not Sampled' AND " & strMetricCode & " Is Null)"
                    End If

                Else
                    ' The non-count filter matches on species only.
                    dv1.RowFilter = "Species = '" & cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") & "'"
                End If

                ' ToTable copies the matching rows into a new table with the same columns. Later
                ' edits to DT therefore leave dtDatainput unchanged.
                DT = dv1.ToTable

                ' If neither the species nor any placeholder matched, the routine returns. No
                ' padding is done and nothing is imported, even if other species have rows.
                If DT.Rows.Count = 0 Then
                    Exit Sub
                End If

                ' Adds a row for every Macroplot and MonStatus pair in the full input that is
                ' absent from DT. The check runs against DT as it grows, so a pair held by several
                ' other-species rows gets only one added row. Example: plot B in status S has only
                ' species Y and Z. The Y row adds an X row for B/S, and the Z row then finds that
                ' added row.
                For Each r1 As DataRow In dtDatainput.Rows
                    Dim notFound As Boolean = True
                    For Each r As DataRow In DT.Rows
                        ' A match needs both Macroplot and MonStatus to be equal. The same plot in
                        ' another status counts as absent.
                        If CStr(r1.Item("Macroplot")) = CStr(r.Item("Macroplot")) And CStr(r1.Item("MonStatus")) = CStr(r.Item("MonStatus")) Then
                            notFound = False
                            Exit For
                        End If
                    Next

                    ' Make up a row for the records that have not been selected into the DT
                    If notFound Then
                        ' The added row copies the stratum, unit, plot and status keys that are
                        ' not null. This places it in the same strata and status group as the
                        ' input row it came from.
                        Dim row As DataRow = DT.NewRow
                        With row
                            If Not r1.IsNull("Strata") Then .Item("Strata") = CStr(r1.Item("Strata"))
                            If Not r1.IsNull("RegUnit") Then .Item("RegUnit") = CStr(r1.Item("RegUnit"))
                            If Not r1.IsNull("Macroplot_GUID") Then .Item("Macroplot_GUID") = CType(r1.Item("Macroplot_GUID"), Guid)
                            If Not r1.IsNull("Macroplot") Then .Item("Macroplot") = CStr(r1.Item("Macroplot"))
                            If Not r1.IsNull("MonStatusOrd") Then .Item("MonStatusOrd") = CStr(r1.Item("MonStatusOrd"))
                            If Not r1.IsNull("MonStatus") Then .Item("MonStatus") = CStr(r1.Item("MonStatus"))

                            ' The added row is labelled with the selected species, so it reads as
                            ' a zero observation of that species.
                            .Item("Species") = cboAnalysisSpecies.SelectedItem.ToString
                            ' Only these ten count columns get 0. Other metric columns such as
                            ' QMD or Height stay null on the made-up row, and the
                            ' loop further down turns them into -999, not 0.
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

                        End With
                        ' Adding to DT inside the outer loop is what lets later input rows for the
                        ' same pair find this row.
                        DT.Rows.Add(row)
                    End If
                Next

                ' Renames placeholder rows, such as "Trees Not Sampled", to the selected species.
                ' After this loop, every row in DT carries that one species name.
                For Each row As DataRow In DT.Rows
                    If CStr(row.Item("Species")) <> cboAnalysisSpecies.SelectedItem.ToString Then
                        row.Item("Species") = cboAnalysisSpecies.SelectedItem.ToString
                    End If
                Next

                ' Turns any remaining nulls in the metric column into -999. These come from
                ' QMD-type rows kept by the species-only filter, from placeholder rows kept
                ' because the metric was null, and from added rows whose metric is not one of the
                ' ten zeroed columns.
                For Each r As DataRow In DT.Rows
                    If blnIsPercentage Then
                        If r.IsNull(strMetricCode) Then r.Item(strMetricCode) = 0R
                    Else
                        If r.IsNull(strMetricCode) Then r.Item(strMetricCode) = -999
                    End If
                Next

                ' Unlike the other routines, this call passes strProjectUnit (Trees, Saplings or
                ' Seedlings) rather than the table's ProjUnit, and it passes the selected species
                ' as the last argument.
                ImportData(DT, stratification, "MonStatusOrd", "MonStatus", "Macroplot", strMetricCode, strProjectUnit, cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, strMetricHeader, cboAnalysisSpecies.SelectedItem.ToString)

            Catch ex As Exception
                ' Errors in the filter, the padding or the import are logged here, and DT is not
                ' imported.
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#Region " Windows Form Designer generated code "

#End Region

    End Class

End Namespace
