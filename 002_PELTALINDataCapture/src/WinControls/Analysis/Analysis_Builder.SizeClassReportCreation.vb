' Builds the size class reports and manages the species lists and grids that feed them.
' Report_Creator clears and refills three summary datasets: the caller's dataset for mature trees,
' one for saplings and one for seedlings. For each report whose check box is ticked, it runs the
' matching *_Report routine and then either writes CSV output or opens on-screen reports through
' DisplayReport_Jalvirix. SCW_Load_Species calls Report_Creator in "LoadOnly" mode to collect
' species names, and Species_Load copies the chosen species into the "$End"-terminated sr_Species
' array that FindSpecies searches. The remaining members are grid checks, unit converters that use
' -1 as a no-value marker, and grid event handlers that track focus in s_DGV_Active and delete
' rows on the Delete key.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports System.IO
Imports PELTALIN.DataCapture.SummaryReports
Imports PELTALIN.ErrorModule
Imports System.Text

Namespace WinControls.Analysis
   Partial Public Class Analysis_Builder
      Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl
#Region "Variables"

#End Region

#Region "Controls"
#End Region

      ''' <summary>
      ''' Returns 0 in "LoadOnly" mode, after the tables are filled but before any report runs.
      ''' Otherwise it returns 1, whether or not any report produced output. Any other s_Mode value
      ''' than "CSV" sends output to the screen. WorkingDataset is the caller's own dataset, so its
      ''' tables are cleared and refilled in place.
      ''' </summary>
      Private Function Report_Creator(ByRef WorkingDataset As PELTALINSummaryDataSet, ByRef s_Mode As String) As Int32
         Dim groupColumns As New List(Of String)
         Dim rval As Int32
         Dim dataTable As DataTable

         ' Each report type summarizes into its own DataSum_CTR. Mature trees use WorkingDataset,
         ' saplings use ds_DTR and seedlings use ds_DTS, so one report's summary rows never mix
         ' with another's.
         Dim ds_DTL As New PELTALINSummaryDataSet
         Dim ds_DTS As New PELTALINSummaryDataSet
         Dim ds_DTR As New PELTALINSummaryDataSet

         'Clear the working tables
         WorkingDataset.DataDefinition.Clear()
         WorkingDataset.TDTree_Data.Clear()
         WorkingDataset.TDSapling_Data.Clear()
         WorkingDataset.TDSeedling_Data.Clear()
         WorkingDataset.DataSum_CTR.Clear()

         ds_DTS.DataDefinition.Clear()
         ds_DTS.TDTree_Data.Clear()
         ds_DTS.TDSapling_Data.Clear()
         ds_DTS.TDSeedling_Data.Clear()
         ds_DTS.DataSum_CTR.Clear()

         ds_DTR.DataDefinition.Clear()
         ds_DTR.TDTree_Data.Clear()
         ds_DTR.TDSapling_Data.Clear()
         ds_DTR.TDSeedling_Data.Clear()
         ds_DTR.DataSum_CTR.Clear()

         'Set the Group Columns
         groupColumns.Add(WorkingDataset.TDTree_Data.StrataColumn.ColumnName)
         groupColumns.Add(WorkingDataset.TDTree_Data.PlotCountColumn.ColumnName)
         groupColumns.Add(WorkingDataset.TDTree_Data.RegUnitColumn.ColumnName)
         groupColumns.Add(WorkingDataset.TDTree_Data.ProjUnitColumn.ColumnName)
         groupColumns.Add(WorkingDataset.TDTree_Data.Macroplot_GUIDColumn.ColumnName)
         groupColumns.Add(WorkingDataset.TDTree_Data.MacroplotColumn.ColumnName)
         groupColumns.Add(WorkingDataset.TDTree_Data.MonStatusOrdColumn.ColumnName)
         groupColumns.Add(WorkingDataset.TDTree_Data.MonStatusColumn.ColumnName)
         groupColumns.Add(WorkingDataset.TDTree_Data.SpeciesColumn.ColumnName)

         ' All three datasets receive the same data from the same four fill routines. Each report
         ' then works on an independent copy.
         FillDataDefinition(WorkingDataset)
         FillTDTree_DataTable(WorkingDataset)
         FillTDSapling_DataTable(WorkingDataset)
         FillTDSeedling_DataTable(WorkingDataset)

         FillDataDefinition(ds_DTS)
         FillTDTree_DataTable(ds_DTS)
         FillTDSapling_DataTable(ds_DTS)
         FillTDSeedling_DataTable(ds_DTS)

         FillDataDefinition(ds_DTR)
         FillTDTree_DataTable(ds_DTR)
         FillTDSapling_DataTable(ds_DTR)
         FillTDSeedling_DataTable(ds_DTR)

         If s_Mode = "LoadOnly" Then
            Return 0
         Else
            ' If a grid holds focus, moving focus to the button fires that grid's Leave handler,
            ' so s_DGV_Active takes the matching "-Out" value before any report runs.
            Me.bt_Remove.Focus()
            ' Comparing Checked.ToString with "True" is the same as testing Checked.
            If ch_IncludeMatureReport.Checked.ToString = "True" Then
               ' A result of 0 from Mature_Report skips every output for mature trees, CSV and
               ' screen alike.
               If Mature_Report(WorkingDataset, groupColumns, GUI_IndSpp()) <> 0 Then
                  If (s_Mode = "CSV") Then
                     Mature_CSV(WorkingDataset)
                  Else
                     dataTable = WorkingDataset.DataSum_CTR
                     ' GUI_RowForEach and GUI_AverageAll can both be true. In that case two report
                     ' windows open from the same DataSum_CTR table, for example
                     ' "CTR_Individual_Each_M" and then "CTR_Individual_All_M".
                     If GUI_RowForEach() Then
                        If isOutputMetric() Then
                           ' The unit suffix is already part of the report name here, so Unitless
                           ' is passed as True to stop DisplayReport_Jalvirix from appending a
                           ' second _M or _E.
                           DisplayReport_Jalvirix("CTR_Individual_Each_M", dataTable, False, True)
                        Else
                           DisplayReport_Jalvirix("CTR_Individual_Each_E", dataTable, False, True)
                        End If
                     End If
                     If GUI_AverageAll() Then
                        If isOutputMetric() Then
                           DisplayReport_Jalvirix("CTR_Individual_All_M", dataTable, False, True)
                        Else
                           DisplayReport_Jalvirix("CTR_Individual_All_E", dataTable, False, True)
                        End If
                     End If
                  End If
               End If
            End If


            ' Saplings are summarized in ds_DTR, and CSV output goes through Sapling_CSV with that
            ' same dataset.
            If ch_IncludeSapling.Checked.ToString = "True" Then
               If Sapling_Report(ds_DTR, groupColumns, GUI_IndSpp()) <> 0 Then
                  If (s_Mode = "CSV") Then
                     Sapling_CSV(ds_DTR)
                  Else
                     dataTable = ds_DTR.DataSum_CTR
                     If GUI_RowForEach() Then
                        If isOutputMetric() Then
                           DisplayReport_Jalvirix("CTR_Sapling_Each_M", dataTable, False, True)
                        Else
                           DisplayReport_Jalvirix("CTR_Sapling_Each_E", dataTable, False, True)
                        End If
                     End If
                     If GUI_AverageAll() Then
                        If isOutputMetric() Then
                           DisplayReport_Jalvirix("CTR_Sapling_All_M", dataTable, False, True)
                        Else
                           DisplayReport_Jalvirix("CTR_Sapling_All_E", dataTable, False, True)
                        End If
                     End If
                  End If
               End If
            End If

            ' Seedlings are summarized in ds_DTS, and their report names use the "Seed" stem.
            If ch_IncludeSeedling.Checked.ToString = "True" Then
               If Seedling_Report(ds_DTS, groupColumns, GUI_IndSpp()) <> 0 Then
                  If (s_Mode = "CSV") Then
                     Seedling_CSV(ds_DTS)
                  Else
                     dataTable = ds_DTS.DataSum_CTR
                     If GUI_RowForEach() Then
                        If isOutputMetric() Then
                           DisplayReport_Jalvirix("CTR_Seed_Each_M", dataTable, False, True)
                        Else
                           DisplayReport_Jalvirix("CTR_Seed_Each_E", dataTable, False, True)
                        End If
                     End If
                     If GUI_AverageAll() Then
                        If isOutputMetric() Then
                           DisplayReport_Jalvirix("CTR_Seed_All_M", dataTable, False, True)
                        Else
                           DisplayReport_Jalvirix("CTR_Seed_All_E", dataTable, False, True)
                        End If
                     End If
                  End If
               End If
            End If
            Return 1
         End If


      End Function

      ''' <summary>
      ''' Either opens an on-screen report from the embedded resource name or asks for a CSV file
      ''' path and passes it to ReportDisplay. Any exception is logged through
      ''' LogExceptionInFunction with False and is not rethrown, so callers see no failure.
      ''' </summary>
      Public Sub DisplayReport_Jalvirix(ByVal Report As String, ByVal DataTable As DataTable, ByVal CSVOnly As Boolean, ByVal Unitless As Boolean)
         Dim sb As New StringBuilder()
         Dim LHdr As String
         Dim Data As DataTable
         Dim CSV As Boolean
         Dim FileName As String = Nothing
         Dim b_UnitLess As Boolean
         Dim r As ReportDisplay

         Dim sfd As New SaveFileDialog
         ' Set to "Metric" only when radMetric is checked. Any other state, including neither unit
         ' button checked, gives "English".
         Dim csv2Path As String = If(radMetric.Checked, "Metric", "English") ' the unit system the CSV header names

         Try
            LHdr = Report
            Data = DataTable
            CSV = CSVOnly
            b_UnitLess = Unitless

            ' The resource name is built as "PELTALIN.DataCapture.Report_<Report>", then an _E or _M
            ' suffix unless Unitless, then ".rdlc" for on-screen reports. If neither unit radio
            ' button is checked, no suffix is added.
            sb.Append("PELTALIN.DataCapture.Report")
            sb.Append("_" & LHdr)
            If Not b_UnitLess Then
               If radEnglish.Checked Then
                  sb.Append("_E")
               ElseIf radMetric.Checked Then
                  sb.Append("_M")
               End If
            End If

            ' Reports named PlotDescription or FireBehavior have no on-screen form. Unless CSV is
            ' requested, they only show this message and create no ReportDisplay.
            If (LHdr = "PlotDescription" Or LHdr = "FireBehavior") And CSV = False Then
               MessageBox.Show("No report available for " & LHdr & ". Save as CSV file.")
            ElseIf CSV = False Then
               sb.Append(".rdlc")
               r = New ReportDisplay(sb.ToString, Data, CSV, FileName, LHdr, csv2Path)
               r.Show()
            Else
               ' In the CSV branch, the name passed to ReportDisplay has no ".rdlc" ending, and
               ' FileName carries the path the user chose.
               sfd.Filter = "CSV File (*.csv)|*.csv|All Files(*.*)|*.*"
               sfd.InitialDirectory = ""
               sfd.DefaultExt = ".csv"
               sfd.AddExtension = True
               ' Removing 16 characters strips "PELTALIN.DataCapture." from the resource name, so the
               ' suggested file name begins with "Report_". For example, "CTR_Sapling_All_M" gives
               ' "Report_CTR_Sapling_All_M".
               sfd.FileName = sb.ToString.Remove(0, 16)
               ' If the user cancels the dialog, nothing is written and no report window opens.
               If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                  FileName = sfd.FileName
                  r = New ReportDisplay(sb.ToString, Data, CSV, FileName, LHdr, csv2Path)
                  r.Show()
               Else
                  Exit Sub
               End If
            End If


         Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
         End Try

      End Sub
      ''' <summary>
      ''' Returns 0 when no species is selected, because slot 0 then still holds "$End", and 1
      ''' otherwise. ReDim without Preserve discards the previous list on every call.
      ''' </summary>
      Public Function Species_Load() As Int32


         Dim i As Int32
         ' sr_Species is a "$End"-terminated list, and FindSpecies stops at the sentinel. The
         ' array is sized to at least Items.Count + 1 slots, because the slot after the last
         ' species is written too.
         ReDim sr_Species(Math.Max(100, lb_SpeciesSelected.Items.Count))
         sr_Species(0) = "$End"

         ' Each pass writes the sentinel one slot ahead, and the next pass overwrites it. For the
         ' items A and B, the array reads A,$End after the first pass and A,B,$End after the
         ' second.
         For i = 0 To lb_SpeciesSelected.Items.Count - 1
            sr_Species(i) = lb_SpeciesSelected.Items(i).ToString
            sr_Species(i + 1) = "$End"
         Next

         If sr_Species(0) = "$End" Then
            Return 0
         Else
            Return 1
         End If

      End Function

      ''' <summary>
      ''' i_Item indexes the Items list of the whole column, not a list on the cell. The chosen
      ''' column entry becomes the cell's value. CType throws if the cell or the column is not a
      ''' combo box type.
      ''' </summary>
      Public Sub Set_ComboBox(ByVal dgv As DataGridView, ByVal i_Row As Int32, ByVal i_Col As Int32, ByVal i_Item As Int32)
         '***************************************************************
         'This procedure selects the correct combo box choice for the
         'Size Class Report
         '***************************************************************
         Dim DGVCell As DataGridViewComboBoxCell = Nothing
         Dim ComboBoxItem As DataGridViewComboBoxColumn = Nothing

         DGVCell = CType(dgv.Rows(i_Row).Cells(i_Col), DataGridViewComboBoxCell)
         ComboBoxItem = CType(dgv.Columns(i_Col), DataGridViewComboBoxColumn)
         DGVCell.Value = ComboBoxItem.Items(i_Item)


      End Sub

      ''' <summary>
      ''' Depends on Species_Load having filled sr_Species. Matching is by exact string equality,
      ''' and the first match wins. For example, with A,B,$End, "B" returns 1 and "C" returns -1
      ''' when the sentinel is reached.
      ''' </summary>
      Public Function FindSpecies(ByVal Spe As String) As Int32
         '**************************************************************
         'The only thing this function does is find the index of the
         'species selected for the Size Class Report
         '**************************************************************
         Dim i As Int32
         ' Every entry up to the "$End" sentinel is searched.
         For i = 0 To UBound(sr_Species)
            If sr_Species(i) = "$End" Then
               Return -1
            End If
            If sr_Species(i) = Spe Then
               Return i
            End If
         Next
         Return -1
      End Function

      ''' <summary>
      ''' Appends one total row to DataSum_CTR and always returns 1. Group columns that are DBNull
      ''' in iDataRow are not copied, so those columns keep the new row's defaults.
      ''' </summary>
      Public Function SCR_PutTotAvg(ByRef iDataRow As DataRow, ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String)) As Int32
         Me.Cursor = Cursors.WaitCursor

         'Create a new row
         Dim tSumRow As PELTALINSummaryDataSet.DataSum_CTRRow = WorkingDataset.DataSum_CTR.NewDataSum_CTRRow

         'Copy over group columns in the datarow into the summary datatable
         For Each gCol As String In groupColumns
            If Not IsDBNull(iDataRow.Item(gCol)) Then
               tSumRow(gCol) = iDataRow.Item(gCol)
            End If
         Next

         'Add row to summary data set table
         WorkingDataset.DataSum_CTR.AddDataSum_CTRRow(tSumRow)


         'Set these by hand
         tSumRow.Species = "Summary"
         tSumRow.Macroplot = Chr(133)
         tSumRow.Strata = "Z"

         ' d_BA_TOT and d_TreeCount_TOT are running totals kept outside this method. This row only
         ' reports them and does not compute them.
         tSumRow.BA = d_BA_TOT
         tSumRow.Mature = d_TreeCount_TOT

         Return 1
      End Function
      Public Function SCW_Load_Controls() As Int32
         ' The grids edit on enter; Mono's open combo box fails to re-select its empty value when
         ' its column's list grows, so the current cells are left before the lists are loaded.
         dgv_SizeClass.CurrentCell = Nothing
         dgv_Seedling.CurrentCell = Nothing
         'Crown Class Controls
         CrownClass_LoadComboBox()

         'Status Code Check Box
         StatusLD_LoadComboBox()

         'Tree Damage Controls
         DDH_LoadComboBox()

         'Tree Age Control
         AgeClass_LoadComboBox()

         ' Clears the damage warning flag each time the combo box lists are reloaded.
         b_DDH_Warning = False

         Return 1
      End Function

      ''' <summary>
      ''' Returns 0 without touching the lists when there are no tree records or the data fill
      ''' throws. Otherwise it rebuilds lb_SpeciesMaster and cb_SpeciesPickLists and returns 1.
      ''' </summary>
      Public Function SCW_Load_Species() As Int32
         Dim ds_SC As PELTALINSummaryDataSet
         Dim dt_SC As DataTable

         Dim rowRegionalSpeciesList As PELTALINDataSet.SpeciesPickListRow

         Dim drow_SC As DataRow
         Dim i_NoSP As Int32

         If Me.b_HaveTreeRecs = False Then
            Return 0
         End If

         '*********************************************************************
         'Get a dataset containing a datatable containing all available species
         '*********************************************************************
         ds_SC = New PELTALINSummaryDataSet
         Try
            ' "LoadOnly" makes Report_Creator fill the tree, sapling and seedling tables and
            ' return before any report runs.
            Report_Creator(ds_SC, "LoadOnly")
         Catch ex As Exception
            ' The fill that failed has logged it; the lists are left as they were.
            Return 0
         End Try

         '**********************************************************************
         'Load the Species list box
         '**********************************************************************
         lb_SpeciesMaster.Items.Clear()
         'Add the species to the list
         dt_SC = ds_SC.TDTree_Data
         For Each drow_SC In dt_SC.Rows
            If drow_SC.IsNull("Species") = False Then
               ' A species is added only if it is in neither list box and is not one of the three
               ' "Not Sampled" placeholders. A species already in lb_SpeciesSelected therefore
               ' stays out of the master list, and a species found in more than one table is added
               ' once.
               If lb_SpeciesMaster.Items.Contains(drow_SC.Item("Species")) = False And lb_SpeciesSelected.Items.Contains(drow_SC.Item("Species")) = False And CStr(drow_SC.Item("Species")) <> "Trees Not Sampled" And CStr(drow_SC.Item("Species")) <> "Saplings Not Sampled" And CStr(drow_SC.Item("Species")) <> "Seedlings Not Sampled" Then
                  lb_SpeciesMaster.Items.Add(drow_SC.Item("Species"))
               End If
            End If
         Next
         dt_SC = ds_SC.TDSapling_Data
         For Each drow_SC In dt_SC.Rows
            If drow_SC.IsNull("Species") = False Then
               If lb_SpeciesMaster.Items.Contains(drow_SC.Item("Species")) = False And lb_SpeciesSelected.Items.Contains(drow_SC.Item("Species")) = False And CStr(drow_SC.Item("Species")) <> "Trees Not Sampled" And CStr(drow_SC.Item("Species")) <> "Saplings Not Sampled" And CStr(drow_SC.Item("Species")) <> "Seedlings Not Sampled" Then
                  lb_SpeciesMaster.Items.Add(drow_SC.Item("Species"))
               End If
            End If
         Next
         dt_SC = ds_SC.TDSeedling_Data
         For Each drow_SC In dt_SC.Rows
            If drow_SC.IsNull("Species") = False Then
               If lb_SpeciesMaster.Items.Contains(drow_SC.Item("Species")) = False And lb_SpeciesSelected.Items.Contains(drow_SC.Item("Species")) = False And CStr(drow_SC.Item("Species")) <> "Trees Not Sampled" And CStr(drow_SC.Item("Species")) <> "Saplings Not Sampled" And CStr(drow_SC.Item("Species")) <> "Seedlings Not Sampled" Then
                  lb_SpeciesMaster.Items.Add(drow_SC.Item("Species"))
               End If
            End If
         Next

         ' Setting Sorted after the items are added sorts the whole list in one step.
         lb_SpeciesMaster.Sorted = True

         i_NoSP = lb_SpeciesMaster.Items.Count
         If i_NoSP > 0 Then
            ' The first species is selected only when at least one exists. Setting SelectedIndex
            ' to 0 on an empty list would throw.
            lb_SpeciesMaster.SelectedIndex = 0
         End If

         ' The pick list box is rebuilt from every SpeciesPickList row of the current data
         ' instance, each wrapped in a PickListItem.
         cb_SpeciesPickLists.Items.Clear()
         For Each rowRegionalSpeciesList In My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.Rows
            cb_SpeciesPickLists.Items.Add(New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.PickListItem(rowRegionalSpeciesList))
         Next

         Return 1

      End Function

      ''' <summary>
      ''' Returns "" when the mature grid passes, or a message naming the first failing row, counted
      ''' from 1. The loop stops before index RowCount - 1 and never goes past index 50. For
      ''' example, a RowCount of 4 checks rows 0, 1 and 2, and a RowCount of 1 or less returns "" at
      ''' once.
      ''' </summary>
      Public Function SCW_CheckMatureGrid() As String
         Dim i_LastRow As Int32
         Dim i As Int32

         Dim DGVRow As DataGridViewRow

         Dim s_Missing As String

         Dim i_Min As Double
         Dim i_Max As Double

         i_LastRow = dgv_SizeClass.RowCount - 1

         If i_LastRow <= 0 Then
            Return ""
         End If


         For i = 0 To 50
            '******************************************************************
            'This will check that all columns in the grid have an input
            '******************************************************************
            If i = i_LastRow Then
               Exit For
            End If
            DGVRow = Me.dgv_SizeClass.Rows(i)
            If DGVRow.Cells(em_DDH).FormattedValue.ToString = "" Or _
               DGVRow.Cells(em_Min).FormattedValue.ToString = "" Or _
               DGVRow.Cells(em_Max).FormattedValue.ToString = "" Or _
               DGVRow.Cells(em_CN).FormattedValue.ToString = "" Or _
               DGVRow.Cells(em_LD).FormattedValue.ToString = "" Or _
               DGVRow.Cells(em_CC).FormattedValue.ToString = "" Then
               s_Missing = "Missing Mature Tree Input Field in Row " & i + 1
               Return s_Missing
            End If
            '**************************************************************
            'This will check to make sure that Min is less than Max
            '**************************************************************
            i_Min = CType(DGVRow.Cells(em_Min).FormattedValue.ToString, Double)
            i_Max = CType(DGVRow.Cells(em_Max).FormattedValue.ToString, Double)
            ' Equal bounds fail too. For example, Min 10 and Max 10 gives "Invalid Mature Tree min
            ' max in row 1" for the first row.
            If i_Min >= i_Max Then
               s_Missing = "Invalid Mature Tree min max in row " & i + 1
               Return s_Missing
            End If
         Next
         Return ""

      End Function


      ''' <summary>
      ''' Each converter treats -1 as a no-value marker: it leaves d unchanged and returns False.
      ''' Any other value is scaled in place and True is returned. For example, 100 per acre becomes
      ''' 247.1 per hectare.
      ''' </summary>
      Public Function TPA_to_PerHector(ByRef d As Double) As Boolean
         'Multiply by 2.471
         If d = -1 Then
            Return False
         End If

         d = d * 2.471

         Return True
      End Function


      ''' <summary>
      ''' For example, 50 square feet per acre becomes 11.4784 square meters per hectare.
      ''' </summary>
      Public Function SqFtAcre_to_SqMtHector(ByRef d As Double) As Boolean
         'Sq Ft Per Acre x 0.229568
         If d = -1 Then
            Return False
         End If

         d = d * 0.229568

         Return True
      End Function


      ''' <summary>
      ''' For example, 10 feet becomes 3.048 meters.
      ''' </summary>
      Public Function Feet_to_Meter(ByRef d As Double) As Boolean
         'Multiply by .3048
         If d = -1 Then
            Return False
         End If

         d = d * 0.3048

         Return True
      End Function

      ''' <summary>
      ''' For example, 4 inches becomes 10.16 centimeters.
      ''' </summary>
      Public Function Inch_to_Centimeter(ByRef d As Double) As Boolean
         'Multiply by 2.54
         If d = -1 Then
            Return False
         End If

         d = d * 2.54

         Return True
      End Function

      ''' <summary>
      ''' For example, 2 meters becomes about 6.5617 feet. A value of -1 is never converted, so a
      ''' real measurement of -1 cannot pass through any of these converters.
      ''' </summary>
      Public Function Meter_to_Feet(ByRef d As Double) As Boolean
         'Multiply by 3.2808399
         If d = -1 Then
            Return False
         End If

         d = d * 3.2808399

         Return True
      End Function
      ''' <summary>
      ''' For example, 25.4 centimeters becomes about 10 inches.
      ''' </summary>
      Public Function Centimeter_to_Inch(ByRef d As Double) As Boolean
         'Multiply by 0.393700787
         If d = -1 Then
            Return False
         End If

         d = d * 0.393700787

         Return True
      End Function
#Region "Event Handlers"
      Private Sub bt_LoadDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_LoadDefault.Click
         SCW_Load_Default()
      End Sub
      Private Sub pnlMonitoringStatusAssignmentBase_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlMonitoringStatusAssignmentBase.Leave


      End Sub
      Private Sub SizeClassReport_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SizeClassReport.Leave
         Dim rval As Int32

      End Sub

      Private Sub SizeClassReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SizeClassReport.Click


      End Sub
      Private Sub bt_Selected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Selected.Click
         SCW_Species_Move()
      End Sub
      Private Sub bt_SpeciesRemove(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Remove.Click
         SCW_SpeciesRemove()
      End Sub
      Private Sub bt_SpeMas_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_SpeMas_All.Click
         SCW_SpeciesMoveAll()
      End Sub
      Private Sub bt_SpeSel_lAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_SpeSel_lAll.Click
         SCW_SpeciesRemoveAll()
      End Sub
      ''' <summary>
      ''' Empties the selected list so that SCW_Load_Species returns every species to the master
      ''' list. It then forces all species and individual species, and disables those choices.
      ''' </summary>
      Private Sub bt_SpeciesReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_SpeciesReload.Click
         cb_SpeciesPickLists.Text = ""
         lb_SpeciesSelected.Items.Clear()
         SCW_Load_Species()
         chkBox_AllSpecies.Enabled = False
         chkBox_AllSpecies.Checked = True
         rb_IndSpecies.Checked = True
         rb_IndSpecies.Enabled = False
         rb_GroupSpecies.Checked = False
         rb_GroupSpecies.Enabled = False
      End Sub
      ''' <summary>
      ''' When macroplots are not grouped, returns 1. Otherwise it returns the count from the first
      ''' DataDefinition row whose Strata and MonStatus both match and whose column for the report
      ''' type is not null and above zero. If no row matches, it returns 0. s_ReportType must be
      ''' "Trees", "Saplings" or "Seedlings"; any other value also gives 0. For example, a matching
      ''' row with Trees = 12 returns 12 for "Trees".
      ''' </summary>
      Private Function PlotCount(ByVal s_Strata As String, ByVal s_MonStatus As String, ByRef WorkingDataset As PELTALINSummaryDataSet, ByRef s_ReportType As String) As Int32
         Dim dr_DD As PELTALINSummaryDataSet.DataDefinitionRow

         Dim s_STS As String
         Dim s_MPC As String
         Dim s_MS As String

         Dim i_Temp As Int32
         Dim i_PC As Int32

         i_PC = 0
         If rb_GroupMacroplots.Checked = False Then
            i_Temp = 1
            i_PC = i_Temp
            Return i_PC
         End If


         For Each dr_DD In WorkingDataset.DataDefinition.Rows

            s_MS = dr_DD.MonStatus
            s_MPC = dr_DD.Macroplot
            s_STS = dr_DD.Strata

            If s_ReportType = "Trees" Then
               If dr_DD.IsTreesNull = False Then
                  If s_Strata = s_STS And s_MonStatus = s_MS Then
                     If dr_DD.Trees > 0 Then
                        i_Temp = dr_DD.Trees
                        i_PC = i_Temp
                        Exit For
                     End If
                  End If
               End If
            ElseIf s_ReportType = "Saplings" Then
               If dr_DD.IsSaplingsNull = False Then
                  If s_Strata = s_STS And s_MonStatus = s_MS Then
                     If dr_DD.Saplings > 0 Then
                        i_Temp = dr_DD.Saplings
                        i_PC = i_Temp
                        Exit For
                     End If
                  End If
               End If
            ElseIf s_ReportType = "Seedlings" Then
               If dr_DD.IsSeedlingsNull = False Then
                  If s_Strata = s_STS And s_MonStatus = s_MS Then
                     If dr_DD.Seedlings > 0 Then
                        i_Temp = dr_DD.Seedlings
                        i_PC = i_Temp
                        Exit For
                     End If
                  End If
               End If
            End If

         Next dr_DD
         Return i_PC
      End Function

      Private Sub dgv_SizeClass_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_SizeClass.CellEndEdit

      End Sub

      Private Sub dgv_SizeClass_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_SizeClass.CellLeave

      End Sub

      Private Sub dgv_SizeClass_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgv_SizeClass.UserDeletedRow

      End Sub

      Private Sub dgv_SizeClass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv_SizeClass.KeyDown

      End Sub

      Private Sub dgv_SizeClass_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv_SizeClass.KeyUp

      End Sub

      ''' <summary>
      ''' s_DGV_Active records which grid was last entered or left, as "&lt;Grid&gt;-In" or
      ''' "&lt;Grid&gt;-Out".
      ''' </summary>
      Private Sub dgv_Sapling_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Sapling.Enter
         s_DGV_Active = "Sapling-In"

      End Sub

      Private Sub dgv_Sapling_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Sapling.Leave
         s_DGV_Active = "Sapling-Out"

      End Sub

      Private Sub dgv_SizeClass_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_SizeClass.Enter

         s_DGV_Active = "SizeClass-In"

      End Sub

      Private Sub dgv_SizeClass_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_SizeClass.Leave

         s_DGV_Active = "SizeClass-Out"

      End Sub

      Private Sub dgv_Seedling_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Seedling.Enter

         s_DGV_Active = "Seedling-In"

      End Sub

      Private Sub dgv_Seedling_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv_Seedling.Leave

         s_DGV_Active = "Seedling-Out"

      End Sub

      ''' <summary>
      ''' The editing control can be reused across edits. Removing the handler before adding it
      ''' keeps Delete from being handled twice. Each call also sets b_SizAdd.
      ''' </summary>
      Private Sub dgv_SizeClass_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_SizeClass.EditingControlShowing
         RemoveHandler e.Control.KeyDown, New KeyEventHandler(AddressOf SizeClass_KeyDown)
         AddHandler e.Control.KeyDown, New KeyEventHandler(AddressOf SizeClass_KeyDown)
         b_SizAdd = True
      End Sub

      ''' <summary>
      ''' Also attached to the grid's own KeyDown. On Delete, every selected row except the new-row
      ''' placeholder is removed. Handled is set to True if any row is selected, even when only the
      ''' placeholder is selected.
      ''' </summary>
      Private Sub SizeClass_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgv_SizeClass.KeyDown

         e.Handled = False

         If e.KeyCode <> Keys.Delete Then Return

         For Each selRow As DataGridViewRow In dgv_SizeClass.SelectedRows
            If Not selRow.IsNewRow Then
               dgv_SizeClass.Rows.Remove(selRow)
            End If
            e.Handled = True
         Next
      End Sub

      ''' <summary>
      ''' Same pattern as the size class grid: the handler is removed, then added, and b_SapAdd is
      ''' set.
      ''' </summary>
      Private Sub dgv_Sapling_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_Sapling.EditingControlShowing
         RemoveHandler e.Control.KeyDown, New KeyEventHandler(AddressOf Sapling_KeyDown)
         AddHandler e.Control.KeyDown, New KeyEventHandler(AddressOf Sapling_KeyDown)
         b_SapAdd = True
      End Sub

      ''' <summary>
      ''' Delete removes the selected committed sapling rows, and Handled stops any further
      ''' processing of the key when rows were selected.
      ''' </summary>
      Private Sub Sapling_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgv_Sapling.KeyDown

         e.Handled = False

         If e.KeyCode <> Keys.Delete Then Return

         For Each selRow As DataGridViewRow In dgv_Sapling.SelectedRows
            If Not selRow.IsNewRow Then
               dgv_Sapling.Rows.Remove(selRow)
            End If
            e.Handled = True
         Next

      End Sub

      ''' <summary>
      ''' Same pattern for the seedling grid, with b_SeedAdd set on each edit.
      ''' </summary>
      Private Sub dgv_Seedling_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv_Seedling.EditingControlShowing
         RemoveHandler e.Control.KeyDown, New KeyEventHandler(AddressOf Seedling_KeyDown)
         AddHandler e.Control.KeyDown, New KeyEventHandler(AddressOf Seedling_KeyDown)
         b_SeedAdd = True

      End Sub
      ''' <summary>
      ''' Delete removes the selected committed seedling rows, and the new-row placeholder is never
      ''' removed.
      ''' </summary>
      Private Sub Seedling_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgv_Seedling.KeyDown

         e.Handled = False

         If e.KeyCode <> Keys.Delete Then Return

         For Each selRow As DataGridViewRow In dgv_Seedling.SelectedRows
            If Not selRow.IsNewRow Then
               dgv_Seedling.Rows.Remove(selRow)
            End If
            e.Handled = True
         Next

      End Sub

#End Region
   End Class
End Namespace
