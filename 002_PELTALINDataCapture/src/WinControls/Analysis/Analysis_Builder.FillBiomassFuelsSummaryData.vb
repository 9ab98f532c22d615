' Builds the biomass fuels summary data for a report and optionally rescales it to metric. It
' first gathers the column names that the strata summary filters and subtotals on. It then fills
' the data definitions and the biomass fuels summary table, and fills the strata table only when a
' strata report is requested. When the metric option is checked it multiplies the filled values in
' place, in the summary table for a plain report or in the strata table for a strata report.
' Filling must come before converting, because the conversion walks the rows the fills have just
' produced.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' WorkingDataset is passed ByRef and its tables are changed in place. StrataReport picks both
    ''' which extra table is filled and which table is rescaled.
    ''' </summary>
    Private Sub FillBiomassFuelsSummaryData(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal StrataReport As Boolean)
        Try
            'Fill in applicable filters and subtotal columns------------------------
            Dim filters As New List(Of String)
            filters.Add(WorkingDataset.CBI_Data.StrataColumn.ColumnName)
            ' This is the only entry taken from Piles_Data; all the others name CBI_Data columns.
            filters.Add(WorkingDataset.Piles_Data.PlotCountColumn.ColumnName)
            filters.Add(WorkingDataset.CBI_Data.RegUnitColumn.ColumnName)
            filters.Add(WorkingDataset.CBI_Data.ProjUnitColumn.ColumnName)
            filters.Add(WorkingDataset.CBI_Data.MacroplotColumn.ColumnName)
            filters.Add(WorkingDataset.CBI_Data.MonStatusOrdColumn.ColumnName)
            filters.Add(WorkingDataset.CBI_Data.MonStatusColumn.ColumnName)
            '----------------------------------------------------------------------
            'Fill all data definitions---------------------------------------------
            FillDataDefinition(WorkingDataset)
            '----------------------------------------------------------------------
            'Fill data tables
            FillBiomassFuels_DataSum(WorkingDataset)
            ' This test and the one below check the same flag for True and then False, so exactly
            ' one of them runs on each call.
            If StrataReport = True Then
                FillBiomassFuels_DataSumStrata(WorkingDataset, filters)
            End If
            ' The Else of this block handles the strata case, which is why the conversion is split
            ' into two parallel loops over different row types.
            If StrataReport = False Then
                'convert to metric if needed-------------------------------------------
                If Me.radMetric.Checked = True Then
                    ' Every row is scaled in place with nothing marking it as converted. Running
                    ' this loop a second time on the same rows would scale the values twice.
                    For Each drow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_Biomass_FuelsRow In WorkingDataset.DataSum_Biomass_Fuels.Rows
                        ' Each Is...Null check guards the typed property, which cannot be read
                        ' while the column holds DBNull. Null cells therefore stay null, and only
                        ' present values are scaled. For example, a Duff of 10 becomes 10 ×
                        ' 0.22417 = 2.2417.
                        If drow.IsDuffNull = False Then drow.Duff = (drow.Duff * 0.22417)
                        If drow.IsUppDuffNull = False Then drow.UppDuff = (drow.UppDuff * 0.22417)
                        If drow.IsLowDuffNull = False Then drow.LowDuff = (drow.LowDuff * 0.22417)
                        If drow.IsLitterNull = False Then drow.Litter = (drow.Litter * 0.22417)
                        If drow.IsLichenNull = False Then drow.Lichen = (drow.Lichen * 0.22417)
                        If drow.IsLiveMossNull = False Then drow.LiveMoss = (drow.LiveMoss * 0.22417)
                        If drow.IsDeadMossNull = False Then drow.DeadMoss = (drow.DeadMoss * 0.22417)
                        If drow.IsOneHrNull = False Then drow.OneHr = (drow.OneHr * 0.22417)
                        If drow.IsTenHrNull = False Then drow.TenHr = (drow.TenHr * 0.22417)
                        If drow.IsHunHrNull = False Then drow.HunHr = (drow.HunHr * 0.22417)
                        If drow.IsThouHrSndNull = False Then drow.ThouHrSnd = (drow.ThouHrSnd * 0.22417)
                        If drow.IsThouHrRottNull = False Then drow.ThouHrRott = (drow.ThouHrRott * 0.22417)
                        If drow.IsGT3To9SndNull = False Then drow.GT3To9Snd = (drow.GT3To9Snd * 0.22417)
                        If drow.IsGT3To9RottNull = False Then drow.GT3To9Rott = (drow.GT3To9Rott * 0.22417)
                        If drow.IsGT9To20SndNull = False Then drow.GT9To20Snd = (drow.GT9To20Snd * 0.22417)
                        If drow.IsGT9To20RottNull = False Then drow.GT9To20Rott = (drow.GT9To20Rott * 0.22417)
                        If drow.IsGT20SndNull = False Then drow.GT20Snd = (drow.GT20Snd * 0.22417)
                        If drow.IsGT20RottNull = False Then drow.GT20Rott = (drow.GT20Rott * 0.22417)
                        If drow.IsGrassNull = False Then drow.Grass = (drow.Grass * 0.22417)
                        If drow.IsShrubNull = False Then drow.Shrub = (drow.Shrub * 0.22417)
                        If drow.IsPilesNull = False Then drow.Piles = (drow.Piles * 0.22417)
                        If drow.IsCanFuelNull = False Then drow.CanFuel = (drow.CanFuel * 0.22417)
                        ' The two height columns use 0.3048 rather than the factor shared by the
                        ' fuel loads, so a StandHt of 50 becomes 15.24.
                        If drow.IsStandHtNull = False Then drow.StandHt = (drow.StandHt * 0.3048)
                        If drow.IsCanBaseHtNull = False Then drow.CanBaseHt = (drow.CanBaseHt * 0.3048)
                        ' Canopy bulk density has its own factor, so a CanFuelBD of 2 becomes
                        ' 32.036926.
                        If drow.IsCanFuelBDNull = False Then drow.CanFuelBD = (drow.CanFuelBD * 16.018463)
                    Next drow
                End If
                '----------------------------------------------------------------------
            Else
                'convert to metric if needed-------------------------------------------
                If Me.radMetric.Checked = True Then
                    ' For a strata report only the strata rows are scaled. The summary table
                    ' filled earlier keeps its unconverted values.
                    For Each strow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_Biomass_Fuels_StrataRow In WorkingDataset.DataSum_Biomass_Fuels_Strata.Rows
                        If strow.IsDuffNull = False Then strow.Duff = (strow.Duff * 0.22417)
                        If strow.IsUppDuffNull = False Then strow.UppDuff = (strow.UppDuff * 0.22417)
                        If strow.IsLowDuffNull = False Then strow.LowDuff = (strow.LowDuff * 0.22417)
                        If strow.IsLitterNull = False Then strow.Litter = (strow.Litter * 0.22417)
                        If strow.IsLichenNull = False Then strow.Lichen = (strow.Lichen * 0.22417)
                        If strow.IsLiveMossNull = False Then strow.LiveMoss = (strow.LiveMoss * 0.22417)
                        If strow.IsDeadMossNull = False Then strow.DeadMoss = (strow.DeadMoss * 0.22417)
                        If strow.IsOneHrNull = False Then strow.OneHr = (strow.OneHr * 0.22417)
                        If strow.IsTenHrNull = False Then strow.TenHr = (strow.TenHr * 0.22417)
                        If strow.IsHunHrNull = False Then strow.HunHr = (strow.HunHr * 0.22417)
                        If strow.IsThouHrSndNull = False Then strow.ThouHrSnd = (strow.ThouHrSnd * 0.22417)
                        If strow.IsThouHrRottNull = False Then strow.ThouHrRott = (strow.ThouHrRott * 0.22417)
                        If strow.IsGT3To9SndNull = False Then strow.GT3To9Snd = (strow.GT3To9Snd * 0.22417)
                        If strow.IsGT3To9RottNull = False Then strow.GT3To9Rott = (strow.GT3To9Rott * 0.22417)
                        If strow.IsGT9To20SndNull = False Then strow.GT9To20Snd = (strow.GT9To20Snd * 0.22417)
                        If strow.IsGT9To20RottNull = False Then strow.GT9To20Rott = (strow.GT9To20Rott * 0.22417)
                        If strow.IsGT20SndNull = False Then strow.GT20Snd = (strow.GT20Snd * 0.22417)
                        If strow.IsGT20RottNull = False Then strow.GT20Rott = (strow.GT20Rott * 0.22417)
                        If strow.IsGrassNull = False Then strow.Grass = (strow.Grass * 0.22417)
                        If strow.IsShrubNull = False Then strow.Shrub = (strow.Shrub * 0.22417)
                        If strow.IsPilesNull = False Then strow.Piles = (strow.Piles * 0.22417)
                        If strow.IsCanFuelNull = False Then strow.CanFuel = (strow.CanFuel * 0.22417)
                        If strow.IsStandHtNull = False Then strow.StandHt = (strow.StandHt * 0.3048)
                        If strow.IsCanBaseHtNull = False Then strow.CanBaseHt = (strow.CanBaseHt * 0.3048)
                        If strow.IsCanFuelBDNull = False Then strow.CanFuelBD = (strow.CanFuelBD * 16.018463)
                    Next strow
                End If
                '----------------------------------------------------------------------
            End If
        Catch ex As Exception
            ' The exception is logged and not rethrown. The caller continues with whatever was
            ' filled or converted before the failure.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
End Class
End Namespace
