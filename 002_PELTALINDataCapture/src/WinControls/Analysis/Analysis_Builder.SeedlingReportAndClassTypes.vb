' Turns seedling tally rows into per-size-class summary rows of trees per acre, weighted average
' diameter and weighted average crown ratio, and can export those rows to CSV. Seedling_Report
' validates the seedling class grid and loads the class limits into the shared Seed object. It
' then walks sorted seedling rows, adds each one into Seed's per-class arrays, and passes each
' finished group to Seedling_PutRepRec, which writes it into DataSum_CTR. Class lists in Seed end
' at the "$End" name, and the class loops here stop there. StrClaNam_Append prefixes class names
' with the strata, and Seedling_CSV splits them back with StrClaNam_Split when writing.
#Region "Imports"

Imports System.Collections.Generic
Imports CrownWidth.Utility
Imports PELTALIN.DataAccessModule.Utilities.DataTableEditor
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Windows.Forms

Imports PELTALIN.Utilities
Imports PELTALIN.ClassLibrary

#End Region

Namespace WinControls.Analysis

Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Module-level variables"

    ' e_DBH is declared in Analysis_Builder.vb only (it was repeated here).

#End Region

''' <summary>
''' Returns 0 when the grid input is rejected, otherwise 1 after adding summary rows. Works as a
''' control break: rows are sorted so each group is contiguous, values are accumulated into Seed,
''' and when the grouping key changes the previous group is written and Seed is cleared.
''' </summary>
Private Function Seedling_Report(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String), ByVal IndSpp As Boolean) As Integer
    Dim i_BegRecord As Integer
    Dim i_Cnt As Integer
    Dim i_InNum As Integer

    Dim Seedling_Data As DataTable

    ' Grouping by strata pools all macroplots of a stratum; otherwise each macroplot is its own
    ' group. MonStatusOrd comes second so statuses stay contiguous inside each group, and Species
    ' third so per-species groups are contiguous too.
    If rb_GroupMacroplots.Checked Then
        WorkingDataset.TDSeedling_Data.DefaultView.Sort = "Strata ASC, MonStatusOrd ASC, Species ASC"
        Seedling_Data = WorkingDataset.TDSeedling_Data.DefaultView.ToTable
    Else
        WorkingDataset.TDSeedling_Data.DefaultView.Sort = "Macroplot ASC, MonStatusOrd ASC, Species ASC"
        Seedling_Data = WorkingDataset.TDSeedling_Data.DefaultView.ToTable
    End If

    Dim d_SizeClassArea As Double
    Dim d_IndSeedlingTPA As Double
    Dim d_SubPlotSize As Double
    Dim d_MicroPlotSize As Double
    Dim d_SeedlingTPA As Double
    Dim d_DIA As Double
    Dim d_SpeTotBA As Double
    Dim d_SpeTPA As Double
    Dim d_SizeClDia As Double
    Dim d_AvgCrwnRto As Double
    Dim d_VolCuFt As Double
    Dim d_VolBdFt As Double
    Dim s_Status As String
    Dim s_AgeClass As String
    Dim s_ClsNam As String
    Dim s_Spe As String
    Dim s_StrClsMac As String
    Dim s_StrMac As String
    Dim s_ClsMac As String
    Dim s_Str As String
    Dim s_MonStatus As String
    Dim s_StrMac_Prev As String
    Dim s_ClsMac_Prev As String
    Dim s_MonStatus_Prev As String
    Dim s_Str_Prev As String
    Dim s_Spe_Prev As String
    Dim s_StrataSettings As String
    Dim s_StrataSettings_Prev As String
    Dim kk_Row_Prev As DataRow
    Dim kk_Row As DataRow
    Dim i_MonStatusOrd_Prev As Integer
    Dim i_MonStatusOrd As Integer

    ' Validation runs before Seedling_GetGUI fills Seed, and Seedling_CheckOverlap must follow
    ' Seedling_GetGUI because it reads the class list that call writes.
    Dim errorMessage = Seedling_CheckGUI()
    If errorMessage <> "" Then
        MsgBox(errorMessage)
        Return 0
    End If

    'Get user input used to set the size classes
    i_InNum = Seedling_GetGUI(Seed)
    If i_InNum = 0 Then
        MsgBox("No Include checkboxes are selected for any classes in Seedlings - Trees by Height")
        Return 0
    End If

    If Seedling_CheckOverlap() = True Then
        Return 0
    End If

    ' Clears the accumulators for the first group; the class names and limits loaded just before
    ' are left untouched.
    Seed_Init(Seed)

    'For processing, we need to read through the records
    'Make sure all the Macroplots are processed even those that had no trees
    'Make sure all the size classes are processed even if there are no trees in a sizeclass
    'Thus we use the datatable/dataset loop
    i_BegRecord = 0

    ' Every row is visited, including rows whose species or size class is later skipped, so a
    ' group with no counted seedlings can still produce output rows with zero TPA.
    For Each i_Row As DataRow In Seedling_Data.Rows
        kk_Row = i_Row

        ' s_StrMac is the break key used for the group test and for PlotCount; s_Str holds the
        ' row's strata and is passed on as the StrataSettings value.
        If rb_GroupMacroplots.Checked Then
            If i_Row.IsNull("Strata") Then
                s_StrMac = ""
                s_Str = ""
            Else
                s_StrMac = i_Row.Item("Strata")
                s_Str = i_Row.Item("Strata")
            End If
        Else
            If i_Row.IsNull("Macroplot") Then
                s_StrMac = ""
            Else
                s_StrMac = i_Row.Item("Macroplot")
                s_Str = ""
                If Not i_Row.IsNull("Strata") Then
                    s_Str = i_Row.Item("Strata")
                End If
            End If
        End If

        s_MonStatus = i_Row.Item("MonStatus")
        i_MonStatusOrd = i_Row.Item("MonStatusOrd")
        s_ClsMac = ""
        If Not i_Row.IsNull("MacroPlot") Then s_ClsMac = i_Row.Item("MacroPlot")

        ' Missing values are held as the eD_Missing and eS_Missing markers so later steps can tell
        ' absent from zero; MonStatus and MonStatusOrd are read directly and must not be null.
        d_MicroPlotSize = eD_Missing
        If Not i_Row.IsNull("MicroPlotSize") Then d_MicroPlotSize = i_Row.Item("MicroPlotSize")

        d_SubPlotSize = eD_Missing
        If Not i_Row.IsNull("SubFrac") Then d_SubPlotSize = i_Row.Item("SubFrac")

        s_Spe = eS_Missing
        If Not i_Row.IsNull("Species") Then s_Spe = i_Row.Item("Species")

        s_Status = eS_Missing
        If Not i_Row.IsNull("Status") Then s_Status = i_Row.Item("Status")

        d_SizeClDia = eD_Missing
        ' The SizeClHt height is the value compared against each class's min and max limits.
        If Not i_Row.IsNull("SizeClHt") Then d_SizeClDia = i_Row.Item("SizeClHt")

        d_DIA = eD_Missing
        If Not i_Row.IsNull("AvgDia") Then d_DIA = i_Row.Item("AvgDia")

        d_AvgCrwnRto = eD_Missing
        If Not i_Row.IsNull("AvgCrwnRto") Then d_AvgCrwnRto = i_Row.Item("AvgCrwnRto")

        s_AgeClass = eS_Missing
        If Not i_Row.IsNull("AgeCl") Then s_AgeClass = i_Row.Item("AgeCl")

        d_SpeTPA = eD_Missing
        If Not i_Row.IsNull("Count") Then d_SpeTPA = i_Row.Item("Count")

        'Force an accumulation when we are at the at the first valid record in the process
        If i_BegRecord = 0 Then
            ' Seeding the previous keys from the first row makes the break test below false for
            ' it, so nothing is written before any data is accumulated.
            s_MonStatus_Prev = s_MonStatus
            i_MonStatusOrd_Prev = i_MonStatusOrd
            s_StrMac_Prev = s_StrMac
            s_Str_Prev = s_Str
            s_Spe_Prev = s_Spe
            kk_Row_Prev = i_Row
        End If
        i_BegRecord = i_BegRecord + 1

        If IndSpp Then
            ' In per-species mode a change of species also closes the group; the key compares the
            ' MonStatus text, not MonStatusOrd.
            If s_MonStatus_Prev <> s_MonStatus Or s_StrMac_Prev <> s_StrMac Or s_Spe_Prev <> s_Spe Then
                ' The plot count is taken for the group being closed, using the previous key,
                ' before the accumulators are cleared.
                Seed.dN_Plots = PlotCount(s_StrMac_Prev, s_MonStatus_Prev, WorkingDataset, "Seedlings")
                Seedling_PutRepRec(WorkingDataset, groupColumns, i_Row, Seed, s_MonStatus_Prev, i_MonStatusOrd_Prev, s_StrMac_Prev, s_Str_Prev, s_Spe_Prev, IndSpp)

                s_MonStatus_Prev = s_MonStatus
                i_MonStatusOrd_Prev = i_MonStatusOrd
                s_StrMac_Prev = s_StrMac
                s_Str_Prev = s_Str
                s_Spe_Prev = s_Spe
                kk_Row_Prev = i_Row

                Seed_Init(Seed)
            End If
        Else
            ' Without per-species output, all species of one status and one plot or strata share a
            ' single group.
            If s_MonStatus_Prev <> s_MonStatus Or s_StrMac_Prev <> s_StrMac Then
                Seed.dN_Plots = PlotCount(s_StrMac_Prev, s_MonStatus_Prev, WorkingDataset, "Seedlings")
                Seedling_PutRepRec(WorkingDataset, groupColumns, i_Row, Seed, s_MonStatus_Prev, i_MonStatusOrd_Prev, s_StrMac_Prev, s_Str_Prev, s_Spe_Prev, IndSpp)

                s_MonStatus_Prev = s_MonStatus
                i_MonStatusOrd_Prev = i_MonStatusOrd
                s_StrMac_Prev = s_StrMac
                s_Str_Prev = s_Str
                s_Spe_Prev = s_Spe
                kk_Row_Prev = i_Row

                Seed_Init(Seed)
            End If
        End If

        ' Filtering happens after the break test so that a skipped row still advances the group
        ' keys.
        If FindSpecies(s_Spe) < 0 Then
            Continue For
        End If

        'Get the monitoring status and check if it is a species of interest
        i_Cnt = Seedling_InSizeClass(Seed, d_SizeClDia, s_Status, s_AgeClass)
        ' i_Cnt is the first class whose status, age class and height range all match; -1 drops
        ' the row.
        If i_Cnt < 0 Then
            Continue For
        End If

        'Normalize helights to a 1 acre Macroplot
        'Calculate trees per acre
        d_SeedlingTPA = 0.0
        ' Example: Count 3, SubFrac 0.5 and MicroPlotSize 0.01 give 3 / 0.5 = 6 and 6 / 0.01 = 600
        ' per acre added to the class. If any of the three is missing, the row adds nothing and,
        ' with TPA 0, is also left out of both averages below.
        If d_MicroPlotSize <> eD_Missing And d_SubPlotSize <> eD_Missing And d_SpeTPA <> eD_Missing Then
            d_SeedlingTPA = d_SpeTPA / d_SubPlotSize
            d_SeedlingTPA = d_SeedlingTPA / d_MicroPlotSize
            Seed.dr_TPA(i_Cnt) = Seed.dr_TPA(i_Cnt) + d_SeedlingTPA
        End If

        'Do the diameter average
        If d_DIA <> eD_Missing And d_SeedlingTPA > 0.0 Then
            ' Diameter times TPA and TPA are summed separately so Seedling_PutRepRec can divide
            ' them into a TPA-weighted average. Example: 600 TPA at 0.2 and 200 at 0.6 give (120 +
            ' 120) / 800 = 0.3.
            Seed.dr_Dia(i_Cnt) = Seed.dr_Dia(i_Cnt) + d_DIA * d_SeedlingTPA
            Seed.drN_Dia(i_Cnt) = Seed.drN_Dia(i_Cnt) + d_SeedlingTPA
        End If

        'Do the Crown Ratio average
        If d_AvgCrwnRto <> eD_Missing And d_SeedlingTPA > 0.0 Then
            Seed.dr_AvgCroRat(i_Cnt) = Seed.dr_AvgCroRat(i_Cnt) + d_AvgCrwnRto * d_SeedlingTPA
            Seed.drN_AvgCroRat(i_Cnt) = Seed.drN_AvgCroRat(i_Cnt) + d_SeedlingTPA
        End If
    Next

    'Put out last Macroplot
    Seed.dN_Plots = PlotCount(s_StrMac_Prev, s_MonStatus_Prev, WorkingDataset, "Seedlings")
    ' The final group never meets a key change inside the loop, so it is written here.
    Seedling_PutRepRec(WorkingDataset, groupColumns, kk_Row, Seed, s_MonStatus_Prev, i_MonStatusOrd_Prev, s_StrMac_Prev, s_Str_Prev, s_Spe_Prev, IndSpp)

    Return 1

End Function
''' <summary>
''' Writes one DataSum_CTR row per class, and optionally an all-classes row, for a finished group.
''' Returns 1 when the group is skipped and 0 otherwise. Seed must hold the group's sums, and the
''' caller must already have set dN_Plots.
''' </summary>
Public Function Seedling_PutRepRec(ByRef WorkingDataset As PELTALINSummaryDataSet,
                                   ByVal groupColumns As List(Of String),
                                   ByRef iDataRow As DataRow,
                                   ByVal Seed As Seed,
                                   ByVal s_MonStatus As String,
                                   ByVal s_MonStatusOrd As Integer,
                                   ByVal s_Strata As String,
                                   ByVal s_StrataSettings As String,
                                   ByVal s_Spe As String,
                                   ByVal IndSpp As Boolean) As Integer
    Dim r_Row As PELTALINSummaryDataSet.DataSum_CTRRow
    Dim s_ClsNam As String
    Dim cnt As Integer
    Dim d_TPA As Double
    Dim d_DIA As Double

    Dim d_TotSeedlingTPA As Double
    Dim d_SpeTotBA As Double
    Dim d_TotDia As Double
    Dim d_TotDia_N As Double
    Dim d_TotAvgCroRat As Double
    Dim d_TotAvgCroRat_N As Double

    Dim d_CrRto As Double
    Dim s_Spe1 As String

    ' When species are reported individually, unselected species produce no rows; the species
    ' "Seedlings Not Sampled" is never reported in either mode.
    If IndSpp And FindSpecies(s_Spe) < 0 Then
        Return 1
    End If

    If s_Spe = "Seedlings Not Sampled" Then
        Return 1
    End If

    ' s_Spe1 is used as the Species value for combined rows instead of the group's last species.
    SCW_SpeSelLis(s_Spe1)

    d_TotDia = 0.0
    d_TotSeedlingTPA = 0.0
    d_TotAvgCroRat = 0.0
    d_TotAvgCroRat_N = 0.0

    ' Walks the classes until the "$End" marker set by Seedling_GetGUI.
    For cnt = 0 To 100

        If Seed.sr_ClassName(cnt) = "$End" Then Exit For

        'Average Diameter
        d_CrRto = 0.0
        If Seed.drN_Dia(cnt) > 0.0 Then
            d_CrRto = Seed.dr_Dia(cnt) / Seed.drN_Dia(cnt)
            d_TotDia = d_TotDia + Seed.dr_Dia(cnt)
            d_TotDia_N = d_TotDia_N + Seed.drN_Dia(cnt)
        End If

        'Average Crown Ratio
        d_DIA = 0.0
        If Seed.drN_AvgCroRat(cnt) > 0.0 Then
            d_DIA = Seed.dr_AvgCroRat(cnt) / Seed.drN_AvgCroRat(cnt)
            d_TotAvgCroRat = d_TotAvgCroRat + Seed.dr_AvgCroRat(cnt)
            d_TotAvgCroRat_N = d_TotAvgCroRat_N + Seed.drN_AvgCroRat(cnt)
        End If

        'Get species TPA
        d_TPA = 0.0
        ' TPA is averaged over the group's plots: 1200 summed over 4 plots gives 300. With no
        ' plots the value stays 0.
        If Seed.dN_Plots > 0 Then
            d_TPA = Seed.dr_TPA(cnt)
            d_TotSeedlingTPA = d_TotSeedlingTPA + Seed.dr_TPA(cnt)
            'Average over number of plots
            d_TPA = d_TPA / Seed.dN_Plots
        End If

        ' Unit conversion is applied to this class's freshly computed values only, so it never
        ' compounds across classes.
        If GUI_RowForEach() Then
            If isOutputMetric() Then
                Debug.Print("Metric")
                Inch_to_Centimeter(d_CrRto)
                TPA_to_PerHector(d_TPA)
            End If

            r_Row = WorkingDataset.DataSum_CTR.NewDataSum_CTRRow
            ' Macroplot holds the combined strata and class name, which Seedling_CSV splits back
            ' apart.
            r_Row.Macroplot = StrClaNam_Append(s_Strata, Seed.sr_ClassName(cnt))
            r_Row.MonStatus = s_MonStatus
            r_Row.MonStatusOrd = s_MonStatusOrd
            r_Row.Strata = s_Strata
            r_Row.StrataSettings = s_StrataSettings
            r_Row.PlotCount = Seed.dN_Plots
            If IndSpp Then
                r_Row.Species = s_Spe
            Else
                r_Row.Species = s_Spe1
            End If
            r_Row.Seedling = d_TPA

            ' Zero averages are not written, so DBH or CrRto are left unassigned rather than set
            ' to 0.
            If d_CrRto > 0.0 Then
                r_Row.DBH = d_CrRto
            End If

            If d_DIA > 0.0 Then
                r_Row.CrRto = d_DIA
            End If

            WorkingDataset.DataSum_CTR.AddDataSum_CTRRow(r_Row)

        End If

    Next

    'Average all Size Classes by averaging the the average
    If GUI_AverageAll() Then

        'Average Diameter
        d_CrRto = 0.0
        ' The all-classes averages divide pooled sums by pooled weights, which weights each class
        ' by its TPA. Class averages of 6 at weight 100 and 2 at weight 200 give (600 + 400) / 300
        ' = 3.33, not 4.
        If d_TotDia_N > 0.0 Then
            d_CrRto = d_TotDia / d_TotDia_N
        End If

        'Average Crown Ratio
        d_DIA = 0.0
        If d_TotAvgCroRat_N > 0.0 Then
            d_DIA = d_TotAvgCroRat / d_TotAvgCroRat_N
        End If

        'Sum the TPA
        If Seed.dN_Plots > 0 Then
            ' Total TPA is the sum of class TPA divided by the plot count, the same per-plot basis
            ' as the class rows.
            d_TotSeedlingTPA = d_TotSeedlingTPA / Seed.dN_Plots
        End If

        If isOutputMetric() Then
            Inch_to_Centimeter(d_CrRto)
            TPA_to_PerHector(d_TotSeedlingTPA)
        End If

        r_Row = WorkingDataset.DataSum_CTR.NewDataSum_CTRRow
        ' "$All" becomes "All Classes" in the stored name.
        r_Row.Macroplot = StrClaNam_Append(s_Strata, "$All")
        r_Row.MonStatus = s_MonStatus
        r_Row.MonStatusOrd = s_MonStatusOrd
        r_Row.Strata = s_Strata
        r_Row.StrataSettings = s_StrataSettings
        r_Row.PlotCount = Seed.dN_Plots
        If IndSpp Then
            r_Row.Species = s_Spe
        Else
            r_Row.Species = s_Spe1
        End If
        r_Row.Seedling = d_TotSeedlingTPA

        If d_CrRto > 0.0 Then
            r_Row.DBH = d_CrRto
        End If

        If d_DIA > 0.0 Then
            r_Row.CrRto = d_DIA
        End If

        WorkingDataset.DataSum_CTR.AddDataSum_CTRRow(r_Row)
    End If

    Return 0

End Function
''' <summary>
''' Joins strata and class name with e_Sep. For example, strata "North" and class "Small" give
''' "North", then e_Sep, then "Small"; with empty strata only the class name is returned.
''' </summary>
Public Function StrClaNam_Append(ByVal Strata As String, ByVal ClsNam As String) As String
    Dim esep As String
    Dim sb_e As String
    Dim sr_StrClsNam As String

    'Create a combined Strata ClassName
    If ClsNam = "$All" Then
        sb_e = "All Classes"
    Else
        sb_e = ClsNam
    End If

    If Strata <> "" Then
        sr_StrClsNam = Strata & e_Sep & sb_e
    Else
        sr_StrClsNam = sb_e
    End If

    Return sr_StrClsNam

End Function
''' <summary>
''' Reverses StrClaNam_Append at the first e_Sep. InStr is 1-based, so subtracting 1 gives the
''' 0-based start of the separator. When the separator is absent (-1) or at the very start (0),
''' Strata stays empty and the whole string is the class name. Always returns 1.
''' </summary>
Public Function StrClaNam_Split(ByVal StrClsNam As String, ByRef Strata As String, ByRef ClsNam As String) As Integer
    Dim i_Pst As Integer

    Strata = ""
    ClsNam = StrClsNam

    i_Pst = InStr(StrClsNam, e_Sep) - 1

    If i_Pst > 0 Then
        Strata = StrClsNam.Substring(0, i_Pst)

        i_Pst = i_Pst + e_Sep.Length
        ClsNam = StrClsNam.Substring(i_Pst)
    End If

    Return 1

End Function
''' <summary>
''' Clears the TPA, sums and weights for all 51 slots but keeps class names, limits, status and age
''' class, so it can run between groups without reloading the grid. dN_Plots is not cleared; the
''' caller reassigns it before each write.
''' </summary>
Public Function Seed_Init(ByRef seed As Seed) As Integer
    Dim i_Cnt As Integer

    For i_Cnt = 0 To 50
        seed.dr_TPA(i_Cnt) = 0.0

        seed.dr_Dia(i_Cnt) = 0.0
        seed.drN_Dia(i_Cnt) = 0.0

        seed.dr_AvgCroRat(i_Cnt) = 0.0
        seed.drN_AvgCroRat(i_Cnt) = 0.0
    Next
    Return 1
End Function
''' <summary>
''' Copies each included grid row into the next Seed slot and returns 1, or returns 0 when the grid
''' has no data rows or no row is included. Included rows are packed from slot 0, and "$End" is
''' written after each one so the list stays terminated.
''' </summary>
Public Function Seedling_GetGUI(ByVal Seed As Seed) As Integer
    Dim i_Row As Integer
    Dim i_Cnt As Integer
    Dim r_Min As Double
    Dim r_Max As Double
    Dim s_Include As String

    'Get the number of rows
    Dim i_Num As Integer
    ' The last grid row is not read as a class.
    i_Num = dgv_Seedling.RowCount - 1

    i_Cnt = 0
    If i_Num <= 0 Then
        Return 0
    End If

    ' Marks an empty class list in case no row is copied.
    Seed.sr_ClassName(i_Cnt) = "$End"

    'See if any rows are selected
    For i_Row = 0 To dgv_Seedling.RowCount - 1
        ' This first pass only looks for any checked row; if the scan reaches the end, the last
        ' value read decides.
        s_Include = dgv_Seedling.Rows.Item(i_Row).Cells.Item(esd_Inc).FormattedValue.ToString
        If s_Include = "True" Then Exit For
    Next

    'Failed to find any selected rows
    If s_Include = "False" Then
        Return 0
    End If

    'Read through the rows
    For i_Row = 0 To i_Num

        'End of rows
        If i_Row = i_Num Then Exit For

        ' Unchecked rows take no slot, so slot numbers can differ from grid row numbers.
        s_Include = dgv_Seedling.Rows.Item(i_Row).Cells.Item(esd_Inc).FormattedValue.ToString

        'Row not selected, so skip it
        If s_Include = "False" Then
            Continue For
        End If

        'Get the limits while forcing the lower limit to go in as entered
        'Force the upper limit to the entered value - .01
        'This will provide non-overlapping limits
        Dim s_Min As String
        Dim s_Max As String
        s_Min = dgv_Seedling.Rows.Item(i_Row).Cells.Item(esd_Min).FormattedValue.ToString
        s_Max = dgv_Seedling.Rows.Item(i_Row).Cells.Item(esd_Max).FormattedValue.ToString

        If cb_UnitsSeedling.Text = "English" Then
            Seed.dr_Min(i_Cnt) = CDbl(s_Min)
            Seed.dr_Max(i_Cnt) = CDbl(s_Max)
        Else
            Seed.dr_Min(i_Cnt) = CDbl(s_Min) * 3.2808
            Seed.dr_Max(i_Cnt) = CDbl(s_Max) * 3.2808
        End If

        Seed.sr_ClassName(i_Cnt) = dgv_Seedling.Rows.Item(i_Row).Cells.Item(esd_CN).FormattedValue.ToString
        Seed.sr_ClassName(i_Cnt + 1) = "$End"

        Seed.sr_StatusLD(i_Cnt) = dgv_Seedling.Rows.Item(i_Row).Cells.Item(esd_LD).FormattedValue.ToString
        Seed.sr_AgeClass(i_Cnt) = dgv_Seedling.Rows.Item(i_Row).Cells.Item(esd_AC).FormattedValue.ToString

        If GUI_SeedlingMetric() Then
            Meter_to_Feet(Seed.dr_Min(i_Cnt))
            Meter_to_Feet(Seed.dr_Max(i_Cnt))
        End If

        i_Cnt = i_Cnt + 1
    Next

    Return 1

End Function
''' <summary>
''' Returns an empty string when every row read is filled in and has min below max, otherwise a
''' message naming the first bad row by its 1-based number. Rows are checked whether included or
''' not, up to 51 rows, excluding the last grid row.
''' </summary>
Public Function Seedling_CheckGUI() As String
    Dim i_Row As Integer

    Dim i_Num As Integer
    i_Num = dgv_Seedling.RowCount - 1

    If i_Num <= 0 Then
        Return ""
    End If

    'Read through the rows
    For i_Row = 0 To 50

        'End of rows
        If i_Row = i_Num Then Exit For

        With dgv_Seedling.Rows.Item(i_Row)

            'Data input check
            If (.Cells.Item(esd_Min).FormattedValue.ToString = "" Or
                    .Cells.Item(esd_Max).FormattedValue.ToString = "" Or
                    .Cells.Item(esd_CN).FormattedValue.ToString = "" Or
                    .Cells.Item(esd_AC).FormattedValue.ToString = "" Or
                    .Cells.Item(esd_LD).FormattedValue.ToString = "") Then
                Dim errorMessage = "Missing Seedling Input Field in Row " & (i_Row + 1).ToString
                Return errorMessage
            End If

            ' Equal limits are rejected because a class range includes its min but excludes its
            ' max, so it would hold nothing.
            Dim r_Min As Double = .Cells.Item(esd_Min).FormattedValue.ToString
            Dim r_Max As Double = .Cells.Item(esd_Max).FormattedValue.ToString
            If r_Min >= r_Max Then
                Dim errorMessage = "Invalid Seedling min max in row " & (i_Row + 1).ToString
                Return errorMessage
            End If
        End With
    Next
    Return ""
End Function
''' <summary>
''' Returns the index of the first matching class, or -1. Example: with classes [0, 1) and [1, 4.5)
''' and matching status and age class, height 1.0 goes to class 1 and 4.5 goes to neither.
''' </summary>
Public Function Seedling_InSizeClass(ByVal seed As Seed, ByVal d_SizeClDia As Double, ByVal s_Status As String, ByVal s_AgeClass As String) As Integer
    '
    'Determine if we want to process this sapling do we process it
    'The table is read until the size fields are blank to determine size classes
    'For each size class --> if the Sapling limits are in the Size class --> accumulate the results
    'Because each table row is processed we will cycle through the table for each class
    'Thus only process when the row equals the final row.
    'This guarantees that you will have processed all saplings for a class before you calculate the statistics
    '
    'We have a record that we need to process, Now we need to find its size class
    Dim i_CntCls As Integer
    Dim i_Include As Integer

    For i_CntCls = 0 To 50

        'Out of defined size classes
        If seed.sr_ClassName(i_CntCls) = "$End" Then Exit For

        'Does the status match the class
        i_Include = StatusLD_Equal(s_Status, seed.sr_StatusLD(i_CntCls))
        If i_Include = 0 Then Continue For

        'Does the AgeClass match the class
        i_Include = AgeClass_Equal(s_AgeClass, seed.sr_AgeClass(i_CntCls))
        If i_Include = 0 Then Continue For

        'Does the height fall in the correct size class
        If d_SizeClDia >= seed.dr_Min(i_CntCls) Then
            If d_SizeClDia < seed.dr_Max(i_CntCls) Then
                Return i_CntCls
            End If
        End If
    Next

    'Not in any size class
    Return -1

End Function
''' <summary>
''' Asks for a file name and writes DataSum_CTR as CSV; returns 0 whether or not a file is written.
''' The chosen folder is kept in s_SaveDirectory for the next dialog. Sorting by Macroplot keeps
''' rows of the same strata and class together.
''' </summary>
Private Function Seedling_CSV(ByRef WorkingDataset As PELTALINSummaryDataSet) As Integer
    Dim dlSave As SaveFileDialog
    Dim dalRes As DialogResult
    Dim s_SaveFileName As String

    'Show the Save As dialog box
    'Create a save file dialogue
    dlSave = New SaveFileDialog

    'Set the file type to CSV
    dlSave.InitialDirectory = s_SaveDirectory
    dlSave.Title = "Export Seedling Size Class CSV File"
    dlSave.FileName = "Seedling_CTR.csv"
    dlSave.Filter = "Size Class CSV File (*.csv)|*.csv"

    'Pop up the save dialogue
    dalRes = dlSave.ShowDialog()

    'Do nothing for Cancel
    If dalRes <> DialogResult.OK Then
        Return 0
    End If

    s_SaveFileName = dlSave.FileName
    s_SaveDirectory = IO.Path.GetDirectoryName(s_SaveFileName)

    ' The writer is closed in Finally, so the file is released even if a row conversion throws.
    Dim fs_CSVSave As New IO.StreamWriter(s_SaveFileName)
    Try

    Dim rowView As DataView
    Dim tb As DataTable

    WorkingDataset.DataSum_CTR.DefaultView.Sort = "Macroplot ASC, MonStatus ASC"
    rowView = WorkingDataset.DataSum_CTR.DefaultView
    tb = rowView.ToTable

    Dim Strata As String
    Dim Strata_Prev As String
    Dim ClsNam As String
    Dim ClsNam_Prev As String
    Dim s_Macro As String
    Dim s_Status As String
    Dim i_MonStatusOrd As Integer
    Dim s_Spe As String
    Dim s_StrClsMac As String
    Dim s_StrataSettings As String
    Dim i_Year As Integer
    Dim s_Seedling As String
    Dim s_DBH As String
    Dim s_CrRto As String
    Dim ss As String
    Dim r1 As Double
    Dim r2 As Double
    Dim s_Prefix As String
    Dim i_PlotCount As Integer

    Dim s_Header1 As String
    Dim s_ClassName As String

    Dim i_RowCnt As Integer
    i_RowCnt = 0
    ' With an empty table, neither header nor data lines are written.
    For Each iDataRow As DataRow In tb.Rows

        'Need to determine if we are a class by macroplot or class by strata
        s_StrataSettings = iDataRow.Item("StrataSettings")

        s_Macro = iDataRow.Item("Macroplot")
        ' Macroplot is split back into strata and class name; a non-empty strata selects the wider
        ' column layout.
        StrClaNam_Split(s_Macro, Strata, ClsNam)

        i_PlotCount = iDataRow.Item("PlotCount")

        s_Status = iDataRow.Item("MonStatus")
        i_MonStatusOrd = iDataRow.Item("MonStatusOrd")

        s_Spe = iDataRow.Item("Species")

        'Get the total value column associated with the size cells
        '   See code below
        'Imperial
        s_Seedling = Get_MatFld(iDataRow, "Seedling")

        'Imperial
        s_DBH = Get_MatFld(iDataRow, e_DBH)

        s_CrRto = Get_MatFld(iDataRow, "CrRto")

        'Write the header
        If i_RowCnt = 0 Then
            ' Headers are written once, before the first data row, and the layout is chosen from
            ' that first row's strata.
            If radEnglish.Checked Then
                fs_CSVSave.WriteLine("Densities = per acre | Diameter = inches")
                fs_CSVSave.WriteLine("")
            Else
                fs_CSVSave.WriteLine("Densities = per ha | Diameter = feet")
                fs_CSVSave.WriteLine("")
            End If

            If Strata <> "" Then
                fs_CSVSave.WriteLine("Strata Grouping, Plot Grouping, PlotCount, ClassName, MonStatus, MonStatusOrd, Species, TreeCount, Diameter, AvgCrnRat")
            Else
                fs_CSVSave.WriteLine("Class Grouping, MonStatus, MonStatusOrd, Species, TreeCount, Diameter, AvgCrnRat")
            End If

            i_RowCnt = i_RowCnt + 1
        End If

        'Output the data
        If Strata <> "" Then
            'Add the Strata to the Macroplot
            fs_CSVSave.WriteLine(Replace(s_StrataSettings, ",", ";") & "," & Replace(Strata, ",", ";") & "," & i_PlotCount & "," & Replace(ClsNam, ",", ";") & "," & Replace(s_Status, ",", ";") & "," & i_MonStatusOrd & "," & Replace(s_Spe, ",", ";") & "," & s_Seedling & "," & s_DBH & "," & s_CrRto)
        Else
            ' Commas inside text fields become semicolons so each value stays in one CSV column.
            fs_CSVSave.WriteLine(Replace(ClsNam, ",", ";") & "," & Replace(s_Status, ",", ";") & "," & i_MonStatusOrd & "," & Replace(s_Spe, ",", ";") & "," & s_Seedling & "," & s_DBH & "," & s_CrRto)
        End If
    Next

    Finally
        fs_CSVSave.Close()
    End Try

    Return 0

End Function
''' <summary>
''' Returns True after showing a message when two classes share a name, or when their status, age
''' class and height range all overlap; returns False otherwise. It reads Seed, so Seedling_GetGUI
''' must run first. Each pair is checked once, with the second index above the first.
''' </summary>
Public Function Seedling_CheckOverlap() As Boolean

    'Check for class name duplication
    For i_ClsNamCnt1 As Integer = 0 To 50
        If Seed.sr_ClassName(i_ClsNamCnt1) = "$End" Then
            Exit For
        End If

        For i_ClsNamCnt2 As Integer = (i_ClsNamCnt1 + 1) To 50
            If Seed.sr_ClassName(i_ClsNamCnt2) = "$End" Then
                Exit For
            End If

            If Seed.sr_ClassName(i_ClsNamCnt1) = Seed.sr_ClassName(i_ClsNamCnt2) Then
                MsgBox("Duplicate Seedling Size Class Names " & Seed.sr_ClassName(i_ClsNamCnt1))
                Return True
            End If

            ' Status are identical or overlap
            If Not GUI_StatusOverlap(Seed.sr_StatusLD(i_ClsNamCnt1), Seed.sr_StatusLD(i_ClsNamCnt2)) Then
                Continue For
            End If

            ' AgeClass are identical or overlap
            If Not GUI_AgeClass_Overlap(Seed.sr_AgeClass(i_ClsNamCnt1), Seed.sr_AgeClass(i_ClsNamCnt2)) Then
                Continue For
            End If

            ' Min and Max heights overlap
            If GUI_MinMax_Overlap(Seed.dr_Min(i_ClsNamCnt1), Seed.dr_Max(i_ClsNamCnt1), Seed.dr_Min(i_ClsNamCnt2), Seed.dr_Max(i_ClsNamCnt2)) Then
                MsgBox("You have defined two seedling tree classes with overlapping attributes --> " & Seed.sr_ClassName(i_ClsNamCnt1) & " and " & Seed.sr_ClassName(i_ClsNamCnt2) & vbNewLine & "Modifty the class attributes or uncheck the Include button for one of the class rows.")
                Return True
            End If
        Next
    Next

    Return False

End Function
End Class

''' <summary>
''' Per-class accumulators with 51 slots each (indices 0 to 50); dr_ arrays hold sums and drN_
''' arrays hold their matching divisors. dN_Plots is a Double here.
''' </summary>
Public Class MTC
    Public dN_Plots As Double
    Public dr_TPA(50) As Double
    Public dr_Dia(50) As Double
    Public drN_Dia(50) As Double
    Public dr_BA(50) As Double

    Public dr_D2(50) As Double
    Public drN_D2(50) As Double

    Public dr_Hgt(50) As Double
    Public drN_Hgt(50) As Double
    Public dr_LiCrBHt(50) As Double
    Public drn_LiCrBHt(50) As Double
    Public dr_CrFuBHt(50) As Double
    Public drN_CrFuBHt(50) As Double
    Public dr_CrScPct(50) As Double
    Public drN_CrScPct(50) As Double
    Public dr_ScorchHt(50) As Double
    Public drN_ScorchHt(50) As Double
    Public dr_CrownRatio(50) As Double
    Public drN_CrownRatio(50) As Double

    Public dr_BoleHgt(50) As Double
    Public drN_BoleHgt(50) As Double
End Class

''' <summary>
''' Holds class limits, names and status alongside per-class sums and their divisors for 51 class
''' slots.
''' </summary>
Public Class Sap
    Public dN_Plots As Integer
    Public dr_TPA(50) As Double
    Public dr_Hgt(50) As Double
    Public drN_Hgt(50) As Double
    Public dr_AvgCrwnRto(50) As Double
    Public drN_AvgCrwnRto(50) As Double
    Public dr_Min(50) As Double
    Public dr_Max(50) As Double
    Public sr_ClassName(50) As String
    Public sr_StatusLD(50) As String
End Class
''' <summary>
''' Shared state for the seedling report, where slot i of each array describes class i.
''' Seedling_GetGUI fills names, limits, status and age class; Seedling_Report accumulates TPA, sums
''' and weights; Seedling_PutRepRec reads them, using dN_Plots as the divisor for TPA.
''' </summary>
Public Class Seed
    Public dN_Plots As Integer
    Public dr_TPA(50) As Double
    Public dr_Dia(50) As Double
    Public drN_Dia(50) As Double
    Public dr_AvgCroRat(50) As Double
    Public drN_AvgCroRat(50) As Double
    Public dr_Min(50) As Double
    Public dr_Max(50) As Double
    Public sr_ClassName(50) As String
    Public sr_StatusLD(50) As String
    Public sr_AgeClass(50) As String
End Class

End Namespace
