' Builds the summary rows behind the analysis reports from a working summary dataset. The pile
' routine sorts pile records by their grouping columns and walks them in order. Each time the
' group values change it closes the current summary row, averaging each measure over the records
' that fed it, and then starts a new row. The vegetation routine loads definitions and detail
' rows, stops with a message when fuel constants are missing, and picks a per-plot or strata
' summary. It then scales height and biomass in place when the metric option is selected.
Imports PELTALIN.DataCapture.FIREMON.DataDictionary
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataCapturePDA.Core.DomainObject
Imports System.Reflection
Imports PELTALIN.Utilities.Logging
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities
Imports PELTALIN.ClassLibrary.QuickFindFilter
Imports PELTALIN.StatisticalAnalysis.FuelLoading
Imports PELTALIN.DataCapture.Forms
Imports PELTALIN.DataCapture.Forms.EvaluationForms
Imports PELTALIN.DataCapture.UserControls

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl


#Region " Fill Method To Build Analysis Reporting Data "


#Region " PILE ANALYSIS CREATE SUMMARY DATA "

    ''' <summary>
    ''' Produces one DataSum_PilesStrata row per distinct combination of the grouping columns. For
    ''' each group it averages pile area, ground area fraction, mass and load, kept separately for
    ''' machine and hand piles. Each average is its own sum divided by its own count, so different
    ''' fields of one row can be averaged over different subsets of records.
    ''' </summary>
    Private Sub FillPiles_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, _
                                        ByVal groupColumns As List(Of String))

        Try
            Dim sortString As New System.Text.StringBuilder
            Dim DataSumPilesStrata_existingRow As PELTALINSummaryDataSet.DataSum_PilesStrataRow = Nothing
            Dim NewDataSummaryPilesStrataRowFlag As Boolean = False

            ' The list is passed by value but is a reference type, so removing Macroplot here also
            ' removes it from the caller's list. Pile summaries are therefore never split by
            ' macroplot.
            If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
            End If

            'add items to sort string base on groupColumns
            For Each item As String In groupColumns
                ' With groups Strata and RegUnit the loop produces "Strata ASC, RegUnit ASC". An
                ' empty list gives an empty sort and leaves the view in its natural order.
                If sortString.Length > 0 Then sortString.Append(", ")
                sortString.Append(item)
                sortString.Append(" ASC")
            Next

            ' The summary loop depends on this sort. Rows of one group must sit next to each
            ' other, because a group is closed as soon as a row with different values appears.
            ' Unsorted input would emit several summary rows for the same group.
            WorkingDataset.Piles_Data.DefaultView.Sort = sortString.ToString

            'create table used to loop thru data.
            Dim pilesData As DataView = WorkingDataset.Piles_Data.DefaultView
            ' ToTable copies the rows in the view's sorted order, so iterating pilesTable follows
            ' the sort set above.
            Dim pilesTable As DataTable = pilesData.ToTable

            Dim macroCount As Integer

            ' Running sums and counts for machine piles. They are zeroed whenever a new group
            ' starts and are turned into averages when the group closes.
            Dim machinePileArea_AccumArea As Double
            Dim machineGroundAreaFracArea_AccumArea As Double
            Dim machinePileMass_AccumArea As Double
            Dim machinePileLoad_AccumArea As Double
            Dim machinePileCount As Integer
            Dim machineGroundAreaFracCount As Integer
            Dim machinePileMassCount As Integer
            Dim machinePileLoadCount As Integer

            ' Hand-pile counterparts of the machine accumulators, handled the same way.
            Dim handPileArea_AccumArea As Double
            Dim handGroundAreaFracArea_AccumArea As Double
            Dim handPileMass_AccumArea As Double
            Dim handPileLoad_AccumArea As Double
            Dim handPileCount As Integer
            Dim handGroundAreaFracCount As Integer
            Dim handPileMassCount As Integer
            Dim handPileLoadCount As Integer

            ' Per-row working values, reset for each usable pile row before a shape formula fills
            ' them.
            Dim pileVol As Double
            Dim pileCoverArea As Double

            ' For each row, first decide whether it continues the open group, then add its pile
            ' figures to the accumulators.
            For Each row As DataRow In pilesTable.Rows

                NewDataSummaryPilesStrataRowFlag = False

                ' On the first row no summary row exists, so the flag stays False and a new group
                ' is opened straight away.
                If Not DataSumPilesStrata_existingRow Is Nothing Then

                    NewDataSummaryPilesStrataRowFlag = True

                    'validate existing data summary strata row.  If strataData does not match
                    'the grouping columns then we need to start a new DataSummary row.
                    For Each groupCol As String In groupColumns

                        ' The flag stays True only while CompareColumnValues returns True for
                        ' every grouping column. The first column that returns False ends the
                        ' check and triggers closing the current group.
                        NewDataSummaryPilesStrataRowFlag = CompareColumnValues(row(groupCol), _
                                                                        DataSumPilesStrata_existingRow(groupCol))

                        If Not NewDataSummaryPilesStrataRowFlag Then
                            Exit For
                        End If
                    Next

                    'if summary row needs to be completed then do it.
                    If Not NewDataSummaryPilesStrataRowFlag Then

                        ' A count of zero leaves the field unset on the summary row rather than
                        ' dividing by zero. Example: machine pile volumes 10, 20 and 30 give
                        ' MachinePileArea 60 / 3 = 20.
                        If machinePileCount = 0 Then
                        Else
                            DataSumPilesStrata_existingRow.MachinePileArea = machinePileArea_AccumArea / machinePileCount
                        End If

                        If machineGroundAreaFracCount = 0 Then
                        Else
                            DataSumPilesStrata_existingRow.MachineGroundAreaFrac = machineGroundAreaFracArea_AccumArea / machineGroundAreaFracCount
                        End If

                        If machinePileMassCount = 0 Then
                        Else
                            DataSumPilesStrata_existingRow.MachinePileMass = machinePileMass_AccumArea / machinePileMassCount
                        End If

                        If machinePileLoadCount = 0 Then
                        Else
                            DataSumPilesStrata_existingRow.MachinePileLoad = machinePileLoad_AccumArea / machinePileLoadCount
                        End If

                        If handPileCount = 0 Then
                        Else
                            DataSumPilesStrata_existingRow.HandPileArea = handPileArea_AccumArea / handPileCount
                        End If

                        If handGroundAreaFracCount = 0 Then
                        Else
                            DataSumPilesStrata_existingRow.HandGroundAreaFrac = handGroundAreaFracArea_AccumArea / handGroundAreaFracCount
                        End If

                        If handPileMassCount = 0 Then
                        Else
                            DataSumPilesStrata_existingRow.HandPileMass = handPileMass_AccumArea / handPileMassCount
                        End If

                        If handPileLoadCount = 0 Then
                        Else
                            DataSumPilesStrata_existingRow.HandPileLoad = handPileLoad_AccumArea / handPileLoadCount
                        End If


                        ' A summary row is added to its table only when its group is closed, never
                        ' when it is created. The last group is therefore added after the loop.
                        WorkingDataset.DataSum_PilesStrata.AddDataSum_PilesStrataRow(DataSumPilesStrata_existingRow)
                    End If

                End If

                'add new summary data row if we do not have summary data row or we
                ' need to start a new one due to new grouping.
                If Not NewDataSummaryPilesStrataRowFlag Then

                    'start of a new data sum row - populate new sum row with group data and reset
                    ' summary data and accumulators that are completed for the strata
                    DataSumPilesStrata_existingRow = _
                        WorkingDataset.DataSum_PilesStrata.NewDataSum_PilesStrataRow

                    'set the grouping data in the dataSum row
                    For Each groupCol As String In groupColumns
                        ' Null group values are not copied, so those columns keep whatever the new
                        ' row holds by default.
                        If Not IsDBNull(row(groupCol)) Then
                            DataSumPilesStrata_existingRow(groupCol) = row(groupCol)
                        End If
                    Next

                    'reset accumulation variables
                    machinePileArea_AccumArea = 0
                    machineGroundAreaFracArea_AccumArea = 0
                    machinePileMass_AccumArea = 0
                    machinePileLoad_AccumArea = 0
                    machinePileCount = 0
                    machineGroundAreaFracCount = 0
                    machinePileMassCount = 0
                    machinePileLoadCount = 0
                    handPileArea_AccumArea = 0
                    handGroundAreaFracArea_AccumArea = 0
                    handPileMass_AccumArea = 0
                    handPileLoad_AccumArea = 0
                    handPileCount = 0
                    handGroundAreaFracCount = 0
                    handPileMassCount = 0
                    handPileLoadCount = 0

                    ' PlotCount is read from the first row of each group only.
                    If row.IsNull("PlotCount") Then
                        macroCount = 0
                    Else
                        macroCount = CInt(row("PlotCount"))
                    End If

                End If

                'Now complete calculations for new row.
                If (Not row.IsNull("PileShp") And Not row.IsNull("PileCnt")) Then
                    ' Rows lacking PileShp or PileCnt add nothing to any sum or count. Rows with
                    ' an unknown shape code, or with missing dimensions for their shape, keep 0
                    ' volume and cover area but are still counted below.
                    pileVol = 0
                    pileCoverArea = 0
                    ' Each shape code fills pileVol from widths and lengths only, and
                    ' pileCoverArea from a formula that also uses height. The ground fraction
                    ' later uses pileVol, and mass and load use pileCoverArea. Example for HS with
                    ' Width1 4, Height1 2 and PileCnt 1: pileVol 3.1416·2² = 12.57, and
                    ' pileCoverArea (3.1416·2·16)/6 = 16.76.
                    If CStr(row("PileShp")) = "HS" Then
                        ' Hemisphere figures need Width1 and Height1 present, even though only the
                        ' cover formula uses height.
                        If (Not row.IsNull("Width1") And Not row.IsNull("Height1")) Then
                            'hemisphere
                            pileVol = 3.1416 * (CDbl(row("Width1")) / 2) ^ 2 * CDbl(row("PileCnt"))
                            pileCoverArea = (3.1416 * CDbl(row("Height1")) * (CDbl(row("Width1")) ^ 2)) / 6 * CDbl(row("PileCnt"))
                        End If
                    End If
                    ' The paraboloid uses the same volume as the hemisphere. Only the cover term
                    ' differs, dividing by 8 instead of 6.
                    If CStr(row("PileShp")) = "PA" Then
                        If (Not row.IsNull("Width1") And Not row.IsNull("Height1")) Then
                            'paraboloid
                            pileVol = 3.1416 * (CDbl(row("Width1")) / 2) ^ 2 * CDbl(row("PileCnt"))
                            pileCoverArea = 3.1416 * CDbl(row("Height1")) * (CDbl(row("Width1")) ^ 2) / 8 * CDbl(row("PileCnt"))
                        End If
                    End If
                    ' Example: Width1 2, Length1 5, Height1 1 and PileCnt 1 give pileVol 10 and
                    ' pileCoverArea 3.1416·1·2·5/4 = 7.85.
                    If CStr(row("PileShp")) = "HC" Then
                        If (Not row.IsNull("Width1") And Not row.IsNull("Height1") And Not row.IsNull("Length1")) Then
                            'half cylinder
                            pileVol = CDbl(row("Width1")) * CDbl(row("Length1")) * CDbl(row("PileCnt"))
                            pileCoverArea = (3.1416 * CDbl(row("Height1")) * CDbl(row("Width1")) * CDbl(row("Length1")) / 4) * CDbl(row("PileCnt"))
                        End If
                    End If
                    ' The two widths are averaged for the volume. The cover formula uses both
                    ' widths and Length1 but no height.
                    If CStr(row("PileShp")) = "HF" Then
                        If (Not row.IsNull("Width1") And Not row.IsNull("Width2") And Not row.IsNull("Length1")) Then
                            'half flat spheroid
                            pileVol = (CDbl(row("Width1")) + CDbl(row("Width2"))) / 2 * CDbl(row("Length1")) * CDbl(row("PileCnt"))
                            pileCoverArea = 3.1416 * CDbl(row("Length1")) * ((CDbl(row("Width1")) ^ 2) + (CDbl(row("Width2")) ^ 2) + CDbl(row("Width1")) * CDbl(row("Width2"))) / 24 * CDbl(row("PileCnt"))

                        End If
                    End If
                    ' Unlike the other shapes, the cover term also adds the cubes of both widths.
                    If CStr(row("PileShp")) = "CR" Then
                        If (Not row.IsNull("Width1") And Not row.IsNull("Width2") And Not row.IsNull("Length1")) Then
                            'cone section
                            pileVol = 3.1416 * ((CDbl(row("Width1")) + CDbl(row("Width2"))) / 2 / 2) * (CDbl(row("Length1")) / 2) * CDbl(row("PileCnt"))
                            pileCoverArea = (3.1416 * (CDbl(row("Length1")) * ((CDbl(row("Width1")) ^ 2) + (CDbl(row("Width2")) ^ 2) + CDbl(row("Width1")) * CDbl(row("Width2"))) + (CDbl(row("Width1")) ^ 3) + (CDbl(row("Width2")) ^ 3)) / 24) * CDbl(row("PileCnt"))

                        End If
                    End If
                    If CStr(row("PileShp")) = "HE" Then
                        If (Not row.IsNull("Width1") And Not row.IsNull("Height1") And Not row.IsNull("Length1")) Then
                            'half ellipsoid
                            pileVol = 3.1416 * (CDbl(row("Width1")) / 2) * (CDbl(row("Length1")) / 2) * CDbl(row("PileCnt"))
                            pileCoverArea = 3.1416 * CDbl(row("Height1")) * CDbl(row("Width1")) * CDbl(row("Length1")) / 6 * CDbl(row("PileCnt"))

                        End If
                    End If
                    ' The irregular solid needs all six dimensions. Widths and lengths are each
                    ' averaged for the volume, and the sums of lengths, widths and heights are
                    ' multiplied for the cover term.
                    If CStr(row("PileShp")) = "IS" Then
                        If (Not row.IsNull("Width1") And Not row.IsNull("Width2") And Not row.IsNull("Height1") And Not row.IsNull("Height2") And Not row.IsNull("Length1") And Not row.IsNull("Length2")) Then
                            'irregular solid
                            pileVol = (CDbl(row("Width1")) + CDbl(row("Width2"))) / 2 * ((CDbl(row("Length1")) + CDbl(row("Length2"))) / 2) * CDbl(row("PileCnt"))
                            pileCoverArea = (CDbl(row("Length1")) + CDbl(row("Length2"))) * (CDbl(row("Width1")) + CDbl(row("Width2"))) * (CDbl(row("Height1")) + CDbl(row("Height2"))) / 8 * CDbl(row("PileCnt"))

                        End If
                    End If
                    ' Any PileType other than "Machine" falls into the hand branch. A null
                    ' PileType makes CStr throw, and the outer Catch then logs it and ends the
                    ' method.
                    If CStr(row("PileType")) = "Machine" Then
                        machinePileArea_AccumArea = machinePileArea_AccumArea + pileVol
                        machinePileCount += 1
                        If Not row.IsNull("NumPilesAc") Then
                            If CDbl(row("NumPilesAc")) > 0 Then
                                ' The ground fraction is added only when NumPilesAc is positive,
                                ' so a zero or null value never divides. Example: pileVol 12.57
                                ' and NumPilesAc 10 give 12.57·2.29568E-05/10 ≈ 0.0000289.
                                machineGroundAreaFracArea_AccumArea = machineGroundAreaFracArea_AccumArea + (pileVol * 2.29568E-05 / CDbl(row("NumPilesAc")))
                                machineGroundAreaFracCount += 1
                            End If
                        End If

                        ' Mass needs PackRatio, SpecGrav and NumPilesAc. The mass count grows even
                        ' when NumPilesAc is zero; the load count does not.
                        If (Not row.IsNull("PackRatio") And Not row.IsNull("SpecGrav") And Not row.IsNull("NumPilesAc")) Then
                            'machine pile only for load fields
                            Dim BoleVol As Double
                            Dim pileMassTon As Double
                            BoleVol = pileCoverArea * CDbl(row("PackRatio"))
                            ' Example: cover 16.76, PackRatio 0.2 and SpecGrav 0.5 give BoleVol
                            ' 3.352 and pileMassTon ≈ 104.58. That adds ≈ 0.0523 to the mass sum,
                            ' and with NumPilesAc 10 it adds ≈ 0.00523 to the load sum.
                            pileMassTon = BoleVol * (CDbl(row("SpecGrav")) / 0.016026)
                            machinePileMass_AccumArea = machinePileMass_AccumArea + (pileMassTon / 2000)
                            machinePileMassCount += 1
                            If CDbl(row("NumPilesAc")) > 0 Then
                                machinePileLoad_AccumArea = machinePileLoad_AccumArea + ((pileMassTon / 2000) / CDbl(row("NumPilesAc")))
                                machinePileLoadCount += 1
                            End If
                        End If

                    Else
                        ' Hand piles feed the same area and ground-fraction sums as machine piles.
                        ' Their mass, however, comes from the regression below rather than from
                        ' PackRatio and SpecGrav.
                        handPileArea_AccumArea = handPileArea_AccumArea + pileVol
                        handPileCount += 1
                        If Not row.IsNull("NumPilesAc") Then
                            If CDbl(row("NumPilesAc")) > 0 Then
                                handGroundAreaFracArea_AccumArea = handGroundAreaFracArea_AccumArea + (pileVol * 2.29568E-05 / CDbl(row("NumPilesAc")))
                                handGroundAreaFracCount += 1
                            End If
                        End If
                        ' Hand mass needs only NumPilesAc. PackRatio and SpecGrav are ignored
                        ' here, but PileComp is read, and a null PileComp throws inside CStr.
                        If Not row.IsNull("NumPilesAc") Then
                            'hand pile calculations
                            Dim FuelLoadTemp As Double
                            ' The scaled value overwrites pileCoverArea for the rest of this row
                            ' only. It is reset before the next row.
                            pileCoverArea = pileCoverArea * 0.0283168
                            ' Both branches give exp(0.2106) ≈ 1.2344 at a value of 1, so the
                            ' switch from linear to power form has no jump. A zero cover area
                            ' gives zero here. The later Log(0) is negative infinity, so Exp
                            ' returns 0 and adds nothing.
                            If pileCoverArea < 1 Then
                                FuelLoadTemp = Math.Exp(0.2106) * pileCoverArea
                            Else
                                FuelLoadTemp = Math.Exp(0.2106 + 0.7691 * Math.Log(pileCoverArea))
                            End If
                            ' Example: cover 16.76 scales to ≈ 0.4746, giving FuelLoadTemp ≈
                            ' 0.5858. The conifer term is then exp(4.4281 + 0.8028·ln 0.5858) ≈
                            ' 54.53, which scales to ≈ 0.0601 mass. Non-conifer rows use the
                            ' second pair of coefficients.
                            If CStr(row("PileComp")) = "Conifer" Then
                                handPileMass_AccumArea = handPileMass_AccumArea + (Math.Exp(4.4281 + 0.8028 * Math.Log(FuelLoadTemp)) * 0.00110231)
                                If CDbl(row("NumPilesAc")) > 0 Then
                                    handPileLoad_AccumArea = handPileLoad_AccumArea + (Math.Exp(4.4281 + 0.8028 * Math.Log(FuelLoadTemp)) * 0.00110231 / CDbl(row("NumPilesAc")))
                                End If
                            Else
                                handPileMass_AccumArea = handPileMass_AccumArea + (Math.Exp(3.0393 + 1.3129 * Math.Log(FuelLoadTemp)) * 0.00110231)
                                If CDbl(row("NumPilesAc")) > 0 Then
                                    handPileLoad_AccumArea = handPileLoad_AccumArea + (Math.Exp(3.0393 + 1.3129 * Math.Log(FuelLoadTemp)) * 0.00110231 / CDbl(row("NumPilesAc")))
                                End If
                            End If
                            ' The mass count grows for every hand row with NumPilesAc. Load counts
                            ' only rows with a positive NumPilesAc, matching the rows whose load
                            ' was added above.
                            handPileMassCount += 1
                            If CDbl(row("NumPilesAc")) > 0 Then
                                handPileLoadCount += 1
                            End If
                        End If
                    End If
                End If
            Next

            'record final summary/accumulated data into sum table.
            If Not DataSumPilesStrata_existingRow Is Nothing Then

                ' Closes the last group, using the same zero-count rule as the in-loop close. An
                ' empty pile table leaves the row Nothing and adds no summary rows.
                If machinePileCount = 0 Then
                Else
                    DataSumPilesStrata_existingRow.MachinePileArea = machinePileArea_AccumArea / machinePileCount
                End If

                If machineGroundAreaFracCount = 0 Then
                Else
                    DataSumPilesStrata_existingRow.MachineGroundAreaFrac = machineGroundAreaFracArea_AccumArea / machineGroundAreaFracCount
                End If

                If machinePileMassCount = 0 Then
                Else
                    DataSumPilesStrata_existingRow.MachinePileMass = machinePileMass_AccumArea / machinePileMassCount
                End If

                If machinePileLoadCount = 0 Then
                Else
                    DataSumPilesStrata_existingRow.MachinePileLoad = machinePileLoad_AccumArea / machinePileLoadCount
                End If

                If handPileCount = 0 Then
                Else
                    DataSumPilesStrata_existingRow.HandPileArea = handPileArea_AccumArea / handPileCount
                End If

                If handGroundAreaFracCount = 0 Then
                Else
                    DataSumPilesStrata_existingRow.HandGroundAreaFrac = handGroundAreaFracArea_AccumArea / handGroundAreaFracCount
                End If

                If handPileMassCount = 0 Then
                Else
                    DataSumPilesStrata_existingRow.HandPileMass = handPileMass_AccumArea / handPileMassCount
                End If

                If handPileLoadCount = 0 Then
                Else
                    DataSumPilesStrata_existingRow.HandPileLoad = handPileLoad_AccumArea / handPileLoadCount
                End If

                ' The last group is added here because no later row triggers its close inside the
                ' loop.
                WorkingDataset.DataSum_PilesStrata.AddDataSum_PilesStrataRow(DataSumPilesStrata_existingRow)
            End If

        Catch ex As Exception
            ' Summary rows already added stay in the table. A group still open when the error
            ' occurred is not added.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Runs the vegetation summary steps in a fixed order: load data definitions, clear FLV_Data,
    ''' refill it, summarize, then convert units. StrataReport picks both the summary routine and
    ''' the summary table that is converted to metric.
    ''' </summary>
    Private Sub FillFLVegSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, _
                                     ByVal StrataReport As Boolean)

        Try

            ' List of columns to summarize data by.
            Dim groupColumns As New List(Of String)
            ' Ten grouping columns, from strata down to item, are handed to whichever summary
            ' routine runs below.
            groupColumns.Add(WorkingDataset.FLV_Data.StrataColumn.ColumnName)
            groupColumns.Add(WorkingDataset.FLV_Data.RegUnitColumn.ColumnName)
            groupColumns.Add(WorkingDataset.FLV_Data.ProjUnitColumn.ColumnName)
            groupColumns.Add(WorkingDataset.FLV_Data.MacroplotColumn.ColumnName)
            groupColumns.Add(WorkingDataset.FLV_Data.MonStatusOrdColumn.ColumnName)
            groupColumns.Add(WorkingDataset.FLV_Data.MonStatusColumn.ColumnName)
            groupColumns.Add(WorkingDataset.FLV_Data.NumTranColumn.ColumnName)
            groupColumns.Add(WorkingDataset.FLV_Data.TransectColumn.ColumnName)
            groupColumns.Add(WorkingDataset.FLV_Data.SampLocColumn.ColumnName)
            groupColumns.Add(WorkingDataset.FLV_Data.ItemColumn.ColumnName)

            ' Starts False. The check after FillFLVeg_DataTable reads whatever value it holds at
            ' that point.
            Dim MissingFuelConstants As Boolean
            MissingFuelConstants = False

            'fills data definition into working table
            Me.FillDataDefinition(WorkingDataset)

            'clear the existing summary data
            WorkingDataset.FLV_Data.Clear()

            'fill the new summary fields
            FillFLVeg_DataTable(WorkingDataset, MissingFuelConstants)

            ' When fuel constants are flagged missing and _FuelConstantReport is False, the user
            ' sees the message. The method then returns before any summary rows are built or
            ' converted.
            If MissingFuelConstants = True And _FuelConstantReport = False Then
                MsgBox("Missing fuel constants.     " & vbCrLf & "Run Report 'Fuel Constants: Surface Fuels - Vegetation' to View Macroplots and SampleEvents with Missing Fuel Constants.  ", MsgBoxStyle.Exclamation, "Summary Report Error")
                Exit Sub
            End If

            ' StrataReport False fills DataSumFLV through FillFLVeg_DataSum. True fills
            ' DataSumFLV_Strata through FillFLVeg_DataSumStrata.
            If StrataReport = False Then

                'loop thru imported, missing obs. data and create summary data recs.
                ' where applicable.  Also, populates accumulators and summary table for analysis reports.
                FillFLVeg_DataSum(WorkingDataset, groupColumns)

            Else
                FillFLVeg_DataSumStrata(WorkingDataset, groupColumns)
            End If

            ' convert English units to metric units when metric is selected
            If StrataReport = False Then

                ' Metric conversion multiplies values in place and skips nulls. Example: Height 2
                ' becomes 0.6096 and Biomass 5 becomes 1.12085.
                If radMetric.Checked Then
                    For Each SumRow As PELTALINSummaryDataSet.DataSumFLVRow In WorkingDataset.DataSumFLV.Rows
                        If Not SumRow.IsHeightNull Then
                            SumRow.Height = SumRow.Height * 0.3048
                        End If
                        If Not SumRow.IsBiomassNull Then
                            SumRow.Biomass = SumRow.Biomass * 0.22417
                        End If
                    Next
                End If
            Else

                ' The strata table gets the same factors and null handling as the per-plot table
                ' above.
                If radMetric.Checked Then
                    For Each SumRow As PELTALINSummaryDataSet.DataSumFLV_StrataRow In WorkingDataset.DataSumFLV_Strata.Rows
                        If Not SumRow.IsHeightNull Then
                            SumRow.Height = SumRow.Height * 0.3048
                        End If
                        If Not SumRow.IsBiomassNull Then
                            SumRow.Biomass = SumRow.Biomass * 0.22417
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            ' Any exception in the steps above is logged, and the method ends without the later
            ' steps running.
            ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try

    End Sub


#End Region

End Class
End Namespace
