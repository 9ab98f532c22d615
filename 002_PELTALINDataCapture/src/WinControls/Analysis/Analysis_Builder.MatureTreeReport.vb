' Builds the mature tree size-class summary. Class definitions are read from the dgv_SizeClass
' grid into the shared parallel arrays sr_ClassName, sr_DDH, dr_Min, dr_Max, sr_StatusLD and
' sr_CrownClass, ending at a "$End" sentinel, and can then be checked for duplicates and overlaps.
' Mature_InSizeClass matches a tree's measurements to one class, while an MTC object holds
' per-class sums and counts that MTC_Init resets. Mature_Put_Mngr turns those sums into
' DataSum_CTR rows, converting to metric when output is metric, and Mature_CSV writes the sorted
' table to a comma-separated file.
Option Strict Off
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.WinControls.Analysis
Imports Utilities.ErrorManagement.ErrorHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess


Namespace WinControls.Analysis


Partial Public Class Analysis_Builder
    Inherits AbstractBuilderControl

    ' e_DBH is declared in Analysis_Builder.vb only (it was repeated here).

    Public Function Mature_Put_All(mtc As MTC, s_StrataSettings As String, s_Strata As String, s_MonStatus As String, s_MonStatusOrd As Integer, s_Spe As String, ByRef iDataRow As DataRow, ByRef WorkingDataset As PELTALINSummaryDataSet, groupColumns As List(Of String), IndSpp As Boolean) As Integer
        Dim ir_RecNew As PELTALINSummaryDataSet.DataSum_CTRRow
        Dim s_SpeResults As String

        ' A species that FindSpecies cannot locate is skipped only when species are reported
        ' individually, while a "Trees Not Sampled" group is always skipped. And does not
        ' short-circuit, so FindSpecies runs even when IndSpp is False. Both exits return 1, the
        ' same value as a written row, so callers cannot tell a skipped row from a written one.
        If IndSpp And FindSpecies(s_Spe) < 0 Then
            Return 1
        ElseIf s_Spe = "Trees Not Sampled" Then
            Return 1
        End If

        ' s_SpeResults goes in unset, and whatever it holds afterwards becomes the Species value
        ' when IndSpp is False.
        SCW_SpeSelLis(s_SpeResults)

        ' The row is filled below and only added to the table at the end, so a failure while
        ' filling it leaves the table unchanged.
        ir_RecNew = WorkingDataset.DataSum_CTR.NewDataSum_CTRRow

        ' Each attribute has a weighted-sum accumulator (suffix M or none) and a matching count
        ' accumulator (suffix Nbr). Each mean below is its sum divided by its count.
        Dim dr_NumTrees, dr_BA, dr_D, dr_DrcM2, dr_HgtM, dr_CrRtoM As Double
        Dim dr_CrFuBhtM, dr_CrScPctM, dr_CrScHgtM, dr_BlChHgtM, dr_LiCrBHtM As Double

        dr_NumTrees = 0
        dr_HgtM = 0.0#
        dr_CrRtoM = 0.0#
        dr_BA = 0.0#
        dr_DrcM2 = 0.0#
        dr_D = 0.0#
        dr_LiCrBHtM = 0.0#
        dr_CrFuBhtM = 0.0#
        dr_CrScPctM = 0.0#
        dr_CrScHgtM = 0.0#
        dr_BlChHgtM = 0.0#

        Dim iNbrSizeClass As Integer = 0
        Dim dr_HgtNbr, dr_CrRtoNbr, dr_DrcM2Nbr, dr_DNbr As Double
        Dim dr_CrFuBhtNbr, dr_CrScPctNbr, dr_CrScHgtNbr, dr_BlChHgtNbr, dr_LiCrBHtNbr As Double

        dr_CrScPctNbr = 0.0#
        dr_HgtNbr = 0.0#
        dr_CrRtoNbr = 0.0#
        dr_DrcM2Nbr = 0.0#
        dr_DNbr = 0.0#
        dr_LiCrBHtNbr = 0.0#

        dr_CrFuBhtNbr = 0.0#
        dr_CrScHgtNbr = 0.0#
        dr_BlChHgtNbr = 0.0#

        Dim I As Integer
        ' Walks classes in definition order until the "$End" sentinel written by Mature_GetGUI,
        ' with index 100 as the hard bound. Density, basal area and diameter sums are taken from
        ' every class. Every other sum and count pair is added only for classes whose count is
        ' nonzero, so a class with no measurements adds nothing to that mean.
        For I = 0 To 100
            If sr_ClassName(I) = "$End" Then
                Exit For
            End If
            dr_NumTrees += mtc.dr_TPA(I)
            dr_BA += mtc.dr_BA(I)
            dr_D += mtc.dr_Dia(I)
            dr_DNbr += mtc.drN_Dia(I)
            dr_DrcM2 += mtc.dr_D2(I)
            dr_DrcM2Nbr += mtc.drN_D2(I)
            If mtc.drN_Hgt(I) <> 0.0# Then
                dr_HgtM += mtc.dr_Hgt(I)   'tree*foot
                dr_HgtNbr += mtc.drN_Hgt(I)   'per report
            End If
            If mtc.drN_CrownRatio(I) <> 0.0# Then
                dr_CrRtoM += mtc.dr_CrownRatio(I)   'tree* ( 0.00 - 1.00 )
                dr_CrRtoNbr += mtc.drN_CrownRatio(I)
            End If
            If mtc.drn_LiCrBHt(I) <> 0.0# Then
                dr_LiCrBHtM += mtc.dr_LiCrBHt(I)
                dr_LiCrBHtNbr += mtc.drn_LiCrBHt(I)
            End If
            If mtc.drN_CrFuBHt(I) <> 0.0# Then
                dr_CrFuBhtM += mtc.dr_CrFuBHt(I)
                dr_CrFuBhtNbr += mtc.drN_CrFuBHt(I)
            End If
            If mtc.drN_CrScPct(I) <> 0.0# Then
                dr_CrScPctM += mtc.dr_CrScPct(I)
                dr_CrScPctNbr += mtc.drN_CrScPct(I)
            End If
            If mtc.drN_ScorchHt(I) <> 0.0# Then
                dr_CrScHgtM += mtc.dr_ScorchHt(I)
                dr_CrScHgtNbr += mtc.drN_ScorchHt(I)
            End If
            If mtc.drN_BoleHgt(I) <> 0.0# Then
                dr_BlChHgtM += mtc.dr_BoleHgt(I)
                dr_BlChHgtNbr += mtc.drN_BoleHgt(I)
            End If
            iNbrSizeClass += 1
        Next

        ' Macroplot joins the strata and the "$All" class name through StrClaNam_Append, and
        ' Mature_CSV separates the two again with StrClaNam_Split.
        ir_RecNew.Macroplot = StrClaNam_Append(s_Strata, "$All")
        ir_RecNew.MonStatus = s_MonStatus
        ir_RecNew.MonStatusOrd = s_MonStatusOrd
        ir_RecNew.Strata = s_Strata
        ir_RecNew.StrataSettings = s_StrataSettings
        ' CInt rounds to even, so a fractional dN_Plots of 2.5 is stored as 2.
        ir_RecNew.PlotCount = CInt(mtc.dN_Plots)
        If IndSpp Then
            ir_RecNew.Species = s_Spe
        Else
            ir_RecNew.Species = s_SpeResults
        End If
        ' Density is a per-plot mean of the class totals. For example, class TPA sums of 80 and 40
        ' over 4 plots give (80 + 40) / 4 = 30, which is then converted in place to a per-hectare
        ' figure for metric output. With no plots it stays 0.
        ir_RecNew.Mature = 0
        If mtc.dN_Plots > 0 Then
            ir_RecNew.Mature = dr_NumTrees / mtc.dN_Plots
            If isOutputMetric() = True Then
                TPA_to_PerHector(ir_RecNew.Mature)
            End If
        End If

        ' Basal area is likewise the class total divided by the plot count, converted from square
        ' feet per acre to square metres per hectare for metric output.
        ir_RecNew.BA = 0
        If mtc.dN_Plots > 0 Then
            ir_RecNew.BA = dr_BA / mtc.dN_Plots
            If isOutputMetric() = True Then
                SqFtAcre_to_SqMtHector(ir_RecNew.BA)
            End If
        End If

        ' DBH is weighted by diameter counts, not by plots. Sums of 60 and 40 with counts 6 and 4
        ' give 100 / 10 = 10 inches. It stays 0 when there are no plots or no diameters.
        ir_RecNew.DBH = 0
        If mtc.dN_Plots > 0 AndAlso dr_DNbr > 0 Then
            ir_RecNew.DBH = dr_D / dr_DNbr
            If isOutputMetric() = True Then
                Inch_to_Centimeter(ir_RecNew.DBH)
            End If
        End If

        ' DBH2Sum holds the mean squared diameter, not a sum. Because it is in square inches, the
        ' inch-to-centimetre conversion is applied twice, once per length factor.
        ir_RecNew.DBH2Sum = 0
        If mtc.dN_Plots > 0 AndAlso dr_DrcM2Nbr > 0 Then
            ir_RecNew.DBH2Sum = dr_DrcM2 / dr_DrcM2Nbr
            If isOutputMetric() = True Then
                Inch_to_Centimeter(ir_RecNew.DBH2Sum)
                Inch_to_Centimeter(ir_RecNew.DBH2Sum)
            End If
        End If

        ' QMD is the square root of the mean squared diameter, taken after any metric conversion,
        ' so it is already in centimetres for metric output. A DBH2Sum of 100 gives a QMD of 10.
        ' With no plots QMD is left unassigned.
        If mtc.dN_Plots > 0 Then
            ir_RecNew.QMD = Math.Sqrt(ir_RecNew.DBH2Sum)
        End If

        ' Each remaining attribute is divided by its own count and is assigned only when that
        ' count is nonzero. Otherwise the column is left unassigned, and if it is null there,
        ' Get_MatFld exports an empty cell. Lengths are converted from feet to metres, while crown
        ' ratio and scorch percent get no unit conversion.
        If dr_HgtNbr <> 0.0# Then
            ir_RecNew.Height = dr_HgtM / dr_HgtNbr
            If isOutputMetric() = True Then
                Feet_to_Meter(ir_RecNew.Height)
            End If
        End If

        If dr_CrRtoNbr <> 0.0# Then
            ir_RecNew.CrRto = dr_CrRtoM / dr_CrRtoNbr
        End If

        If dr_LiCrBHtNbr <> 0.0# Then
            ir_RecNew.LiCrBHt = dr_LiCrBHtM / dr_LiCrBHtNbr
            If isOutputMetric() = True Then
                Feet_to_Meter(ir_RecNew.LiCrBHt)
            End If
        End If

        If dr_CrFuBhtNbr <> 0.0# Then
            ir_RecNew.CrFuBHt = dr_CrFuBhtM / dr_CrFuBhtNbr
            If isOutputMetric() = True Then
                Feet_to_Meter(ir_RecNew.CrFuBHt)
            End If
        End If

        If dr_CrScPctNbr <> 0.0# Then
            ir_RecNew.CrScPct = dr_CrScPctM / dr_CrScPctNbr
        End If

        If dr_CrScHgtNbr <> 0.0# Then
            ir_RecNew.CrScorchHt = dr_CrScHgtM / dr_CrScHgtNbr
            If isOutputMetric() = True Then
                Feet_to_Meter(ir_RecNew.CrScorchHt)
            End If
        End If

        If dr_BlChHgtNbr <> 0.0# Then
            ir_RecNew.CharHt = dr_BlChHgtM / dr_BlChHgtNbr
            If isOutputMetric() = True Then
                Feet_to_Meter(ir_RecNew.CharHt)
            End If
        End If

        ' Adding the row last means every column is already set when the table receives it.
        WorkingDataset.DataSum_CTR.AddDataSum_CTRRow(ir_RecNew)

        Return 1
    End Function

    ''' <summary>
    ''' Writes one DataSum_CTR row per defined class, using that class's own sums and counts from
    ''' mtc at the same index I. The MTC arrays must therefore be indexed exactly like sr_ClassName.
    ''' </summary>
    Public Function Mature_PutRepRec(mtc As MTC, s_StrataSettings As String, s_Strata As String, s_MonStatus As String, s_MonStatusOrd As Integer, s_Spe As String, ByRef iDataRow As DataRow, ByRef WorkingDataset As PELTALINSummaryDataSet, groupColumns As List(Of String), IndSpp As Boolean) As Integer

        ' Same skip rules and return value as Mature_Put_All.
        If IndSpp And FindSpecies(s_Spe) < 0 Then
            Return 1
        ElseIf s_Spe = "Trees Not Sampled" Then
            Return 1
        End If

        Dim ir_RecNew As PELTALINSummaryDataSet.DataSum_CTRRow
        Dim dr_CrRtoM As Double
        Dim s_SpeResults As String
        SCW_SpeSelLis(s_SpeResults)

        For I As Integer = 0 To 100
            If sr_ClassName(I) = "$End" Then
                Exit For
            End If
            ' Unlike in Mature_Put_All, the row is added to the table before its columns are
            ' filled. The assignments that follow change the row already held by the table.
            ir_RecNew = WorkingDataset.DataSum_CTR.NewDataSum_CTRRow
            WorkingDataset.DataSum_CTR.AddDataSum_CTRRow(ir_RecNew)
            ' The Macroplot key joins strata and class name, so each class gets its own key under
            ' the same strata.
            ir_RecNew.Macroplot = StrClaNam_Append(s_Strata, sr_ClassName(I))
            ir_RecNew.MonStatus = s_MonStatus
            ir_RecNew.MonStatusOrd = s_MonStatusOrd
            ir_RecNew.Strata = s_Strata
            ir_RecNew.StrataSettings = s_StrataSettings
            ir_RecNew.PlotCount = CInt(mtc.dN_Plots)
            If IndSpp Then
                ir_RecNew.Species = s_Spe
            Else
                ir_RecNew.Species = s_SpeResults
            End If

            ' For a class with a TPA sum of 90 over 3 plots, Mature is 30 before any per-hectare
            ' conversion. With no plots it stays 0.
            ir_RecNew.Mature = 0.0#
            If mtc.dN_Plots > 0.0# Then
                ir_RecNew.Mature = mtc.dr_TPA(I)
                ir_RecNew.Mature = ir_RecNew.Mature / mtc.dN_Plots
                If isOutputMetric() = True Then
                    TPA_to_PerHector(ir_RecNew.Mature)
                End If
            End If

            ir_RecNew.BA = 0.0#
            If mtc.dN_Plots > 0.0# Then
                ir_RecNew.BA = mtc.dr_BA(I)
                ir_RecNew.BA = ir_RecNew.BA / mtc.dN_Plots
                If isOutputMetric() = True Then
                    SqFtAcre_to_SqMtHector(ir_RecNew.BA)
                End If
            End If

            ' The class DBH is its diameter sum over its diameter count, and it stays 0 when
            ' either the plots or the count is zero.
            ir_RecNew.DBH = 0.0#
            If mtc.dN_Plots > 0.0# AndAlso mtc.drN_Dia(I) > 0.0# Then
                ir_RecNew.DBH = mtc.dr_Dia(I) / mtc.drN_Dia(I)
                If isOutputMetric() = True Then
                    Inch_to_Centimeter(ir_RecNew.DBH)
                End If
            End If

            ' This value is the class's mean squared diameter, so the two length conversions again
            ' turn square inches into square centimetres.
            ir_RecNew.DBH2Sum = 0.0#
            If mtc.dN_Plots > 0.0# AndAlso mtc.drN_D2(I) > 0.0# Then
                ir_RecNew.DBH2Sum = mtc.dr_D2(I) / mtc.drN_D2(I)
                If isOutputMetric() = True Then
                    Inch_to_Centimeter(ir_RecNew.DBH2Sum)
                    Inch_to_Centimeter(ir_RecNew.DBH2Sum)
                End If
            End If

            ' QMD is set to 0 first and recomputed only when there are plots, so it tracks DBH2Sum
            ' for this class.
            ir_RecNew.QMD = 0.0#
            If mtc.dN_Plots > 0.0# Then
                ir_RecNew.QMD = Math.Sqrt(ir_RecNew.DBH2Sum)
            End If

            ' As in the combined row, each attribute stays unassigned when its count for this
            ' class is zero.
            If mtc.drN_Hgt(I) <> 0.0# Then
                ir_RecNew.Height = mtc.dr_Hgt(I) / mtc.drN_Hgt(I)
                If isOutputMetric() = True Then
                    Feet_to_Meter(ir_RecNew.Height)
                End If
            End If

            If mtc.drN_CrownRatio(I) <> 0.0# Then
                ' dr_CrRtoM here holds only this class's mean crown ratio and is overwritten on
                ' each pass.
                dr_CrRtoM = mtc.dr_CrownRatio(I) / mtc.drN_CrownRatio(I)
                ir_RecNew.CrRto = dr_CrRtoM
            End If

            If mtc.drn_LiCrBHt(I) <> 0.0# Then
                ir_RecNew.LiCrBHt = mtc.dr_LiCrBHt(I) / mtc.drn_LiCrBHt(I)
                If isOutputMetric() = True Then
                    Feet_to_Meter(ir_RecNew.LiCrBHt)
                End If
            End If

            If mtc.drN_CrFuBHt(I) <> 0.0# Then
                ir_RecNew.CrFuBHt = mtc.dr_CrFuBHt(I) / mtc.drN_CrFuBHt(I)
                If isOutputMetric() = True Then
                    Feet_to_Meter(ir_RecNew.CrFuBHt)
                End If
            End If

            If mtc.drN_CrScPct(I) <> 0.0# Then
                ir_RecNew.CrScPct = mtc.dr_CrScPct(I) / mtc.drN_CrScPct(I)
            End If

            If mtc.drN_ScorchHt(I) <> 0.0# Then
                ir_RecNew.CrScorchHt = mtc.dr_ScorchHt(I) / mtc.drN_ScorchHt(I)
                If isOutputMetric() = True Then
                    Feet_to_Meter(ir_RecNew.CrScorchHt)
                End If
            End If

            If mtc.drN_BoleHgt(I) <> 0.0# Then
                ir_RecNew.CharHt = mtc.dr_BoleHgt(I) / mtc.drN_BoleHgt(I)
                If isOutputMetric() = True Then
                    Feet_to_Meter(ir_RecNew.CharHt)
                End If
            End If

        Next

        Return 1
    End Function

    ''' <summary>
    ''' Writes the per-class rows first and then the combined row, each only when its GUI option is
    ''' on. If neither option is on, nothing is written. It returns 1 whatever the two writers
    ''' return.
    ''' </summary>
    Public Function Mature_Put_Mngr(mtc As MTC, s_StrataSettings As String, s_Strata As String, s_MonStatus As String, s_MonStatusOrd As Integer, s_Spe As String, ByRef iDataRow As DataRow, ByRef WorkingDataset As PELTALINSummaryDataSet, groupColumns As List(Of String), IndSpp As Boolean) As Integer
        '** Put each row

        If GUI_RowForEach() Then
            Mature_PutRepRec(mtc, s_StrataSettings, s_Strata, s_MonStatus, s_MonStatusOrd, s_Spe, iDataRow, WorkingDataset, groupColumns, IndSpp)
        End If

        '**** Put Average All
        If GUI_AverageAll() Then
            Mature_Put_All(mtc, s_StrataSettings, s_Strata, s_MonStatus, s_MonStatusOrd, s_Spe, iDataRow, WorkingDataset, groupColumns, IndSpp)
        End If

        Return 1
    End Function

    ''' <summary>
    ''' Reads the size-class definitions from dgv_SizeClass into the shared arrays. It returns 0
    ''' before changing them when SCW_CheckMatureGrid gives a non-empty reply (which is shown), when
    ''' no row is included, or when the grid has at most one row.
    ''' </summary>
    Public Function Mature_GetGUI() As Integer
        Dim a_Rows As DataGridViewRowCollection
        Dim Reply As String
        Dim I As Integer
        Dim I_Max As Integer
        Dim I_To As Integer
        Dim s_Min As String
        Dim s_Max As String
        Dim s_StatusLD As String
        Dim s_CrownClass As String
        Dim r_Min As Double
        Dim r_Max As Double

        Call bt_Remove.Focus()

        Reply = SCW_CheckMatureGrid()
        If Reply <> "" Then
            MsgBox(Reply)
            Return 0
        End If

        ' Stops at the first included row. If no row is included, Reply ends as the last row's
        ' "False" and the method returns 0. With an empty grid, Reply keeps the checker's empty
        ' reply, and the row-count test below returns 0 instead.
        a_Rows = dgv_SizeClass.Rows
        For I = 0 To a_Rows.Count - 1
            Reply = dgv_SizeClass.Rows(I).Cells(em_Inc).FormattedValue.ToString()
            If Reply = "True" Then
                Exit For
            End If
        Next
        If Reply = "False" Then
            Return 0
        End If

        ' I_Max is the last row index. The loop below exits when it reaches that index, so the
        ' last grid row is never read, and a one-row grid yields nothing.
        I_Max = dgv_SizeClass.RowCount
        I_Max = I_Max - 1

        If I_Max <= 0 Then Return 0

        I_To = 0

        ' Only included rows are copied, and I_To packs them together, so an array slot differs
        ' from its grid row when rows are excluded. With rows 0 and 2 included, row 2 lands in
        ' slot 1.
        For I = 0 To I_Max
            'FormattedValue seems to be safer than GridView.Item(row, 1).Value.ToString() for DataGridViewTextBoxColumn
            If I = I_Max Then Exit For

            Reply = dgv_SizeClass.Rows(I).Cells(em_Inc).FormattedValue.ToString()
            If Reply = "False" Then Continue For

            sr_DDH(I_To) = dgv_SizeClass.Rows(I).Cells(em_DDH).FormattedValue.ToString
            s_Min = dgv_SizeClass.Rows(I).Cells(em_Min).FormattedValue.ToString()
            s_Max = dgv_SizeClass.Rows(I).Cells(em_Max).FormattedValue.ToString()

            ' When units are not English, diameter classes (e_DBH, e_DRC) scale limits by 0.3937
            ' and all other classes by 3.2808. A 25 cm limit becomes 9.8425 inches, and a 2 m
            ' limit becomes 6.5616 feet.
            If (sr_DDH(I_To) = e_DBH) Or (sr_DDH(I_To) = e_DRC) Then
                If cb_UnitsMature.Text = "English" Then
                    dr_Min(I_To) = CDbl(s_Min)
                    dr_Max(I_To) = CDbl(s_Max)
                Else
                    dr_Min(I_To) = CDbl(s_Min) * 0.3937
                    dr_Max(I_To) = CDbl(s_Max) * 0.3937
                End If
            Else
                If (cb_UnitsMature.Text = "English") Then
                    dr_Min(I_To) = CDbl(s_Min)
                    dr_Max(I_To) = CDbl(s_Max)
                Else
                    dr_Min(I_To) = CDbl(s_Min) * 3.2808
                    dr_Max(I_To) = CDbl(s_Max) * 3.2808
                End If
            End If

            sr_ClassName(I_To) = dgv_SizeClass.Rows(I).Cells(em_CN).FormattedValue.ToString()
            s_StatusLD = dgv_SizeClass.Rows(I).Cells(em_LD).FormattedValue.ToString()
            s_CrownClass = dgv_SizeClass.Rows(I).Cells(em_CC).FormattedValue.ToString()
            sr_StatusLD(I_To) = s_StatusLD
            sr_CrownClass(I_To) = s_CrownClass
            '*** Convert if in metric
            If GUI_MatureMetric() Then
                ' When GUI_MatureMetric is set, limits are converted again: e_HT classes with
                ' Meter_to_Feet and all other classes with Centimeter_to_Inch, each through r_Min
                ' and r_Max, which the helpers update.
                If sr_DDH(I_To) = e_HT Then
                    r_Min = dr_Min(I_To)
                    Call Meter_to_Feet(r_Min)
                    dr_Min(I_To) = r_Min
                    r_Max = dr_Max(I_To)
                    Call Meter_to_Feet(r_Max)
                    dr_Max(I_To) = r_Max
                Else
                    r_Min = dr_Min(I_To)
                    Call Centimeter_to_Inch(r_Min)
                    dr_Min(I_To) = r_Min

                    r_Max = dr_Max(I_To)
                    Call Centimeter_to_Inch(r_Max)
                    dr_Max(I_To) = r_Max
                End If
            End If

            I_To = I_To + 1
        Next

        ' Every class loop in this file stops on this "$End" sentinel, placed after the last
        ' copied class. Slots beyond it keep whatever they held before.
        sr_ClassName(I_To) = "$End"

        Return 1
    End Function

    ''' <summary>
    ''' Compares each class with every later class and returns True at the first conflict, after
    ''' showing a message. A conflict is a repeated class name, or two classes on the same size
    ''' variable whose status, crown class and min-max ranges all overlap. Returns False when no
    ''' pair conflicts.
    ''' </summary>
    Public Function Mature_CheckOverlap() As Boolean
        Dim I As Integer
        Dim J As Integer

        I = 0
        Do
            If sr_ClassName(I) = "$End" Then
                Exit Do
            End If
            ' J scans only later classes, so each pair is checked once. Both loops stop at the
            ' "$End" sentinel, and indices run at most to 50.
            For J = (I + 1) To 50
                If sr_ClassName(J) = "$End" Then Exit For
                If sr_ClassName(I) = sr_ClassName(J) Then
                    MsgBox("Duplicate Mature Size Class Names " & sr_ClassName(I))
                    Return True
                End If

                ' Pairs on different size variables only raise the mixed-definition warning and
                ' are never a conflict. For pairs on the same variable, status and crown class act
                ' as filters: if either does not overlap, the ranges are not compared.
                If sr_DDH(I) <> sr_DDH(J) Then
                    Mature_MixDDH_Warning(sr_DDH(I), sr_ClassName(I), sr_DDH(J), sr_ClassName(J))
                Else
                    If GUI_StatusOverlap(sr_StatusLD(I), sr_StatusLD(J)) = False Then
                        Continue For
                    End If

                    If GUI_CrownClass_Overlap(sr_CrownClass(I), sr_CrownClass(J)) = False Then
                        Continue For
                    End If

                    ' Range overlap is decided by GUI_MinMax_Overlap on the stored limits, which
                    ' Mature_GetGUI has already converted to inches or feet.
                    If GUI_MinMax_Overlap(dr_Min(I), dr_Max(I), dr_Min(J), dr_Max(J)) Then
                        MsgBox("You have defined two mature tree classes with overlapping attributes --> " & sr_ClassName(I) & " and " & sr_ClassName(J) & vbCrLf & _
                                "Modifty the class attributes or uncheck the Include button for one of the class rows.")
                        Return True
                    End If
                End If
            Next
            I = I + 1
        Loop While I <= 50

        Return False
    End Function

    ''' <summary>
    ''' Shows the mixed-variable warning only while b_DDH_Warning is False and then sets the flag,
    ''' so later calls stay silent while it remains True.
    ''' </summary>
    Public Sub Mature_MixDDH_Warning(ByVal A As String, ByVal AName As String, ByVal B As String, ByVal BName As String)
        If b_DDH_Warning = True Then
            Exit Sub
        End If

        MsgBox("Warning - Mixed sizes class definitions specified " & vbCrLf & A & " - " & AName & vbCrLf & B & " - " & BName & vbCrLf & "This may cause conflicting results, because a tree record " & vbCrLf & "can only be assigned to one size class per report")
        b_DDH_Warning = True
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns the index of the first class, in definition order, whose status and crown class
    ''' match and whose chosen variable lies in its min-max range. Returns -1 when no class matches.
    ''' Overlapping classes would send a tree to whichever one is listed first.
    ''' </summary>
    Public Function Mature_InSizeClass(ByVal DBH As Double, ByVal DRC As Double, ByVal Hgt As Double,
                                    ByVal StatusLD As String, ByVal CrownClass As String, ByRef s_DDH As String) As Integer
        Dim dr_Check As Double

        For ic_MC As Integer = 0 To 100
            If sr_ClassName(ic_MC) = "$End" Then Return -1

            'Class: Status Check
            If StatusLD_Equal(StatusLD, sr_StatusLD(ic_MC)) = 0 Then
                Continue For
            End If

            'Class: Crown Class Check
            If CrownClass_Equal(CrownClass, sr_CrownClass(ic_MC)) = 0 Then
                Continue For
            End If

            'Select Variable
            If sr_DDH(ic_MC) = e_HT Then
                ' Each class measures one variable, chosen by its sr_DDH code. A code outside the
                ' three known ones shows a message and ends the search with -1.
                dr_Check = Hgt
            ElseIf sr_DDH(ic_MC) = e_DBH Then
                dr_Check = DBH
            ElseIf sr_DDH(ic_MC) = e_DRC Then
                dr_Check = DRC
            Else
                Call MsgBox("Logic Error FindSizeClass()")
                Return -1
            End If
            ' A measurement of -1 is skipped for this class, so a tree lacking that measurement
            ' can still match a later class that uses another variable.
            If dr_Check = -1 Then Continue For

            '**** Check MIN MAX
            s_DDH = sr_DDH(ic_MC)
            ' The range is half-open: with min 5 and max 10, a value of 5 matches and 10 does not,
            ' so adjoining classes sharing a boundary never both match. s_DDH is already set at
            ' this point, so it can hold the last examined class's variable even when -1 is
            ' returned.
            If dr_Check < dr_Min(ic_MC) Then
                Continue For
            End If

            If dr_Check >= dr_Max(ic_MC) Then
                Continue For
            End If

            Return ic_MC
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Zeroes the plot count and every sum and count for indices 0 to 50, so accumulation for a new
    ''' summary starts from nothing. It always returns 1.
    ''' </summary>
    Public Function MTC_Init(ByVal mtc As MTC) As Integer

        mtc.dN_Plots = 0.0#

        Dim I As Integer

        For I = 0 To 50
            mtc.dr_TPA(I) = 0.0#
            mtc.dr_Hgt(I) = 0.0#
            mtc.drN_Hgt(I) = 0.0#
            mtc.dr_LiCrBHt(I) = 0.0#
            mtc.drn_LiCrBHt(I) = 0.0#
            mtc.dr_BoleHgt(I) = 0.0#
            mtc.drN_BoleHgt(I) = 0.0#
            mtc.dr_CrFuBHt(I) = 0.0#
            mtc.drN_CrFuBHt(I) = 0.0#
            mtc.dr_CrScPct(I) = 0.0#
            mtc.drN_CrScPct(I) = 0.0#
            mtc.dr_ScorchHt(I) = 0.0#
            mtc.drN_ScorchHt(I) = 0.0#
            mtc.dr_CrownRatio(I) = 0.0#
            mtc.drN_CrownRatio(I) = 0.0#
            mtc.dr_BA(I) = 0.0#
            mtc.dr_D2(I) = 0.0#
            mtc.drN_D2(I) = 0.0#
            mtc.dr_Dia(I) = 0.0#
            mtc.drN_Dia(I) = 0.0#
        Next

        Return 1

    End Function

    ''' <summary>
    ''' Asks for a target file, remembers its folder in s_SaveDirectory for the next dialog, and
    ''' writes DataSum_CTR as CSV. Cancelling returns 0 before anything is written. The writer is
    ''' closed in Finally even if a row fails, and a completed export also returns 0.
    ''' </summary>
    Private Function Mature_CSV(ByRef WorkingDataset As PELTALINSummaryDataSet) As Integer
        Dim ofd_Save As New SaveFileDialog
        ofd_Save.InitialDirectory = s_SaveDirectory
        ofd_Save.Title = "Export Individual Tree Size Class CSV File"
        ofd_Save.FileName = "Individual_CTR.csv"
        ofd_Save.Filter = "Size Class CSV File (*.csv)|*.csv"

        If ofd_Save.ShowDialog <> DialogResult.OK Then Return 0

        Dim s_RptFile As String = ofd_Save.FileName
        Dim s_Root As String = System.IO.Path.GetDirectoryName(s_RptFile)
        s_SaveDirectory = s_Root

        Dim sw_RptFile As New System.IO.StreamWriter(s_RptFile)
        Try

        Dim s_StrataSettings As String
        Dim s_MacroPlot As String
        Dim s_Strata As String
        Dim s_ClassName As String
        Dim s_MonStat As String
        Dim i_MonStOrd As Integer
        Dim s_Spe As String
        Dim s_Mature As String
        Dim s_Height As String
        Dim s_CrRto As String
        Dim s_DBH As String
        Dim s_DBHM2 As String
        Dim s_BA As String
        Dim s_QMD As String
        Dim s_LiCrBHt As String
        Dim s_CrFuBHt As String
        Dim s_CrScPct As String
        Dim s_CrScHt As String
        Dim s_CharHt As String

        Dim s_PlotCount As Integer

        'use the instance of the PELTALINSummaryDataSet containing data to iterate through the table and its rows
        'Create a view of the table by retrieving it's default sort or view
        WorkingDataset.DataSum_CTR.DefaultView.Sort = "Macroplot ASC, MonStatus ASC"
        ' Setting Sort on DefaultView changes the table's shared default view. ToTable then copies
        ' the rows in that order: Macroplot first, then MonStatus, both ascending.
        Dim view As DataView = WorkingDataset.DataSum_CTR.DefaultView
        'From the sorted view, create an instance of the table in temporary memory
        Dim sortedTable As DataTable =
            view.ToTable
        Dim I As Integer = 0
        ' Text columns are read with CStr. The result columns go through Get_MatFld, so null
        ' values become empty cells.
        For Each row As DataRow In sortedTable.Rows
            s_StrataSettings = CStr(row.Item("StrataSettings"))
            s_MacroPlot = CStr(row.Item("Macroplot"))
            Call StrClaNam_Split(s_MacroPlot, s_Strata, s_ClassName)
            s_PlotCount = CInt(row.Item("PlotCount"))
            s_MonStat = CStr(row.Item("MonStatus"))
            i_MonStOrd = CInt(row.Item("MonStatusOrd"))
            s_Spe = CStr(row.Item("Species"))
            s_Mature = Get_MatFld(row, "Mature")
            s_Height = Get_MatFld(row, "Height")
            s_CrRto = Get_MatFld(row, "CrRto")
            s_DBH = Get_MatFld(row, e_DBH)
            s_DBHM2 = Get_MatFld(row, "DBH2Sum")
            s_BA = Get_MatFld(row, "BA")
            s_QMD = Get_MatFld(row, "QMD")
            s_LiCrBHt = Get_MatFld(row, "LiCrBHt")
            s_CrFuBHt = Get_MatFld(row, "CrFuBHt")
            s_CrScPct = Get_MatFld(row, "CrScPct")
            s_CrScHt = Get_MatFld(row, "CrScorchHt")
            s_CharHt = Get_MatFld(row, "CharHt")

            ' The unit line and column header are written once, before the first data row, so an
            ' empty table produces an empty file. The header layout follows the first row's
            ' strata, while each data row picks its layout from its own strata.
            If I = 0 Then
                If radEnglish.Checked Then
                    sw_RptFile.WriteLine("Densities = per acre | BA = sq. ft. / acre | Heights = feet | QMD = inches")
                    sw_RptFile.WriteLine("")
                Else
                    sw_RptFile.WriteLine("Densities = per ha | BA = sq. m / ha | Heights = meters | QMD = cm")
                    sw_RptFile.WriteLine("")
                End If

                ' With strata present, StrataSettings fills the first column and Strata the
                ' second, matching the Strata Grouping and Plot Grouping headings.
                If s_Strata <> "" Then
                    sw_RptFile.WriteLine("Strata Grouping, Plot Grouping, PlotCount, ClassName, MonStatus, MonSatusOrd, Species, TreeCount, Height, AvgCrnRat, DBH, QMD, BA, AvgLivCrnBasHgt, AvgCrnFueBasHgt, AvgCrnScoPC, AvgCrnScoHgt, AvgBolChrHgt")
                Else
                    sw_RptFile.WriteLine("Class Grouping, MonStatus, MonStatusOrd, Species, TreeCount, Height, AvgCrnRat, DBH, QMD, BA, AvgLivCrnBasHgt, AvgCrnFueBasHgt, AvgCrnScoPC, AvgCrnScoHgt, AvgBolChrHgt")
                End If

                I = I + 1
            End If

            ' Commas inside text fields are replaced with semicolons so that no field spills into
            ' the next column. Numeric fields are written as they are.
            If s_Strata <> "" Then
                sw_RptFile.WriteLine(Replace(s_StrataSettings, ",", ";") & "," _
                                  & Replace(s_Strata, ",", ";") & "," & s_PlotCount & "," & Replace(s_ClassName, ",", ";") & "," _
                                  & Replace(s_MonStat, ",", ";") & "," & i_MonStOrd & "," & Replace(s_Spe, ",", ";") & "," & s_Mature & "," & s_Height & "," & s_CrRto & "," & s_DBH & "," & s_QMD & "," & s_BA & "," & s_LiCrBHt & "," & s_CrFuBHt & "," & s_CrScPct & "," & s_CrScHt & "," & s_CharHt)
            Else
                sw_RptFile.WriteLine(Replace(s_ClassName, ",", ";") & "," _
                                        & Replace(s_MonStat, ",", ";") & "," & i_MonStOrd & "," & Replace(s_Spe, ",", ";") & "," & s_Mature & "," & s_Height & "," & s_CrRto & "," & s_DBH & "," & s_QMD & "," & s_BA & "," & s_LiCrBHt & "," & s_CrFuBHt & "," & s_CrScPct & "," & s_CrScHt & "," & s_CharHt)

            End If

        Next

        Finally
            ' Closing flushes the buffered text to the file and releases it, both after success
            ' and after a failing row.
            sw_RptFile.Close()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Returns a column's value as text, or an empty string when it is null, so unassigned results
    ''' show as blank cells.
    ''' </summary>
    Private Function Get_MatFld(ByVal iDataRow As DataRow, ByVal s_Fld As String) As String
        'This routine exists to make the code a little cleaner looking
        If iDataRow.IsNull(s_Fld) Then
            Return ""
        End If

        Return CStr(iDataRow.Item(s_Fld))
    End Function

End Class

End Namespace
