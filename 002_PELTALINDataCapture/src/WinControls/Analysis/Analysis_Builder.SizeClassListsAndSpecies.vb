#Region "Imports statements"

Imports PELTALIN.DataAccessModule
Imports System.Text
Imports System.Data.SqlServerCe
Imports PELTALIN.DataCapture.WinControls
Imports PELTALIN.DataCapture.Utilities

#End Region
Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder

        Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region "Global Declarations"

        ' Interface class for Mature Tree Condition

        '   This is the text written into all missing codes.

        ' General Purpose
        ' The tree-status constants are declared in Analysis_Builder.vb only (they were repeated here).

        ' Monitoring Status

        ' Crown Class values for class browser
        'Snag
        ' Not Assessed

        ' Age Class Codes

#End Region

        Public Sub CrownClass_LoadComboBox()
            ' Load up the COMBO PULL-DOWNS for manual updating of individual tree data
            ' This loads the combo box widget dgv_SizeClass column five (crown_class column).
            Dim list_box As DataGridViewComboBoxColumn

            ' Column indices are positional. The "A - All" check keeps a repeat call from adding
            ' the list twice.
            list_box = CType(dgv_SizeClass.Columns(em_CC), DataGridViewComboBoxColumn)

            If list_box.Items.Contains("A - All") Then Exit Sub
            list_box.Items.Add("A - All")
            list_box.Items.Add(e_Dominant)
            list_box.Items.Add(e_Codominant)
            list_box.Items.Add(e_Intermediate)
            list_box.Items.Add(e_Suppressed)
            list_box.Items.Add(e_Open_Grown)
            list_box.Items.Add(e_Emergent)
            list_box.Items.Add(e_Subcanopy)
            list_box.Items.Add(e_Recent_Snag)
            list_box.Items.Add(e_Loose_Bark_Snag)
            list_box.Items.Add(e_Clean_Snag)
            list_box.Items.Add(e_Broken_Above_DBH)
            list_box.Items.Add(e_Broken_Below_DBH)
            list_box.Items.Add(e_Dead_And_Down)
            list_box.Items.Add(e_Cut_Stump)
            list_box.Items.Add(e_CC_Not_Assessed)

        End Sub

        Public Sub StatusLD_LoadComboBox()
            ' Load up the COMBO PULL-DOWNS for manual updating of individual tree data
            ' This loads the combo box widget dgv_SizeClass column four (StatusLD column).
            Dim list_box As DataGridViewComboBoxColumn

            list_box = CType(dgv_SizeClass.Columns(em_LD), DataGridViewComboBoxColumn)

            ' If the first value is already in the list, this has been filled already.
            If list_box.Items.Contains("A - All") Then Exit Sub
            list_box.Items.Add("A - All")
            list_box.Items.Add(e_All_Live)
            list_box.Items.Add(e_LiveDead)
            list_box.Items.Add(e_Live)
            list_box.Items.Add(e_Healthy)
            list_box.Items.Add(e_Unhealthy)
            list_box.Items.Add(e_Sick)
            list_box.Items.Add(e_Dead)
            list_box.Items.Add(e_Injury)
            list_box.Items.Add("X - Not Assessed")

            Dim list_box_s As DataGridViewComboBoxColumn

            list_box_s = CType(dgv_Sapling.Columns(esp_LD), DataGridViewComboBoxColumn)

            list_box_s.Items.Add("A - All")
            list_box_s.Items.Add(e_All_Live)
            list_box_s.Items.Add(e_LiveDead)
            list_box_s.Items.Add(e_Live)
            list_box_s.Items.Add(e_Healthy)
            list_box_s.Items.Add(e_Unhealthy)
            list_box_s.Items.Add(e_Sick)
            list_box_s.Items.Add(e_Dead)
            list_box_s.Items.Add("X - Not Assessed")

            Dim list_box_d As DataGridViewComboBoxColumn

            list_box_d = CType(dgv_Seedling.Columns(esd_LD), DataGridViewComboBoxColumn)

            list_box_d.Items.Add("A - All")
            list_box_d.Items.Add(e_All_Live)
            list_box_d.Items.Add(e_LiveDead)
            list_box_d.Items.Add(e_Live)
            list_box_d.Items.Add(e_Healthy)
            list_box_d.Items.Add(e_Unhealthy)
            list_box_d.Items.Add(e_Sick)
            list_box_d.Items.Add(e_Dead)
            list_box_d.Items.Add("X - Not Assessed")

        End Sub

        Public Sub AgeClass_LoadComboBox()
            ' Load up the COMBO PULL-DOWNS for manual updating of individual tree data
            ' This loads the combo box widget dgv_Seedling column four (Age column).
            ' This is set up in such a way that we can add a string code and a resolution if we want.  The substring to the " - Mature Sapling" would 
            ' Compare to a 1 when selected in Else
            Dim list_box As DataGridViewComboBoxColumn

            list_box = CType(dgv_Seedling.Columns(esd_AC), DataGridViewComboBoxColumn)

            If list_box.Items.Contains("A - All") Then Exit Sub
            list_box.Items.Add("A - All")

            list_box.Items.Add(e_ImmatureSeedling)
            list_box.Items.Add(e_MatureSeedling)
            list_box.Items.Add(e_Resprout)
            list_box.Items.Add(e_Topkill)
            list_box.Items.Add("X - Not Assessed")

        End Sub

        ''' <summary>
        ''' Returns 1 when the code matches the item, 0 otherwise. "A - All" matches every code.
        ''' </summary>
        Public Function AgeClass_Equal(ByVal s_Code As String, ByVal s_Item As String) As Int32
            ' We need to compare single letter codes to the contents of the items
            ' in the list box that have descriptors.  
            If s_Item = "A - All" Then Return 1
            ' InStr is 1-based, so subtracting 1 gives the prefix length. Example: "SC -
            ' Subcanopy" gives InStr 3, i_Loc 2, prefix "SC". An item with no space makes i_Loc
            ' -1, and Substring throws.
            Dim i_Loc As Int32 = InStr(s_Item, " ") - 1
            Dim s_Parsed As String = s_Item.Substring(0, i_Loc)
            If s_Parsed = s_Code Then Return 1
            Return 0

        End Function

        Public Function StatusLD_Equal(ByVal s_Code As String, ByVal s_Item As String) As Int32
            ' We need to compare single letter codes to the contents of the items
            ' in the list box that have descriptors.  
            If s_Item = "A - All" Then Return 1
            ' "V - All Live" matches L, H, U, S and I, and "O - Only Live & Dead" adds D. Every
            ' item also falls through to the prefix test, so code "V" or "O" matches its own item.
            If s_Item = e_All_Live Then
                If s_Code = "L" Or s_Code = "H" Or s_Code = "U" Or s_Code = "S" Or s_Code = "I" Then
                    Return 1
                End If
            End If

            If s_Item = e_LiveDead Then
                If s_Code = "L" Or s_Code = "D" Or s_Code = "H" Or s_Code = "U" Or s_Code = "S" Or s_Code = "I" Then
                    Return 1
                End If
            End If

            ' The Not Assessed item is spelled with a space here and with an underscore in the
            ' crown class list. Only the "X" prefix is compared, so both match code X.
            Dim i_Loc As Int32 = InStr(s_Item, " ") - 1
            Dim s_Parsed As String = s_Item.Substring(0, i_Loc)
            If s_Parsed = s_Code Then Return 1
            Return 0

        End Function

        Public Function SCW_SpeciesRemoveAll() As Int32

            Dim i_Count As Int32
            Dim returncode As Int32

            i_Count = lb_SpeciesSelected.Items.Count
            If i_Count < 1 Then
                returncode = 0
            Else
                lb_SpeciesSelected.SelectedIndex = 0
                ' The loop runs once per selected species, so every species moves per call. It stops
                ' early once SCW_SpeciesRemove finds nothing selected.
                For i_Count = 0 To lb_SpeciesSelected.Items.Count - 1
                    Dim i_Removed As Int32 = SCW_SpeciesRemove()
                    If i_Removed = 0 Then Exit For
                Next i_Count
                chkBox_AllSpecies.Enabled = False
                chkBox_AllSpecies.Checked = True
                If lb_SpeciesSelected.Items.Count > 1 Then
                    rb_IndSpecies.Enabled = True
                    rb_GroupSpecies.Enabled = True
                Else
                    rb_IndSpecies.Enabled = False
                    rb_IndSpecies.Checked = True
                    rb_GroupSpecies.Enabled = False
                    rb_GroupSpecies.Checked = False
                End If
            End If
            Return returncode

        End Function

        Public Function SCW_SpeciesRemove() As Int32
            ' 
            ' Pick one species in the top box (user would have expanded section such that the list box
            '  is tall enough to see multiple species.  This should transfer the species from the top
            '  to the lower box.

            Dim i_Loc As Int32
            Dim s_Item As String

            i_Loc = lb_SpeciesSelected.SelectedIndex
            If i_Loc < 0 Then Return 0
            s_Item = lb_SpeciesSelected.SelectedItem.ToString

            ' First add it to the lower pick_list, unless its already there.
            If Not lb_SpeciesMaster.Items.Contains(s_Item) Then lb_SpeciesMaster.Items.Add(s_Item)

            ' Then remove it from the upper pick_list and move the highlighter to the top.
            lb_SpeciesSelected.Items.RemoveAt(i_Loc)
            i_Loc = lb_SpeciesSelected.Items.Count
            ' Reselecting the top item lets the remove-all loop continue. Once the list is empty
            ' nothing is selected, and the next call returns 0.
            If i_Loc > 0 Then lb_SpeciesSelected.SelectedIndex = 0

            ' Removing any species disables and checks the all-species box. SCW_Species_Move
            ' re-enables it only once the master list is empty.
            chkBox_AllSpecies.Enabled = False
            chkBox_AllSpecies.Checked = True
            ' Grouping by species is offered only when two or more species are selected; otherwise
            ' individual species is forced.
            If lb_SpeciesSelected.Items.Count > 1 Then
                rb_IndSpecies.Enabled = True
                rb_GroupSpecies.Enabled = True
            Else
                rb_IndSpecies.Enabled = False
                rb_IndSpecies.Checked = True
                rb_GroupSpecies.Enabled = False
                rb_GroupSpecies.Checked = False
            End If
            Return 1

        End Function


        Public Function SCW_Species_Move() As Int32
            ' 
            ' Pick one species in the lower box (user would have highlighted a species), move it to
            ' the upper box and remove it from the lower box.  Return the current index so that
            ' we can move the highlight down to the top of the remaining lower-box items.

            Dim i_Loc As Int32
            Dim s_Item As String

            i_Loc = lb_SpeciesMaster.SelectedIndex
            If i_Loc < 0 Then Return 0
            s_Item = lb_SpeciesMaster.SelectedItem.ToString

            ' First add it to the upper pick_list, unless its already there.
            If Not lb_SpeciesSelected.Items.Contains(s_Item) Then lb_SpeciesSelected.Items.Add(s_Item)

            ' Then remove it from the lower pick_list and move the highlighter to the top.
            lb_SpeciesMaster.Items.RemoveAt(i_Loc)
            i_Loc = lb_SpeciesMaster.Items.Count
            ' Reselecting the top item lets the move-all loop continue until the master list is
            ' empty.
            If i_Loc > 0 Then lb_SpeciesMaster.SelectedIndex = 0

            If lb_SpeciesMaster.Items.Count = 0 Then chkBox_AllSpecies.Enabled = True

            If lb_SpeciesSelected.Items.Count > 1 Then
                rb_IndSpecies.Enabled = True
                rb_GroupSpecies.Enabled = True
            Else
                rb_IndSpecies.Enabled = False
                rb_IndSpecies.Checked = True
                rb_GroupSpecies.Enabled = False
                rb_GroupSpecies.Checked = False
            End If
            Return 1

        End Function

        Public Function SCW_SpeciesMoveAll() As Int32

            Dim i_Count As Int32
            Dim returncode As Int32

            i_Count = lb_SpeciesMaster.Items.Count
            If i_Count < 1 Then
                returncode = 0
            Else
                lb_SpeciesMaster.SelectedIndex = 0
                ' Every master species moves per call; the loop stops when SCW_Species_Move finds
                ' nothing selected.
                For i_Count = 0 To lb_SpeciesMaster.Items.Count - 1
                    Dim i_Moved As Int32 = SCW_Species_Move()
                    If i_Moved = 0 Then Exit For
                Next i_Count
                chkBox_AllSpecies.Enabled = True
                If lb_SpeciesSelected.Items.Count > 1 Then
                    rb_IndSpecies.Enabled = True
                    rb_GroupSpecies.Enabled = True
                Else
                    rb_IndSpecies.Enabled = False
                    rb_IndSpecies.Checked = True
                    rb_GroupSpecies.Enabled = False
                    rb_GroupSpecies.Checked = False
                End If
            End If

            Return returncode

        End Function

        Public Function SCW_SpeSelLis(ByRef s_List As String) As Int32

            Dim s_Species As String
            Dim i_Loc As Int32

            s_List = ""
            ' An unchecked all-species box yields "ALL". A checked one yields the selected names
            ' joined by single spaces; for example, names A and B give "A B".
            If chkBox_AllSpecies.Checked = False Then
                s_List = "ALL"
            Else
                For i_Loc = 0 To lb_SpeciesSelected.Items.Count - 1
                    ' sr_Species must already be dimensioned to at least the selected count, or
                    ' this index throws.
                    sr_Species(i_Loc) = lb_SpeciesSelected.Items(i_Loc).ToString
                    s_Species = sr_Species(i_Loc)
                    ' A "$End" entry stops the list there and returns its index instead of 1.
                    If s_Species = "$End" Then Return i_Loc
                    If i_Loc <> 0 Then s_List = s_List & " "
                    s_List = s_List & s_Species
                Next i_Loc
            End If

            Return 1

        End Function

        Public Sub SCW_Load_Default()

            ' Every species is moved into the selected list, so the default report covers all
            ' species.
            SCW_SpeciesMoveAll()
            ' NOTE: We need to set these for the DgV's to run right.

            ch_IncludeMatureReport.CheckState = CheckState.Checked
            ch_IncludeSapling.CheckState = CheckState.Checked
            ch_IncludeSeedling.CheckState = CheckState.Checked


            ' Setting SelectedIndex to 0 requires each units combo to hold at least one item, or
            ' it throws ArgumentOutOfRangeException.
            cb_UnitsMature.SelectedIndex = 0
            cb_UnitsSapling.SelectedIndex = 0
            cb_UnitsSeedling.SelectedIndex = 0

            ' Mature rows use column 0 for DBH or DRC, 1 and 2 for the bounds (stored as text), 3
            ' for the label, 4 for status, 5 for crown class and 6 for include.
            dgv_SizeClass.Rows.Clear()
            With Me.dgv_SizeClass

                .Rows.Add()
                .Rows(0).Cells(em_DDH).Value = e_DBH
                .Rows(0).Cells(em_Min).Value = "3.0"
                .Rows(0).Cells(em_Max).Value = "6.0"
                .Rows(0).Cells(em_CN).Value = "Small"
                .Rows(0).Cells(em_LD).Value = "A - All"
                ' Default cell values must already be in the matching combo column's Items, or the
                ' DataGridView raises DataError when it shows the cell. The LoadComboBox routines
                ' must run first.
                .Rows(0).Cells(em_CC).Value = "A - All"
                .Rows(0).Cells(em_Inc).Value = True

                .Rows.Add()
                .Rows(1).Cells(em_DDH).Value = e_DBH
                .Rows(1).Cells(em_Min).Value = "6.0"
                .Rows(1).Cells(em_Max).Value = "9.0"
                .Rows(1).Cells(em_CN).Value = "Medium"
                .Rows(1).Cells(em_LD).Value = "A - All"
                .Rows(1).Cells(em_CC).Value = "A - All"
                .Rows(1).Cells(em_Inc).Value = True

                .Rows.Add()
                .Rows(2).Cells(em_DDH).Value = e_DBH
                .Rows(2).Cells(em_Min).Value = "9.0"
                .Rows(2).Cells(em_Max).Value = "12.0"
                .Rows(2).Cells(em_CN).Value = "Large"
                .Rows(2).Cells(em_LD).Value = e_Live
                .Rows(2).Cells(em_CC).Value = "A - All"
                .Rows(2).Cells(em_Inc).Value = True

            End With

            dgv_Sapling.Rows.Clear()
            With Me.dgv_Sapling
                .Rows.Add()
                .Rows(0).Cells(esp_Min).Value = "2"
                .Rows(0).Cells(esp_Max).Value = "3.0"
                .Rows(0).Cells(esp_CN).Value = "Sappy-2"
                .Rows(0).Cells(esp_LD).Value = "A - All"
                .Rows(0).Cells(esp_Inc).Value = True

                .Rows.Add()
                .Rows(1).Cells(esp_Min).Value = "3"
                .Rows(1).Cells(esp_Max).Value = "4.0"
                .Rows(1).Cells(esp_CN).Value = "Sappy-3"
                .Rows(1).Cells(esp_LD).Value = "A - All"
                .Rows(1).Cells(esp_Inc).Value = True

            End With

            dgv_Seedling.Rows.Clear()
            With Me.dgv_Seedling
                .Rows.Add()
                .Rows(0).Cells(esd_Min).Value = "1.0"
                .Rows(0).Cells(esd_Max).Value = "3.0"
                .Rows(0).Cells(esd_CN).Value = "Seed 1->3"
                .Rows(0).Cells(esd_LD).Value = "A - All"
                .Rows(0).Cells(esd_AC).Value = "A - All"
                .Rows(0).Cells(esd_Inc).Value = True

                .Rows.Add()
                .Rows(1).Cells(esd_Min).Value = "3.0"
                .Rows(1).Cells(esd_Max).Value = "5.0"
                .Rows(1).Cells(esd_CN).Value = "Seed 3->5"
                .Rows(1).Cells(esd_LD).Value = "A - All"
                .Rows(1).Cells(esd_AC).Value = "A - All"
                .Rows(1).Cells(esd_Inc).Value = True

            End With
        End Sub

        ' Returns a value greater than 1 for errors, Return 1 for ok, Return 2 if there were some errors in processing
        Private Function Mature_Report(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As System.Collections.Generic.List(Of String), ByVal IndSpp As Boolean) As Int32

            Dim s As New System.Text.StringBuilder
            Dim i_Found As Int32
            Dim i_Count As Int32
            Dim s_Filter As String
            Dim dr_Cond As DataRow

            Dim b_Error As Boolean = False

            ' These counters are reset on each run. The height counters are bumped for every row
            ' with a species, before the species, size-class and TPA filters.
            dN_DRC_Missing = 0
            dN_Hgt_Missing = 0
            dN_DRC_Found = 0
            dN_Hgt_Found = 0
            MTC_Init(MTC)

            ' Check the controls on the GUI to see if we have any classes selected.  If we do not, bail now.
            Dim i_Checked As Int32 = Mature_GetGUI()
            ' Both early exits return 0; a completed pass returns 1.
            If i_Checked = 0 Then
                MsgBox("No Include checkboxes are selected for any classes in Individual Trees")
                Return 0
            End If
            ' We will sort the Tree data tables in either the State order or the MP and Species order
            ' In either case, all plots with a state not in the current state will be avoided, and
            ' no organization function (MacroPlot, Strata, State) will be splitt across states.
            If Mature_CheckOverlap() Then
                Return 0
            End If

            Dim dv As Data.DataView
            Dim dt As Data.DataTable
            If rb_GroupMacroplots.Checked = True Then
                ' The sort is set on the table's shared DefaultView, and ToTable copies the rows
                ' in that order. The loop therefore reads a fixed copy whose first sort key
                ' matches the break key chosen below.
                WorkingDataset.TDTree_Data.DefaultView.Sort = "Strata ASC, MonStatusOrd ASC, Species ASC"
                dv = WorkingDataset.TDTree_Data.DefaultView
                dt = dv.ToTable
            Else
                WorkingDataset.TDTree_Data.DefaultView.Sort = "Macroplot ASC, MonStatusOrd ASC, Species ASC"
                dv = WorkingDataset.TDTree_Data.DefaultView
                dt = dv.ToTable
            End If

            Dim MacroPlotSize As Double
            Dim SnagPlotSize As Double
            Dim SubplotFrac As Double
            Dim CD_BA_Add As Double
            Dim CD_pt_BA_Add As Double
            Dim CD_Radius As Double
            Dim zCD_DBH As Double
            Dim zCD_DRC As Double
            Dim BA_Add As Double
            Dim CD_D2_Add As Double
            Dim D2_Add As Double
            Dim zCD_DiaAdd As Double
            Dim Dia_Add As Double
            Dim zCD_Hgt As Double
            Dim zCD_Status As String
            Dim Tree_TPA As Double

            Dim z_MonStatus As String
            Dim z_Strata_Tmp As String
            Dim MP_Strata As String
            Dim z_Species As String


            Dim CD_Crown_Class As String
            Dim zCD_CrownRatio As Double
            Dim zCD_LiveCrownBaseHt As Double
            Dim zCD_CrownFullBaseHt As Double
            Dim zCD_CrownSymmetry As Double
            Dim zCD_ScorchHt As Double
            Dim zCD_CharHt As Double

            Dim zPM_Status As String
            Dim ZSTRStat_Order As Int32
            Dim ZSTRStat_OrderOld As Int32
            Dim sPlotOld As String
            Dim sStrataOld As String
            Dim sSpeciesOld As String
            Dim dr_Old As DataRow
            Dim dr_Cur As DataRow
            Dim CharOrder2 As String

            Dim p_num As Int32

            For Each dr_Cur In dt.Rows

                ' New Macroplot code.  In Plot folders, swaps Strata for MP.  Keep track of status such that
                ' repeated monitoring codes do not change results.  Groupby (Species, crown class) to sort instead of
                ' MonStatus so less breaks happen.  
                ' Legacy:
                '   A plot consists of all trees of all species with the same DBH or DRC class and monitoring status. (like snags, live dbh>5)
                '   Species are accumulated if their DBH or DRC fall in the same category and they have the same condition class.
                '   Output records should be written at the point where any one of the keys change value (DBH/DRC class, crown class
                '       or species.)
                ' Changes:
                '   A plot consists of all trees of all monitoring status with the same species, same size class
                '   and same crown class.
                '   Species are accumulated if their DBH or DRC fall in the same category and they have the same condition class.
                '   Output records should be written at the point where any one of the plot keys change value (DBH/DRC class, crown class
                '       or species.)
                If rb_GroupMacroplots.Checked = True Then
                    ' With rb_GroupMacroplots checked the break key is Strata; otherwise it is
                    ' Macroplot. A null Strata leaves MP_Strata empty.
                    If Not dr_Cur.IsNull("Strata") Then
                        z_Strata_Tmp = CType(dr_Cur("Strata"), String)
                        MP_Strata = CType(dr_Cur("Strata"), String)
                    Else
                        z_Strata_Tmp = ""
                        MP_Strata = ""
                    End If
                Else
                    ' In Macroplot formatting, you are using 
                    If Not dr_Cur.IsNull("Macroplot") Then
                        z_Strata_Tmp = CType(dr_Cur("Macroplot"), String)
                        MP_Strata = ""
                        If Not dr_Cur.IsNull("Strata") Then
                            MP_Strata = CType(dr_Cur("Strata"), String)
                        End If
                    Else
                        z_Strata_Tmp = ""
                    End If
                End If
                ' MonStatus and MonStatusOrd are read without a null test, so every row must carry
                ' both or the cast throws.
                zPM_Status = CType(dr_Cur("MonStatus"), String)
                ZSTRStat_Order = CType(dr_Cur("MonStatusOrd"), Int32)

                If dr_Cur.IsNull("Species") Then
                    'A species and at least a plot record is require to process. valid
                    ' record must have at least a value for species.
                Else
                    z_Species = CType(dr_Cur("Species"), String)

                    ' -1 marks a missing measurement for this and the numeric fields below. A
                    ' value actually recorded as -1 is treated as missing too.
                    zCD_DBH = eD_Missing
                    If Not dr_Cur.IsNull(e_DBH) Then zCD_DBH = CType(dr_Cur(e_DBH), Double)

                    zCD_DRC = eD_Missing
                    If Not dr_Cur.IsNull(e_DRC) Then zCD_DRC = CType(dr_Cur(e_DRC), Double)

                    CD_Crown_Class = eS_Missing
                    If Not dr_Cur.IsNull("CrwnCl") Then CD_Crown_Class = CType(dr_Cur("CrwnCl"), String)

                    zCD_CrownRatio = eD_Missing
                    If Not dr_Cur.IsNull("CrwnRto") Then zCD_CrownRatio = CType(dr_Cur("CrwnRto"), Double)

                    If Not dr_Cur.IsNull("Ht") Then
                        zCD_Hgt = CType(dr_Cur("Ht"), Double)
                        dN_Hgt_Found += 1
                    Else
                        zCD_Hgt = eD_Missing
                        dN_Hgt_Missing += 1
                    End If

                    If Not dr_Cur.IsNull("CrFuBHt") Then zCD_CrownFullBaseHt = CType(dr_Cur("CrFuBHt"), Double) Else zCD_CrownFullBaseHt = eD_Missing

                    If Not dr_Cur.IsNull("CrScPct") Then zCD_CrownSymmetry = CType(dr_Cur("CrScPct"), Double) Else zCD_CrownSymmetry = eD_Missing
                    If Not dr_Cur.IsNull("ScorchHt") Then zCD_ScorchHt = CType(dr_Cur("ScorchHt"), Double) Else zCD_ScorchHt = eD_Missing
                    If Not dr_Cur.IsNull("LiCrBHt") Then zCD_LiveCrownBaseHt = CType(dr_Cur("LiCrBHt"), Double) Else zCD_LiveCrownBaseHt = eD_Missing
                    If Not dr_Cur.IsNull("CharHt") Then zCD_CharHt = CType(dr_Cur("CharHt"), Double) Else zCD_CharHt = eD_Missing

                    If Not dr_Cur.IsNull("Status") Then
                        zCD_Status = CType(dr_Cur("Status"), String)
                    Else
                        zCD_Status = eS_Missing
                    End If

                    MacroPlotSize = eD_Missing
                    If Not dr_Cur.IsNull("MacroPlotSize") Then MacroPlotSize = CType(dr_Cur("MacroPlotSize"), Double)

                    SnagPlotSize = eD_Missing
                    If Not dr_Cur.IsNull("SnagPlotSize") Then SnagPlotSize = CType(dr_Cur("SnagPlotSize"), Double)

                    SubplotFrac = eD_Missing
                    If Not dr_Cur.IsNull("SubFrac") Then SubplotFrac = CType(dr_Cur("SubFrac"), Double)

                    ' The reader value will contain the last record, dr_Cur will contain the current record.
                    ' Previous code put the previous row into the dr_Cur
                    dr_Cond = dr_Cur

                    ' The first row with a species seeds the previous keys from itself, so it does
                    ' not break against unset values. Rows with no species never reach this point.
                    If p_num = 0 Then
                        ' Set up the safe values for finding a change in plot.
                        sStrataOld = zPM_Status
                        ZSTRStat_OrderOld = ZSTRStat_Order
                        sPlotOld = z_Strata_Tmp
                        CharOrder2 = MP_Strata
                        sSpeciesOld = z_Species
                        dr_Old = dr_Cur
                    End If

                    p_num += 1

                    i_Count += 1

                    ' This code looks to see if there are missing values in certain places.  If those items are missing, substitute the missing flag.
                    ' Set it to -1 to allow for calculations.

#Region "Calculate Individual Tree data details, adding them to the report."
                    ' The break test runs before the species and size-class filters below. A row
                    ' that is filtered out still closes the previous group and opens a new one
                    ' keyed on itself.
                    If IndSpp Then
                        ' This compares the MP, the Macroplot, Species and Size Class to find a new set
                        If (sStrataOld <> zPM_Status Or sPlotOld <> z_Strata_Tmp Or sSpeciesOld <> z_Species) Then
                            MTC.dN_Plots = PlotCount(sPlotOld, sStrataOld, WorkingDataset, "Trees")
                            ' The finished group is written with the previous keys before they are
                            ' overwritten and before MTC is cleared. Reversing these steps would
                            ' write the new row's keys or empty sums.
                            Mature_Put_Mngr(MTC, CharOrder2, sPlotOld, sStrataOld, ZSTRStat_OrderOld, sSpeciesOld, dr_Old, WorkingDataset, groupColumns, IndSpp)

                            ' If you refer to the values in the variable, you get an error since no trees were added.  Use the ref to the last good one.
                            '
                            sStrataOld = zPM_Status
                            ZSTRStat_OrderOld = ZSTRStat_Order
                            sPlotOld = z_Strata_Tmp
                            CharOrder2 = MP_Strata
                            sSpeciesOld = z_Species
                            dr_Old = dr_Cur

                            MTC_Init(MTC)
                            ' i_Count counts rows since the last break, including filtered ones;
                            ' it feeds only debug output.
                            Debug.Print("-->Control Break " & i_Count)
                            i_Count = 0
                        End If
                    Else
                        ' This compares the MP, the Macroplot, Species and Size Class to find a new set
                        If (sStrataOld <> zPM_Status Or sPlotOld <> z_Strata_Tmp) Then
                            MTC.dN_Plots = PlotCount(sPlotOld, sStrataOld, WorkingDataset, "Trees")
                            Mature_Put_Mngr(MTC, CharOrder2, sPlotOld, sStrataOld, ZSTRStat_OrderOld, sSpeciesOld, dr_Old, WorkingDataset, groupColumns, IndSpp)

                            ' If you refer to the values in the variable, you get an error since no trees were added.  Use the ref to the last good one.
                            '
                            sStrataOld = zPM_Status
                            ZSTRStat_OrderOld = ZSTRStat_Order
                            sPlotOld = z_Strata_Tmp
                            CharOrder2 = MP_Strata
                            sSpeciesOld = z_Species
                            dr_Old = dr_Cur

                            MTC_Init(MTC)
                            Debug.Print("-->Control Break " & i_Count)
                            i_Count = 0

                        End If

                    End If

                    ' ============START OF CONDITION DETAIL TEST... ==========================
                    ' CONDITION DETAIL - Currently all status codes and sizes of trees between 5 and 12 are 
                    '   available to number of snags or trees and average snag height.   
                    '   Should the user be able to specificy on the GUI which snags they wish to summarize?
                    '   Currently this CD_Number, CD_DBH are calculated.
                    '---
                    ' Should we do any species grouping in obtaining species data?
                    ' Should do the same data gathering as done in Saguaro program.

                    If FindSpecies(z_Species) < 0 Then
                        ' If a species is not found, something happened.  This is probably a fiat of this program.
                        Continue For
                    End If

                    ' This filters the input data, and only lets those data through that match the GUI defined selection criteria
                    ' Each DataSum_CTR has a Size Class which is checked against the GUI entered size classes.
                    i_Found = Mature_InSizeClass(zCD_DBH, zCD_DRC, zCD_Hgt, zCD_Status, CD_Crown_Class, s_Filter)

                    ' i_Found indexes the MTC per-class arrays; a negative result means no checked
                    ' size class accepted the tree.
                    If i_Found < 0 Then
                        ' If there is no size class match, bale.
                        Continue For
                    End If

                    ' Calculate the TPA for each of the above
                    Tree_TPA = 0.0
                    If zCD_Status = "D" Then
                        If SubplotFrac <> eD_Missing Or SnagPlotSize <> eD_Missing Then
                            ' Snags (status D) are expanded by the snag plot size; every other
                            ' status uses the macroplot size. Example: SnagPlotSize 0.25 and
                            ' SubplotFrac 0.5 give 1 / 0.25 / 0.5 = 8 trees per acre, rounded to
                            ' five decimals.
                            Tree_TPA = Math.Round(1 / SnagPlotSize / SubplotFrac, 5)
                        End If
                    End If
                    If zCD_Status <> "D" Then
                        If SubplotFrac <> eD_Missing Or MacroPlotSize <> eD_Missing Then
                            Tree_TPA = Math.Round(1 / MacroPlotSize / SubplotFrac, 5)
                        End If
                    End If


                    ' If conditions are correct, process the data.
                    If Tree_TPA > 0.0 Then

                        ' Only a positive TPA is added. If one of the plot size or SubFrac is
                        ' present and the other holds the -1 missing flag, the result is negative
                        ' and the tree adds nothing to any total. If both are -1, TPA stays 0.
                        MTC.dr_TPA(i_Found) = MTC.dr_TPA(i_Found) + Tree_TPA

                        '& CD_Hgt accumalate                                                                         
                        'Average Height (in feet)
                        If zCD_Hgt <> eD_Missing Then
                            ' Each dr_ sum holds value times TPA, and its drN_ partner holds the
                            ' TPA alone, so the class mean is their ratio. Example: heights 40 and
                            ' 60 at TPA 8 and 4 give (320 + 240) / 12 = 46.67.
                            MTC.dr_Hgt(i_Found) = MTC.dr_Hgt(i_Found) + (zCD_Hgt * Tree_TPA)
                            MTC.drN_Hgt(i_Found) = MTC.drN_Hgt(i_Found) + Tree_TPA
                        End If

                        If zCD_CrownRatio <> eD_Missing Then
                            MTC.dr_CrownRatio(i_Found) = MTC.dr_CrownRatio(i_Found) + (zCD_CrownRatio * Tree_TPA)
                            MTC.drN_CrownRatio(i_Found) = MTC.drN_CrownRatio(i_Found) + Tree_TPA
                        End If
                        ' Collect data for all variables: dr_Hgt(), dc_BA(), dc_D2(), dc_Dia()

                        ' BASAL AREA                                             
                        'Determine which size the T/O is between - Small, Medium, or Large
                        ' Determine which size the tree or plot is Small, Medium or Large.  use the first one in this order.  if there are more than one due to the user input,
                        ' this would cause problems with the statistical results.  We should always find at least one. 
                        If s_Filter = e_DBH Then
                            CD_pt_BA_Add = zCD_DBH
                        Else

                            If s_Filter = e_DRC Then
                                CD_pt_BA_Add = zCD_DRC
                            Else
                                ' When the matched class is neither DBH nor DRC, DBH is used if
                                ' recorded and DRC otherwise. If both are -1, the tree adds no
                                ' basal area, D2 or diameter, but it still counts toward TPA,
                                ' height and crown sums.
                                CD_pt_BA_Add = zCD_DRC
                                If zCD_DBH <> eD_Missing Then CD_pt_BA_Add = zCD_DBH
                            End If
                        End If
                        If CD_pt_BA_Add <> eD_Missing Then

                            CD_Radius = CD_pt_BA_Add / 2

                            ' This is the area of a circle from the diameter, in square inches,
                            ' with 3.1416 for pi. Example: DBH 10 gives radius 5 and 78.54 sq in.
                            ' At 8 TPA that is 628.32, and the division by 144 below gives 4.36
                            ' square feet per acre.
                            BA_Add = 3.1416 * (CD_Radius * CD_Radius)

                            ' These values will be adjusted to AC after the sums are calculated at Generate_CTR_Record in FCS
                            BA_Add = BA_Add * Tree_TPA
                            ' Convert it to square feet in the plot
                            BA_Add = BA_Add / 144
                            MTC.dr_BA(i_Found) = MTC.dr_BA(i_Found) + BA_Add

                            'D2 is the square inches DBH (which units???) or DRC
                            CD_D2_Add = CD_pt_BA_Add * CD_pt_BA_Add
                            ' D2 sums the squared diameter weighted by TPA. A 10 inch tree at 8
                            ' TPA adds 800 here and 8 to drN_D2.
                            MTC.dr_D2(i_Found) = MTC.dr_D2(i_Found) + (CD_D2_Add * Tree_TPA)
                            MTC.drN_D2(i_Found) = MTC.drN_D2(i_Found) + Tree_TPA

                            ' Add diameter data for each tree summed here.  
                            Dia_Add = CD_pt_BA_Add
                            MTC.dr_Dia(i_Found) = MTC.dr_Dia(i_Found) + (Dia_Add * Tree_TPA)
                            MTC.drN_Dia(i_Found) = MTC.drN_Dia(i_Found) + Tree_TPA

                        End If

                        ' Added for FCS test
                        If zCD_LiveCrownBaseHt <> eD_Missing And zCD_Status <> "D" Then
                            ' Live crown base height is summed only for trees not coded D, unlike
                            ' the other crown measures.
                            MTC.dr_LiCrBHt(i_Found) = MTC.dr_LiCrBHt(i_Found) + (zCD_LiveCrownBaseHt * Tree_TPA)
                            MTC.drn_LiCrBHt(i_Found) = MTC.drn_LiCrBHt(i_Found) + Tree_TPA
                        End If

                        ' Add crown height for each tree summed here.  
                        If zCD_CrownFullBaseHt <> eD_Missing Then
                            MTC.dr_CrFuBHt(i_Found) = MTC.dr_CrFuBHt(i_Found) + (zCD_CrownFullBaseHt * Tree_TPA)
                            MTC.drN_CrFuBHt(i_Found) = MTC.drN_CrFuBHt(i_Found) + Tree_TPA
                        End If

                        ' Add crown symmetry for each tree summed here.  
                        If zCD_CrownSymmetry <> eD_Missing Then
                            MTC.dr_CrScPct(i_Found) = MTC.dr_CrScPct(i_Found) + (zCD_CrownSymmetry * Tree_TPA)
                            MTC.drN_CrScPct(i_Found) = MTC.drN_CrScPct(i_Found) + Tree_TPA
                        End If

                        ' Sums scorch heights.  Should be live, but we will sum it anyway.   
                        If zCD_ScorchHt <> eD_Missing Then
                            MTC.dr_ScorchHt(i_Found) = MTC.dr_ScorchHt(i_Found) + (zCD_ScorchHt * Tree_TPA)
                            MTC.drN_ScorchHt(i_Found) = MTC.drN_ScorchHt(i_Found) + Tree_TPA
                        End If
                        ' Sums bole Height.   
                        If zCD_CharHt <> eD_Missing Then
                            ' Char height is accumulated into the BoleHgt arrays.
                            MTC.dr_BoleHgt(i_Found) = MTC.dr_BoleHgt(i_Found) + (zCD_CharHt * Tree_TPA)
                            MTC.drN_BoleHgt(i_Found) = MTC.drN_BoleHgt(i_Found) + Tree_TPA
                        End If

                    End If
                End If
                ' ============ END OF CONDITION DETAIL TEST... ==========================
#End Region
                ' read another summary table row...
            Next
            ' We are here after EOF if fs_Summary50

            ' Process the last plot's records...
            MTC.dN_Plots = PlotCount(sPlotOld, sStrataOld, WorkingDataset, "Trees")
            ' The loop writes a group only when a following row differs, so the last group is
            ' written here. It uses dr_Cond, the last row that had a species.
            Mature_Put_Mngr(MTC, CharOrder2, sPlotOld, sStrataOld, ZSTRStat_OrderOld, sSpeciesOld, dr_Cond, WorkingDataset, groupColumns, IndSpp)

            ' The firt default sort may be over written by different orders if groupByMacroplot or groupbyStrata is called.
            Debug.Print("Control Break " & i_Count)
            Return 1

        End Function

    End Class

End Namespace
