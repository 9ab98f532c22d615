' Builds the cover-point layer summaries for the analysis builder in two passes over the working
' summary dataset. The first pass sorts the raw point records by the grouping columns and stops on
' repeated transect and point numbers. It then writes one CoverPointsLayer_PointSum row per layer
' hit, plus derived FoliarCover, BasalCover and BareGround rows, and gives Count 1 only to a
' species' first appearance at a point. The second pass sorts those rows by the grouping columns
' plus Item, sums Count within each run of equal keys, and turns each total into a percent cover
' row in DataSum_CoverPointsLayer. The second pass reads what the first wrote, so the first must
' run before it; errors in either are logged, not rethrown.
Imports PELTALIN.DataAccessModule.DataSetExtensions
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataCapture.VBClasses
Imports PELTALIN.ErrorModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Linq
Imports System.Text
Imports System.Data.SqlClient
Imports System.Windows.Forms

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region "Private Methods"

#Region "Shared Data Filling"

        ''' <summary>
        ''' Turns each sampled point in CoverPointsLayer_Data into CoverPointsLayer_PointSum rows:
        ''' one per species hit in each canopy layer and ground surface, plus FoliarCover,
        ''' BasalCover and BareGround hits. ErrMsg is True when a duplicate point or an error
        ''' stops the run.
        ''' </summary>
        Private Sub FillCoverPointsLayer_PointSumDataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String), ByRef ErrMsg As Boolean)
            ' For groupColumns {"Macroplot", "Transect"} the loop below builds "Macroplot ASC,
            ' Transect ASC".
            Dim sortOrder As New StringBuilder
            ' coverPtsSumLst holds the top-canopy row of the current group and also serves as the
            ' key each next data row is compared against; the rows declared after it are its
            ' companions, one per lower layer or derived item.
            Dim coverPtsSumLst As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_PointSumRow = Nothing
            Dim coverPtsSumT1 As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_PointSumRow = Nothing
            Dim coverPtsSumT2 As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_PointSumRow = Nothing
            Dim coverPtsSumT3 As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_PointSumRow = Nothing
            Dim coverPtsSumT4 As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_PointSumRow = Nothing
            Dim coverPtsSumT5 As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_PointSumRow = Nothing
            Dim coverPtsSumSS As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_PointSumRow = Nothing
            Dim coverPtsSumFC As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_PointSumRow = Nothing
            Dim coverPtsSumBC As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_PointSumRow = Nothing
            Dim coverPtsSumBareG As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_PointSumRow = Nothing
            Dim dataMatches As Boolean = False
            Try
                ErrMsg = False
                For Each col In groupColumns
                    If sortOrder.Length > 0 Then
                        sortOrder.Append(", ")
                    End If
                    sortOrder.Append(col)
                    sortOrder.Append(" ASC")
                Next

                ' Setting the sort on DefaultView and then calling ToTable gives a sorted copy, so
                ' the loops walk rows in group order without reordering the source table.
                WorkingDataset.CoverPointsLayer_Data.DefaultView().Sort = sortOrder.ToString
                Dim coverPointsView As DataView = WorkingDataset.CoverPointsLayer_Data.DefaultView
                Dim coverPointsTable As DataTable = coverPointsView.ToTable

                ' Each row is compared only with the row before it, so this check relies on the
                ' sort placing rows of the same point next to each other; a table with zero or one
                ' row skips it.
                For i = 1 To coverPointsTable.Rows.Count - 1
                    If CStr(coverPointsTable.Rows(i)("Macroplot")) = CStr(coverPointsTable.Rows(i - 1)("Macroplot")) And CStr(coverPointsTable.Rows(i)("MonStatus")) = CStr(coverPointsTable.Rows(i - 1)("MonStatus")) And CStr(coverPointsTable.Rows(i)("Transect")) = CStr(coverPointsTable.Rows(i - 1)("Transect")) And CStr(coverPointsTable.Rows(i)("Point")) = CStr(coverPointsTable.Rows(i - 1)("Point")) Then


                        MsgBox("Duplicate Transect and Point numbers found on a Macroplot/Sample Event." & vbCrLf & vbCrLf & "Fix error in Data Entry and Edit." & vbCrLf & vbCrLf & "Project  |  Macroplot  |  SampleEvent  |  Transect  |  Point " & vbCrLf & CStr(coverPointsTable.Rows(i)("ProjUnit")) & " | " & CStr(coverPointsTable.Rows(i)("Macroplot")) & " | " & _
                               CStr(coverPointsTable.Rows(i)("MonStatus")) & " | " & CStr(coverPointsTable.Rows(i)("Transect")) & " | " & CStr(coverPointsTable.Rows(i)("Point")))
                        ' Returning here stops before any PointSum rows are added.
                        ErrMsg = True
                        Return
                    End If
                Next

                For Each r As DataRow In coverPointsTable.Rows
                    Dim Tc0 As String = ""
                    Dim Tc1 As String = ""
                    Dim Tc2 As String = ""
                    Dim Tc3 As String = ""
                    Dim Tc4 As String = ""
                    Dim Ss1 As String = ""
                    Dim Fc As String = ""
                    ' A row joins the current group only when every group column matches per
                    ' CompareColumnValues; the first row always starts a new group because
                    ' coverPtsSumLst is still Nothing.
                    dataMatches = False
                    If coverPtsSumLst IsNot Nothing Then
                        dataMatches = True
                        For Each col In groupColumns
                            dataMatches = CompareColumnValues(r(col), coverPtsSumLst(col))
                            If dataMatches = False Then
                                Exit For
                            End If
                        Next
                    End If
                    If dataMatches = False Then
                        ' These rows are created detached; each one enters the table only if its
                        ' layer has a value further down.
                        coverPtsSumLst = WorkingDataset.CoverPointsLayer_PointSum.NewCoverPointsLayer_PointSumRow
                        coverPtsSumT1 = WorkingDataset.CoverPointsLayer_PointSum.NewCoverPointsLayer_PointSumRow
                        coverPtsSumT2 = WorkingDataset.CoverPointsLayer_PointSum.NewCoverPointsLayer_PointSumRow
                        coverPtsSumT3 = WorkingDataset.CoverPointsLayer_PointSum.NewCoverPointsLayer_PointSumRow
                        coverPtsSumT4 = WorkingDataset.CoverPointsLayer_PointSum.NewCoverPointsLayer_PointSumRow
                        coverPtsSumT5 = WorkingDataset.CoverPointsLayer_PointSum.NewCoverPointsLayer_PointSumRow
                        coverPtsSumSS = WorkingDataset.CoverPointsLayer_PointSum.NewCoverPointsLayer_PointSumRow
                        coverPtsSumFC = WorkingDataset.CoverPointsLayer_PointSum.NewCoverPointsLayer_PointSumRow
                        coverPtsSumBC = WorkingDataset.CoverPointsLayer_PointSum.NewCoverPointsLayer_PointSumRow
                        coverPtsSumBareG = WorkingDataset.CoverPointsLayer_PointSum.NewCoverPointsLayer_PointSumRow
                        'Header information
                        For Each col In groupColumns
                            ' Only the top-canopy row skips DBNull; the other rows copy the value
                            ' as it is, DBNull included.
                            If IsDBNull(r(col)) = False Then 'don't want to put in DBNull's
                                coverPtsSumLst(col) = r(col)
                            End If
                            coverPtsSumT1(col) = r(col)
                            coverPtsSumT2(col) = r(col)
                            coverPtsSumT3(col) = r(col)
                            coverPtsSumT4(col) = r(col)
                            coverPtsSumT5(col) = r(col)
                            coverPtsSumSS(col) = r(col)
                            coverPtsSumFC(col) = r(col)
                            coverPtsSumBC(col) = r(col)
                            coverPtsSumBareG(col) = r(col)
                        Next
                    End If

                    ' Only a TopCan value outside these codes counts as a species hit; it records
                    ' Tc0 for the lower layers to compare against and also yields one FoliarCover
                    ' hit.
                    If CStr(r("TopCan")) <> "NONE" And CStr(r("TopCan")) <> "BR" And CStr(r("TopCan")) <> "BY" And CStr(r("TopCan")) <> "CB" And CStr(r("TopCan")) <> "D" And CStr(r("TopCan")) <> "EL" And CStr(r("TopCan")) <> "G" And _
                        CStr(r("TopCan")) <> "LC" And CStr(r("TopCan")) <> "M" And CStr(r("TopCan")) <> "R" And CStr(r("TopCan")) <> "S" And CStr(r("TopCan")) <> "ST" And CStr(r("TopCan")) <> "L" And CStr(r("TopCan")) <> "WL" Then
                        coverPtsSumLst.Item = CStr(r("TopCan"))
                        Tc0 = CStr(r("TopCan"))
                        coverPtsSumLst.Count = 1

                        coverPtsSumFC.Item = "FoliarCover"
                        coverPtsSumFC.Count = 1

                        WorkingDataset.CoverPointsLayer_PointSum.AddCoverPointsLayer_PointSumRow(coverPtsSumLst)
                        WorkingDataset.CoverPointsLayer_PointSum.AddCoverPointsLayer_PointSumRow(coverPtsSumFC)
                    End If
                    ' The text "Null" marks an empty layer. A real DBNull in any of these columns
                    ' makes CStr throw; the Catch logs it and the remaining points are skipped
                    ' with ErrMsg set to True.
                    If CStr(r("LowCan1")) <> "Null" Then
                        coverPtsSumT1.Item = CStr(r("LowCan1"))
                        Tc1 = CStr(r("LowCan1"))
                        ' Count is set only when this layer differs from the layers above;
                        ' otherwise the row is added without a Count. Example: TopCan "X1" and
                        ' LowCan1 "X1" add two rows, but only the top one has Count 1, and the sum
                        ' step counts only rows with a Count.
                        If coverPtsSumT1.Item <> Tc0 Then
                            coverPtsSumT1.Count = 1
                        End If
                        WorkingDataset.CoverPointsLayer_PointSum.AddCoverPointsLayer_PointSumRow(coverPtsSumT1)
                    End If
                    If CStr(r("LowCan2")) <> "Null" Then
                        coverPtsSumT2.Item = CStr(r("LowCan2"))
                        Tc2 = CStr(r("LowCan2"))
                        ' Each lower layer checks every layer value above it, so a species
                        ' repeated anywhere higher at the same point gets no second Count.
                        If coverPtsSumT2.Item <> Tc1 And coverPtsSumT2.Item <> Tc0 Then
                            coverPtsSumT2.Count = 1
                        End If
                        WorkingDataset.CoverPointsLayer_PointSum.AddCoverPointsLayer_PointSumRow(coverPtsSumT2)
                    End If

                    If CStr(r("LowCan3")) <> "Null" Then
                        coverPtsSumT3.Item = CStr(r("LowCan3"))
                        Tc3 = CStr(r("LowCan3"))
                        If coverPtsSumT3.Item <> Tc2 And coverPtsSumT3.Item <> Tc1 And coverPtsSumT3.Item <> Tc0 Then
                            coverPtsSumT3.Count = 1
                        End If
                        WorkingDataset.CoverPointsLayer_PointSum.AddCoverPointsLayer_PointSumRow(coverPtsSumT3)
                    End If
                    If CStr(r("LowCan4")) <> "Null" Then
                        coverPtsSumT4.Item = CStr(r("LowCan4"))
                        Tc4 = CStr(r("LowCan4"))
                        If coverPtsSumT4.Item <> Tc3 And coverPtsSumT4.Item <> Tc2 And coverPtsSumT4.Item <> Tc1 And coverPtsSumT4.Item <> Tc0 Then
                            coverPtsSumT4.Count = 1
                        End If
                        WorkingDataset.CoverPointsLayer_PointSum.AddCoverPointsLayer_PointSumRow(coverPtsSumT4)
                    End If
                    If CStr(r("LowCan5")) <> "Null" Then
                        coverPtsSumT5.Item = CStr(r("LowCan5"))
                        ' Ss1 holds the LowCan5 value, which the soil surface check below compares
                        ' against along with Tc0 to Tc4.
                        Ss1 = CStr(r("LowCan5"))
                        If coverPtsSumT5.Item <> Tc4 And coverPtsSumT5.Item <> Tc3 And coverPtsSumT5.Item <> Tc2 And coverPtsSumT5.Item <> Tc1 And coverPtsSumT5.Item <> Tc0 Then
                            coverPtsSumT5.Count = 1
                        End If
                        WorkingDataset.CoverPointsLayer_PointSum.AddCoverPointsLayer_PointSumRow(coverPtsSumT5)
                    End If
                    ' A SoilSurf of "S" never becomes an item row here, though it is still used by
                    ' the BareGround test below.
                    If CStr(r("SoilSurf")) <> "Null" And CStr(r("SoilSurf")) <> "S" Then
                        coverPtsSumSS.Item = CStr(r("SoilSurf"))
                        If coverPtsSumSS.Item <> Ss1 And coverPtsSumSS.Item <> Tc4 And coverPtsSumSS.Item <> Tc3 And coverPtsSumSS.Item <> Tc2 And coverPtsSumSS.Item <> Tc1 And coverPtsSumSS.Item <> Tc0 Then
                            coverPtsSumSS.Count = 1
                        End If
                        WorkingDataset.CoverPointsLayer_PointSum.AddCoverPointsLayer_PointSumRow(coverPtsSumSS)
                    End If
                    ' BasalCover scores one hit for any surface value outside this code list,
                    ' whether or not the species row above received a Count.
                    If CStr(r("SoilSurf")) <> "Null" And CStr(r("SoilSurf")) <> "BR" And CStr(r("SoilSurf")) <> "BY" And CStr(r("SoilSurf")) <> "CB" And CStr(r("SoilSurf")) <> "D" And CStr(r("SoilSurf")) <> "EL" And CStr(r("SoilSurf")) <> "G" And _
                        CStr(r("SoilSurf")) <> "LC" And CStr(r("SoilSurf")) <> "M" And CStr(r("SoilSurf")) <> "R" And CStr(r("SoilSurf")) <> "S" And CStr(r("SoilSurf")) <> "ST" And CStr(r("SoilSurf")) <> "L" And CStr(r("SoilSurf")) <> "WL" Then
                        coverPtsSumBC.Item = "BasalCover"
                        coverPtsSumBC.Count = 1
                        WorkingDataset.CoverPointsLayer_PointSum.AddCoverPointsLayer_PointSumRow(coverPtsSumBC)
                    End If
                    ' BareGround needs both an empty top canopy ("NONE") and an "S" surface on the
                    ' same point.
                    If CStr(r("TopCan")) = "NONE" And CStr(r("SoilSurf")) = "S" Then
                        coverPtsSumBareG.Item = "BareGround"
                        coverPtsSumBareG.Count = 1
                        WorkingDataset.CoverPointsLayer_PointSum.AddCoverPointsLayer_PointSumRow(coverPtsSumBareG)
                    End If
                Next
            Catch ex As Exception
                ' Rows added before the failure stay in CoverPointsLayer_PointSum; ErrMsg tells
                ' the caller the run did not finish.
                LogExceptionInFunction(ex, False)
                ErrMsg = True
            End Try
        End Sub

        ''' <summary>
        ''' Collapses CoverPointsLayer_PointSum into one DataSum_CoverPointsLayer row per group and
        ''' Item, with Cover as the percent of sampled points that were hits.
        ''' </summary>
        Private Sub FillDataSum_CoverPointsLayerDataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
            Dim sortOrder As New StringBuilder
            Dim dataSumRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_CoverPointsLayerRow = Nothing
            Dim dataMatches As Boolean = False
            Try
                ' groupColumns is a List, so these removals and the Item addition below also
                ' change the caller's list. Dropping Transect and Point merges all points that
                ' share the remaining keys and Item into one group; NumTran and NumPtsTran are
                ' read from each group's first row instead.
                If groupColumns.Contains(WorkingDataset.CoverPointsLayer_Data.NumTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CoverPointsLayer_Data.NumTranColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.CoverPointsLayer_Data.NumPtsTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CoverPointsLayer_Data.NumPtsTranColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.CoverPointsLayer_Data.TransectColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CoverPointsLayer_Data.TransectColumn.ColumnName)
                End If
                If groupColumns.Contains(WorkingDataset.CoverPointsLayer_Data.PointColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CoverPointsLayer_Data.PointColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.CoverPointsLayer_PointSum.ItemColumn.ColumnName) = False Then
                    groupColumns.Add(WorkingDataset.CoverPointsLayer_PointSum.ItemColumn.ColumnName)
                End If

                For Each col In groupColumns
                    If sortOrder.Length > 0 Then
                        sortOrder.Append(", ")
                    End If
                    sortOrder.Append(col)
                    sortOrder.Append(" ASC")
                Next

                ' This is the same sort-and-copy step as in the first pass; rows with equal keys
                ' become consecutive, which the run detection below depends on.
                WorkingDataset.CoverPointsLayer_PointSum.DefaultView().Sort = sortOrder.ToString
                Dim coverPointsView As DataView = WorkingDataset.CoverPointsLayer_PointSum.DefaultView
                Dim coverPointsTable As DataTable = coverPointsView.ToTable()

                Dim hitsPerItem As Integer
                Dim numTransectsPerPlot As Integer
                Dim numPtsPerTransect As Integer
                For Each r As DataRow In coverPointsTable.Rows
                    dataMatches = False
                    ' When the key changes, the finished group's row gets its Cover and is added
                    ' before a new row is started.
                    If dataSumRow Is Nothing = False Then
                        dataMatches = True
                        For Each col In groupColumns
                            dataMatches = CompareColumnValues(r(col), dataSumRow(col))
                            If dataMatches = False Then
                                Exit For
                            End If
                        Next

                        If dataMatches = False Then
                            If numTransectsPerPlot > 0 And numPtsPerTransect > 0 Then
                                ' Example: 7 hits with NumTran 4 and NumPtsTran 25 gives 7 / 100 *
                                ' 100 = 7. If either count is 0, Cover is left unset but the row
                                ' is still added.
                                dataSumRow.Cover = (CDbl(hitsPerItem) / CDbl(numTransectsPerPlot * numPtsPerTransect)) * 100
                            End If
                            WorkingDataset.DataSum_CoverPointsLayer.AddDataSum_CoverPointsLayerRow(dataSumRow)
                        End If
                    End If

                    If dataMatches = False Then
                        'we need to start a new row
                        dataSumRow = WorkingDataset.DataSum_CoverPointsLayer.NewDataSum_CoverPointsLayerRow
                        ' As in the first pass, DBNull key values are not copied into the summary
                        ' row.
                        For Each col In groupColumns
                            If IsDBNull(r(col)) = False Then
                                dataSumRow(col) = r(col)
                            End If
                        Next
                        hitsPerItem = 0
                        ' A null NumTran or NumPtsTran becomes 0, which suppresses the Cover
                        ' calculation for the whole group.
                        If r.IsNull("NumTran") Then
                            numTransectsPerPlot = 0
                        Else
                            numTransectsPerPlot = CInt(r("NumTran"))
                        End If
                        If r.IsNull("NumPtsTran") Then
                            numPtsPerTransect = 0
                        Else
                            numPtsPerTransect = CInt(r("NumPtsTran"))
                        End If
                    End If

                    ' Only rows with both Item and Count present add to the hits, so a row left
                    ' without a Count in the first pass contributes nothing.
                    If r.IsNull("Item") = False And r.IsNull("Count") = False Then
                        hitsPerItem += CInt(r("Count"))
                    End If
                Next

                ' The last group has no following row to trigger its flush, so it is finished
                ' here; an empty table leaves dataSumRow as Nothing and adds nothing.
                If dataSumRow Is Nothing = False Then
                    If numTransectsPerPlot > 0 And numPtsPerTransect > 0 Then
                        dataSumRow.Cover = (CDbl(hitsPerItem) / CDbl(numTransectsPerPlot * numPtsPerTransect)) * 100
                    End If
                    WorkingDataset.DataSum_CoverPointsLayer.AddDataSum_CoverPointsLayerRow(dataSumRow)
                End If
            Catch ex As Exception
                ' Unlike the first pass, no error flag is set; any summary rows added before the
                ' failure remain in the table.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

#End Region

    End Class

End Namespace
