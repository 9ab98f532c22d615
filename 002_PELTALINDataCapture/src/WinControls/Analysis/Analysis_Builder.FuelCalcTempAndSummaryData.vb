' Builds the FuelCalcTemp table of the working summary dataset from several per-plot summary
' tables, then passes grouping column lists on for summarising. Each row of every source table
' becomes its own new FuelCalcTemp row, so a plot with data in three sources gets three rows
' rather than one merged row. Every new row copies the shared keys (Strata, Macroplot as PlotId,
' MonStatus, MonStatusOrd) plus whichever fuel measures that source holds, and leaves all other
' columns unset. Each method catches its own exceptions and logs them without rethrowing, so a
' failure part-way leaves any rows already added in place.
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.Utilities.Conversion

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region "Fill Temp Tables"


    ''' <summary>
    ''' FuelCalcTemp is not cleared first, so each call appends another full set of rows to whatever
    ''' the table already holds. The source tables are read in a fixed order, and the rows are added
    ''' in that order: definition rows, FL, FLV, expanded duff/litter, piles, PD, biomass, photo
    ''' load, then logs.
    ''' </summary>
    Private Sub FillFuelCalcTempTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)
        ' NewRow is reused as a variable only. Each pass through a loop assigns it a fresh row, so
        ' rows already added are never changed afterwards.
        Dim NewRow As PELTALINDataAccess.PELTALINSummaryDataSet.FuelCalcTempRow
        Try
            ' DataDefinition rows carry only keys. Every plot and status listed there therefore
            ' gets a FuelCalcTemp row even when no fuel data exists for it, and all of that row's
            ' measures stay unset.
            For Each DataDefinitionRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                ' The new row is detached and takes the table's schema. Any column not assigned
                ' below keeps its column default.
                NewRow = WorkingDataset.FuelCalcTemp.NewFuelCalcTempRow
                With NewRow
                    .Strata = DataDefinitionRow.Strata
                    .PlotId = DataDefinitionRow.Macroplot
                    .MonStatus = DataDefinitionRow.MonStatus
                    .MonStatusOrd = DataDefinitionRow.MonStatusOrd
                End With
                ' The row joins the table only here. If this Add throws, for example on a
                ' constraint the row breaks, the catch at the end stops every remaining loop.
                WorkingDataset.FuelCalcTemp.AddFuelCalcTempRow(NewRow)
            Next
            ' The FL summary supplies duff, litter, fuel bed depth, fine woody fuel and the full
            ' 25-cell grid of thousand-hour values.
            For Each DataSumFLRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumFLRow In WorkingDataset.DataSumFL.Rows
                NewRow = WorkingDataset.FuelCalcTemp.NewFuelCalcTempRow
                With NewRow
                    .Strata = DataSumFLRow.Strata
                    .PlotId = DataSumFLRow.Macroplot
                    .MonStatus = DataSumFLRow.MonStatus
                    .MonStatusOrd = DataSumFLRow.MonStatusOrd

                    ' Each copy is guarded by its Is…Null check because reading a null column of a
                    ' typed row raises an exception. When the source is null, the target stays
                    ' unset rather than becoming zero.
                    If Not DataSumFLRow.IsDuffNull Then .DuffLoad = DataSumFLRow.Duff
                    ' Only DuffDep is passed through CDec before assignment. The other columns are
                    ' assigned directly.
                    If Not DataSumFLRow.IsDuffDepNull Then .DuffDepth = CDec(DataSumFLRow.DuffDep)
                    If Not DataSumFLRow.IsLitterNull Then .LitterLoad = DataSumFLRow.Litter
                    If Not DataSumFLRow.IsFuelBedDepNull Then .FuelBedDepth = DataSumFLRow.FuelBedDep
                    If Not DataSumFLRow.IsOneHrNull Then .OneHour = DataSumFLRow.OneHr
                    If Not DataSumFLRow.IsTenHrNull Then .TenHour = DataSumFLRow.TenHr
                    If Not DataSumFLRow.IsHunHrNull Then .HundredHour = DataSumFLRow.HunHr
                    ' The 25 ThousandHour cells are indexed by Dc1–Dc5 and Sz1–Sz5. They are
                    ' copied cell for cell with the same indices.
                    If Not DataSumFLRow.IsThousandHourDc1Sz1Null Then .ThousandHourDc1Sz1 = DataSumFLRow.ThousandHourDc1Sz1
                    If Not DataSumFLRow.IsThousandHourDc1Sz2Null Then .ThousandHourDc1Sz2 = DataSumFLRow.ThousandHourDc1Sz2
                    If Not DataSumFLRow.IsThousandHourDc1Sz3Null Then .ThousandHourDc1Sz3 = DataSumFLRow.ThousandHourDc1Sz3
                    If Not DataSumFLRow.IsThousandHourDc1Sz4Null Then .ThousandHourDc1Sz4 = DataSumFLRow.ThousandHourDc1Sz4
                    If Not DataSumFLRow.IsThousandHourDc1Sz5Null Then .ThousandHourDc1Sz5 = DataSumFLRow.ThousandHourDc1Sz5
                    If Not DataSumFLRow.IsThousandHourDc2Sz1Null Then .ThousandHourDc2Sz1 = DataSumFLRow.ThousandHourDc2Sz1
                    If Not DataSumFLRow.IsThousandHourDc2Sz2Null Then .ThousandHourDc2Sz2 = DataSumFLRow.ThousandHourDc2Sz2
                    If Not DataSumFLRow.IsThousandHourDc2Sz3Null Then .ThousandHourDc2Sz3 = DataSumFLRow.ThousandHourDc2Sz3
                    If Not DataSumFLRow.IsThousandHourDc2Sz4Null Then .ThousandHourDc2Sz4 = DataSumFLRow.ThousandHourDc2Sz4
                    If Not DataSumFLRow.IsThousandHourDc2Sz5Null Then .ThousandHourDc2Sz5 = DataSumFLRow.ThousandHourDc2Sz5
                    If Not DataSumFLRow.IsThousandHourDc3Sz1Null Then .ThousandHourDc3Sz1 = DataSumFLRow.ThousandHourDc3Sz1
                    If Not DataSumFLRow.IsThousandHourDc3Sz2Null Then .ThousandHourDc3Sz2 = DataSumFLRow.ThousandHourDc3Sz2
                    If Not DataSumFLRow.IsThousandHourDc3Sz3Null Then .ThousandHourDc3Sz3 = DataSumFLRow.ThousandHourDc3Sz3
                    If Not DataSumFLRow.IsThousandHourDc3Sz4Null Then .ThousandHourDc3Sz4 = DataSumFLRow.ThousandHourDc3Sz4
                    If Not DataSumFLRow.IsThousandHourDc3Sz5Null Then .ThousandHourDc3Sz5 = DataSumFLRow.ThousandHourDc3Sz5
                    If Not DataSumFLRow.IsThousandHourDc4Sz1Null Then .ThousandHourDc4Sz1 = DataSumFLRow.ThousandHourDc4Sz1
                    If Not DataSumFLRow.IsThousandHourDc4Sz2Null Then .ThousandHourDc4Sz2 = DataSumFLRow.ThousandHourDc4Sz2
                    If Not DataSumFLRow.IsThousandHourDc4Sz3Null Then .ThousandHourDc4Sz3 = DataSumFLRow.ThousandHourDc4Sz3
                    If Not DataSumFLRow.IsThousandHourDc4Sz4Null Then .ThousandHourDc4Sz4 = DataSumFLRow.ThousandHourDc4Sz4
                    If Not DataSumFLRow.IsThousandHourDc4Sz5Null Then .ThousandHourDc4Sz5 = DataSumFLRow.ThousandHourDc4Sz5
                    If Not DataSumFLRow.IsThousandHourDc5Sz1Null Then .ThousandHourDc5Sz1 = DataSumFLRow.ThousandHourDc5Sz1
                    If Not DataSumFLRow.IsThousandHourDc5Sz2Null Then .ThousandHourDc5Sz2 = DataSumFLRow.ThousandHourDc5Sz2
                    If Not DataSumFLRow.IsThousandHourDc5Sz3Null Then .ThousandHourDc5Sz3 = DataSumFLRow.ThousandHourDc5Sz3
                    If Not DataSumFLRow.IsThousandHourDc5Sz4Null Then .ThousandHourDc5Sz4 = DataSumFLRow.ThousandHourDc5Sz4
                    ' ThousandHourDc5sz5 names the same property as ThousandHourDc5Sz5, because
                    ' Visual Basic identifiers are not case-sensitive.
                    If Not DataSumFLRow.IsThousandHourDc5Sz5Null Then .ThousandHourDc5sz5 = DataSumFLRow.ThousandHourDc5Sz5


                End With
                WorkingDataset.FuelCalcTemp.AddFuelCalcTempRow(NewRow)
            Next

            ' Each FLV row holds one Item code and one Biomass value. At most one of the four
            ' shrub or grass columns is filled per row. For example, Item "SD" with Biomass 1.2
            ' sets ShrubLoadDead to 1.2 and leaves the other three unset.
            For Each DataSumFLVRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumFLVRow In WorkingDataset.DataSumFLV.Rows
                NewRow = WorkingDataset.FuelCalcTemp.NewFuelCalcTempRow
                With NewRow
                    .Strata = DataSumFLVRow.Strata
                    .PlotId = DataSumFLVRow.Macroplot
                    .MonStatus = DataSumFLVRow.MonStatus
                    .MonStatusOrd = DataSumFLVRow.MonStatusOrd

                    ' A row whose Item is null, or whose code is not one of the four checked here,
                    ' is still added, carrying only its keys.
                    If Not DataSumFLVRow.IsItemNull Then
                        If DataSumFLVRow.Item = "SL" Then
                            If Not DataSumFLVRow.IsBiomassNull Then .ShrubLoadLive = DataSumFLVRow.Biomass
                        ElseIf DataSumFLVRow.Item = "SD" Then
                            If Not DataSumFLVRow.IsBiomassNull Then .ShrubLoadDead = DataSumFLVRow.Biomass
                        ElseIf DataSumFLVRow.Item = "HL" Then
                            If Not DataSumFLVRow.IsBiomassNull Then .GrassLoadLive = DataSumFLVRow.Biomass
                        ElseIf DataSumFLVRow.Item = "HD" Then
                            If Not DataSumFLVRow.IsBiomassNull Then .GrassLoadDead = DataSumFLVRow.Biomass
                        End If
                    End If
                End With
                WorkingDataset.FuelCalcTemp.AddFuelCalcTempRow(NewRow)
            Next
            ' Expanded duff and litter rows supply litter, lichen, moss and fuel bed depth, along
            ' with a duff total built from upper and lower duff.
            For Each DataSumExpDuffLittRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumExpDuffLittRow In WorkingDataset.DataSumExpDuffLitt.Rows
                NewRow = WorkingDataset.FuelCalcTemp.NewFuelCalcTempRow
                With NewRow
                    .Strata = DataSumExpDuffLittRow.Strata
                    .PlotId = DataSumExpDuffLittRow.Macroplot
                    .MonStatus = DataSumExpDuffLittRow.MonStatus
                    .MonStatusOrd = DataSumExpDuffLittRow.MonStatusOrd
                    If Not DataSumExpDuffLittRow.IsLitterNull Then .LitterLoad = DataSumExpDuffLittRow.Litter
                    ' DuffLoad is set only when both parts are present. For example, UpperDuff 2.5
                    ' and LowerDuff 1.0 give DuffLoad 3.5. If either part is null, DuffLoad stays
                    ' unset instead of holding a partial sum.
                    If Not DataSumExpDuffLittRow.IsLowerDuffNull And Not DataSumExpDuffLittRow.IsUpperDuffNull Then .DuffLoad = CDec(DataSumExpDuffLittRow.UpperDuff) + CDec(DataSumExpDuffLittRow.LowerDuff)
                    If Not DataSumExpDuffLittRow.IsLichenNull Then .LichenLoad = DataSumExpDuffLittRow.Lichen
                    If Not DataSumExpDuffLittRow.IsLiveMossNull Then .LiveMossLoad = DataSumExpDuffLittRow.LiveMoss
                    If Not DataSumExpDuffLittRow.IsDeadMossNull Then .DeadMossLoad = DataSumExpDuffLittRow.DeadMoss
                    If Not DataSumExpDuffLittRow.IsFuelBedDepNull Then .FuelBedDepth = DataSumExpDuffLittRow.FuelBedDep
                End With
                WorkingDataset.FuelCalcTemp.AddFuelCalcTempRow(NewRow)
            Next
            ' Only the machine pile columns of the piles summary are mapped, onto pile area,
            ' covered fraction, mass and whole-plot load.
            For Each DataSum_PilesRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_PilesRow In WorkingDataset.DataSum_Piles.Rows
                NewRow = WorkingDataset.FuelCalcTemp.NewFuelCalcTempRow
                With NewRow
                    .Strata = DataSum_PilesRow.Strata
                    .PlotId = DataSum_PilesRow.Macroplot
                    .MonStatus = DataSum_PilesRow.MonStatus
                    .MonStatusOrd = DataSum_PilesRow.MonStatusOrd
                    If Not DataSum_PilesRow.IsMachinePileAreaNull Then .TotalPileArea = DataSum_PilesRow.MachinePileArea

                    If Not DataSum_PilesRow.IsMachineGroundAreaFracNull Then .FractionGroundAreaPileCovered = DataSum_PilesRow.MachineGroundAreaFrac
                    If Not DataSum_PilesRow.IsMachinePileMassNull Then .TotalPileMass = DataSum_PilesRow.MachinePileMass
                    If Not DataSum_PilesRow.IsMachinePileLoadNull Then .PileLoadWholePlot = DataSum_PilesRow.MachinePileLoad
                End With
                WorkingDataset.FuelCalcTemp.AddFuelCalcTempRow(NewRow)
            Next
            ' PD rows supply stand height, canopy base height, canopy cover, and FBFMCode, which
            ' becomes SurfaceFuelModel.
            For Each DataSum_PDRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_PDRow In WorkingDataset.DataSum_PD.Rows
                NewRow = WorkingDataset.FuelCalcTemp.NewFuelCalcTempRow
                With NewRow
                    .Strata = DataSum_PDRow.Strata
                    .PlotId = DataSum_PDRow.Macroplot
                    .MonStatus = DataSum_PDRow.MonStatus
                    .MonStatusOrd = DataSum_PDRow.MonStatusOrd
                    If Not DataSum_PDRow.IsSHTNull Then .StandHeight = DataSum_PDRow.SHT
                    If Not DataSum_PDRow.IsCBHNull Then .CanopyBaseHeight = DataSum_PDRow.CBH
                    If Not DataSum_PDRow.IsCanopyCNull Then .CanopyCover = DataSum_PDRow.CanopyC
                    If Not DataSum_PDRow.IsFBFMCodeNull Then .SurfaceFuelModel = DataSum_PDRow.FBFMCode
                End With
                WorkingDataset.FuelCalcTemp.AddFuelCalcTempRow(NewRow)
            Next

            ' Biomass rows hold large woody fuel as sound and rotten totals for three diameter
            ' groups. The code below spreads these totals over the 25-cell ThousandHour grid. Its
            ' fixed shares add up to one, so each total is kept.
            For Each DataSum_Biomass_FuelsRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_Biomass_FuelsRow In WorkingDataset.DataSum_Biomass_Fuels.Rows
                NewRow = WorkingDataset.FuelCalcTemp.NewFuelCalcTempRow
                With NewRow
                    .Strata = DataSum_Biomass_FuelsRow.Strata
                    .PlotId = DataSum_Biomass_FuelsRow.Macroplot
                    .MonStatus = DataSum_Biomass_FuelsRow.MonStatus
                    .MonStatusOrd = DataSum_Biomass_FuelsRow.MonStatusOrd

                    If Not DataSum_Biomass_FuelsRow.IsDuffNull Then .DuffLoad = DataSum_Biomass_FuelsRow.Duff
                    If Not DataSum_Biomass_FuelsRow.IsUppDuffNull Then .UpperDuffLoad = CDec(DataSum_Biomass_FuelsRow.UppDuff)
                    If Not DataSum_Biomass_FuelsRow.IsLowDuffNull Then .LowerDuffLoad = CDec(DataSum_Biomass_FuelsRow.LowDuff)
                    If Not DataSum_Biomass_FuelsRow.IsLitterNull Then .LitterLoad = DataSum_Biomass_FuelsRow.Litter
                    If Not DataSum_Biomass_FuelsRow.IsLichenNull Then .LichenLoad = DataSum_Biomass_FuelsRow.Lichen
                    If Not DataSum_Biomass_FuelsRow.IsLiveMossNull Then .LiveMossLoad = DataSum_Biomass_FuelsRow.LiveMoss
                    If Not DataSum_Biomass_FuelsRow.IsDeadMossNull Then .DeadMossLoad = DataSum_Biomass_FuelsRow.DeadMoss
                    If Not DataSum_Biomass_FuelsRow.IsOneHrNull Then .OneHour = DataSum_Biomass_FuelsRow.OneHr
                    If Not DataSum_Biomass_FuelsRow.IsTenHrNull Then .TenHour = DataSum_Biomass_FuelsRow.TenHr
                    If Not DataSum_Biomass_FuelsRow.IsHunHrNull Then .HundredHour = DataSum_Biomass_FuelsRow.HunHr

                    ' The sound 3–9 total goes 0.269 to Sz1 and 0.731 to Sz2, each share split
                    ' evenly over Dc1–Dc3. For example, GT3To9Snd 9 gives 0.807 in each Sz1 cell
                    ' and 2.193 in each Sz2 cell. Three of each sums to 9. The arithmetic runs in
                    ' Double because of the literals, and CDec converts the result.
                    If Not DataSum_Biomass_FuelsRow.IsGT3To9SndNull Then
                        .ThousandHourDc1Sz1 = CDec((0.269 * DataSum_Biomass_FuelsRow.GT3To9Snd) / 3)
                        .ThousandHourDc2Sz1 = CDec((0.269 * DataSum_Biomass_FuelsRow.GT3To9Snd) / 3)
                        .ThousandHourDc3Sz1 = CDec((0.269 * DataSum_Biomass_FuelsRow.GT3To9Snd) / 3)
                        .ThousandHourDc1Sz2 = CDec((0.731 * DataSum_Biomass_FuelsRow.GT3To9Snd) / 3)
                        .ThousandHourDc2Sz2 = CDec((0.731 * DataSum_Biomass_FuelsRow.GT3To9Snd) / 3)
                        .ThousandHourDc3Sz2 = CDec((0.731 * DataSum_Biomass_FuelsRow.GT3To9Snd) / 3)
                    End If
                    ' The rotten 3–9 total uses the same 0.269 and 0.731 shares, halved over Dc4
                    ' and Dc5. For example, 4 gives 0.538 in each Sz1 cell and 1.462 in each Sz2
                    ' cell, which sums back to 4.
                    If Not DataSum_Biomass_FuelsRow.IsGT3To9RottNull Then
                        .ThousandHourDc4Sz1 = CDec((0.269 * DataSum_Biomass_FuelsRow.GT3To9Rott) / 2)
                        .ThousandHourDc5Sz1 = CDec((0.269 * DataSum_Biomass_FuelsRow.GT3To9Rott) / 2)
                        .ThousandHourDc4Sz2 = CDec((0.731 * DataSum_Biomass_FuelsRow.GT3To9Rott) / 2)
                        .ThousandHourDc5Sz2 = CDec((0.731 * DataSum_Biomass_FuelsRow.GT3To9Rott) / 2)
                    End If
                    ' The sound 9–20 total goes 0.194 to Sz3 and 0.806 to Sz4 over Dc1–Dc3. For
                    ' example, 6 gives 0.388 and 1.612 per cell, which sums back to 6.
                    If Not DataSum_Biomass_FuelsRow.IsGT9To20SndNull Then
                        .ThousandHourDc1Sz3 = CDec((0.194 * DataSum_Biomass_FuelsRow.GT9To20Snd) / 3)
                        .ThousandHourDc2Sz3 = CDec((0.194 * DataSum_Biomass_FuelsRow.GT9To20Snd) / 3)
                        .ThousandHourDc3Sz3 = CDec((0.194 * DataSum_Biomass_FuelsRow.GT9To20Snd) / 3)
                        .ThousandHourDc1Sz4 = CDec((0.806 * DataSum_Biomass_FuelsRow.GT9To20Snd) / 3)
                        .ThousandHourDc2Sz4 = CDec((0.806 * DataSum_Biomass_FuelsRow.GT9To20Snd) / 3)
                        .ThousandHourDc3Sz4 = CDec((0.806 * DataSum_Biomass_FuelsRow.GT9To20Snd) / 3)
                    End If

                    ' The rotten 9–20 total uses the same Sz3 and Sz4 shares, halved over Dc4 and
                    ' Dc5.
                    If Not DataSum_Biomass_FuelsRow.IsGT9To20RottNull Then
                        .ThousandHourDc4Sz3 = CDec((0.194 * DataSum_Biomass_FuelsRow.GT9To20Rott) / 2)
                        .ThousandHourDc5Sz3 = CDec((0.194 * DataSum_Biomass_FuelsRow.GT9To20Rott) / 2)
                        .ThousandHourDc4Sz4 = CDec((0.806 * DataSum_Biomass_FuelsRow.GT9To20Rott) / 2)
                        .ThousandHourDc5Sz4 = CDec((0.806 * DataSum_Biomass_FuelsRow.GT9To20Rott) / 2)
                    End If

                    ' The whole sound total above 20 goes to Sz5 and is split three ways. For
                    ' example, 3 gives 1 in each of Dc1–Dc3 Sz5.
                    If Not DataSum_Biomass_FuelsRow.IsGT20SndNull Then
                        .ThousandHourDc1Sz5 = CDec(DataSum_Biomass_FuelsRow.GT20Snd / 3)
                        .ThousandHourDc2Sz5 = CDec(DataSum_Biomass_FuelsRow.GT20Snd / 3)
                        .ThousandHourDc3Sz5 = CDec(DataSum_Biomass_FuelsRow.GT20Snd / 3)
                    End If
                    ' The rotten total above 20 is halved into Dc4 Sz5 and Dc5 Sz5.
                    If Not DataSum_Biomass_FuelsRow.IsGT20RottNull Then
                        .ThousandHourDc4Sz5 = CDec(DataSum_Biomass_FuelsRow.GT20Rott / 2)
                        .ThousandHourDc5sz5 = CDec(DataSum_Biomass_FuelsRow.GT20Rott / 2)
                    End If

                    ' Grass and Shrub fill only the live columns. The dead grass and shrub columns
                    ' stay unset for these rows.
                    If Not DataSum_Biomass_FuelsRow.IsGrassNull Then .GrassLoadLive = DataSum_Biomass_FuelsRow.Grass
                    If Not DataSum_Biomass_FuelsRow.IsShrubNull Then .ShrubLoadLive = DataSum_Biomass_FuelsRow.Shrub
                    If Not DataSum_Biomass_FuelsRow.IsPilesNull Then .PileLoadWholePlot = DataSum_Biomass_FuelsRow.Piles
                    If Not DataSum_Biomass_FuelsRow.IsCanFuelNull Then .CanopyFuelLoad = DataSum_Biomass_FuelsRow.CanFuel
                    If Not DataSum_Biomass_FuelsRow.IsStandHtNull Then .StandHeight = DataSum_Biomass_FuelsRow.StandHt
                    If Not DataSum_Biomass_FuelsRow.IsCanBaseHtNull Then .CanopyBaseHeight = DataSum_Biomass_FuelsRow.CanBaseHt
                    If Not DataSum_Biomass_FuelsRow.IsCanFuelBDNull Then .CanopyBulkDensity = DataSum_Biomass_FuelsRow.CanFuelBD
                End With
                WorkingDataset.FuelCalcTemp.AddFuelCalcTempRow(NewRow)
            Next

            ' Photo load rows supply fine woody fuel, shrub and herb values. Herb is stored as
            ' live grass.
            For Each DataSumPhotoLoadRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumPhotoLoadRow In WorkingDataset.DataSumPhotoLoad.Rows
                NewRow = WorkingDataset.FuelCalcTemp.NewFuelCalcTempRow
                With NewRow
                    .Strata = DataSumPhotoLoadRow.Strata
                    .PlotId = DataSumPhotoLoadRow.Macroplot
                    .MonStatus = DataSumPhotoLoadRow.MonStatus
                    .MonStatusOrd = DataSumPhotoLoadRow.MonStatusOrd
                    If Not DataSumPhotoLoadRow.IsOneHrNull Then .OneHour = DataSumPhotoLoadRow.OneHr
                    If Not DataSumPhotoLoadRow.IsTenHrNull Then .TenHour = DataSumPhotoLoadRow.TenHr
                    If Not DataSumPhotoLoadRow.IsHunHrNull Then .HundredHour = DataSumPhotoLoadRow.HunHr
                    If Not DataSumPhotoLoadRow.IsShrubNull Then .ShrubLoadLive = DataSumPhotoLoadRow.Shrub
                    If Not DataSumPhotoLoadRow.IsHerbNull Then .GrassLoadLive = DataSumPhotoLoadRow.Herb
                End With
                WorkingDataset.FuelCalcTemp.AddFuelCalcTempRow(NewRow)
            Next

            ' Log rows copy all 25 cells with no null guards. A null source cell raises an
            ' exception on read, and the catch ends the fill; rows from earlier loops stay in the
            ' table.
            For Each DataSumFA_LogsRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumFA_LogsRow In WorkingDataset.DataSumFA_Logs.Rows
                NewRow = WorkingDataset.FuelCalcTemp.NewFuelCalcTempRow
                With NewRow
                    .Strata = DataSumFA_LogsRow.Strata
                    .PlotId = DataSumFA_LogsRow.Macroplot
                    .MonStatus = DataSumFA_LogsRow.MonStatus
                    .MonStatusOrd = DataSumFA_LogsRow.MonStatusOrd

                    .ThousandHourDc1Sz1 = DataSumFA_LogsRow.ThHrDc1Sz1
                    .ThousandHourDc1Sz2 = DataSumFA_LogsRow.ThHrDc1Sz2
                    .ThousandHourDc1Sz3 = DataSumFA_LogsRow.ThHrDc1Sz3
                    .ThousandHourDc1Sz4 = DataSumFA_LogsRow.ThHrDc1Sz4
                    .ThousandHourDc1Sz5 = DataSumFA_LogsRow.ThHrDc1Sz5

                    .ThousandHourDc2Sz1 = DataSumFA_LogsRow.ThHrDc2Sz1
                    .ThousandHourDc2Sz2 = DataSumFA_LogsRow.ThHrDc2Sz2
                    .ThousandHourDc2Sz3 = DataSumFA_LogsRow.ThHrDc2Sz3
                    .ThousandHourDc2Sz4 = DataSumFA_LogsRow.ThHrDc2Sz4
                    .ThousandHourDc2Sz5 = DataSumFA_LogsRow.ThHrDc2Sz5

                    .ThousandHourDc3Sz1 = DataSumFA_LogsRow.ThHrDc3Sz1
                    .ThousandHourDc3Sz2 = DataSumFA_LogsRow.ThHrDc3Sz2
                    .ThousandHourDc3Sz3 = DataSumFA_LogsRow.ThHrDc3Sz3
                    .ThousandHourDc3Sz4 = DataSumFA_LogsRow.ThHrDc3Sz4
                    .ThousandHourDc3Sz5 = DataSumFA_LogsRow.ThHrDc3Sz5

                    .ThousandHourDc4Sz1 = DataSumFA_LogsRow.ThHrDc4Sz1
                    .ThousandHourDc4Sz2 = DataSumFA_LogsRow.ThHrDc4Sz2
                    .ThousandHourDc4Sz3 = DataSumFA_LogsRow.ThHrDc4Sz3
                    .ThousandHourDc4Sz4 = DataSumFA_LogsRow.ThHrDc4Sz4
                    .ThousandHourDc4Sz5 = DataSumFA_LogsRow.ThHrDc4Sz5

                    .ThousandHourDc5Sz1 = DataSumFA_LogsRow.ThHrDc5Sz1
                    .ThousandHourDc5Sz2 = DataSumFA_LogsRow.ThHrDc5Sz2
                    .ThousandHourDc5Sz3 = DataSumFA_LogsRow.ThHrDc5Sz3
                    .ThousandHourDc5Sz4 = DataSumFA_LogsRow.ThHrDc5Sz4
                    .ThousandHourDc5sz5 = DataSumFA_LogsRow.ThHrDc5Sz5
                End With
                WorkingDataset.FuelCalcTemp.AddFuelCalcTempRow(NewRow)
            Next

        Catch ex As Exception
            ' The exception is logged and not rethrown, so the caller carries on with a partly
            ' filled FuelCalcTemp.
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region "FuelCalc"

    ''' <summary>
    ''' Summarises per plot by sending FillFuelCalc the names of the plot-level key columns. These
    ''' names match the FuelCalcTemp properties set above.
    ''' </summary>
    Private Sub FillFuelCalcSummaryData(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)
        Dim IdentifiersList As List(Of String) = New List(Of String)

        Try
            ' The three names are passed in this order: plot, status, status order.
            IdentifiersList.Add("PlotId")
            IdentifiersList.Add("MonStatus")
            IdentifiersList.Add("MonStatusOrd")
            FillFuelCalc(WorkingDataset, IdentifiersList)

        Catch ex As Exception
            ' A failure is logged and swallowed, so the caller gets no signal that the plot
            ' summary was not built.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the per-plot wrapper but groups by Strata instead of PlotId, and calls
    ''' FillFuelCalcStrata with the same status keys.
    ''' </summary>
    Private Sub FillFuelCalcStrataSummaryData(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)
        Dim IdentifiersList As List(Of String) = New List(Of String)

        Try
            IdentifiersList.Add("Strata")
            IdentifiersList.Add("MonStatus")
            IdentifiersList.Add("MonStatusOrd")
            ' Only the first identifier differs from the plot-level list, so both summaries share
            ' the same status grouping.
            FillFuelCalcStrata(WorkingDataset, IdentifiersList)

        Catch ex As Exception
            ' As in the plot-level wrapper, the exception is logged and not rethrown.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

End Class
End Namespace
