' Rebuilds the analysis attribute and species choices each time the user picks a different report
' in the report combo box. The handler first clears both lists and disables the species list. A
' Select Case on the report's text then adds that report's fixed attribute names. Reports that can
' be narrowed by species or item also enable the species list, fill one table of a freshly created
' summary dataset through a Fill...SummaryData call, and add each distinct key built from that
' table's rows in sorted order. A wait cursor shows during the work and is restored in Finally,
' and any exception is logged rather than rethrown.
Option Strict Off
Option Explicit On

Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Handlers for New controls "

        ''' <summary>
        ''' Runs on every change of the report selection, including changes made from code. The
        ''' attribute list always ends up holding only the entries of the matching Case. Report text
        ''' with no matching Case leaves it empty, because the Select Case has no Case Else. Only
        ''' the Cases that enable the species list fill it, so for every other report it is disabled
        ''' and empty.
        ''' </summary>
        Private Sub cboAnalysisReport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAnalysisReport.SelectedIndexChanged

            Dim speciesList As New List(Of String)
            ' One builder serves every row that forms a species key. Each loop clears it at the
            ' top of the row, so text from the previous row never carries over into the next key.
            Dim sb As New Text.StringBuilder

            ' Stays False for the whole handler. The Fill calls that take includeUNK therefore
            ' receive the same value as the calls passed a literal False.
            Dim includeUNK As Boolean = False

            Try
                ' Set before the data loads. The Finally block restores the default cursor even
                ' when a Fill call or a row read throws.
                Me.Cursor = Cursors.WaitCursor

                ' A new dataset is created on each selection change, so each Fill call here
                ' populates empty tables and no rows from an earlier report's load can reach the
                ' species list.
                Dim peltalinSummaryDataSet As New DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
                Dim dt As DataTable

                ' Both lists are cleared before the Select Case so only the new report's choices
                ' remain. The species list starts disabled, and only the Cases that build a
                ' species list turn it and its label back on.
                cboAnalysisAttribute.Items.Clear()

                cboAnalysisSpecies.Items.Clear()
                cboAnalysisSpecies.Enabled = False
                lblAnalysisSpecies.Enabled = False

                ' Matches the displayed report text exactly, so an entry in cboAnalysisReport
                ' whose text differs from every Case here gets no attributes. If nothing is
                ' selected, SelectedItem is Nothing and ToString throws. The Catch then logs it,
                ' after both lists have already been cleared.
                Select Case cboAnalysisReport.SelectedItem.ToString
                    ' Cases without a species block only fill the attribute list. The species list
                    ' stays cleared and disabled from the steps above.
                    Case "Trees"
                        cboAnalysisAttribute.Items.Add("Individuals Density")
                        cboAnalysisAttribute.Items.Add("Sapling Density")
                        cboAnalysisAttribute.Items.Add("Seedling Density")
                        cboAnalysisAttribute.Items.Add("Snag Density")
                        cboAnalysisAttribute.Items.Add("Total Tree Density")
                        cboAnalysisAttribute.Items.Add("Individuals Basal Area")
                        cboAnalysisAttribute.Items.Add("Individuals QMD")
                        cboAnalysisAttribute.Items.Add("Individuals Height")
                        cboAnalysisAttribute.Items.Add("Individuals Live Crown Base Height")
                    Case "Trees - Fire Effects"
                        ' Offers only crown and scorch attributes. It shares the Individuals Live
                        ' Crown Base Height entry with the Trees report.
                        cboAnalysisAttribute.Items.Add("Individuals Live Crown Base Height")
                        cboAnalysisAttribute.Items.Add("Individuals Crown Fuel Base Height")
                        cboAnalysisAttribute.Items.Add("Individuals Crown Scorch Percent")
                        cboAnalysisAttribute.Items.Add("Individuals Scorch Height")
                        cboAnalysisAttribute.Items.Add("Individuals Char Height")
                    Case "Trees - Variable Radius"
                        cboAnalysisAttribute.Items.Add("Tree Density")
                        cboAnalysisAttribute.Items.Add("Snag Density")
                        cboAnalysisAttribute.Items.Add("Basal Area")
                        cboAnalysisAttribute.Items.Add("QMD")
                        cboAnalysisAttribute.Items.Add("Height")
                        cboAnalysisAttribute.Items.Add("Live Crown Base Height")
                    Case "Trees - Seedlings, Saplings"
                        cboAnalysisAttribute.Items.Add("Live Seedling Density")
                        cboAnalysisAttribute.Items.Add("Dead Seedling Density")
                        cboAnalysisAttribute.Items.Add("Live Sapling Density")
                        cboAnalysisAttribute.Items.Add("Dead Sapling Density")
                    Case "Trees - (by Species)"
                        cboAnalysisAttribute.Items.Add("Individuals Density")
                        cboAnalysisAttribute.Items.Add("Sapling Density")
                        cboAnalysisAttribute.Items.Add("Seedling Density")
                        cboAnalysisAttribute.Items.Add("Total Tree Density")
                        cboAnalysisAttribute.Items.Add("Snag Density")
                        cboAnalysisAttribute.Items.Add("Individuals Basal Area")
                        cboAnalysisAttribute.Items.Add("Individuals QMD")
                        cboAnalysisAttribute.Items.Add("Individuals Height")
                        cboAnalysisAttribute.Items.Add("Individuals Live Crown Base Height")

                        ' The list is enabled before the fill. If FillTDSppSummaryData throws, the
                        ' species list is left enabled but empty, and the Catch logs the error.
                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        FillTDSppSummaryData(peltalinSummaryDataSet, False)

                        ' Species are read from DataSumTDSpp, the table the preceding
                        ' FillTDSppSummaryData call populated in the new dataset.
                        dt = peltalinSummaryDataSet.DataSumTDSpp
                        For Each row As DataRow In dt.Rows
                            If row.IsNull("Species") = False Then
                                ' Rows whose Species is one of the three not-sampled placeholders
                                ' are skipped, so only actual species values are offered.
                                ' Items.Contains compares strings by value, so a species that
                                ' appears on many rows is added once.
                                If CStr(row("Species")) <> "Trees Not Sampled" And CStr(row("Species")) <> "Saplings Not Sampled" And CStr(row("Species")) <> "Seedlings Not Sampled" Then
                                    If Not cboAnalysisSpecies.Items.Contains(row("Species")) Then
                                        cboAnalysisSpecies.Items.Add(row("Species"))
                                    End If
                                End If
                            End If
                        Next
                        ' Setting Sorted re-sorts the items already added and keeps later
                        ' additions in order. Nothing here sets it back to False, so it stays in
                        ' effect for later selections as well.
                        cboAnalysisSpecies.Sorted = True

                    Case "Trees - Variable Radius (by Species)"
                        cboAnalysisAttribute.Items.Add("Tree Density")
                        cboAnalysisAttribute.Items.Add("Snag Density")
                        cboAnalysisAttribute.Items.Add("Basal Area")
                        cboAnalysisAttribute.Items.Add("QMD")
                        cboAnalysisAttribute.Items.Add("Height")
                        cboAnalysisAttribute.Items.Add("Live Crown Base Height")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        FillVRTDSppSummaryData(peltalinSummaryDataSet, False)

                        ' Unlike the DataSumTDSpp loops, this loop does not filter out the
                        ' not-sampled placeholder names. Every non-null Species value in
                        ' DataSum_VRTreeSpp is added once.
                        dt = peltalinSummaryDataSet.DataSum_VRTreeSpp
                        For Each row As DataRow In dt.Rows
                            If row.IsNull("Species") = False Then
                                If Not cboAnalysisSpecies.Items.Contains(row("Species")) Then
                                    cboAnalysisSpecies.Items.Add(row("Species"))
                                End If
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True

                    Case "Trees - Seedlings, Saplings (by Species)"
                        cboAnalysisAttribute.Items.Add("Live Seedling Density")
                        cboAnalysisAttribute.Items.Add("Dead Seedling Density")
                        cboAnalysisAttribute.Items.Add("Live Sapling Density")
                        cboAnalysisAttribute.Items.Add("Dead Sapling Density")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        ' Uses the same table and placeholder filtering as the Trees - (by
                        ' Species) Case but offers only the seedling and sapling attributes.
                        FillTDSppSummaryData(peltalinSummaryDataSet, False)

                        dt = peltalinSummaryDataSet.DataSumTDSpp
                        For Each row As DataRow In dt.Rows
                            If row.IsNull("Species") = False Then
                                If CStr(row("Species")) <> "Trees Not Sampled" And CStr(row("Species")) <> "Saplings Not Sampled" And CStr(row("Species")) <> "Seedlings Not Sampled" Then
                                    If Not cboAnalysisSpecies.Items.Contains(row("Species")) Then
                                        cboAnalysisSpecies.Items.Add(row("Species"))
                                    End If
                                End If
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True

                    Case "Trees - Fire Effects (by Species)"
                        cboAnalysisAttribute.Items.Add("Individuals Live Crown Base Height")
                        cboAnalysisAttribute.Items.Add("Individuals Crown Fuel Base Height")
                        cboAnalysisAttribute.Items.Add("Individuals Crown Scorch Percent")
                        cboAnalysisAttribute.Items.Add("Individuals Scorch Height")
                        cboAnalysisAttribute.Items.Add("Individuals Char Height")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        ' Uses the same species source and filtering as the other DataSumTDSpp
                        ' Cases. includeUNK is False at this point, matching the literal passed in
                        ' those Cases.
                        FillTDSppSummaryData(peltalinSummaryDataSet, includeUNK)

                        dt = peltalinSummaryDataSet.DataSumTDSpp
                        For Each row As DataRow In dt.Rows
                            If row.IsNull("Species") = False Then
                                If CStr(row("Species")) <> "Trees Not Sampled" And CStr(row("Species")) <> "Saplings Not Sampled" And CStr(row("Species")) <> "Seedlings Not Sampled" Then
                                    If Not cboAnalysisSpecies.Items.Contains(row("Species")) Then
                                        cboAnalysisSpecies.Items.Add(row("Species"))
                                    End If
                                End If
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True


                    ' Fixed attribute list only; no summary table is loaded for this report.
                    Case "Surface Fuels"
                        cboAnalysisAttribute.Items.Add("1-hr")
                        cboAnalysisAttribute.Items.Add("10-hr")
                        cboAnalysisAttribute.Items.Add("100-hr")
                        cboAnalysisAttribute.Items.Add("1-100-hr")
                        cboAnalysisAttribute.Items.Add("1000-hr Sound")
                        cboAnalysisAttribute.Items.Add("1000-hr Rotten")
                        cboAnalysisAttribute.Items.Add("1-1000hr")
                        cboAnalysisAttribute.Items.Add("Duff")
                        cboAnalysisAttribute.Items.Add("Litter")
                        cboAnalysisAttribute.Items.Add("Total")
                        cboAnalysisAttribute.Items.Add("Duff depth")
                        cboAnalysisAttribute.Items.Add("Litter depth")
                        cboAnalysisAttribute.Items.Add("Duff + Litter depth")
                    Case "Surface Fuels - Vegetation"
                        cboAnalysisAttribute.Items.Add("Cover")
                        cboAnalysisAttribute.Items.Add("Height")
                        cboAnalysisAttribute.Items.Add("Biomass")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        FillFLVegSummaryData(peltalinSummaryDataSet, False)

                        dt = peltalinSummaryDataSet.DataSumFLV
                        For Each row As DataRow In dt.Rows
                            ' Vegetation entries are keyed on the Item column alone, with no
                            ' status or class suffix. A repeated Item is added once.
                            If row.IsNull("Item") = False Then
                                If Not cboAnalysisSpecies.Items.Contains(row("Item")) Then
                                    cboAnalysisSpecies.Items.Add(row("Item"))
                                End If
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True

                    Case "Surface Fuels - Alaska Duff/Litter"
                        cboAnalysisAttribute.Items.Add("Litter")
                        cboAnalysisAttribute.Items.Add("Live Moss")
                        cboAnalysisAttribute.Items.Add("Dead Moss")
                        cboAnalysisAttribute.Items.Add("Upper Duff")
                        cboAnalysisAttribute.Items.Add("Lower Duff")
                        cboAnalysisAttribute.Items.Add("Lichen")
                        cboAnalysisAttribute.Items.Add("Total")
                        cboAnalysisAttribute.Items.Add("Litter - Depth")
                        cboAnalysisAttribute.Items.Add("Live Moss - Depth")
                        cboAnalysisAttribute.Items.Add("Dead Moss - Depth")
                        cboAnalysisAttribute.Items.Add("Upper Duff - Depth")
                        cboAnalysisAttribute.Items.Add("Lower Duff - Depth")
                        cboAnalysisAttribute.Items.Add("Lichen - Depth")
                        cboAnalysisAttribute.Items.Add("Total - Depth")
                    Case "Surface Fuels - Piles"
                        cboAnalysisAttribute.Items.Add("Pile Area")
                        cboAnalysisAttribute.Items.Add("Pile Load")
                        cboAnalysisAttribute.Items.Add("Pile Mass")

                    Case "Cover - Species Composition"
                        cboAnalysisAttribute.Items.Add("Cover")
                        cboAnalysisAttribute.Items.Add("Height")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        ' Species composition keys are built from several columns of DataSumSC,
                        ' not from a single species field.
                        FillSCSummaryData(peltalinSummaryDataSet, includeUNK)

                        dt = peltalinSummaryDataSet.DataSumSC
                        For Each row As DataRow In dt.Rows
                            ' Clears the builder so this row's key starts empty.
                            sb.Remove(0, sb.Length)

                            ' The key is Item followed by Status, SizeCl and AgeCl, each joined
                            ' with an underscore and added only when that field is neither null
                            ' nor empty. For example, Item "X", Status "L", SizeCl null and AgeCl
                            ' "2" give "X_L_2". If Item is null the key starts with the
                            ' underscore. A row with all four fields null or empty yields an empty
                            ' string, which is added once like any other key.
                            If row.IsNull("Item") = False Then sb.Append(CStr(row("Item")))
                            If row.IsNull("Status") = False Then
                                If CStr(row("Status")) <> "" Then
                                    sb.Append("_" & CStr(row("Status")))
                                End If
                            End If
                            If row.IsNull("SizeCl") = False Then
                                If CStr(row("SizeCl")) <> "" Then
                                    sb.Append("_" & CStr(row("SizeCl")))
                                End If
                            End If
                            If row.IsNull("AgeCl") = False Then
                                If CStr(row("AgeCl")) <> "" Then
                                    sb.Append("_" & CStr(row("AgeCl")))
                                End If
                            End If

                            ' Deduplicates on the full combined key, so the same item with
                            ' different status or class values appears as separate entries.
                            If Not cboAnalysisSpecies.Items.Contains(sb.ToString) Then
                                cboAnalysisSpecies.Items.Add(sb.ToString)
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True

                    Case "Cover/Frequency"
                        cboAnalysisAttribute.Items.Add("Cover")
                        cboAnalysisAttribute.Items.Add("Height")
                        cboAnalysisAttribute.Items.Add("Subplot 1 Frequency")
                        cboAnalysisAttribute.Items.Add("Subplot 2 Frequency")
                        cboAnalysisAttribute.Items.Add("Subplot 3 Frequency")
                        cboAnalysisAttribute.Items.Add("Subplot 4 Frequency")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        FillCFSummaryData(peltalinSummaryDataSet, includeUNK)

                        dt = peltalinSummaryDataSet.DataSumCF
                        For Each row As DataRow In dt.Rows
                            sb.Remove(0, sb.Length)

                            ' Here TypeCov takes the place of the size and age classes. The key is
                            ' Item, then Status, then TypeCov, so "X_D_T" when all three are set,
                            ' or "X_T" when Status is empty.
                            If row.IsNull("Item") = False Then sb.Append(CStr(row("Item")))
                            If row.IsNull("Status") = False Then
                                If CStr(row("Status")) <> "" Then
                                    sb.Append("_" & CStr(row("Status")))
                                End If
                            End If
                            If row.IsNull("TypeCov") = False Then
                                If CStr(row("TypeCov")) <> "" Then
                                    sb.Append("_" & CStr(row("TypeCov")))
                                End If
                            End If

                            If Not cboAnalysisSpecies.Items.Contains(sb.ToString) Then
                                cboAnalysisSpecies.Items.Add(sb.ToString)
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True

                    Case "Cover - Line Intercept"
                        cboAnalysisAttribute.Items.Add("Cover")
                        cboAnalysisAttribute.Items.Add("Height")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        FillLISummaryData(peltalinSummaryDataSet, includeUNK)

                        dt = peltalinSummaryDataSet.DataSumLI
                        For Each row As DataRow In dt.Rows
                            sb.Remove(0, sb.Length)

                            ' Line intercept keys combine five fields in this order: Item, Status,
                            ' SizeCl, AgeCl, TypeCov. Any field that is null or empty is skipped,
                            ' so Item "X" with only TypeCov "T" set gives "X_T".
                            If row.IsNull("Item") = False Then sb.Append(CStr(row("Item")))
                            If row.IsNull("Status") = False Then
                                If CStr(row("Status")) <> "" Then
                                    sb.Append("_" & CStr(row("Status")))
                                End If
                            End If
                            If row.IsNull("SizeCl") = False Then
                                If CStr(row("SizeCl")) <> "" Then
                                    sb.Append("_" & CStr(row("SizeCl")))
                                End If
                            End If
                            If row.IsNull("AgeCl") = False Then
                                If CStr(row("AgeCl")) <> "" Then
                                    sb.Append("_" & CStr(row("AgeCl")))
                                End If
                            End If
                            If row.IsNull("TypeCov") = False Then
                                If CStr(row("TypeCov")) <> "" Then
                                    sb.Append("_" & CStr(row("TypeCov")))
                                End If
                            End If

                            If Not cboAnalysisSpecies.Items.Contains(sb.ToString) Then
                                cboAnalysisSpecies.Items.Add(sb.ToString)
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True

                    Case "Cover - Points by Transect"
                        cboAnalysisAttribute.Items.Add("Cover")
                        cboAnalysisAttribute.Items.Add("Height")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        FillPOTranSummaryData(peltalinSummaryDataSet, includeUNK)

                        dt = peltalinSummaryDataSet.DataSumPOTran
                        For Each row As DataRow In dt.Rows
                            sb.Remove(0, sb.Length)

                            ' Keys are Item plus Status only: "X_L" when both are set, or just "X"
                            ' when Status is null or empty.
                            If row.IsNull("Item") = False Then sb.Append(CStr(row("Item")))
                            If row.IsNull("Status") = False Then
                                If CStr(row("Status")) <> "" Then
                                    sb.Append("_" & CStr(row("Status")))
                                End If
                            End If

                            If Not cboAnalysisSpecies.Items.Contains(sb.ToString) Then
                                cboAnalysisSpecies.Items.Add(sb.ToString)
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True

                    Case "Cover - Points"
                        cboAnalysisAttribute.Items.Add("Total Count")
                        cboAnalysisAttribute.Items.Add("Cover")
                        cboAnalysisAttribute.Items.Add("Height")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        FillPOPointsSummaryData(peltalinSummaryDataSet, includeUNK)

                        dt = peltalinSummaryDataSet.DataSumPOPoints
                        For Each row As DataRow In dt.Rows
                            sb.Remove(0, sb.Length)

                            ' Uses the same Item and Status key as the transect report, read from
                            ' DataSumPOPoints.
                            If row.IsNull("Item") = False Then sb.Append(CStr(row("Item")))
                            If row.IsNull("Status") = False Then
                                If CStr(row("Status")) <> "" Then
                                    sb.Append("_" & CStr(row("Status")))
                                End If
                            End If

                            If Not cboAnalysisSpecies.Items.Contains(sb.ToString) Then
                                cboAnalysisSpecies.Items.Add(sb.ToString)
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True

                    Case "ARS Cover - Points"
                        cboAnalysisAttribute.Items.Add("Cover")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        ' noData is passed to the fill call and tested afterward. Declaring it
                        ' again in a later Case is allowed because each Case block has its own
                        ' scope.
                        Dim noData As Boolean

                        FillARSPointsSummaryData(peltalinSummaryDataSet, noData, includeUNK)

                        ' When noData is True the table is not read, so the species list stays
                        ' empty even though it was enabled above.
                        If noData = False Then
                            dt = peltalinSummaryDataSet.DataSum_ARSPoints
                            For Each row As DataRow In dt.Rows
                                sb.Remove(0, sb.Length)
                                ' Keyed on Item alone. A null Item gives an empty key, which is
                                ' still added once.
                                If row.IsNull("Item") = False Then sb.Append(CStr(row("Item")))

                                If Not cboAnalysisSpecies.Items.Contains(sb.ToString) Then
                                    cboAnalysisSpecies.Items.Add(sb.ToString)
                                End If
                            Next

                            cboAnalysisSpecies.Sorted = True
                        End If

                    Case "Cover - Points by Layer"
                        cboAnalysisAttribute.Items.Add("Cover")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        Dim noData As Boolean

                        ' Uses the same noData guard as the ARS points report, but reads
                        ' DataSum_CoverPointsLayer.
                        FillCoverPointsLayerSummaryData(peltalinSummaryDataSet, noData, includeUNK)

                        If noData = False Then
                            dt = peltalinSummaryDataSet.DataSum_CoverPointsLayer
                            For Each row As DataRow In dt.Rows
                                sb.Remove(0, sb.Length)

                                If row.IsNull("Item") = False Then sb.Append(CStr(row("Item")))

                                If Not cboAnalysisSpecies.Items.Contains(sb.ToString) Then
                                    cboAnalysisSpecies.Items.Add(sb.ToString)
                                End If
                            Next
                            cboAnalysisSpecies.Sorted = True
                        End If

                    Case "Density - Belts"

                        cboAnalysisAttribute.Items.Add("Count")
                        cboAnalysisAttribute.Items.Add("Density")
                        cboAnalysisAttribute.Items.Add("Height")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        FillDEBeltSummaryData(peltalinSummaryDataSet, includeUNK)

                        dt = peltalinSummaryDataSet.DataSumDEBelt
                        For Each row As DataRow In dt.Rows
                            sb.Remove(0, sb.Length)

                            ' Belt density keys follow the species composition pattern of Item,
                            ' Status, SizeCl and AgeCl joined by underscores, read from
                            ' DataSumDEBelt.
                            If row.IsNull("Item") = False Then sb.Append(CStr(row("Item")))
                            If row.IsNull("Status") = False Then
                                If CStr(row("Status")) <> "" Then
                                    sb.Append("_" & CStr(row("Status")))
                                End If
                            End If
                            If row.IsNull("SizeCl") = False Then
                                If CStr(row("SizeCl")) <> "" Then
                                    sb.Append("_" & CStr(row("SizeCl")))
                                End If
                            End If
                            If row.IsNull("AgeCl") = False Then
                                If CStr(row("AgeCl")) <> "" Then
                                    sb.Append("_" & CStr(row("AgeCl")))
                                End If
                            End If

                            If Not cboAnalysisSpecies.Items.Contains(sb.ToString) Then
                                cboAnalysisSpecies.Items.Add(sb.ToString)
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True

                    Case "Density - Quadrats"

                        cboAnalysisAttribute.Items.Add("Count")
                        cboAnalysisAttribute.Items.Add("Density")
                        cboAnalysisAttribute.Items.Add("Height")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        FillDEQuadSummaryData(peltalinSummaryDataSet, includeUNK)

                        dt = peltalinSummaryDataSet.DataSumDEQuad
                        For Each row As DataRow In dt.Rows
                            sb.Remove(0, sb.Length)

                            ' Builds keys the same way as the belt report, but reads
                            ' DataSumDEQuad.
                            If row.IsNull("Item") = False Then sb.Append(CStr(row("Item")))
                            If row.IsNull("Status") = False Then
                                If CStr(row("Status")) <> "" Then
                                    sb.Append("_" & CStr(row("Status")))
                                End If
                            End If
                            If row.IsNull("SizeCl") = False Then
                                If CStr(row("SizeCl")) <> "" Then
                                    sb.Append("_" & CStr(row("SizeCl")))
                                End If
                            End If
                            If row.IsNull("AgeCl") = False Then
                                If CStr(row("AgeCl")) <> "" Then
                                    sb.Append("_" & CStr(row("AgeCl")))
                                End If
                            End If

                            If Not cboAnalysisSpecies.Items.Contains(sb.ToString) Then
                                cboAnalysisSpecies.Items.Add(sb.ToString)
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True

                    Case "Biomass - Plants"
                        cboAnalysisAttribute.Items.Add("Biomass")

                        cboAnalysisSpecies.Enabled = True
                        lblAnalysisSpecies.Enabled = True
                        FillBiomassSummaryData(peltalinSummaryDataSet, includeUNK)

                        dt = peltalinSummaryDataSet.DataSumBiomass
                        For Each row As DataRow In dt.Rows
                            sb.Remove(0, sb.Length)

                            ' Biomass keys are Item and Status only, read from DataSumBiomass.
                            If row.IsNull("Item") = False Then sb.Append(CStr(row("Item")))
                            If row.IsNull("Status") = False Then
                                If CStr(row("Status")) <> "" Then
                                    sb.Append("_" & CStr(row("Status")))
                                End If
                            End If

                            If Not cboAnalysisSpecies.Items.Contains(sb.ToString) Then
                                cboAnalysisSpecies.Items.Add(sb.ToString)
                            End If
                        Next
                        cboAnalysisSpecies.Sorted = True

                    ' This Case and the ones after it add fixed attribute names only. No summary
                    ' table is loaded, so the species list stays disabled and empty.
                    Case "Post Burn Severity"
                        cboAnalysisAttribute.Items.Add("Substrate Severity")
                        cboAnalysisAttribute.Items.Add("Vegetation Severity")

                    Case "CBI"
                        cboAnalysisAttribute.Items.Add("Substrate")
                        cboAnalysisAttribute.Items.Add("Low Shrub")
                        cboAnalysisAttribute.Items.Add("Tall Shrub/Sapling")
                        cboAnalysisAttribute.Items.Add("Intermediate Trees")
                        cboAnalysisAttribute.Items.Add("Big Trees")
                        cboAnalysisAttribute.Items.Add("Understory")
                        cboAnalysisAttribute.Items.Add("Overstory")
                        cboAnalysisAttribute.Items.Add("Total Plot")
                    Case "Photoload"
                        cboAnalysisAttribute.Items.Add("1-hr")
                        cboAnalysisAttribute.Items.Add("10-hr")
                        cboAnalysisAttribute.Items.Add("100-hr")
                        cboAnalysisAttribute.Items.Add("1000-hr")
                        cboAnalysisAttribute.Items.Add("Shrub")
                        cboAnalysisAttribute.Items.Add("Herb")
                        cboAnalysisAttribute.Items.Add("Other")
                    Case "Logs - Fixed Area"
                        cboAnalysisAttribute.Items.Add("1000-hr")
                        cboAnalysisAttribute.Items.Add("1000-hr Sound")
                        cboAnalysisAttribute.Items.Add("1000-hr Rotten")
                        cboAnalysisAttribute.Items.Add("Volume")
                        cboAnalysisAttribute.Items.Add("Volume Sound")
                        cboAnalysisAttribute.Items.Add("Volume Rotten")
                        cboAnalysisAttribute.Items.Add("Count")
                        cboAnalysisAttribute.Items.Add("Count Sound")
                        cboAnalysisAttribute.Items.Add("Count Rotten")
                    Case "Densiometer"
                        cboAnalysisAttribute.Items.Add("Densiometer")
                        cboAnalysisAttribute.Items.Add("Canopy Cover")
                End Select
                ' Resets the cursor on the normal path. The Finally block sets it again and is
                ' what restores it after an exception.
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                ' Logs the exception instead of rethrowing, so the form keeps running. Any
                ' attribute or species entries added before the failure remain in the lists.
                ExceptionHandling.LogExceptionInHandler(ex, False)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End Sub
#End Region
    End Class
End Namespace
