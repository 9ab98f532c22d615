' Builds grouped tree summaries from the VRTree_Data rows of the working dataset and appends them
' to DataSum_VRTree, or to DataSum_VRTree_Strata for the per-stratum form. Both methods sort a
' copy of the source table by the caller's group columns so that rows with equal keys sit
' together. They then walk that copy once, keeping running sums that are written out and reset
' each time the key changes, plus once more after the last row. Each live tree that passes the
' crown-class filter is weighted by its BAF divided by (e_DBH squared times 0.00545415), and that
' weight drives the QMD, Mature, Snag, Height and LiCrBHt figures. The strata form drops the
' Macroplot column from the key and divides BA, Mature and Snag by the group's PlotCount.
Imports PELTALIN.DataAccessModule
Imports System.Data.SqlClient
Imports ClassLibrary.Classes
Imports Statistics
Imports PELTALIN.ClassLibrary.PELTALINEnterprise.PELTALINMeasurements
Imports ClassLibrary
Imports System.Text
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ModuleDBAccess.QueryStatementType
Imports PELTALIN.DataAccessModule.ModuleDBAccess
Imports System.Data.SqlServerCe
Imports Eyefinder
Imports PELTALIN.ErrorModule
Imports PELTALIN.ErrorModule.ErrorHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports Microsoft.Reporting.WinForms
Imports Microsoft.VisualBasic.ApplicationServices
Imports PELTALIN.ClassLibrary.BusinessLogicModule
Imports System.Text.RegularExpressions
Imports PELTALIN.ClassLibrary.Classes

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ' e_DBH is declared in Analysis_Builder.vb only (it was repeated here).


#Region "Private Methods"


    'To make sure everything works, group in this order: Grpby9 10 (8) 11 (7) 12 1 2 3 4 5 6 (9) 7 (10) 8 (11)

    Private Sub FillVRTree_DataSum(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        ' Produces one DataSum_VRTree row for each distinct combination of groupColumns values.
        ' Every name in groupColumns must exist in both VRTree_Data and DataSum_VRTree, because
        ' each value is read from the source row and written into the summary row by name. Any
        ' exception is logged and not rethrown, so rows appended before the failure remain and the
        ' group being built is lost.
        Try
            Dim sb As New StringBuilder
            ' newSumRow is the open group's summary row. It stays Nothing until the first source
            ' row is seen.
            Dim newSumRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_VRTreeRow = Nothing
            Dim create As Boolean = False

            ' Builds the sort expression: columns A and B give "A ASC, B ASC". An empty list gives
            ' an empty sort, which leaves the source order unchanged.
            For Each myString As String In groupColumns
                If sb.Length > 0 Then sb.Append(", ")
                sb.Append(myString)
                sb.Append(" ASC")
            Next
            ' Setting Sort on DefaultView also changes the view other code sees on VRTree_Data
            ' after this call. ToTable copies the rows in sorted order, so equal keys are adjacent
            ' and a group boundary can be found by comparing each row only with the open summary
            ' row.
            WorkingDataset.VRTree_Data.DefaultView.Sort = sb.ToString
            Dim groupingView As DataView = WorkingDataset.VRTree_Data.DefaultView
            Dim groupedTable As DataTable = groupingView.ToTable

            ' Every accumulator below holds totals for the currently open group only, and all are
            ' reset together when a new summary row starts.
            Dim snagCount As Double = 0
            Dim sumBA As Double = 0
            Dim sumDBH2MultiNuliStems As Double = 0
            Dim sumTreeBADBH2 As Double = 0
            Dim sumTreeBADBH2BA As Double = 0
            Dim expansionFactor As Double = 0
            Dim sumTreeBA As Double = 0
            Dim sumTimHTBA As Double = 0
            Dim sumLiCrBHtBA As Double = 0
            Dim mature As Boolean
            Dim maturetreecount As Double = 0
            Dim maturesizecount As Integer = 0
            ' sumBAF is not a running total. It holds the BAF of the group's first row and only
            ' decides whether BA is written.
            Dim sumBAF As Double = 0

            ' Control-break loop: each row either extends the open group, or closes it and opens a
            ' new one.
            For Each newStratum As DataRow In groupedTable.Rows
                create = False
                ' create ends True only when every group column matches the open row, meaning this
                ' row belongs to the same group. With no group columns the inner loop never runs,
                ' create stays True, and all rows fold into a single summary row.
                If Not newSumRow Is Nothing Then
                    create = True
                    For Each newString As String In groupColumns
                        create = CompareColumnValues(newStratum(newString), newSumRow(newString))
                        If create = False Then
                            Exit For
                        End If
                    Next
                    ' The key changed, so the finished group is written out. Each field is set
                    ' only when its divisor or gate is nonzero; otherwise it is left unassigned on
                    ' the row.
                    If create = False Then
                        If sumBAF = 0 Then

                        Else
                            newSumRow.BA = sumBA

                        End If
                        If sumTreeBADBH2 = 0 Then

                        Else
                            ' QMD is the square root of the weighted mean of e_DBH squared. Each
                            ' tree's term, e_DBH squared times its weight, reduces to
                            ' BAF/0.00545415. With BAF 10 and diameters 10 and 20, the weights are
                            ' 18.335 and 4.584, both terms are 1833.5, and QMD = sqrt(3667/22.919)
                            ' ≈ 12.65.
                            newSumRow.QMD = (sumDBH2MultiNuliStems / sumTreeBADBH2) ^ (1 / 2)
                            newSumRow.DBH2Sum = sumDBH2MultiNuliStems
                            newSumRow.DBH2SumCount = sumTreeBADBH2
                            ' maturetreecount is accumulated under the same conditions and with
                            ' the same weight as sumTreeBADBH2, so Mature ends equal to
                            ' DBH2SumCount.
                            newSumRow.Mature = maturetreecount
                        End If
                        If snagCount = 0 Then

                        Else
                            newSumRow.Snag = snagCount
                        End If
                        If sumTreeBA = 0 Then

                        Else
                            ' Height is the weighted mean of Ht. With Ht 60 and 80 on the weights
                            ' above, it is (1100.1 + 366.7) / 22.919 ≈ 64.0.
                            newSumRow.Height = sumTimHTBA / sumTreeBA
                        End If
                        If sumTreeBADBH2BA = 0 Then

                        Else
                            ' LiCrBHt has its own weight total, so trees lacking LiCrBHt drop out
                            ' of the divisor as well as the numerator.
                            newSumRow.LiCrBHt = sumLiCrBHtBA / sumTreeBADBH2BA
                        End If

                        ' Once added to DataSum_VRTree the row is owned by the table, which is why
                        ' a fresh row is created below rather than reused.
                        WorkingDataset.DataSum_VRTree.AddDataSum_VRTreeRow(newSumRow)
                    End If
                End If

                ' Starts a summary row for this row's key, either on the first row or right after
                ' a group was closed. Null group values are not copied, so those columns keep the
                ' new row's default.
                If create = False Then
                    newSumRow = WorkingDataset.DataSum_VRTree.NewDataSum_VRTreeRow
                    For Each newString As String In groupColumns
                        If Not IsDBNull(newStratum(newString)) Then
                            newSumRow(newString) = newStratum(newString)

                        End If
                    Next
                    maturetreecount = 0
                    maturesizecount = 0
                    snagCount = 0
                    sumBA = 0
                    sumDBH2MultiNuliStems = 0
                    sumTreeBADBH2 = 0
                    sumTreeBADBH2BA = 0
                    sumTreeBA = 0
                    sumTimHTBA = 0
                    sumLiCrBHtBA = 0
                    ' Only this first row's BAF is captured; later rows in the group do not change
                    ' sumBAF.
                    If newStratum.IsNull("BAF") Then
                        sumBAF = 0
                    Else
                        sumBAF = newStratum.Item("BAF")

                    End If
                End If

                ' A null CrwnCl counts as mature. The three listed codes exclude the tree from
                ' every sum, whether it is live or dead.
                If newStratum.IsNull("CrwnCl") Then
                    mature = True
                Else
                    If newStratum.Item("CrwnCl") = "BBD" Or newStratum.Item("CrwnCl") = "CUS" Or newStratum.Item("CrwnCl") = "DD" Then
                        mature = False
                    Else
                        mature = True
                    End If
                End If

                ' A live mature tree adds its weight to maturetreecount, and a dead one (Status
                ' "D") adds it to snagCount instead. A tree missing Status, BAF or e_DBH adds to
                ' neither.
                If Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And Not newStratum.IsNull(e_DBH) Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        maturetreecount = maturetreecount + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                        maturesizecount = maturesizecount + 1
                    ElseIf newStratum.Item("Status") = "D" And mature <> False Then
                        'deads
                        snagCount = snagCount + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                    End If
                End If

                'sumba & sumDBH2multnulistems
                If Not newStratum.IsNull(e_DBH) And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And Not newStratum.IsNull("NuLiStems") Then
                    ' The four blocks that follow split on whether e_DBH and NuLiStems are null,
                    ' so exactly one of them runs for each row that has Status and BAF. BA
                    ' accumulates BAF times NuLiStems, or BAF alone when NuLiStems is null: BAF 10
                    ' with 3 stems adds 30.
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        expansionFactor = newStratum.Item("BAF") * newStratum.Item("NuLiStems")

                        sumBA = sumBA + expansionFactor
                        ' The diameter terms ignore NuLiStems, so stem counts scale BA but not the
                        ' QMD weights.
                        sumDBH2MultiNuliStems = sumDBH2MultiNuliStems + (newStratum.Item(e_DBH)) ^ 2 * (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                        sumTreeBADBH2 = sumTreeBADBH2 + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                    End If
                End If

                'sumba & sumDBH2multnulistems with no NuLiStems present
                If Not newStratum.IsNull(e_DBH) And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And newStratum.IsNull("NuLiStems") Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        expansionFactor = newStratum.Item("BAF") * 1

                        sumBA = sumBA + expansionFactor
                        sumDBH2MultiNuliStems = sumDBH2MultiNuliStems + (newStratum.Item(e_DBH)) ^ 2 * (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                        sumTreeBADBH2 = sumTreeBADBH2 + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                    End If
                End If

                'sumba with no DBH present
                If newStratum.IsNull(e_DBH) And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And Not newStratum.IsNull("NuLiStems") Then
                    ' Without e_DBH no weight can be formed, so the tree still adds to BA but to
                    ' none of the weighted figures.
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        expansionFactor = newStratum.Item("BAF") * newStratum.Item("NuLiStems")

                        sumBA = sumBA + expansionFactor

                    End If
                End If

                'sumba with no DBH present & No NuLiStems
                If newStratum.IsNull(e_DBH) And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And newStratum.IsNull("NuLiStems") Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        expansionFactor = newStratum.Item("BAF") * 1

                        sumBA = sumBA + expansionFactor

                    End If
                End If

                'sumTimHTBA
                If Not newStratum.IsNull("Ht") And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And Not newStratum.IsNull(e_DBH) Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        ' Both Ht and e_DBH are required here, and sumTreeBA is a divisor separate
                        ' from sumTreeBADBH2, so trees without Ht do not dilute the height mean.
                        sumTimHTBA = sumTimHTBA + (newStratum.Item("Ht") * (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415)))
                        sumTreeBA = sumTreeBA + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))

                    End If
                End If

                'sumLiCrBHtBA
                If Not newStratum.IsNull("LiCrBHt") And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And Not newStratum.IsNull(e_DBH) Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        ' A null LiCrBHt keeps the tree out of this numerator and out of the
                        ' matching divisor, mirroring the height rule.
                        sumLiCrBHtBA = sumLiCrBHtBA + (newStratum.Item("LiCrBHt") * (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415)))
                        sumTreeBADBH2BA = sumTreeBADBH2BA + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                    End If
                End If

            Next

            ' Flushes the last open group, which the loop never closes because no later row
            ' changes the key. If VRTree_Data is empty, newSumRow stays Nothing and nothing is
            ' added.
            If Not newSumRow Is Nothing Then
                If sumBAF = 0 Then

                Else
                    newSumRow.BA = sumBA

                End If
                If sumTreeBADBH2 = 0 Then

                Else
                    newSumRow.QMD = (sumDBH2MultiNuliStems / sumTreeBADBH2) ^ (1 / 2)
                    newSumRow.DBH2Sum = sumDBH2MultiNuliStems
                    newSumRow.DBH2SumCount = sumTreeBADBH2
                    newSumRow.Mature = maturetreecount
                End If
                If snagCount = 0 Then

                Else
                    newSumRow.Snag = snagCount
                End If
                If sumTreeBA = 0 Then

                Else
                    newSumRow.Height = sumTimHTBA / sumTreeBA
                End If
                If sumTreeBADBH2BA = 0 Then

                Else
                    newSumRow.LiCrBHt = sumLiCrBHtBA / sumTreeBADBH2BA
                End If
                WorkingDataset.DataSum_VRTree.AddDataSum_VRTreeRow(newSumRow)
            End If

        Catch ex As Exception
            ' The exception is logged and not rethrown, so the caller continues with whatever
            ' summary rows were already added.
            ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Same control-break summary as FillVRTree_DataSum, written to DataSum_VRTree_Strata, with the
    ''' Macroplot column removed from the key so that all plots of a stratum merge into one row. BA,
    ''' Mature and Snag are divided by the group's plot count to give per-plot values. QMD, Height
    ''' and LiCrBHt are weighted means and are not divided.
    ''' </summary>
    Private Sub FillVRTree_DataSumStrata(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        Dim sb As New StringBuilder
        Dim newSumRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSum_VRTree_StrataRow = Nothing
        Dim create As Boolean = False
        Try

            ' groupColumns refers to the caller's list, so removing the name here also removes it
            ' from that list after this method returns. The name is taken from CF_Data's Macroplot
            ' column, so VRTree_Data must use the same column name.
            If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
            End If
            For Each myString As String In groupColumns
                If sb.Length > 0 Then sb.Append(", ")
                sb.Append(myString)
                sb.Append(" ASC")
            Next
            ' This re-sorts the shared DefaultView of VRTree_Data, replacing any sort set by
            ' FillVRTree_DataSum.
            WorkingDataset.VRTree_Data.DefaultView.Sort = sb.ToString
            Dim groupingView As DataView = WorkingDataset.VRTree_Data.DefaultView
            Dim groupedTable As DataTable = groupingView.ToTable

            Dim sumSnags As Double = 0
            Dim sumBA As Double = 0
            Dim sumDBH2MultiNuliStems As Double = 0
            Dim sumTreeBADBH2 As Double = 0
            Dim sumTreeBADBH2BA As Double = 0
            Dim expansionFactor As Double = 0
            Dim sumTreeBA As Double = 0
            Dim sumTimHTBA As Double = 0
            Dim sumLiCrBHtBA As Double = 0
            Dim mature As Boolean
            Dim maturetreecount As Double = 0
            Dim maturesizecount As Integer = 0
            Dim sumBAF As Double = 0
            ' macroplotCount comes from PlotCount on each group's first row. A null or zero value
            ' suppresses BA, Mature and Snag for that group.
            Dim macroplotCount As Integer = 0

            For Each newStratum As DataRow In groupedTable.Rows
                create = False
                If Not newSumRow Is Nothing Then
                    create = True
                    For Each newString As String In groupColumns
                        ' Same membership test as in FillVRTree_DataSum, but without the Macroplot
                        ' column, so rows differing only in plot stay in one group.
                        create = CompareColumnValues(newStratum(newString), newSumRow(newString))
                        If create = False Then
                            Exit For
                        End If
                    Next
                    If create = False Then
                        ' BA per plot: sumBA of 40 across a PlotCount of 4 gives 10.
                        If sumBAF = 0 Or macroplotCount = 0 Then

                        Else
                            newSumRow.BA = sumBA / macroplotCount
                        End If

                        If sumTreeBADBH2 = 0 Then

                        Else
                            newSumRow.QMD = (sumDBH2MultiNuliStems / sumTreeBADBH2) ^ (1 / 2)
                            newSumRow.DBH2Sum = sumDBH2MultiNuliStems
                            newSumRow.DBH2SumCount = sumTreeBADBH2
                            ' Mature is written only when QMD is, and then divided by the plot
                            ' count. With zero plots it is left unassigned.
                            If macroplotCount <> 0 Then newSumRow.Mature = (maturetreecount / macroplotCount)
                        End If
                        If sumSnags = 0 Or macroplotCount = 0 Then

                        Else
                            ' Snag is likewise per plot: snag weights totalling 12 over 4 plots
                            ' give 3.
                            newSumRow.Snag = sumSnags / macroplotCount
                        End If

                        If sumTreeBA = 0 Then

                        Else
                            newSumRow.Height = sumTimHTBA / sumTreeBA
                        End If
                        If sumTreeBADBH2BA = 0 Then

                        Else
                            newSumRow.LiCrBHt = sumLiCrBHtBA / sumTreeBADBH2BA
                        End If
                        WorkingDataset.DataSum_VRTree_Strata.AddDataSum_VRTree_StrataRow(newSumRow)
                    End If
                End If

                If create = False Then
                    newSumRow = WorkingDataset.DataSum_VRTree_Strata.NewDataSum_VRTree_StrataRow
                    For Each newString As String In groupColumns
                        If Not IsDBNull(newStratum(newString)) Then
                            newSumRow(newString) = newStratum(newString)

                        End If
                    Next
                    maturetreecount = 0
                    maturesizecount = 0
                    sumSnags = 0
                    sumBA = 0
                    sumDBH2MultiNuliStems = 0
                    sumTreeBADBH2 = 0
                    sumTreeBADBH2BA = 0
                    sumTreeBA = 0
                    sumTimHTBA = 0
                    sumLiCrBHtBA = 0
                    If newStratum.IsNull("BAF") Then
                        sumBAF = 0
                    Else
                        sumBAF = newStratum.Item("BAF")

                    End If

                    ' PlotCount is read from the first row only; values on later rows of the group
                    ' are ignored.
                    If newStratum.IsNull("PlotCount") Then
                        macroplotCount = 0
                    Else
                        macroplotCount = newStratum.Item("PlotCount")
                    End If

                End If

                ' The crown-class, status and weighting rules below repeat those in
                ' FillVRTree_DataSum; the two must be kept in step for the strata and per-group
                ' results to agree.
                If newStratum.IsNull("CrwnCl") Then
                    mature = True
                Else
                    If newStratum.Item("CrwnCl") = "BBD" Or newStratum.Item("CrwnCl") = "CUS" Or newStratum.Item("CrwnCl") = "DD" Then
                        mature = False
                    Else
                        mature = True
                    End If
                End If

                If Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And Not newStratum.IsNull(e_DBH) Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        ' Unlike BA, maturetreecount and sumSnags are divided by macroplotCount
                        ' only when the group is written out.
                        maturetreecount = (maturetreecount + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415)))
                        maturesizecount = maturesizecount + 1
                    ElseIf newStratum.Item("Status") = "D" And mature <> False Then
                        'deads
                        sumSnags = sumSnags + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                    End If
                End If

                'sumba & sumDBH2multnulistems
                If Not newStratum.IsNull(e_DBH) And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And Not newStratum.IsNull("NuLiStems") Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        ' BA accumulates the raw BAF times stems here; the per-plot division
                        ' happens only when the group is flushed.
                        expansionFactor = newStratum.Item("BAF") * newStratum.Item("NuLiStems")

                        sumBA = sumBA + expansionFactor
                        sumDBH2MultiNuliStems = sumDBH2MultiNuliStems + (newStratum.Item(e_DBH)) ^ 2 * (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                        sumTreeBADBH2 = sumTreeBADBH2 + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                    End If
                End If
                'sumba & sumDBH2multnulistems with no NuLiStems present
                If Not newStratum.IsNull(e_DBH) And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And newStratum.IsNull("NuLiStems") Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        expansionFactor = newStratum.Item("BAF") * 1

                        sumBA = sumBA + expansionFactor
                        sumDBH2MultiNuliStems = sumDBH2MultiNuliStems + (newStratum.Item(e_DBH)) ^ 2 * (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                        sumTreeBADBH2 = sumTreeBADBH2 + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                    End If
                End If
                'sumba with no DBH present
                If newStratum.IsNull(e_DBH) And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And Not newStratum.IsNull("NuLiStems") Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        expansionFactor = newStratum.Item("BAF") * newStratum.Item("NuLiStems")

                        sumBA = sumBA + expansionFactor

                    End If
                End If
                'sumba with no DBH present & No NuLiStems
                If newStratum.IsNull(e_DBH) And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And newStratum.IsNull("NuLiStems") Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        expansionFactor = newStratum.Item("BAF") * 1

                        sumBA = sumBA + expansionFactor

                    End If
                End If

                'sumTimHTBA
                If Not newStratum.IsNull("Ht") And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And Not newStratum.IsNull(e_DBH) Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        ' Height remains a weighted mean across all plots of the stratum, so the
                        ' plot count does not enter it.
                        sumTimHTBA = sumTimHTBA + (newStratum.Item("Ht") * (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415)))
                        sumTreeBA = (sumTreeBA + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415)))
                    End If
                End If

                'sumLiCrBHtBA
                If Not newStratum.IsNull("LiCrBHt") And Not newStratum.IsNull("Status") And Not newStratum.IsNull("BAF") And Not newStratum.IsNull(e_DBH) Then
                    If newStratum.Item("Status") <> "D" And mature <> False Then
                        sumLiCrBHtBA = sumLiCrBHtBA + (newStratum.Item("LiCrBHt") * (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415)))
                        sumTreeBADBH2BA = sumTreeBADBH2BA + (newStratum.Item("BAF") / ((newStratum.Item(e_DBH) ^ 2) * 0.00545415))
                    End If
                End If

            Next

            ' Flushes the final stratum group with the same per-plot division as the flush inside
            ' the loop. Nothing is added when the source table has no rows.
            If Not newSumRow Is Nothing Then
                If sumBAF = 0 Or macroplotCount = 0 Then

                Else
                    newSumRow.BA = sumBA / macroplotCount
                End If

                If sumTreeBADBH2 = 0 Then

                Else
                    newSumRow.QMD = (sumDBH2MultiNuliStems / sumTreeBADBH2) ^ (1 / 2)
                    newSumRow.DBH2Sum = sumDBH2MultiNuliStems
                    newSumRow.DBH2SumCount = sumTreeBADBH2
                    If macroplotCount <> 0 Then newSumRow.Mature = (maturetreecount / macroplotCount)
                End If
                If sumSnags = 0 Or macroplotCount = 0 Then

                Else
                    newSumRow.Snag = sumSnags / macroplotCount
                End If
                If sumTreeBA = 0 Then

                Else
                    newSumRow.Height = sumTimHTBA / sumTreeBA
                End If
                If sumTreeBADBH2BA = 0 Then

                Else
                    newSumRow.LiCrBHt = sumLiCrBHtBA / sumTreeBADBH2BA
                End If
                WorkingDataset.DataSum_VRTree_Strata.AddDataSum_VRTree_StrataRow(newSumRow)
            End If

        Catch ex As Exception
            ' As in FillVRTree_DataSum, the exception is logged and swallowed, so strata rows
            ' added before the failure stay in the table.
            ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Sub


#End Region

End Class
End Namespace
