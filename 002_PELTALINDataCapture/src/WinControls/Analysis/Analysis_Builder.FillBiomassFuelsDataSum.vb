' Fills the biomass fuels summary table in the working summary dataset. It first fills the data
' definition, then looks up each listed sample event. For each of two protocol methods found by
' GUID, every attribute row under every sample row of those events becomes one
' DataSum_Biomass_Fuels row. Each new row takes its grouping fields from its data-definition row,
' then fuel values, where duff, shrub and pile parts are summed and coarse wood loads are split
' into sound and rotten shares. The first method's values are copied as they are; the second
' method's are multiplied by fixed factors, and both append to the same table.
Imports System.Data.SQLite
Imports PELTALIN.DataCapture.ResizeList
Imports PELTALIN.ClassLibrary.DataAccess
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.DataAccess.ImportExportExcel
Imports PELTALIN.ClassLibrary.DataAccess.ImportExportSQL
Imports PELTALIN.ClassLibrary.DataAccess.OpenFile
Imports PELTALIN.ClassLibrary.DataAccess.FilterProfiles
Imports PELTALIN.DataCapture.My
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableMethods
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataCapture.DataAnalysis
Imports PELTALIN.StatisticalAnalysis
Imports PELTALIN.StatisticalAnalysis.DataAnalysisWorksheet
Imports PELTALIN.DataCapturePDAComponent.Transfer
Imports System.Windows.Forms

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Datasums fills, Biomass Fuels"
    ''' <summary>
    ''' Needs a populated PELTALIN data instance on My.Application. Rows are appended to
    ''' WorkingDataset.DataSum_Biomass_Fuels without clearing it first, so calling this twice on one
    ''' dataset duplicates every row.
    ''' </summary>
    Private Sub FillBiomassFuels_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet)
        ' Any exception, including an InvalidCastException from CDbl on a non-numeric value, jumps
        ' to the single handler. That ends the whole fill, but rows already added stay in the
        ' table.
        Try
            'Fill DD
            FillDataDefinition(WorkingDataset)
            'Fill sum table
            Dim CorrespondingParents As New List(Of PELTALINDataSet.SampleEventRow)
            Dim dr As PELTALINSummaryDataSet.DataSum_Biomass_FuelsRow
            Dim ParentTA As PELTALINDataAccess.DataTableTableAdapter
            'get sample data
            Dim attributedata() As DataRow
            ' Reused for both methods. Each lookup overwrites it, and a Nothing result simply
            ' skips that method's block.
            Dim curmethod As PMDataSet.MethodRow

            'Populate list of parent rows to send to data tableadpater
            For Each tmprow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                CorrespondingParents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(tmprow.SampleEvent_GUID))
            Next

            'EF/"Duff/Litter/Lichen/Moss/Grass/Shrub/Wood piles"
            curmethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("f073cdca-f4bc-4131-963b-3399f340ee00"))
            If (curmethod IsNot Nothing) Then
                ' The adapter is built for this method and the parent events, then serves both the
                ' sample-row and the attribute-row queries below.
                ParentTA = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, curmethod, CorrespondingParents, My.Application.CurrentPELTALINDataInstance)

                ' Nesting order is data-definition row, then sample row, then attribute row.
                ' Output rows are therefore grouped by event in DataDefinition order.
                For Each rowinfo As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                    'iterate on sample data
                    For Each rows As DataRow In ParentTA.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(rowinfo.SampleEvent_GUID))
                        attributedata = ParentTA.GetAttributeDataGivenSampleData(rows)
                        For Each row As DataRow In attributedata
                            ' The row is created detached and only joins the table at
                            ' AddDataSum_Biomass_FuelsRow. Columns that are not set keep their
                            ' default or null.
                            dr = WorkingDataset.DataSum_Biomass_Fuels.NewDataSum_Biomass_FuelsRow

                            ' Grouping fields are copied only where the definition row has them.
                            ' This keeps nulls as nulls instead of raising the typed-row exception
                            ' that reading a null column throws.
                            With dr
                                'Add DDRow fields to new row.
                                If Not (rowinfo.IsStrataNull) Then dr.Strata = rowinfo.Strata
                                If Not (rowinfo.IsPlotCountNull) Then dr.PlotCount = rowinfo.PlotCount
                                If Not (rowinfo.IsRegUnitNull) Then dr.RegUnit = rowinfo.RegUnit
                                If Not (rowinfo.IsProjUnitNull) Then dr.ProjUnit = rowinfo.ProjUnit
                                If Not (rowinfo.IsMacroplotNull) Then dr.Macroplot = rowinfo.Macroplot
                                If Not (rowinfo.IsMonStatusNull) Then dr.MonStatus = rowinfo.MonStatus
                                If Not (rowinfo.IsMonStatusOrdNull) Then dr.MonStatusOrd = rowinfo.MonStatusOrd

                                ' Duff is the sum when both layers exist, otherwise whichever
                                ' layer exists. For example, upper 2 and lower 3 give 5, upper 2
                                ' alone gives 2, and both null leave Duff unset.
                                If Not (IsDBNull(row("UppDuffLd"))) And Not (IsDBNull(row("LowDuffLd"))) Then
                                    dr.Duff = CDbl(row("UppDuffLd")) + CDbl(row("LowDuffLd"))
                                ElseIf Not (IsDBNull(row("UppDuffLd"))) Then
                                    ' Assigned without CDbl, so the Object value is converted
                                    ' implicitly to the column's type at run time.
                                    dr.Duff = row("UppDuffLd")
                                ElseIf Not (IsDBNull(row("LowDuffLd"))) Then
                                    dr.Duff = row("LowDuffLd")
                                End If

                                ' The separate layer values are stored as well as their combined
                                ' Duff.
                                If Not (IsDBNull(row("UppDuffLd"))) Then dr.UppDuff = row("UppDuffLd")
                                If Not (IsDBNull(row("LowDuffLd"))) Then dr.LowDuff = row("LowDuffLd")
                                If Not (IsDBNull(row("Litter"))) Then dr.Litter = row("Litter")
                                If Not (IsDBNull(row("Lichen"))) Then dr.Lichen = row("Lichen")
                                If Not (IsDBNull(row("LiveMoss"))) Then dr.LiveMoss = row("LiveMoss")
                                If Not (IsDBNull(row("DeadMoss"))) Then dr.DeadMoss = row("DeadMoss")
                                If Not (IsDBNull(row("Grass"))) Then dr.Grass = row("Grass")
                                ' Shrub is set only when both low and high shrub are present. A
                                ' single value leaves Shrub unset, unlike Duff and Piles.
                                If Not (IsDBNull(row("LowSh"))) And Not (IsDBNull(row("HiShrub"))) Then
                                    dr.Shrub = CDbl(row("LowSh")) + CDbl(row("HiShrub"))
                                End If

                                If Not (IsDBNull(row("OneHr"))) Then dr.OneHr = row("OneHr")
                                If Not (IsDBNull(row("TenHr"))) Then dr.TenHr = row("TenHr")
                                If Not (IsDBNull(row("HunHr"))) Then dr.HunHr = row("HunHr")

                                'convert percent sound and rotten to tons/hectar
                                If Not (IsDBNull(row("GT3In"))) And Not (IsDBNull(row("PctGT3InRott"))) Then
                                    ' Sound is the load minus its rotten share. For example, GT3In
                                    ' 10 with PctGT3InRott 25 gives rotten 10 * 0.25 = 2.5 and
                                    ' sound 7.5. The split is skipped entirely if either the load
                                    ' or the percentage is null.
                                    dr.ThouHrSnd = CDbl(row("GT3In")) - (CDbl(row("GT3In")) * (CDbl(row("PctGT3InRott")) / 100))
                                    ' Sound plus rotten always equals the original load. A
                                    ' percentage of 0 makes all of it sound, and 100 makes all of
                                    ' it rotten.
                                    dr.ThouHrRott = CDbl(row("GT3In")) * (CDbl(row("PctGT3InRott")) / 100)
                                End If
                                If Not (IsDBNull(row("GT3To9In"))) And Not (IsDBNull(row("PctGT3To9InRott"))) Then
                                    dr.GT3To9Snd = CDbl(row("GT3To9In")) - (CDbl(row("GT3To9In")) * (CDbl(row("PctGT3To9InRott")) / 100))
                                    dr.GT3To9Rott = CDbl(row("GT3To9In")) * (CDbl(row("PctGT3To9InRott")) / 100)
                                End If
                                If Not (IsDBNull(row("GT9To20In"))) And Not (IsDBNull(row("PctGT9To20Rott"))) Then
                                    dr.GT9To20Snd = CDbl(row("GT9To20In")) - (CDbl(row("GT9To20In")) * (CDbl(row("PctGT9To20Rott")) / 100))
                                    dr.GT9To20Rott = CDbl(row("GT9To20In")) * (CDbl(row("PctGT9To20Rott")) / 100)
                                End If
                                If Not (IsDBNull(row("GT20In"))) And Not (IsDBNull(row("PctGT20InRott"))) Then
                                    dr.GT20Snd = CDbl(row("GT20In")) - (CDbl(row("GT20In")) * (CDbl(row("PctGT20InRott")) / 100))
                                    dr.GT20Rott = CDbl(row("GT20In")) * (CDbl(row("PctGT20InRott")) / 100)
                                End If

                                ' Piles follows the same rule as Duff: the sum of both pile
                                ' biomass values, or whichever one is present.
                                If Not (IsDBNull(row("Pile1Bio"))) And Not (IsDBNull(row("Pile2Bio"))) Then
                                    dr.Piles = CDbl(row("Pile1Bio")) + CDbl(row("Pile2Bio"))
                                ElseIf Not (IsDBNull(row("Pile1Bio"))) Then
                                    dr.Piles = row("Pile1Bio")
                                ElseIf Not (IsDBNull(row("Pile2Bio"))) Then
                                    dr.Piles = row("Pile2Bio")
                                End If

                                ' The canopy and stand values are copied as they are, with no
                                ' scaling in this block.
                                If Not (IsDBNull(row("CanFuel"))) Then dr.CanFuel = row("CanFuel")
                                If Not (IsDBNull(row("StandHt"))) Then dr.StandHt = row("StandHt")
                                If Not (IsDBNull(row("CanBaseHt"))) Then dr.CanBaseHt = row("CanBaseHt")
                                If Not (IsDBNull(row("CanFuelBD"))) Then dr.CanFuelBD = row("CanFuelBD")
                            End With

                            ' Adds the detached row. Every attribute row produces exactly one
                            ' summary row, even when all of its fuel values were null.
                            WorkingDataset.DataSum_Biomass_Fuels.AddDataSum_Biomass_FuelsRow(dr)

                        Next
                    Next
                Next
            Else
            End If


            ' The second method repeats the same loops and the same null rules. It also reuses
            ' CorrespondingParents and appends to the same summary table after the first method's
            ' rows.
            curmethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("70e6bc96-1bba-4635-b947-cd1928f80751"))
            If (curmethod IsNot Nothing) Then
                ' A new adapter replaces the first one, so attribute rows come from this method's
                ' tables.
                ParentTA = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, curmethod, CorrespondingParents, My.Application.CurrentPELTALINDataInstance)

                For Each rowinfo As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                    'iterate on sample data
                    For Each rows As DataRow In ParentTA.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(rowinfo.SampleEvent_GUID))
                        attributedata = ParentTA.GetAttributeDataGivenSampleData(rows)
                        For Each row As DataRow In attributedata
                            dr = WorkingDataset.DataSum_Biomass_Fuels.NewDataSum_Biomass_FuelsRow

                            ' The grouping fields are copied exactly as in the first block. Only
                            ' the fuel values below differ.
                            With dr
                                'Add DDRow fields to new row.
                                If Not (rowinfo.IsStrataNull) Then dr.Strata = rowinfo.Strata
                                If Not (rowinfo.IsPlotCountNull) Then dr.PlotCount = rowinfo.PlotCount
                                If Not (rowinfo.IsRegUnitNull) Then dr.RegUnit = rowinfo.RegUnit
                                If Not (rowinfo.IsProjUnitNull) Then dr.ProjUnit = rowinfo.ProjUnit
                                If Not (rowinfo.IsMacroplotNull) Then dr.Macroplot = rowinfo.Macroplot
                                If Not (rowinfo.IsMonStatusNull) Then dr.MonStatus = rowinfo.MonStatus
                                If Not (rowinfo.IsMonStatusOrdNull) Then dr.MonStatusOrd = rowinfo.MonStatusOrd

                                If Not (IsDBNull(row("UppDuffLd"))) And Not (IsDBNull(row("LowDuffLd"))) Then
                                    ' Every load value in this block is multiplied by 4.4609 after
                                    ' combining. For example, upper 2 and lower 3 give (2 + 3) *
                                    ' 4.4609 = 22.3045.
                                    dr.Duff = (CDbl(row("UppDuffLd")) + CDbl(row("LowDuffLd"))) * 4.4609
                                ElseIf Not (IsDBNull(row("UppDuffLd"))) Then
                                    dr.Duff = CDbl(row("UppDuffLd")) * 4.4609
                                ElseIf Not (IsDBNull(row("LowDuffLd"))) Then
                                    dr.Duff = CDbl(row("LowDuffLd")) * 4.4609
                                End If

                                ' Each duff layer, litter, moss, lichen, grass and timelag class
                                ' is scaled individually by the same 4.4609 factor.
                                If Not (IsDBNull(row("UppDuffLd"))) Then dr.UppDuff = CDbl(row("UppDuffLd")) * 4.4609
                                If Not (IsDBNull(row("LowDuffLd"))) Then dr.LowDuff = CDbl(row("LowDuffLd")) * 4.4609
                                If Not (IsDBNull(row("Litter"))) Then dr.Litter = CDbl(row("Litter")) * 4.4609
                                If Not (IsDBNull(row("Lichen"))) Then dr.Lichen = CDbl(row("Lichen")) * 4.4609
                                If Not (IsDBNull(row("LiveMoss"))) Then dr.LiveMoss = CDbl(row("LiveMoss")) * 4.4609
                                If Not (IsDBNull(row("DeadMoss"))) Then dr.DeadMoss = CDbl(row("DeadMoss")) * 4.4609
                                If Not (IsDBNull(row("Grass"))) Then dr.Grass = CDbl(row("Grass")) * 4.4609

                                If Not (IsDBNull(row("LowSh"))) And Not (IsDBNull(row("HiShrub"))) Then
                                    dr.Shrub = (CDbl(row("LowSh")) + CDbl(row("HiShrub"))) * 4.4609
                                End If

                                If Not (IsDBNull(row("OneHr"))) Then dr.OneHr = CDbl(row("OneHr")) * 4.4609
                                If Not (IsDBNull(row("TenHr"))) Then dr.TenHr = CDbl(row("TenHr")) * 4.4609
                                If Not (IsDBNull(row("HunHr"))) Then dr.HunHr = CDbl(row("HunHr")) * 4.4609

                                'convert percent sound and rotten to tons/hectar
                                If Not (IsDBNull(row("GT3In"))) And Not (IsDBNull(row("PctGT3InRott"))) Then
                                    ' The split is done first and then scaled. GT3In 10 with 25
                                    ' percent rotten gives sound 7.5 * 4.4609 = 33.45675 and
                                    ' rotten 2.5 * 4.4609 = 11.15225, which still sum to 10 *
                                    ' 4.4609.
                                    dr.ThouHrSnd = (CDbl(row("GT3In")) - (CDbl(row("GT3In")) * (CDbl(row("PctGT3InRott")) / 100))) * 4.4609
                                    dr.ThouHrRott = CDbl(row("GT3In")) * (CDbl(row("PctGT3InRott")) / 100) * 4.4609
                                End If
                                If Not (IsDBNull(row("GT3To9In"))) And Not (IsDBNull(row("PctGT3To9InRott"))) Then
                                    dr.GT3To9Snd = (CDbl(row("GT3To9In")) - (CDbl(row("GT3To9In")) * (CDbl(row("PctGT3To9InRott")) / 100))) * 4.4609
                                    dr.GT3To9Rott = CDbl(row("GT3To9In")) * (CDbl(row("PctGT3To9InRott")) / 100) * 4.4609
                                End If
                                If Not (IsDBNull(row("GT9To20In"))) And Not (IsDBNull(row("PctGT9To20Rott"))) Then
                                    dr.GT9To20Snd = (CDbl(row("GT9To20In")) - (CDbl(row("GT9To20In")) * (CDbl(row("PctGT9To20Rott")) / 100))) * 4.4609
                                    dr.GT9To20Rott = CDbl(row("GT9To20In")) * (CDbl(row("PctGT9To20Rott")) / 100) * 4.4609
                                End If
                                If Not (IsDBNull(row("GT20In"))) And Not (IsDBNull(row("PctGT20InRott"))) Then
                                    dr.GT20Snd = (CDbl(row("GT20In")) - (CDbl(row("GT20In")) * (CDbl(row("PctGT20InRott")) / 100))) * 4.4609
                                    dr.GT20Rott = CDbl(row("GT20In")) * (CDbl(row("PctGT20InRott")) / 100) * 4.4609
                                End If

                                If Not (IsDBNull(row("Pile1Bio"))) And Not (IsDBNull(row("Pile2Bio"))) Then
                                    ' Scaling the sum equals summing the scaled piles, so the
                                    ' one-pile branches stay consistent with the two-pile branch.
                                    dr.Piles = (CDbl(row("Pile1Bio")) + CDbl(row("Pile2Bio"))) * 4.4609
                                ElseIf Not (IsDBNull(row("Pile1Bio"))) Then
                                    dr.Piles = CDbl(row("Pile1Bio")) * 4.4609
                                ElseIf Not (IsDBNull(row("Pile2Bio"))) Then
                                    dr.Piles = CDbl(row("Pile2Bio")) * 4.4609
                                End If

                                If Not (IsDBNull(row("CanFuel"))) Then dr.CanFuel = CDbl(row("CanFuel")) * 4.4609
                                ' Stand and canopy base heights use a different factor, 3.2808,
                                ' from the load columns.
                                If Not (IsDBNull(row("StandHt"))) Then dr.StandHt = CDbl(row("StandHt")) * 3.2808
                                If Not (IsDBNull(row("CanBaseHt"))) Then dr.CanBaseHt = CDbl(row("CanBaseHt")) * 3.2808
                                ' Canopy fuel bulk density uses its own factor, 0.06243. For
                                ' example, 0.1 becomes 0.006243.
                                If Not (IsDBNull(row("CanFuelBD"))) Then dr.CanFuelBD = CDbl(row("CanFuelBD")) * 0.06243
                            End With

                            ' Appended after the first method's rows. If both methods exist in the
                            ' protocol, the table holds rows from both.
                            WorkingDataset.DataSum_Biomass_Fuels.AddDataSum_Biomass_FuelsRow(dr)

                        Next
                    Next
                Next
            Else
            End If

        Catch ex As Exception
            ' The False argument is passed straight to the logger. The error is not rethrown, so
            ' the caller gets no signal that the fill stopped early.
            Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region


End Class
End Namespace
