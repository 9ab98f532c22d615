' Rolls pile survey rows up into one summary row per distinct combination of the grouping columns,
' working out each pile's ground area and volume from its shape code and dimensions and totalling
' them separately for machine and hand piles. Rows are sorted on the grouping columns first, so
' one pass can spot a group boundary where the key changes, write the running totals into the
' current summary row and start a new one. Each total has its own counter, and a summary column is
' filled only when at least one row fed that counter. Any exception stops the pass and is logged,
' so groups already added stay in DataSum_Piles.
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl


    ''' <summary>
    ''' groupColumns gives both the sort order and the key compared between rows, so every name must
    ''' be a column in Piles_Data and in DataSum_Piles. With an empty list the sort is blank and
    ''' every row falls into a single summary row.
    ''' </summary>
    Private Sub FillPiles_DataSum(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As System.Collections.Generic.List(Of String))
        'v1.3.3.6
        Try
            ' Builds a DataView sort string, e.g. columns A and B give "A ASC, B ASC".
            Dim mySortBuilder As New System.Text.StringBuilder
            Dim mySumRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_PilesRow = Nothing
            Dim matchFound As Boolean = False
            Dim myDataView As DataView
            Dim myDataTable As DataTable
            Dim PileArea, PileVolume, PileMass, GroundAreaFrac As Double
            Dim NumMachine, NumMachineAv, NumMachinevl, NumMachinemass As Integer
            Dim PileAreaHand, PileVolumeHand, PileMassHand, GroundAreaFracHand As Double
            Dim NumHand, NumHandAv, NumHandvl, NumHandmass As Integer

            'Set up datatable sort
            For Each sortColumn In groupColumns
                If mySortBuilder.Length > 0 Then
                    mySortBuilder.Append(", ")
                End If
                mySortBuilder.Append(sortColumn)
                mySortBuilder.Append(" ASC")
            Next

            'Filter working dataset
            WorkingDataset.Piles_Data.DefaultView.Sort = mySortBuilder.ToString
            myDataView = WorkingDataset.Piles_Data.DefaultView
            ' ToTable copies the rows in the view's sorted order, which the group-boundary check
            ' below relies on, since equal keys must be adjacent.
            myDataTable = myDataView.ToTable

            For Each dr As DataRow In myDataTable.Rows
                matchFound = False
                ' mySumRow is Nothing only before the first row, so the first row always starts a
                ' new group.
                If mySumRow IsNot Nothing Then
                    'A mysumrow has been selected, check to see if this sum row needs updating
                    matchFound = True
                    For Each groupColumn In groupColumns
                        ' Each grouping column is compared through CompareColumnValues, and the
                        ' first mismatch ends the group.
                        matchFound = CompareColumnValues(dr(groupColumn), mySumRow(groupColumn))
                        If matchFound = False Then
                            Exit For
                        End If
                    Next
                    ' On a key change the finished group's totals are written before mySumRow is
                    ' replaced below. Columns whose counter is still zero keep whatever value the
                    ' new row was created with.
                    If matchFound = False Then
                        'add this row to the data table
                        If NumMachine = 0 Then
                            'do nothing
                        Else
                            mySumRow.MachinePileArea = PileArea
                        End If
                        If NumMachinemass = 0 Then
                            'do nothing
                        Else
                            mySumRow.MachineGroundAreaFrac = GroundAreaFrac
                        End If
                        If NumMachineAv = 0 Then
                            'do nothing
                        Else
                            mySumRow.MachinePileMass = PileMass
                        End If

                        If NumMachinevl = 0 Then
                            'do nothing
                        Else
                            mySumRow.MachinePileLoad = PileVolume
                        End If

                        If NumHand = 0 Then
                            'do nothing
                        Else
                            mySumRow.HandPileArea = PileAreaHand
                        End If

                        If NumHandmass = 0 Then
                            'do nothing
                        Else
                            mySumRow.HandGroundAreaFrac = GroundAreaFracHand
                        End If

                        If NumHandAv = 0 Then
                            'do nothing
                        Else
                            mySumRow.HandPileMass = PileMassHand
                        End If

                        If NumHandvl = 0 Then
                            'do nothing
                        Else
                            mySumRow.HandPileLoad = PileVolumeHand
                        End If

                        ' The summary row stays detached until its group is complete, so only
                        ' finished groups are added to the table.
                        WorkingDataset.DataSum_Piles.AddDataSum_PilesRow(mySumRow)
                    End If
                End If

                ' Also reached for the very first row. The group values are copied from the row
                ' that opens the group, and the accumulators are reset so that totals never carry
                ' over between groups.
                If matchFound = False Then
                    'Need to create a new datasum_piles row
                    mySumRow = WorkingDataset.DataSum_Piles.NewDataSum_PilesRow
                    'initialize group values
                    For Each groupColumn In groupColumns
                        ' DBNull key values are not copied, which leaves that column as the new
                        ' row was created.
                        If Not IsDBNull(dr(groupColumn)) Then
                            mySumRow(groupColumn) = dr(groupColumn)
                        End If
                    Next

                    'initialize numeric values
                    PileArea = 0
                    GroundAreaFrac = 0
                    PileMass = 0
                    PileVolume = 0
                    NumMachine = 0
                    NumMachinemass = 0
                    NumMachineAv = 0
                    NumMachinevl = 0
                    PileAreaHand = 0
                    GroundAreaFracHand = 0
                    PileMassHand = 0
                    PileVolumeHand = 0
                    NumHand = 0
                    NumHandmass = 0
                    NumHandAv = 0
                    NumHandvl = 0
                End If

                'compute each type of sum
                If dr.IsNull("PileShp") = False And dr.IsNull("PileCnt") = False Then
                    ' Both areas start at zero, so an unrecognised shape code or missing
                    ' dimensions still count the row below but add nothing to the totals.
                    Dim pilearea2d As Double = 0
                    Dim pilearea3d As Double = 0
                    ' Shape codes are compared exactly, case-sensitive. For example, Width1 10,
                    ' Height1 5, PileCnt 1 gives area 3.1416*25 = 78.54 and volume
                    ' 3.1416*5*100/6 = 261.8.
                    If CStr(dr("PileShp")) = "HS" Then
                        If dr.IsNull("Width1") = False And dr.IsNull("Height1") = False Then
                            'Half sphere
                            'does not use hte "Major axes diameter (Width2)
                            pilearea2d = 3.1416 * (CDbl(dr("Width1")) / 2) ^ 2 * CDbl(dr("PileCnt"))
                            pilearea3d = ((3.1416 * CDbl(dr("Height1")) * CDbl(dr("Width1")) ^ 2) / 6) * CDbl(dr("PileCnt"))
                        End If
                    End If
                    ' Same area as "HS", but the volume divides by 8 instead of 6, e.g. Width1 10,
                    ' Height1 5 gives 3.1416*5*100/8 = 196.35.
                    If CStr(dr("PileShp")) = "PA" Then
                        If dr.IsNull("Width1") = False And dr.IsNull("Height1") = False Then
                            'paraboloid
                            'does not use hte "Major axes diameter (Width2)
                            pilearea2d = 3.1416 * (CDbl(dr("Width1")) / 2) ^ 2 * CDbl(dr("PileCnt"))
                            pilearea3d = (((3.1416 * CDbl(dr("Height1")) * CDbl(dr("Width1")) ^ 2) / 8)) * CDbl(dr("PileCnt"))
                        End If
                    End If

                    ' Area is a rectangle. For example, Width1 4, Length1 10, Height1 2 gives area
                    ' 40 and volume 3.1416*2*4*10/4 = 62.83.
                    If CStr(dr("PileShp")) = "HC" Then
                        'Half cylinder
                        If dr.IsNull("Width1") = False And dr.IsNull("Height1") = False And dr.IsNull("Length1") = False Then
                            pilearea2d = CDbl(dr("Width1")) * CDbl(dr("Length1")) * CDbl(dr("PileCnt"))
                            pilearea3d = (((3.1416 * CDbl(dr("Height1")) * CDbl(dr("Width1")) * CDbl(dr("Length1"))) / 4)) * CDbl(dr("PileCnt"))
                        End If
                    End If

                    ' Area averages the two widths. For example, Width1 2, Width2 4, Length1 6
                    ' gives area 3*6 = 18 and volume 3.1416*6*(4+16+8)/24 = 21.99. Height is not
                    ' read.
                    If CStr(dr("PileShp")) = "HF" Then
                        If dr.IsNull("Width1") = False And dr.IsNull("Width2") = False And dr.IsNull("Length1") = False Then
                            'Half Frustum
                            'use width 1 and 2 only - 2d
                            pilearea2d = ((CDbl(dr("Width1")) + CDbl(dr("Width2"))) / 2) * CDbl(dr("Length1")) * CDbl(dr("PileCnt"))
                            'Volume
                            pilearea3d = ((3.1416 * CDbl(dr("Length1")) * (CDbl(dr("Width1")) ^ 2 + CDbl(dr("Width2")) ^ 2 + (CDbl(dr("Width1")) * CDbl(dr("Width2")))) / 24)) * CDbl(dr("PileCnt"))
                        End If
                    End If

                    ' With the same inputs as the "HF" example (2, 4, 6), the area is 3.1416*1.5*3
                    ' = 14.14 and the volume 3.1416*(6*28+8+64)/24 = 31.42.
                    If CStr(dr("PileShp")) = "CR" Then
                        If dr.IsNull("Width1") = False And dr.IsNull("Width2") = False And dr.IsNull("Length1") = False Then
                            'Cylindrical Rectangle
                            'dont need length2 (has length option) - 2d
                            'pi*(1/2(a+b)/2)
                            pilearea2d = ((3.1416 * ((CDbl(dr("Width1")) + CDbl(dr("Width2"))) / 2) / 2) * (CDbl(dr("Length1")) / 2)) * CDbl(dr("PileCnt"))
                            'Volume
                            pilearea3d = (3.1416 * ((CDbl(dr("Length1")) * ((CDbl(dr("Width1")) ^ 2) + (CDbl(dr("Width2")) ^ 2) + (CDbl(dr("Width1")) * CDbl(dr("Width2"))))) + CDbl(dr("Width1")) ^ 3 + CDbl(dr("Width2")) ^ 3) / 24) * CDbl(dr("PileCnt"))
                        End If
                    End If

                    ' Elliptical footprint. For example, Width1 4, Length1 6, Height1 3 gives area
                    ' 3.1416*2*3 = 18.85 and volume 3.1416*3*4*6/6 = 37.70.
                    If CStr(dr("PileShp")) = "HE" Then
                        If dr.IsNull("Width1") = False And dr.IsNull("Height1") = False And dr.IsNull("Length1") = False Then
                            'Half elipsoid
                            'dont need Height 2 or width 2 (has height 2 option?)
                            'a
                            pilearea2d = (3.1416 * (CDbl(dr("Width1")) / 2) * (CDbl(dr("Length1")) / 2)) * CDbl(dr("PileCnt"))
                            'vol
                            'phi*a*b*h/6
                            pilearea3d = (((3.1416 * CDbl(dr("Height1")) * CDbl(dr("Width1")) * CDbl(dr("Length1"))) / 6)) * CDbl(dr("PileCnt"))
                        End If
                    End If

                    ' All six dimensions must be present. For example, widths 2 and 4, lengths 6
                    ' and 10, heights 1 and 3 give area 3*8 = 24 and volume 16*6*4/8 = 48.
                    If CStr(dr("PileShp")) = "IS" Then
                        If dr.IsNull("Width1") = False And dr.IsNull("Width2") = False And dr.IsNull("Height1") = False And dr.IsNull("Height2") = False And dr.IsNull("Length1") = False And dr.IsNull("Length2") = False Then
                            'Irregular shape
                            '(c+d)
                            pilearea2d = (((CDbl(dr("Width1")) + CDbl(dr("Width2"))) / 2) * ((CDbl(dr("Length1")) + CDbl(dr("Length2"))) / 2)) * CDbl(dr("PileCnt"))
                            'e
                            pilearea3d = ((((CDbl(dr("Length1")) + CDbl(dr("Length2"))) * (CDbl(dr("Width1")) + CDbl(dr("Width2")))) * (CDbl(dr("Height1")) + CDbl(dr("Height2")))) / 8) * CDbl(dr("PileCnt"))
                        End If
                    End If

                    ' Any PileType other than exactly "Machine" is treated as hand. A DBNull
                    ' PileType makes CStr throw, which ends the whole pass through the Catch.
                    If CStr(dr("PileType")) = "Machine" Then
                        PileArea += pilearea2d
                        NumMachine += 1

                        If dr.IsNull("NumPilesAc") = False Then
                            If CDbl(dr("NumPilesAc")) > 0 Then
                                ' Ground fraction is summed per row and divided by that row's
                                ' NumPilesAc, e.g. area 78.54 with NumPilesAc 10 adds
                                ' 78.54*0.0000229568/10 = 0.00018. Rows with NumPilesAc zero or
                                ' below are skipped and not counted.
                                GroundAreaFrac += pilearea2d * 0.0000229568 / CDbl(dr("NumPilesAc"))
                                NumMachinemass += 1
                            End If
                        End If

                        ' Machine mass needs PackRatio, SpecGrav and NumPilesAc all present.
                        ' Otherwise the row adds to area only.
                        If dr.IsNull("PackRatio") = False And dr.IsNull("SpecGrav") = False And dr.IsNull("NumPilesAc") = False Then
                            'Pile mass=pile volume*specific gravity*packing ratio
                            Dim pilevolumeholder As Double = pilearea3d * CDbl(dr("PackRatio"))
                            ' For example, volume 261.8, PackRatio 0.2 and SpecGrav 0.5 give
                            ' 52.36*0.5/0.016026 = 1633.6, so PileMass grows by 0.817.
                            Dim pilemassholder As Double = ((pilevolumeholder * (CDbl(dr("SpecGrav")) / 0.016026)))
                            PileMass += pilemassholder / 2000
                            '%to SG to lb/ft^3 to lb to ton
                            NumMachineAv += 1

                            ' The per-NumPilesAc share feeds MachinePileLoad. With NumPilesAc 10
                            ' the example above adds 0.0817.
                            If CDbl(dr("NumPilesAc")) > 0 Then
                                PileVolume += (pilemassholder / 2000) / CDbl(dr("NumPilesAc"))
                            End If

                            ' Counted even when NumPilesAc is not positive, so MachinePileLoad can
                            ' be written as 0 for a group whose rows all had nonpositive
                            ' NumPilesAc.
                            NumMachinevl += 1
                        End If
                    Else
                        'Hand
                        PileAreaHand += pilearea2d
                        ' Hand piles mirror the machine area and ground-fraction sums but use
                        ' their own accumulators and counters.
                        NumHand += 1

                        If dr.IsNull("NumPilesAc") = False Then
                            If CDbl(dr("NumPilesAc")) > 0 Then
                                GroundAreaFracHand += pilearea2d * 0.0000229568 / CDbl(dr("NumPilesAc"))
                                NumHandmass += 1
                            End If
                        End If

                        ' Hand mass does not use PackRatio or SpecGrav. It only needs NumPilesAc
                        ' present, and it reuses the converted volume in place.
                        If dr.IsNull("NumPilesAc") = False Then 'v1.4.4.3
                            'Brass (conifer only) for Hand
                            'ft3 to m3
                            pilearea3d = pilearea3d * 0.0283168
                            '{Brass weight, DBH}
                            Dim DBH As Double
                            ' The two branches meet at a volume of 1, where both give
                            ' Math.Exp(0.2106) ≈ 1.2344, e.g. 0.5 gives 0.617. A zero volume gives
                            ' DBH 0, Math.Log(0) is negative infinity, and Math.Exp then returns 0
                            ' mass rather than throwing.
                            If pilearea3d < 1 Then
                                DBH = Math.Exp(0.2106) * pilearea3d
                            Else
                                DBH = Math.Exp(0.2106 + 0.7691 * Math.Log(pilearea3d))
                            End If
                            ' Only the exact text "Conifer" uses the conifer coefficients, and
                            ' every other value uses the deciduous ones. A DBNull PileComp makes
                            ' CStr throw and ends the pass.
                            If CStr(dr("PileComp")) = "Conifer" Then
                                'Hand conifer
                                PileMassHand += Math.Exp(4.4281 + 0.8028 * Math.Log(DBH)) * 0.00110231
                                If CDbl(dr("NumPilesAc")) > 0 Then
                                    PileVolumeHand += (Math.Exp(4.4281 + 0.8028 * Math.Log(DBH)) * 0.00110231) / CDbl(dr("NumPilesAc"))
                                End If
                            Else 'Hand deciduous
                                ' The deciduous equation has a different intercept and exponent,
                                ' but it is summed into the same hand mass and load totals.
                                PileMassHand += Math.Exp(3.0393 + 1.3129 * Math.Log(DBH)) * 0.00110231
                                If CDbl(dr("NumPilesAc")) > 0 Then
                                    PileVolumeHand += (Math.Exp(3.0393 + 1.3129 * Math.Log(DBH)) * 0.00110231) / CDbl(dr("NumPilesAc"))
                                End If
                            End If
                            ' Mass and load for hand piles are always counted together, unlike the
                            ' machine pair, and the load counter increases even when NumPilesAc is
                            ' not positive.
                            NumHandAv += 1
                            NumHandvl += 1
                        End If
                    End If
                End If 'covers all other 2ds
            Next

            ' Flushes the last group, which has no following key change to trigger the write
            ' inside the loop. When Piles_Data has no rows, mySumRow stays Nothing and nothing is
            ' added.
            If mySumRow IsNot Nothing Then
                'add this row to the data table
                If NumMachine = 0 Then
                    'do nothing
                Else
                    mySumRow.MachinePileArea = PileArea
                End If

                If NumMachinemass = 0 Then
                    'do nothing
                Else
                    mySumRow.MachineGroundAreaFrac = GroundAreaFrac
                End If
                If NumMachineAv = 0 Then
                    'do nothing
                Else
                    mySumRow.MachinePileMass = PileMass
                End If
                If NumMachinevl = 0 Then
                    'do nothing
                Else
                    mySumRow.MachinePileLoad = PileVolume
                End If

                If NumHand = 0 Then
                    'do nothing
                Else
                    mySumRow.HandPileArea = PileAreaHand
                End If
                If NumHandmass = 0 Then
                    'do nothing
                Else
                    mySumRow.HandGroundAreaFrac = GroundAreaFracHand
                End If
                If NumHandAv = 0 Then
                    'do nothing
                Else
                    mySumRow.HandPileMass = PileMassHand
                End If
                If NumHandvl = 0 Then
                    'do nothing
                Else
                    mySumRow.HandPileLoad = PileVolumeHand
                End If

                ' Each summary row is added exactly once, either here or at a key change, because
                ' mySumRow is replaced straight after the in-loop add.
                WorkingDataset.DataSum_Piles.AddDataSum_PilesRow(mySumRow)
            End If

        Catch ex As Exception
            ' Logging with False and not rethrowing means the caller gets no sign of failure, and
            ' DataSum_Piles holds only the groups finished before the exception.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

End Class
End Namespace
