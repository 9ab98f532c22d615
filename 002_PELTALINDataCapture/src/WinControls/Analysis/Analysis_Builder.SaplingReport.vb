' Builds the sapling size-class summary. Sapling rows are sorted by strata or macroplot, then
' monitoring status and species, and grouped on those keys. Each row is bucketed into a diameter
' class read from the dgv_Sapling grid, and its values are accumulated in the shared Sap object.
' Each finished group is written as rows of DataSum_CTR. Sapling_Report drives this: it validates
' the grid with Sapling_CheckGUI, loads classes with Sapling_GetGUI, rejects clashing classes with
' Sapling_CheckOverlap, and zeroes Sap through Sap_Init before each group. Every class loop here
' stops at a "$End" class name, and Sapling_CSV exports DataSum_CTR to a file.
Imports PELTALIN.ClassLibrary.ClassLibrary.PELTALIN_Data
Imports PELTALIN.ClassLibrary.ClassLibrary
Imports PELTALIN.ClassLibrary.ClassLibrary.PELTALIN_Const
Imports PELTALIN.ClassLibrary.ClassLibrary.PELTALIN_Constants
Imports PELTALIN.ClassLibrary.ClassLibrary.PELTALIN_Constants.Units
Imports PELTALIN.ClassLibrary.ClassLibrary.SeedTrees
Imports PELTALIN.ClassLibrary.ClassLibrary.CambiumCores
Imports PELTALIN.ClassLibrary.ClassLibrary.Methods
Imports PELTALIN.ClassLibrary.ClassLibrary.Habitat
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.IO

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ' e_Dominant is declared in Analysis_Builder.vb only (it was repeated here).

    Private Function Assign_CrownClass_(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal s_PlotIn As String, ByVal s_MonStatusIn As String, ByVal s_StatusLD_In As String, ByVal d_Hgt_In As Double) As String

        ' Rates a live tree's crown class by dividing its height by the density-weighted mean
        ' height of live trees with the same macroplot and monitoring status in TDTree_Data. Each
        ' tree weighs 1/MacroPlotSize/SubFrac, so size 0.1 and SubFrac 0.5 give 20, and three such
        ' trees total 60, passing the 50 threshold. With heights 10, 20 and 30 the mean is 20, and
        ' an input height of 27 gives a ratio of 1.35, which is e_Dominant.
        Dim s_Plot As String
        Dim s_MonStatus As String
        Dim s_Status As String
        Dim d_Hgt As Double
        Dim d_TreePerHect As Double
        Dim d_TreePerHectTot As Double
        Dim d_HgtWtTot As Double
        Dim d_TreePerHectTot_UntlHgt As Double
        Dim d_Hgt_Avg As Double
        Dim d_Hgt_Rto As Double
        Dim d_MacroPlotSzHec As Double
        Dim d_SubFrac As Double

        ' A dead input tree gets no class.
        If s_StatusLD_In = "D" Then Return eS_Missing

        d_TreePerHectTot = 0.0
        d_TreePerHectTot_UntlHgt = 0.0
        d_HgtWtTot = 0.0

        ' Rows marked dead, or lacking status, height, plot size or subsample fraction, add
        ' nothing to either total.
        For Each oDataRow As DataRow In WorkingDataset.TDTree_Data.Rows

            s_Plot = CStr(oDataRow.Item("Macroplot"))

            If s_Plot = s_PlotIn Then

                s_MonStatus = CStr(oDataRow.Item("MonStatus"))

                If s_MonStatus <> s_MonStatusIn Then Continue For
                If oDataRow.IsNull("Status") Then Continue For
                s_Status = CStr(oDataRow.Item("Status"))
                If s_Status = "D" Then Continue For
                If oDataRow.IsNull("Ht") Then Continue For
                d_Hgt = CDbl(oDataRow.Item("Ht"))

                If oDataRow.IsNull("MacroPlotSize") Then Continue For
                d_MacroPlotSzHec = CDbl(oDataRow.Item("MacroPlotSize"))
                If oDataRow.IsNull("SubFrac") Then Continue For
                d_SubFrac = CDbl(oDataRow.Item("SubFrac"))

                d_TreePerHect = Math.Round(1 / d_MacroPlotSzHec / d_SubFrac, 5) 'working on raw data so use simple approach here
                d_TreePerHectTot += d_TreePerHect

                d_HgtWtTot += d_Hgt * d_TreePerHect
                d_TreePerHectTot_UntlHgt += d_TreePerHect
            End If
        Next

        d_Hgt_Avg = 0

        If d_TreePerHectTot_UntlHgt > 0 Then d_Hgt_Avg = d_HgtWtTot / d_TreePerHectTot_UntlHgt

        ' Sparse plots with under 50 total weight rate every tree as dominant before any height
        ' comparison; this also covers a plot with no qualifying trees.
        If d_TreePerHectTot < 50.0 Then Return e_Dominant
        If d_Hgt_Avg = 0 Then Return eS_Missing
        ' Above 1.3 is dominant, 1.0 up to 1.3 codominant, above 0.5 intermediate and above 0
        ' suppressed; a zero or negative input height falls through to eS_Missing.
        d_Hgt_Rto = d_Hgt_In / d_Hgt_Avg

        If d_Hgt_Rto > 1.3 Then Return e_Dominant
        If d_Hgt_Rto >= 1.0 Then Return e_Codominant
        If d_Hgt_Rto > 0.5 Then Return e_Intermediate
        If d_Hgt_Rto > 0 Then Return e_Suppressed

        Return eS_Missing
    End Function

    ''' <summary>
    ''' Works as a control-break loop over sorted rows: values accumulate in Sap until a grouping
    ''' key changes, then the finished group is written and Sap is zeroed. Returns 0 when the grid
    ''' checks fail and 1 after writing.
    ''' </summary>
    Private Function Sapling_Report(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String), ByVal IndSpp As Boolean) As Integer

        Dim Sapling_Data As System.Data.DataTable
        Dim s_Plot As String
        Dim s_GUI_Check As String
        Dim s_Spe As String
        Dim d_SizeClDia As Double
        Dim d_TreeCount As Double
        Dim s_MonStatus As String
        Dim s_Status As String
        Dim s_MonStatusPrv As String
        Dim s_StrataSettings As String
        Dim s_Strata As String
        Dim s_StrataSettingsPrv As String
        Dim s_StrataPrv As String
        Dim d_Hgt As Double
        Dim d_Hgt_Rto As Double
        Dim i_SzClInd As Integer
        Dim iReturn As Integer
        Dim s_SppPrv As String
        Dim d_MacroPlotSzHec As Double
        Dim d_SubFrac As Double
        Dim d_TreeCountOcc As Double
        Dim drow As DataRow
        Dim dr_First As DataRow
        Dim dr_Prv As DataRow
        Dim iMonStatusOrd As Integer
        Dim iMonStatusOrdPrv As Integer

        ' The grouping key is Strata when macroplots are grouped and Macroplot otherwise. Sorting
        ' on it, then MonStatusOrd and Species, keeps each group's rows together, so a key change
        ' marks the end of a group; ToTable gives a sorted copy to iterate.
        If rb_GroupMacroplots.Checked Then
            WorkingDataset.TDSapling_Data.DefaultView.Sort = "Strata ASC, MonStatusOrd ASC, Species ASC"
            Sapling_Data = WorkingDataset.TDSapling_Data.DefaultView.ToTable
        Else
            WorkingDataset.TDSapling_Data.DefaultView.Sort = "Macroplot ASC, MonStatusOrd ASC, Species ASC"
            Sapling_Data = WorkingDataset.TDSapling_Data.DefaultView.ToTable
        End If

        s_GUI_Check = Sapling_CheckGUI()
        If s_GUI_Check <> "" Then
            MsgBox(s_GUI_Check)
            Return 0
        End If


        iReturn = Sapling_GetGUI(Sap)
        If iReturn = 0 Then
            MsgBox("No Include checkboxes are selected for any classes in Saplings - Trees by Diameter")
            Return 0
        End If

        ' Sapling_CheckOverlap shows its own message before the report is abandoned.
        If Sapling_CheckOverlap() Then Return 0

        ' Only the accumulators are zeroed here; the class limits loaded by Sapling_GetGUI stay in
        ' place.
        Sap_Init(Sap)

        iReturn = 0
        For Each drow In Sapling_Data.Rows
            ' After the loop dr_First holds the last row read, and that row is passed to the final
            ' Sapling_PutRepRec call.
            dr_First = drow
            If rb_GroupMacroplots.Checked Then
                If drow.IsNull("Strata") Then
                    s_Strata = ""
                    s_StrataSettings = ""
                Else
                    s_Strata = CStr(drow.Item("Strata"))
                    s_StrataSettings = CStr(drow.Item("Strata"))
                End If
            Else
                ' In macroplot mode s_Strata carries the macroplot as the grouping key, while
                ' s_StrataSettings keeps the row's strata for output.
                If drow.IsNull("Macroplot") Then
                    s_Strata = ""
                Else
                    s_Strata = CStr(drow.Item("Macroplot"))
                    s_StrataSettings = ""
                    If Not drow.IsNull("Strata") Then s_StrataSettings = CStr(drow.Item("Strata"))
                End If

            End If
            s_MonStatus = CStr(drow.Item("MonStatus"))

            iMonStatusOrd = CInt(drow.Item("MonStatusOrd"))
            s_Plot = ""
            If Not drow.IsNull("MacroPlot") Then s_Plot = CStr(drow.Item("MacroPlot"))
            ' Missing fields take the eD_Missing or eS_Missing markers, and later tests compare
            ' against these markers rather than checking for null.
            d_MacroPlotSzHec = eD_Missing
            If Not drow.IsNull("MacroPlotSize") Then d_MacroPlotSzHec = CDbl(drow.Item("MacroPlotSize"))
            d_SubFrac = eD_Missing
            If Not drow.IsNull("SubFrac") Then d_SubFrac = CDbl(drow.Item("SubFrac"))
            s_Spe = eS_Missing
            If Not drow.IsNull("Species") Then s_Spe = CStr(drow.Item("Species"))
            s_Status = eS_Missing
            If Not drow.IsNull("Status") Then s_Status = CStr(drow.Item("Status"))
            d_SizeClDia = eD_Missing 'missing juniper size class in sapling file
            If Not drow.IsNull("SizeClDia") Then d_SizeClDia = CDbl(drow.Item("SizeClDia"))
            d_TreeCount = eD_Missing
            If Not drow.IsNull("Count") Then d_TreeCount = CDbl(drow.Item("Count"))
            d_Hgt = eD_Missing
            If Not drow.IsNull("AvgHt") Then d_Hgt = CDbl(drow.Item("AvgHt"))
            d_Hgt_Rto = eD_Missing
            If Not drow.IsNull("AvgCrwnRto") Then d_Hgt_Rto = CDbl(drow.Item("AvgCrwnRto"))
            'current table sorted on macroplot then monstatus
            'if new macroplot and monstatus then add this record and reinit the vars
            If iReturn = 0 Then 'first time through
                ' On the first row the "previous" keys are seeded from that row, so no group is
                ' written before any data has been accumulated.
                s_MonStatusPrv = s_MonStatus
                iMonStatusOrdPrv = iMonStatusOrd
                s_StrataPrv = s_Strata 'strata
                s_StrataSettingsPrv = s_StrataSettings
                s_SppPrv = s_Spe
                dr_Prv = drow
            End If
            iReturn += 1

            ' With IndSpp a species change also closes a group, giving one output set per species;
            ' otherwise all species of a strata or macroplot and status pool together. The write
            ' uses the previous keys and runs before the current row is added, so the current row
            ' opens the fresh group.
            If IndSpp Then
                If s_MonStatusPrv <> s_MonStatus Or s_StrataPrv <> s_Strata Or s_SppPrv <> s_Spe Then

                    Sap.dN_Plots = PlotCount(s_StrataPrv, s_MonStatusPrv, WorkingDataset, _
                                             "Saplings")
                    Sapling_PutRepRec(WorkingDataset, groupColumns, drow, Sap, s_MonStatusPrv, iMonStatusOrdPrv, s_StrataPrv, s_StrataSettingsPrv, s_SppPrv, IndSpp)

                    s_MonStatusPrv = s_MonStatus
                    iMonStatusOrdPrv = iMonStatusOrd
                    s_StrataPrv = s_Strata
                    s_StrataSettingsPrv = s_StrataSettings
                    s_SppPrv = s_Spe
                    dr_Prv = drow

                    Sap_Init(Sap)
                End If
            Else
                If s_MonStatusPrv <> s_MonStatus Or s_StrataPrv <> s_Strata Then

                    Sap.dN_Plots = PlotCount(s_StrataPrv, s_MonStatusPrv, WorkingDataset, _
                                             "Saplings")
                    Sapling_PutRepRec(WorkingDataset, groupColumns, drow, Sap, s_MonStatusPrv, iMonStatusOrdPrv, s_StrataPrv, s_StrataSettingsPrv, s_SppPrv, IndSpp)

                    s_MonStatusPrv = s_MonStatus
                    iMonStatusOrdPrv = iMonStatusOrd
                    s_StrataPrv = s_Strata
                    s_StrataSettingsPrv = s_StrataSettings
                    s_SppPrv = s_Spe
                    dr_Prv = drow

                    Sap_Init(Sap)
                End If
            End If

            ' Rows of unselected species, and rows whose diameter and status fit no class, still
            ' open or close groups above but contribute nothing.
            If FindSpecies(s_Spe) < 0 Then
                Continue For
            End If

            i_SzClInd = Sapling_InSizeClass(Sap, d_SizeClDia, s_Status)
            If i_SzClInd < 0 Then
                Continue For
            End If
            ' Each count is expanded to a per-area value: Count 3, SubFrac 0.5 and MacroPlotSize
            ' 0.1 give 3/0.5/0.1 = 60 added to that class. If any of the three is missing the
            ' expansion stays 0, so the row's height and crown ratio also carry zero weight below.
            d_TreeCountOcc = 0.0
            If d_MacroPlotSzHec <> eD_Missing And d_SubFrac <> eD_Missing And d_TreeCount <> eD_Missing Then
                d_TreeCountOcc = d_TreeCount / d_SubFrac
                d_TreeCountOcc /= d_MacroPlotSzHec
                Sap.dr_TPA(i_SzClInd) = Sap.dr_TPA(i_SzClInd) + d_TreeCountOcc
            End If


            ' Heights and crown ratios are summed weighted by the expanded count, with the weights
            ' kept separately so Sapling_PutRepRec can divide. With the 60 above and an AvgHt of
            ' 2, dr_Hgt gains 120 and drN_Hgt gains 60.
            If d_Hgt <> eD_Missing Then
                Sap.dr_Hgt(i_SzClInd) = Sap.dr_Hgt(i_SzClInd) + (d_Hgt * d_TreeCountOcc)
                Sap.drN_Hgt(i_SzClInd) = Sap.drN_Hgt(i_SzClInd) + d_TreeCountOcc
            End If

            If d_Hgt_Rto <> eD_Missing Then
                Sap.dr_AvgCrwnRto(i_SzClInd) = Sap.dr_AvgCrwnRto(i_SzClInd) + d_Hgt_Rto * d_TreeCountOcc
                Sap.drN_AvgCrwnRto(i_SzClInd) = Sap.drN_AvgCrwnRto(i_SzClInd) + d_TreeCountOcc
            End If

        Next

        ' The loop leaves the last group unwritten; s_Strata and s_MonStatus come from the last
        ' row, which belongs to that pending group.
        Sap.dN_Plots = PlotCount(s_Strata, s_MonStatus, WorkingDataset, _
                                 "Saplings")

        Sapling_PutRepRec(WorkingDataset, groupColumns, dr_First, Sap, s_MonStatusPrv, iMonStatusOrdPrv, s_StrataPrv, s_StrataSettingsPrv, _
                          s_SppPrv, IndSpp)

        Return 1

    End Function
    ''' <summary>
    ''' Turns one group's Sap accumulators into DataSum_CTR rows: one per class when GUI_RowForEach
    ''' is set, and an "$All" summary when GUI_AverageAll is set. Class density is the expanded sum
    ''' divided by plot count, so sums of 60 and 40 over 4 plots give 15 and 10, and the summary
    ''' gives 100/4 = 25. The summary height and crown ratio pool the sums and weights across
    ''' classes instead of averaging the class means.
    ''' </summary>
    Public Function Sapling_PutRepRec(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String), ByRef iDataRow As System.Data.DataRow, ByVal Sap As Sap, ByVal s_MonStatus As String, ByVal s_MonStatusOrd As Integer, ByVal s_Strata As String, ByVal s_StrataSettings As String, ByVal s_Spe As String, ByVal IndSpp As Boolean) As Integer

        Dim r7 As PELTALINSummaryDataSet.DataSum_CTRRow
        Dim d_Hgt As Double
        Dim d_TreePerAc As Double
        Dim d_TreePerAcTot As Double
        Dim d_HgtTot As Double
        Dim d_HgtNTot As Double
        Dim d_CrnRtoTot As Double
        Dim d_CrnRtoNTot As Double
        Dim s_AllSppSpe As String
        Dim d_CrnRto As Double
        Dim iClassCur As Integer

        ' Returns 1 without output for an unselected species in per-species mode and for "Saplings
        ' Not Sampled"; otherwise it returns 0.
        If IndSpp = True And FindSpecies(s_Spe) < 0 Then Return 1
        If s_Spe = "Saplings Not Sampled" Then Return 1

        'also need to get this for averaging if input is individual species
        Call SCW_SpeSelLis(s_AllSppSpe)

        ' s_AllSppSpe is the species label written on rows when species are pooled.
        d_Hgt = 0
        d_TreePerAc = 0
        d_TreePerAcTot = 0
        d_HgtTot = 0
        d_HgtNTot = 0
        d_CrnRto = 0
        d_CrnRtoTot = 0
        d_CrnRtoNTot = 0
        iClassCur = 0
        ' Classes are walked up to the "$End" name, with the counter capped at 100.
        Do While iClassCur <= 100
            If Sap.sr_ClassName(iClassCur) = "$End" Then Exit Do
            d_TreePerAc = 0
            ' With no plots the class density stays 0 and is not added to the summary total.
            If Sap.dN_Plots > 0 Then
                d_TreePerAc = Sap.dr_TPA(iClassCur)
                d_TreePerAcTot += d_TreePerAc
                d_TreePerAc = d_TreePerAc / Sap.dN_Plots
            End If

            d_Hgt = 0
            If Sap.drN_Hgt(iClassCur) > 0 Then
                d_Hgt = Sap.dr_Hgt(iClassCur) / Sap.drN_Hgt(iClassCur)
                d_HgtTot += Sap.dr_Hgt(iClassCur)
                d_HgtNTot += Sap.drN_Hgt(iClassCur)
            End If
            d_CrnRto = 0

            If Sap.drN_AvgCrwnRto(iClassCur) > 0 Then
                d_CrnRto = Sap.dr_AvgCrwnRto(iClassCur) / Sap.drN_AvgCrwnRto(iClassCur)
                d_CrnRtoTot += Sap.dr_AvgCrwnRto(iClassCur)
                d_CrnRtoNTot += Sap.drN_AvgCrwnRto(iClassCur)
            End If


            ' Macroplot stores the group key and the class name combined by StrClaNam_Append;
            ' Sapling_CSV separates them again with StrClaNam_Split.
            If GUI_RowForEach() Then
                r7 = WorkingDataset.DataSum_CTR.NewDataSum_CTRRow

                'put dataval into record.
                r7.Macroplot = StrClaNam_Append(s_Strata, Sap.sr_ClassName(iClassCur))
                r7.MonStatus = s_MonStatus
                r7.MonStatusOrd = s_MonStatusOrd
                r7.Strata = s_Strata
                r7.StrataSettings = s_StrataSettings
                r7.PlotCount = Sap.dN_Plots
                If IndSpp Then
                    r7.Species = s_Spe
                Else
                    r7.Species = s_AllSppSpe
                End If
                r7.Sapling = d_TreePerAc
                If isOutputMetric() = True Then TPA_to_PerHector(r7.Sapling)

                ' Height and crown ratio are assigned only when a weighted value exists; otherwise
                ' those fields are left unset.
                If d_Hgt > 0 Then
                    r7.Height = d_Hgt
                    If isOutputMetric() = True Then Feet_to_Meter(r7.Height)
                End If

                If d_CrnRto > 0 Then
                    r7.CrRto = d_CrnRto
                End If
                WorkingDataset.DataSum_CTR.AddDataSum_CTRRow(r7)
                Debug.Print("Put Indv Rec " & s_MonStatus & " " & Sap.sr_ClassName(iClassCur) & " TPA " & d_TreePerAc & " Hgt " & d_Hgt)
                Debug.Print("__________________________________________________________________  ")
            End If

            iClassCur += 1
        Loop

        ' The summary row uses the totals built across every class in the loop above.
        If GUI_AverageAll() Then

            r7 = WorkingDataset.DataSum_CTR.NewDataSum_CTRRow

            'put dataval into record.
            r7.Macroplot = StrClaNam_Append(s_Strata, "$All")
            r7.MonStatus = s_MonStatus
            r7.MonStatusOrd = s_MonStatusOrd
            r7.Strata = s_Strata
            r7.StrataSettings = s_StrataSettings
            r7.PlotCount = Sap.dN_Plots
            If IndSpp Then
                r7.Species = s_Spe
            Else
                r7.Species = s_AllSppSpe
            End If
            If Sap.dN_Plots > 0 Then r7.Sapling = d_TreePerAcTot / Sap.dN_Plots
            If isOutputMetric() = True Then TPA_to_PerHector(r7.Sapling)

            If d_HgtNTot > 0 Then
                r7.Height = d_HgtTot / d_HgtNTot
                If isOutputMetric() = True Then Feet_to_Meter(r7.Height)
            End If
            If d_CrnRtoNTot > 0 Then
                r7.CrRto = d_CrnRtoTot / d_CrnRtoNTot
            End If
            WorkingDataset.DataSum_CTR.AddDataSum_CTRRow(r7)

            Debug.Print("Put Tot/Avg Rec " & s_MonStatus & " " & Sap.sr_ClassName(iClassCur) & " TPA " & d_TreePerAc & " Hgt " & d_Hgt)
            Debug.Print("__________________________________________________________________  ")
        End If


        Return 0

    End Function
    ''' <summary>
    ''' Returns the index of the first class, in grid order, whose live/dead setting matches the
    ''' status (StatusLD_Equal nonzero) and whose range holds the diameter. The lower bound is
    ''' inclusive and the upper exclusive, so with classes 0–1 and 1–2 a diameter of 1.0 goes to
    ''' index 1. Returns -1 at "$End" or after 51 slots.
    ''' </summary>
    Public Function Sapling_InSizeClass(ByVal sap As Sap, ByVal d_SizeClDia As Double, ByVal s_Status As String) As Integer

        Dim icnt As Integer
        Dim iReturn As Integer

        For icnt = 0 To 50
            If sap.sr_ClassName(icnt) = "$End" Then
                Return -1
            End If
            iReturn = StatusLD_Equal(s_Status, sap.sr_StatusLD(icnt))
            If iReturn = 0 Then
                Continue For
            End If
            If d_SizeClDia < sap.dr_Min(icnt) Then Continue For
            If d_SizeClDia >= sap.dr_Max(icnt) Then Continue For
            Return icnt
        Next

        Return -1
    End Function
    ''' <summary>
    ''' Zeroes the five accumulator arrays in the first 51 slots and leaves class names, limits and
    ''' statuses untouched, so it can run between groups.
    ''' </summary>
    Public Sub Sap_Init(ByVal sap As Sap)

        Dim icnt As Integer
        For icnt = 0 To 50
            sap.dr_TPA(icnt) = 0
            sap.dr_Hgt(icnt) = 0
            sap.drN_Hgt(icnt) = 0
            sap.dr_AvgCrwnRto(icnt) = 0
            sap.drN_AvgCrwnRto(icnt) = 0
        Next

    End Sub
    ''' <summary>
    ''' Returns the error text for the first bad row, or "" when all rows pass or there is at most
    ''' one row. Each row checked needs a min, max, class name and live/dead value, with min below
    ''' max; at most 51 rows are checked.
    ''' </summary>
    Public Function Sapling_CheckGUI() As String

        Dim irow As Integer
        Dim d_SzClMn As Double
        Dim d_SzClMx As Double
        Dim s_Classname As String
        Dim drow As DataGridViewRow
        Dim i_nRows As Integer
        Dim rws As DataGridViewRowCollection

        rws = dgv_Sapling.Rows

        ' The last grid row is excluded, matching the rows Sapling_GetGUI copies.
        i_nRows = dgv_Sapling.RowCount - 1
        If i_nRows <= 0 Then Return ""
        For irow = 0 To 50
            If irow = i_nRows Then Exit For
            drow = rws.Item(irow)
            If drow.Cells(esp_Min).FormattedValue.ToString = "" Or _
            drow.Cells(esp_Max).FormattedValue.ToString = "" Or _
             drow.Cells(esp_CN).FormattedValue.ToString = "" Or _
              drow.Cells(esp_LD).FormattedValue.ToString = "" Then
                s_Classname = "Missing Sapling Input Field in Row " & CStr(irow + 1)
                Return s_Classname
            End If
            d_SzClMn = CDbl(drow.Cells(esp_Min).FormattedValue.ToString)
            d_SzClMx = CDbl(drow.Cells(esp_Max).FormattedValue.ToString)
            If d_SzClMn >= d_SzClMx Then
                s_Classname = "Invalid Sapling min max in row " & CStr(irow + 1)
                Return s_Classname
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Copies included grid rows into consecutive Sap slots and returns 1. Returns 0 when the grid
    ''' has no rows besides the last one, or when the inclusion scan ends on "False".
    ''' </summary>
    Public Function Sapling_GetGUI(ByVal Sap As Sap) As Integer

        Dim irow As Integer
        Dim i_nRows As Integer
        Dim s_Incl As String
        Dim index As Integer
        Dim rws As DataGridViewRowCollection
        Dim sr_Min As String
        Dim sr_Max As String

        i_nRows = dgv_Sapling.RowCount
        i_nRows -= 1

        If i_nRows <= 0 Then Return 0

        index = 0
        ' Writing "$End" first keeps the class list terminated even when no row is copied.
        Sap.sr_ClassName(index) = "$End"

        rws = dgv_Sapling.Rows

        ' The scan stops at the first "True"; if none is found, s_Incl holds the last row's text,
        ' and a "False" there ends with 0.
        For irow = 0 To dgv_Sapling.RowCount - 1
            s_Incl = rws.Item(irow).Cells(esp_Inc).FormattedValue.ToString
            If s_Incl = "True" Then Exit For
        Next

        If s_Incl = "False" Then Return 0


        For irow = 0 To i_nRows
            If irow = i_nRows Then Exit For
            s_Incl = rws.Item(irow).Cells(esp_Inc).FormattedValue.ToString
            If s_Incl = "False" Then
                Continue For
            End If

            sr_Min = rws.Item(irow).Cells(esp_Min).FormattedValue.ToString
            sr_Max = rws.Item(irow).Cells(esp_Max).FormattedValue.ToString
            ' Limits are scaled by 0.3937 when the sapling units combo is not English, so 5
            ' becomes 1.9685. They also pass through Centimeter_to_Inch when GUI_SaplingMetric is
            ' true; the two conditions are tested independently.
            If cb_UnitsSapling.Text = "English" Then
                Sap.dr_Min(index) = CDbl(sr_Min)
                Sap.dr_Max(index) = CDbl(sr_Max)
            Else
                Sap.dr_Min(index) = CDbl(sr_Min) * 0.3937
                Sap.dr_Max(index) = CDbl(sr_Max) * 0.3937
            End If

            Sap.sr_ClassName(index) = rws.Item(irow).Cells(esp_CN).FormattedValue.ToString
            ' "$End" is rewritten one slot past each copied class, so the list always ends right
            ' after the last included row.
            Sap.sr_ClassName(index + 1) = "$End"
            Sap.sr_StatusLD(index) = rws.Item(irow).Cells(esp_LD).FormattedValue.ToString
            If GUI_SaplingMetric() = True Then
                Centimeter_to_Inch(Sap.dr_Min(index))
                Centimeter_to_Inch(Sap.dr_Max(index))
            End If

            index += 1
        Next
        Return 1

    End Function
    ''' <summary>
    ''' Asks for a target file and keeps its folder in s_SaveDirectory for the next dialog. It then
    ''' writes DataSum_CTR sorted by Macroplot and MonStatus, and returns 0 both on cancel and after
    ''' writing.
    ''' </summary>
    Private Function Sapling_CSV(ByRef WorkingDataset As PELTALINSummaryDataSet) As Integer

        Dim SaveFileDialogCSV As New SaveFileDialog
        Dim s_FileName As String

        Dim Sapling_Total_dt As DataView
        Dim Sapling_Total_det As DataTable
        Dim s_ClassName As String
        Dim i_Count As Integer

        Dim sw As System.IO.StreamWriter

        Dim s_Spe As String
        Dim s_Sapling As String
        Dim s_Height As String
        Dim s_CrRto As String
        Dim s_MonStatus As String
        Dim drow As DataRow
        Dim i_PlotCount As Integer
        Dim s_StrataStg As String
        Dim s_Strata As String
        Dim s_Plot As String
        Dim iMonStatusOrd As Integer

        'Need to output header info

        SaveFileDialogCSV.InitialDirectory = s_SaveDirectory
        SaveFileDialogCSV.Title = "Export Sapling Size Class CSV File"
        SaveFileDialogCSV.FileName = "Sapling_CTR.csv"
        SaveFileDialogCSV.Filter = "Size Class CSV File (*.csv)|*.csv"

        If SaveFileDialogCSV.ShowDialog = Windows.Forms.DialogResult.OK Then
            s_FileName = SaveFileDialogCSV.FileName
            s_SaveDirectory = Path.GetDirectoryName(s_FileName)
            sw = New System.IO.StreamWriter(s_FileName)
        Else
            Return 0
        End If

        Try
        WorkingDataset.DataSum_CTR.DefaultView.Sort = "Macroplot ASC, MonStatus ASC"
        Sapling_Total_dt = WorkingDataset.DataSum_CTR.DefaultView
        Sapling_Total_det = Sapling_Total_dt.ToTable
        ' The unit line and column header are written once, and the first row decides the column
        ' set: an empty strata gives the shorter header.
        i_Count = 0 'this is the write once flag
        For Each drow In Sapling_Total_det.Rows

            s_StrataStg = CStr(drow.Item("StrataSettings"))
            s_Plot = CStr(drow.Item("Macroplot"))
            Call StrClaNam_Split(s_Plot, s_Strata, s_ClassName)
            i_PlotCount = CInt(drow.Item("PlotCount"))
            s_MonStatus = CStr(drow.Item("MonStatus"))
            iMonStatusOrd = CInt(drow.Item("MonStatusOrd"))
            s_Spe = CStr(drow.Item("Species"))
            s_Sapling = Get_MatFld(drow, "Sapling")
            s_Height = Get_MatFld(drow, "Height")
            s_CrRto = Get_MatFld(drow, "CrRto")


            If i_Count = 0 Then 'This is to make sure all writes get done

                If radEnglish.Checked Then
                    sw.WriteLine("Densities = per acre | Height = feet")
                    sw.WriteLine("")
                Else
                    sw.WriteLine("Densities = per ha | Height = meters")
                    sw.WriteLine("")
                End If
                If s_Strata <> "" Then
                    sw.WriteLine("Strata Grouping, Plot Grouping, PlotCount, ClassName, MonStatus, MonStatusOrd, Species, TreeCount, Height, AvgCrnRat")
                Else
                    sw.WriteLine("Class Grouping, MonStatus, MonStatusOrd, Species, TreeCount, Height, AvgCrnRat")
                End If
                i_Count += 1
            End If
            If s_Strata <> "" Then
                ' Commas in text fields become semicolons so they cannot shift the CSV columns;
                ' numeric fields are written as Get_MatFld returns them.
                sw.WriteLine(Replace(s_StrataStg, ",", ";") & "," & Replace(s_Strata, ",", ";") & "," & _
                      CStr(i_PlotCount) & "," & _
                        Replace(s_ClassName, ",", ";") & "," & Replace(s_MonStatus, ",", ";") & "," & _
                         CStr(iMonStatusOrd) & "," & Replace(s_Spe, ",", ";") & "," & _
                                           s_Sapling & "," & s_Height & "," & s_CrRto)
            Else
                sw.WriteLine(Replace(s_ClassName, ",", ";") & "," & Replace(s_MonStatus, ",", ";") & "," & _
                    CStr(iMonStatusOrd) & "," & Replace(s_Spe, ",", ";") & "," & _
                                                  s_Sapling & "," & s_Height & "," & s_CrRto)
            End If

        Next

        Finally
            ' Closing in Finally releases the file even if reading a row throws.
            sw.Close()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Compares each pair of loaded classes once, since the inner index starts past the outer one.
    ''' A duplicate name fails at once; otherwise diameter ranges are compared only when
    ''' GUI_StatusOverlap says the live/dead settings overlap. Shows a message and returns True on
    ''' the first problem, and returns False when there is none.
    ''' </summary>
    Public Function Sapling_CheckOverlap() As Boolean
        'this function checks tree classification within a size class to make sure no attributes overlap

        Dim icntOuter As Integer
        Dim icntInner As Integer

        Dim s_Statement As String

        For icntOuter = 0 To 50
            If sap.sr_ClassName(icntOuter) = "$End" Then Exit For      'quit if end-of-data marker is reached.
            For icntInner = icntOuter + 1 To 50
                If sap.sr_ClassName(icntInner) = "$End" Then Exit For      'quit if end-of-data marker is reached.
                If sap.sr_ClassName(icntOuter) = sap.sr_ClassName(icntInner) Then
                    MsgBox("Duplicate Sapling Size Class Names " & sap.sr_ClassName(icntOuter))
                    Return True
                End If

                If GUI_StatusOverlap(sap.sr_StatusLD(icntOuter), sap.sr_StatusLD(icntInner)) = False Then Continue For
                If GUI_MinMax_Overlap(sap.dr_Min(icntOuter), sap.dr_Max(icntOuter), sap.dr_Min(icntInner), sap.dr_Max(icntInner)) Then
                    s_Statement = "You have defined two sapling tree classes with overlapping attributes --> " & _
                                   sap.sr_ClassName(icntOuter) & " and " & sap.sr_ClassName(icntInner) & vbCrLf & _
                                         "Modifty the class attributes or uncheck the Include button for one of the class rows."
                    MsgBox(s_Statement)
                    Return True
                End If
            Next icntInner
        Next icntOuter

        Return False

    End Function

End Class
End Namespace
