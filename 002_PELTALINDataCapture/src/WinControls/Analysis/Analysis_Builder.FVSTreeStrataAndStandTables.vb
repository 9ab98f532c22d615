' Builds the FVS tree strata and stand tables of a summary dataset from data already loaded and
' from settings on the analysis builder's controls. The tree routine copies FVS_Tree, sorted by
' stand, plot and tree keys, into FVS_Tree_Strata, but only under the strata or one-stand option.
' The stand routine first runs the data definition, plot summary and fuel-load fill and sum
' methods in a fixed order. It then links DataDefinition to the DataSumFL and DataSum_PD results
' through two temporary relations on Macroplot_GUID and writes one FVS_Stand row per definition
' row. Both routines log any exception rather than raising it.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " FVS Report Tables Methods "
    ''' <summary>
    ''' Under the one-plot-per-stand option, or when neither of the other two options is checked,
    ''' nothing is copied and FVS_Tree_Strata keeps whatever rows it already holds.
    ''' </summary>
    Private Sub FillFVSTreeStrata_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)

        Dim ColumnList As New List(Of String)
        Dim bufStringList As New System.Text.StringBuilder
        Dim dv As New DataView
        Dim dt As New DataTable

        Try
            If radFVSStrata.Checked = True Or radFVSOneStand.Checked = True Then

                ColumnList.Add(WorkingDataset.FVS_Tree.Stand_CNColumn.ColumnName)
                ColumnList.Add(WorkingDataset.FVS_Tree.Stand_IDColumn.ColumnName)

                ColumnList.Add(WorkingDataset.FVS_Tree.StandPlot_CNColumn.ColumnName)
                ColumnList.Add(WorkingDataset.FVS_Tree.StandPlot_IDColumn.ColumnName)

                ColumnList.Add(WorkingDataset.FVS_Tree.Plot_IDColumn.ColumnName)
                ColumnList.Add(WorkingDataset.FVS_Tree.Tree_IDColumn.ColumnName)

                ' Builds a sort string such as "Stand_CN ASC, Stand_ID ASC, StandPlot_CN ASC,
                ' ...": the separator goes in front of every column except the first.
                For Each _item As String In ColumnList
                    If bufStringList.Length > 0 Then
                        bufStringList.Append(", ")
                    End If
                    bufStringList.Append(_item)
                    bufStringList.Append(" ASC")
                Next

                ' Setting the sort on DefaultView changes the view FVS_Tree itself shares, so
                ' later readers of that view also see this order.
                WorkingDataset.FVS_Tree.DefaultView.Sort = bufStringList.ToString

                dv = WorkingDataset.FVS_Tree.DefaultView
                ' ToTable returns a new table holding the rows in the view's sorted order, which
                ' is the order they are merged in.
                dt = dv.ToTable()

                ' Merge matches rows on the target's primary key if it has one and appends the
                ' rest, so an earlier call's rows are not cleared first.
                WorkingDataset.FVS_Tree_Strata.Merge(dt)

            End If
        Catch ex As Exception
            ' The exception is logged and the method returns, leaving FVS_Tree_Strata as far as it
            ' was filled.
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Order matters: the definition, plot summary and fuel tables must be filled and summed before
    ''' the relations below can link them, and the sum tables are cleared only after every stand row
    ''' has been built.
    ''' </summary>
    Private Sub FillFVSStand_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)
        ' Grouping columns handed to every sum method, from strata down to monitoring status.
        Dim ColumnList As New List(Of String)

        Try
            ColumnList.Add(WorkingDataset.FLFine_Data.StrataColumn.ColumnName)
            ColumnList.Add(WorkingDataset.FLFine_Data.RegUnitColumn.ColumnName)
            ColumnList.Add(WorkingDataset.FLFine_Data.ProjUnitColumn.ColumnName)
            ColumnList.Add(WorkingDataset.FLFine_Data.Macroplot_GUIDColumn.ColumnName)
            ColumnList.Add(WorkingDataset.FLFine_Data.MacroplotColumn.ColumnName)
            ColumnList.Add(WorkingDataset.FLFine_Data.MonStatusOrdColumn.ColumnName)
            ColumnList.Add(WorkingDataset.FLFine_Data.MonStatusColumn.ColumnName)

            ' Shared by the three fuel-load table fills; it is read once, after all three have
            ' run.
            Dim MissingConstantsFlag As Boolean = False

            FillDataDefinitionFVS(WorkingDataset)
            FillPDSummaryData(WorkingDataset)

            FillFLFine_DataTable(WorkingDataset, MissingConstantsFlag)
            FillFLCoarse_DataTable(WorkingDataset, MissingConstantsFlag)
            FillFLDuffLitt_DataTable(WorkingDataset, MissingConstantsFlag)

            ' When the flag is set, nothing is summed, no stand rows are written and the relations
            ' are never added.
            If MissingConstantsFlag = True Then
                MsgBox("Missing fuel constants.     " + vbCrLf + _
                       "No data will display on report.     ", MsgBoxStyle.Exclamation, "Summary Report Error")
                Exit Sub
            End If

            FillFLFine_DataSum(WorkingDataset, ColumnList)
            FillFLCoarse_DataSum(WorkingDataset, ColumnList)
            FillFLDuffLitt_DataSum(WorkingDataset, ColumnList)

            FillPhotoLoad_DataTable(WorkingDataset)
            FillPhotoLoad_DataSum(WorkingDataset, ColumnList)
            FillPhotoLoad_FLDataSum(WorkingDataset, ColumnList)

            ' This call also receives the flag, but the flag is not checked again after it.
            FillFA_Logs_DataTable(WorkingDataset, MissingConstantsFlag)
            FillFA_Logs_DataSum(WorkingDataset, ColumnList)
            FillFA_Logs_FLDataSum(WorkingDataset, ColumnList)

            FillBiomassFuels_FLDataSum(WorkingDataset)

            FillFL_DataSum_FVS(WorkingDataset, ColumnList)

            ' Removing any relation left by an earlier run keeps the Add calls below from failing
            ' on a name already in use.
            If WorkingDataset.Relations.Contains("DataDef_FVS_Relation") Then WorkingDataset.Relations.Remove("DataDef_FVS_Relation")
            If WorkingDataset.Relations.Contains("DataDef_PD_Relation") Then WorkingDataset.Relations.Remove("DataDef_PD_Relation")
            ' Adding a relation with these overloads also adds constraints, so Macroplot_GUID must
            ' be unique in DataDefinition and each child value must have a parent row.
            WorkingDataset.Relations.Add("DataDef_FVS_Relation", WorkingDataset.Tables("DataDefinition").Columns("Macroplot_GUID"), WorkingDataset.Tables("DataSumFL").Columns("Macroplot_GUID"))
            WorkingDataset.Relations.Add("DataDef_PD_Relation", WorkingDataset.Tables("DataDefinition").Columns("Macroplot_GUID"), WorkingDataset.Tables("DataSum_PD").Columns("Macroplot_GUID"))

            ' Each definition row becomes one stand row; only the first related row in DataSumFL
            ' and in DataSum_PD is read for it.
            For Each Definition_DataRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                Dim FVS_StandRow As PELTALINSummaryDataSet.FVS_StandRow = WorkingDataset.FVS_Stand.NewFVS_StandRow
                With FVS_StandRow
                    ' Under the one-stand option every row gets the same "OneStand" key. Under the
                    ' other two options spaces become underscores, so a macroplot named "North
                    ' Ridge 4" gives "North_Ridge_4".
                    If radFVSOneStand.Checked = True Then
                        FVS_StandRow.Stand_CN = "OneStand"
                        FVS_StandRow.Stand_ID = "OneStand"
                    ElseIf radFVSOnePlotperStand.Checked = True Then
                        ' Names of 41 to 50 characters pass through whole; only names over 50
                        ' characters are cut to their first 39.
                        If Definition_DataRow.Macroplot.Length > 50 Then
                            FVS_StandRow.Stand_CN = Definition_DataRow.Macroplot.Substring(0, 39).Replace(" ", "_")
                            FVS_StandRow.Stand_ID = Definition_DataRow.Macroplot.Substring(0, 39).Replace(" ", "_")
                        Else
                            FVS_StandRow.Stand_CN = Definition_DataRow.Macroplot.Replace(" ", "_")
                            FVS_StandRow.Stand_ID = Definition_DataRow.Macroplot.Replace(" ", "_")
                        End If
                    ElseIf radFVSStrata.Checked = True Then
                        If Definition_DataRow.Strata.Length > 50 Then
                            FVS_StandRow.Stand_CN = Definition_DataRow.Strata.Substring(0, 39).Replace(" ", "_")
                            FVS_StandRow.Stand_ID = Definition_DataRow.Strata.Substring(0, 39).Replace(" ", "_")
                        Else
                            FVS_StandRow.Stand_CN = Definition_DataRow.Strata.Replace(" ", "_")
                            FVS_StandRow.Stand_ID = Definition_DataRow.Strata.Replace(" ", "_")
                        End If
                    End If
                    ' Takes the first two characters of the selected variant; with nothing
                    ' selected, SelectedItem is Nothing and the exception ends the loop in the
                    ' Catch.
                    FVS_StandRow._Variant = Strings.Left(cboVariant.SelectedItem.ToString, 2)
                    FVS_StandRow.Groups = "All_Stands"
                    FVS_StandRow.Inv_Year = Definition_DataRow.SampleEventYear
                    ' The prefix length is the dash position minus one, so the text is expected to
                    ' have a single character before the dash. For "0105 - X" the dash is at 5,
                    ' the prefix "0105" is 4 long, and Region is 1 and Forest 5.
                    If cboForest.Text.Substring(0, cboForest.Text.IndexOf("-") - 1).Length = 3 Then
                        FVS_StandRow._Region = CInt(cboForest.Text.Substring(0, 1))
                        FVS_StandRow.Forest = CInt(cboForest.Text.Substring(1, 2))
                    ElseIf cboForest.Text.Substring(0, cboForest.Text.IndexOf("-") - 1).Length = 4 Then
                        FVS_StandRow._Region = CInt(cboForest.Text.Substring(0, 2))
                        FVS_StandRow.Forest = CInt(cboForest.Text.Substring(2, 2))
                    ElseIf cboForest.Text.Substring(0, cboForest.Text.IndexOf("-") - 1).Length = 5 Then
                        FVS_StandRow._Region = CInt(cboForest.Text.Substring(0, 1))
                        FVS_StandRow.Forest = CInt(cboForest.Text.Substring(1, 2))
                        FVS_StandRow.District = CInt(cboForest.Text.Substring(3, 2))
                    End If
                    ' Compartment is only read while its text box is enabled; text CInt cannot
                    ' convert throws and stops the loop with the rows added so far.
                    If txtCompartment.Enabled = True Then
                        FVS_StandRow.Compartment = CInt(txtCompartment.Text)
                    End If
                    ' Everything before the dash is kept, including any space before it, so "ABC -
                    ' text" yields "ABC ".
                    FVS_StandRow.PV_Code = cboHabitatType.Text.Substring(0, cboHabitatType.Text.IndexOf("-"))
                    FVS_StandRow.PV_Ref_Code = cboHabitatType.Text.Substring(0, cboHabitatType.Text.IndexOf("-"))
                    ' Null aspect, slope and elevation leave the stand field unset. Aspect and
                    ' slope round to whole numbers and elevation to one decimal, using
                    ' Math.Round's default round-half-to-even.
                    If Definition_DataRow.IsAspectNull = False Then
                        FVS_StandRow.Aspect = Math.Round(Definition_DataRow.Aspect, 0)
                    End If
                    If Definition_DataRow.IsSlopeHillNull = False Then
                        FVS_StandRow.Slope = Math.Round(Definition_DataRow.SlopeHill, 0)
                    End If
                    If Definition_DataRow.IsElevationNull = False Then
                        FVS_StandRow.ElevFt = Math.Round(Definition_DataRow.Elevation, 1)
                    End If
                    ' These four values are the same for every stand row.
                    FVS_StandRow.Basal_Area_Factor = 0.0
                    FVS_StandRow.Inv_Plot_Size = 1
                    FVS_StandRow.Brk_DBH = 999
                    FVS_StandRow.Num_Plots = 1
                    ' With no matching DataSumFL row, every fuel field stays unset; each column is
                    ' also null-checked on its own and rounded to two decimals.
                    If Definition_DataRow.GetChildRows("DataDef_FVS_Relation").Length > 0 Then
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("OneHr")) = False Then
                            FVS_StandRow.Fuel_0_25_H = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("OneHr")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("TenHr")) = False Then
                            FVS_StandRow.Fuel_25_1_H = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("TenHr")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("HunHr")) = False Then
                            FVS_StandRow.Fuel_1_3_H = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("HunHr")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_3_6_Snd")) = False Then
                            FVS_StandRow.Fuel_3_6_H = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_3_6_Snd")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_6_12_Snd")) = False Then
                            FVS_StandRow.Fuel_6_12_H = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_6_12_Snd")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_12_20_Snd")) = False Then
                            FVS_StandRow.Fuel_12_20_H = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_12_20_Snd")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_20_35_Snd")) = False Then
                            FVS_StandRow.Fuel_20_35_H = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_20_35_Snd")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_35_50_Snd")) = False Then
                            FVS_StandRow.Fuel_35_50_H = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_35_50_Snd")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_GT_50_Snd")) = False Then
                            FVS_StandRow.Fuel_gt_50_H = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_GT_50_Snd")), 2)
                        End If
                        ' The "_Snd" columns above fill the "_H" fields and the "_Rot" columns
                        ' here fill the "_S" fields of the same size classes.
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_3_6_Rot")) = False Then
                            FVS_StandRow.Fuel_3_6_S = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_3_6_Rot")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_6_12_Rot")) = False Then
                            FVS_StandRow.Fuel_6_12_S = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_6_12_Rot")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_12_20_Rot")) = False Then
                            FVS_StandRow.Fuel_12_20_S = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_12_20_Rot")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_20_35_Rot")) = False Then
                            FVS_StandRow.Fuel_20_35_S = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_20_35_Rot")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_35_50_Rot")) = False Then
                            FVS_StandRow.Fuel_35_50_S = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_35_50_Rot")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_GT_50_Rot")) = False Then
                            FVS_StandRow.Fuel_gt_50_S = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Th_GT_50_Rot")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Litter")) = False Then
                            FVS_StandRow.Fuel_Litter = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Litter")), 2)
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Duff")) = False Then
                            FVS_StandRow.Fuel_Duff = Math.Round(CDbl(Definition_DataRow.GetChildRows("DataDef_FVS_Relation")(0)("Duff")), 2)
                        End If
                    End If
                    ' Fuel model and site index are converted with CInt, which rounds any fraction
                    ' to the nearest whole number.
                    If Definition_DataRow.GetChildRows("DataDef_PD_Relation").Length > 0 Then
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_PD_Relation")(0)("FBFM")) = False Then
                            FVS_StandRow.Fuel_Model = CInt(Definition_DataRow.GetChildRows("DataDef_PD_Relation")(0)("FBFM"))
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_PD_Relation")(0)("SiteIndex")) = False Then
                            FVS_StandRow.Site_Index = CInt(Definition_DataRow.GetChildRows("DataDef_PD_Relation")(0)("SiteIndex"))
                        End If
                        If IsDBNull(Definition_DataRow.GetChildRows("DataDef_PD_Relation")(0)("SiteIndSpp")) = False Then
                            FVS_StandRow.Site_Species = CStr(Definition_DataRow.GetChildRows("DataDef_PD_Relation")(0)("SiteIndSpp"))
                        End If
                    End If
                    ' Non-numeric diameter growth text leaves DG_Measure unset; numeric text is
                    ' rounded by CInt, so "4.5" gives 4.
                    If IsNumeric(txtDiamGrowth.Text) Then
                        FVS_StandRow.DG_Measure = CInt(txtDiamGrowth.Text)
                    End If
                End With
                WorkingDataset.FVS_Stand.AddFVS_StandRow(FVS_StandRow)
            Next

            ' Emptying the sum tables before the relations are dropped leaves the next run to
            ' refill them from scratch; an exception earlier in the method skips this step and
            ' leaves their rows in place.
            WorkingDataset.DataSumFL.Clear()
            WorkingDataset.DataSum_PD.Clear()

            ' The relations are removed here. A run that stops before this leaves them, and the next
            ' run removes them before its Add calls above.
            WorkingDataset.Relations.Remove("DataDef_FVS_Relation")
            WorkingDataset.Relations.Remove("DataDef_PD_Relation")

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

End Class
End Namespace
