' Builds one FVS_Plot row for each DataDefinition row in the shared PELTALINSummaryDataSet,
' combining per-macroplot summaries with values typed or picked on the form. DataDefinition,
' DataSum_PD and DataSumFL are filled first by sibling fill methods. Temporary named relations
' then link the two summary tables to DataDefinition on Macroplot_GUID, so each definition row can
' reach its fuel and plot-data summaries. Stand identifiers come from whichever FVS grouping radio
' button is checked, and region, forest, district, compartment, habitat code, variant and diameter
' growth are parsed from form controls. Afterwards the summary tables are cleared and both
' relations are removed, so the next call can add relations with the same names.
Imports System.Data.OleDb
Imports PELTALIN.DataCapture.WinControls.Analysis
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSetTableAdapters
Imports PELTALIN.ClassLibrary.Calcs
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " FVS Data Processing Code"

    ''' <summary>
    ''' Fills the data from data def and plot data tables
    ''' </summary>
    Private Sub FillFVSPlot_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)
        ' Most form text below is converted without a prior check, so a parsing failure throws and
        ' is handled by the Catch rather than stopping with a message.
        Try

            ' Build column list for group by
            Dim lstColumnNames As New List(Of String)
            ' This list of grouping columns is passed only to FillFL_DataSum_FVS; the other two
            ' fill calls do not receive it.
            lstColumnNames.Add(WorkingDataset.FLFine_Data.StrataColumn.ColumnName)
            lstColumnNames.Add(WorkingDataset.FLFine_Data.RegUnitColumn.ColumnName)
            lstColumnNames.Add(WorkingDataset.FLFine_Data.ProjUnitColumn.ColumnName)
            lstColumnNames.Add(WorkingDataset.FLFine_Data.Macroplot_GUIDColumn.ColumnName)
            lstColumnNames.Add(WorkingDataset.FLFine_Data.MacroplotColumn.ColumnName)
            lstColumnNames.Add(WorkingDataset.FLFine_Data.MonStatusOrdColumn.ColumnName)
            lstColumnNames.Add(WorkingDataset.FLFine_Data.MonStatusColumn.ColumnName)

            Dim MissingConstant As Boolean = False

            ' Fill the DataDefinition table with data for this level
            FillDataDefinitionFVS(WorkingDataset)

            ' Fill the data PD data summary table with data for this level
            FillPDSummaryData(WorkingDataset)


            If MissingConstant = True Then
                MsgBox("Missing fuel constants.     " & ControlChars.CrLf & _
                       "No data will display on report.     ", MsgBoxStyle.Exclamation, "Summary Report Error")
                Return
            End If

            ' Fill the data fuel data summary table with data for this level
            FillFL_DataSum_FVS(WorkingDataset, lstColumnNames)

            ' Add data relation between data definition table and data summary fuel load table
            WorkingDataset.Relations.Add("DataDef_FVS_Relation", WorkingDataset.Tables("DataDefinition").Columns("Macroplot_GUID"), _
                WorkingDataset.Tables("DataSumFL").Columns("Macroplot_GUID"))

            ' Add data relation between data definition table and data summary PD table
            WorkingDataset.Relations.Add("DataDef_PD_Relation", WorkingDataset.Tables("DataDefinition").Columns("Macroplot_GUID"), _
                WorkingDataset.Tables("DataSum_PD").Columns("Macroplot_GUID"))

            ' Now build rows in FVS_Plot table
            For Each rowDataDef As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                ' The new row stays detached from FVS_Plot while its fields are set and joins the
                ' table only at AddFVS_PlotRow at the end of the With block, so any field not
                ' assigned keeps its column default.
                Dim rowFVSPlot As PELTALINSummaryDataSet.FVS_PlotRow = WorkingDataset.FVS_Plot.NewFVS_PlotRow
                With rowFVSPlot
                    ' OneStand mode gives every row the same identifiers, putting all plots in one
                    ' stand. Per-plot mode uses the macroplot name and strata mode uses the
                    ' stratum name, with spaces turned into underscores. If none of the three
                    ' buttons is checked, the four identifier fields stay unset.
                    If radFVSOneStand.Checked = True Then
                        .Stand_CN = "OneStand"
                        .Stand_ID = "OneStand"
                        .StandPlot_CN = "OneStand"
                        .StandPlot_ID = "OneStand"
                    ElseIf radFVSOnePlotperStand.Checked = True Then
                        ' A null Macroplot leaves all four identifier fields unset for this row.
                        If Not rowDataDef.IsMacroplotNull Then
                            ' Names longer than 50 characters are cut to their first 39, and names
                            ' of 50 or fewer are kept whole. Example: a 60-character name yields
                            ' 39 characters, while a 45-character name stays at 45.
                            If rowDataDef.Macroplot.Length > 50 Then
                                .Stand_CN = rowDataDef.Macroplot.Substring(0, 39).Replace(" ", "_")
                                .Stand_ID = rowDataDef.Macroplot.Substring(0, 39).Replace(" ", "_")
                                .StandPlot_CN = rowDataDef.Macroplot.Substring(0, 39).Replace(" ", "_")
                                .StandPlot_ID = rowDataDef.Macroplot.Substring(0, 39).Replace(" ", "_")
                            Else
                                .Stand_CN = rowDataDef.Macroplot.Replace(" ", "_")
                                .Stand_ID = rowDataDef.Macroplot.Replace(" ", "_")
                                .StandPlot_CN = rowDataDef.Macroplot.Replace(" ", "_")
                                .StandPlot_ID = rowDataDef.Macroplot.Replace(" ", "_")
                            End If
                        End If
                    ElseIf radFVSStrata.Checked = True Then
                        ' Stratum names follow the same length rule as the macroplot branch: over
                        ' 50 characters keeps the first 39, otherwise the whole name.
                        If rowDataDef.Strata.Length > 50 Then
                            .Stand_CN = rowDataDef.Strata.Substring(0, 39).Replace(" ", "_")
                            .Stand_ID = rowDataDef.Strata.Substring(0, 39).Replace(" ", "_")
                            .StandPlot_CN = rowDataDef.Strata.Substring(0, 39).Replace(" ", "_")
                            .StandPlot_ID = rowDataDef.Strata.Substring(0, 39).Replace(" ", "_")
                        Else
                            .Stand_CN = rowDataDef.Strata.Replace(" ", "_")
                            .Stand_ID = rowDataDef.Strata.Replace(" ", "_")
                            .StandPlot_CN = rowDataDef.Strata.Replace(" ", "_")
                            .StandPlot_ID = rowDataDef.Strata.Replace(" ", "_")
                        End If
                    End If

                    ' Variant is the first two characters of the selected item's text.
                    ._Variant = Strings.Left(cboVariant.SelectedItem.ToString, 2)
                    .Groups = "All_Plots"
                    .Inv_Year = rowDataDef.SampleEventYear
                    ' The code is the text up to one character before the first dash, which
                    ' assumes a single separator such as a space before it. Its length chooses the
                    ' split: "0105 - Name" gives "0105" (length 4), so Region 1 and Forest 5; "105
                    ' - Name" gives Region 1 and Forest 5; "10512 - Name" also sets District 12.
                    ' Text with no dash makes Substring throw, and other lengths leave these
                    ' fields unset.
                    If cboForest.Text.Substring(0, cboForest.Text.IndexOf("-") - 1).Length = 3 Then
                        ._Region = CInt(cboForest.Text.Substring(0, 1))
                        .Forest = CInt(cboForest.Text.Substring(1, 2))

                    ElseIf cboForest.Text.Substring(0, cboForest.Text.IndexOf("-") - 1).Length = 4 Then
                        ._Region = CInt(cboForest.Text.Substring(0, 2))
                        .Forest = CInt(cboForest.Text.Substring(2, 2))

                    ElseIf cboForest.Text.Substring(0, cboForest.Text.IndexOf("-") - 1).Length = 5 Then
                        ._Region = CInt(cboForest.Text.Substring(0, 1))
                        .Forest = CInt(cboForest.Text.Substring(1, 2))
                        .District = CInt(cboForest.Text.Substring(3, 2))
                    End If

                    ' Compartment is read only while its text box is enabled. Blank or non-numeric
                    ' text makes CInt throw, which sends control to the Catch.
                    If txtCompartment.Enabled Then
                        .Compartment = CInt(txtCompartment.Text)
                    End If

                    ' Both codes take everything before the first dash, including any trailing
                    ' space, so "ABC1 - Text" gives "ABC1 ". Habitat text without a dash makes
                    ' Substring throw.
                    .PV_Code = cboHabitatType.Text.Substring(0, cboHabitatType.Text.IndexOf("-"))
                    .PV_Ref_Code = cboHabitatType.Text.Substring(0, cboHabitatType.Text.IndexOf("-"))

                    ' Math.Round rounds half to even by default, so an aspect of 182.5 becomes 182
                    ' and 183.5 becomes 184. A null source value leaves the matching FVS field
                    ' unset.
                    If Not rowDataDef.IsAspectNull Then .Aspect = Math.Round(rowDataDef.Aspect, 0)
                    If Not rowDataDef.IsSlopeHillNull Then .Slope = Math.Round(rowDataDef.SlopeHill, 0)
                    If Not rowDataDef.IsElevationNull Then .ElevFt = Math.Round(rowDataDef.Elevation, 1)
                    ' These four values are the same fixed constants on every row, whatever the
                    ' source data.
                    .Basal_Area_Factor = 0
                    .Inv_Plot_Size = 1
                    .Brk_DBH = 999
                    .Num_Plots = 1
                    ' Only the first DataSumFL row related through Macroplot_GUID is read, so any
                    ' further summary rows sharing that GUID are ignored. With no related row,
                    ' every fuel field stays unset. Each load is rounded to two decimals, and a
                    ' DBNull column is skipped.
                    If rowDataDef.GetChildRows("DataDef_FVS_Relation").Length > 0 Then
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("OneHr")) Then .Fuel_0_25_H = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("OneHr")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("TenHr")) Then .Fuel_25_1_H = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("TenHr")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("HunHr")) Then .Fuel_1_3_H = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("HunHr")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_3_6_Snd")) Then .Fuel_3_6_H = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_3_6_Snd")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_6_12_Snd")) Then .Fuel_6_12_H = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_6_12_Snd")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_12_20_Snd")) Then .Fuel_12_20_H = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_12_20_Snd")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_20_35_Snd")) Then .Fuel_20_35_H = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_20_35_Snd")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_35_50_Snd")) Then .Fuel_35_50_H = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_35_50_Snd")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_GT_50_Snd")) Then .Fuel_gt_50_H = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_GT_50_Snd")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_3_6_Rot")) Then .Fuel_3_6_S = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_3_6_Rot")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_6_12_Rot")) Then .Fuel_6_12_S = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_6_12_Rot")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_12_20_Rot")) Then .Fuel_12_20_S = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_12_20_Rot")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_20_35_Rot")) Then .Fuel_20_35_S = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_20_35_Rot")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_35_50_Rot")) Then .Fuel_35_50_S = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_35_50_Rot")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_GT_50_Rot")) Then .Fuel_gt_50_S = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Th_GT_50_Rot")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Litter")) Then .Fuel_Litter = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Litter")), 2)
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Duff")) Then .Fuel_Duff = Math.Round(CDbl(rowDataDef.GetChildRows("DataDef_FVS_Relation")(0).Item("Duff")), 2)
                    End If

                    ' The same first-child rule applies to DataSum_PD. CInt rounds half to even,
                    ' so an FBFM or SiteIndex of 7.5 becomes 8 and 6.5 becomes 6.
                    If rowDataDef.GetChildRows("DataDef_PD_Relation").Length > 0 Then
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_PD_Relation")(0).Item("FBFM")) Then .Fuel_Model = CInt(rowDataDef.GetChildRows("DataDef_PD_Relation")(0).Item("FBFM"))
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_PD_Relation")(0).Item("SiteIndex")) Then .Site_Index = CInt(rowDataDef.GetChildRows("DataDef_PD_Relation")(0).Item("SiteIndex"))
                        If Not IsDBNull(rowDataDef.GetChildRows("DataDef_PD_Relation")(0).Item("SiteIndSpp")) Then .Site_Species = CStr(rowDataDef.GetChildRows("DataDef_PD_Relation")(0).Item("SiteIndSpp"))
                    End If

                    ' IsNumeric guards this conversion, so blank or text input just leaves
                    ' DG_Measure unset. A numeric value is still rounded by CInt, so "2.5" gives
                    ' 2.
                    If IsNumeric(txtDiamGrowth.Text) Then .DG_Measure = CInt(txtDiamGrowth.Text)
                    WorkingDataset.FVS_Plot.AddFVS_PlotRow(rowFVSPlot)
                End With
            Next

            ' Clear out data summary tables
            WorkingDataset.DataSumFL.Clear()
            ' Clearing both summary tables and then removing the relations by name lets a later
            ' call refill the tables and add the same relation names again.
            ' DataRelationCollection.Add throws when a relation with that name already exists.
            WorkingDataset.DataSum_PD.Clear()

            ' Remove data relation
            WorkingDataset.Relations.Remove("DataDef_FVS_Relation")

            ' Remove data relation
            WorkingDataset.Relations.Remove("DataDef_PD_Relation")

        Catch ex As Exception
            ' Any exception, including one from parsing the form fields, lands here. The clearing
            ' at the end of the Try is then skipped, and rows added before the failure stay in
            ' FVS_Plot. Relations already added are removed here.
            LogExceptionInFunction(ex, False)
            ' Contains is checked first because Remove throws ArgumentException when the named
            ' relation is absent. That is the case when the failure happened before the relations
            ' were added.
            If WorkingDataset.Relations.Contains("DataDef_FVS_Relation") Then WorkingDataset.Relations.Remove("DataDef_FVS_Relation")
            If WorkingDataset.Relations.Contains("DataDef_PD_Relation") Then WorkingDataset.Relations.Remove("DataDef_PD_Relation")
        End Try

    End Sub

#End Region

End Class
End Namespace
