' Handles the size-class report part of the analysis builder: Enter-key movement in the mature,
' sapling and seedling grids, filling the species pick lists, saving and loading the three
' size-class grids as a comma-separated .scf text file, and helpers that compare ranges and class
' labels. SCW_File_Mngr sends Save or Open requests to SCW_FileSave or SCW_FileInput only while
' the size-class tab is shown. Both routines share s_SaveDirectory, so each dialog opens in the
' folder last used. SCW_FileSave writes the same layout that SCW_FileInput reads: a header line,
' three unit lines, then one line per grid row. Field positions must stay in step between the
' writer and the reader.
Imports System.Drawing
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.FileIO

Imports PELTALIN.Utilities.Utils
Imports PELTALIN.DataAccessModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ' e_DBH is declared in Analysis_Builder.vb only (it was repeated here).

    ''' <summary>
    ''' Status checks compare these full labels as exact strings, so grid values must match them
    ''' character for character.
    ''' </summary>
    ' These constants are declared in Analysis_Builder.vb only (they were repeated here).

#Region "Navigation Controls"
    ''' <summary>
    ''' Handles Enter for the three entry grids, chosen by s_DGV_Active, which must hold
    ''' "SizeClass-In", "Sapling-In" or "Seedling-In". Any other value, and any other key, goes
    ''' straight to the base. Every branch still returns the base result, so this only moves the
    ''' current cell before normal key processing and never consumes the key itself.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            'Added 2016 to handle enter key function
            If s_DGV_Active = "SizeClass-In" Then
                Debug.Print("Mature - doing enter key")
                ' currCol is actually the current row index. rowToGoTo is that index plus one,
                ' clamped to the last row. Example: five rows (LastRow 4) and current row 2 give
                ' rowToGoTo 3; on row 4 it stays 4.
                Dim currCol As Integer = Me.dgv_SizeClass.CurrentRow.Index
                Dim LastRow As Integer = (Me.dgv_SizeClass.Rows.Count - 1)
                Dim rowToGoTo As Integer = currCol + 1
                If rowToGoTo > LastRow Then
                    rowToGoTo = LastRow
                End If
                ' rowToGoTo is 0 only when the grid has a single row, so nothing is moved.
                If rowToGoTo = 0 Then
                    'cannot add any new rows
                Else
                    ' With column 0, 4, 5 or 6 selected, the cursor goes to column 0 of row
                    ' rowToGoTo - 1. That is the current row unless the clamp applied; on the last
                    ' row it becomes the row above. With any other column it goes to column 0 of
                    ' rowToGoTo. Example: current row 2 with cell 4 selected lands on row 2, cell
                    ' 0; with cell 1 selected it lands on row 3, cell 0.
                    If Me.dgv_SizeClass.Rows.Item(Me.dgv_SizeClass.CurrentRow.Index).Cells(4).Selected Or Me.dgv_SizeClass.Rows.Item(Me.dgv_SizeClass.CurrentRow.Index).Cells(0).Selected Or Me.dgv_SizeClass.Rows.Item(Me.dgv_SizeClass.CurrentRow.Index).Cells(5).Selected Or Me.dgv_SizeClass.Rows.Item(Me.dgv_SizeClass.CurrentRow.Index).Cells(6).Selected Then
                        Me.dgv_SizeClass.CurrentCell = Me.dgv_SizeClass.Rows(rowToGoTo - 1).Cells(0)
                    Else
                        Me.dgv_SizeClass.CurrentCell = Me.dgv_SizeClass.Rows(rowToGoTo).Cells(0)
                    End If
                End If
                Return MyBase.ProcessCmdKey(msg, keyData)
            ElseIf s_DGV_Active = "Sapling-In" Then
                Debug.Print("Sapling Doing the Enter Key")
                Dim currCol As Integer = Me.dgv_Sapling.CurrentRow.Index
                Dim LastRow As Integer = (Me.dgv_Sapling.Rows.Count - 1)
                Dim rowToGoTo As Integer = currCol + 1
                If rowToGoTo > LastRow Then
                    rowToGoTo = LastRow
                End If
                If rowToGoTo = 0 Then
                    'cannot add any new rows
                Else
                    ' The sapling grid reverses the mature rule: with column 3 selected the cursor
                    ' goes to column 0 of rowToGoTo, and with any other column it goes to column 0
                    ' of rowToGoTo - 1, the current row unless clamped.
                    If Me.dgv_Sapling.Rows.Item(Me.dgv_Sapling.CurrentRow.Index).Cells(3).Selected Then
                        Me.dgv_Sapling.CurrentCell = Me.dgv_Sapling.Rows(rowToGoTo).Cells(0)
                    Else
                        rowToGoTo = rowToGoTo - 1
                        If rowToGoTo < 0 Then
                            rowToGoTo = 0
                        End If
                        Me.dgv_Sapling.CurrentCell = Me.dgv_Sapling.Rows(rowToGoTo).Cells(0)
                    End If
                End If
                Return MyBase.ProcessCmdKey(msg, keyData)
            ElseIf s_DGV_Active = "Seedling-In" Then
                Debug.Print("Seedling Doing the Enter Key")
                Dim currCol As Integer = Me.dgv_Seedling.CurrentRow.Index
                Dim LastRow As Integer = (Me.dgv_Seedling.Rows.Count - 1)
                Dim rowToGoTo As Integer = currCol + 1
                If rowToGoTo > LastRow Then
                    rowToGoTo = LastRow
                End If
                If rowToGoTo = 0 Then
                    'cannot add any new rows
                Else
                    ' In the seedling grid, column 3 or 4 selected sends the cursor to column 0 of
                    ' the next row (clamped); any other column sends it to column 0 of rowToGoTo -
                    ' 1.
                    If Me.dgv_Seedling.Rows.Item(Me.dgv_Seedling.CurrentRow.Index).Cells(3).Selected Or Me.dgv_Seedling.Rows.Item(Me.dgv_Seedling.CurrentRow.Index).Cells(4).Selected Then
                        Me.dgv_Seedling.CurrentCell = Me.dgv_Seedling.Rows(rowToGoTo).Cells(0)
                    Else
                        rowToGoTo = rowToGoTo - 1
                        If rowToGoTo < 0 Then
                            rowToGoTo = 0
                        End If
                        Me.dgv_Seedling.CurrentCell = Me.dgv_Seedling.Rows(rowToGoTo).Cells(0)
                    End If
                End If
                Return MyBase.ProcessCmdKey(msg, keyData)
            Else
                Return MyBase.ProcessCmdKey(msg, keyData)
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
#End Region

#Region "Analysis Selection Lists"

    ''' <summary>
    ''' Rebuilds both species lists when a pick list is chosen. The master list gets every distinct
    ''' species from the summary tree, sapling and seedling tables, minus the three "Not Sampled"
    ''' placeholder entries. The selected list gets the symbols of local species linked to the
    ''' chosen pick list. Each selected item is then removed from the master list.
    ''' </summary>
    Private Sub cb_SpeciesPickLists_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_SpeciesPickLists.SelectedValueChanged
        Me.lb_SpeciesSelected.Items.Clear()
        Dim ds_SD As New PELTALINDataAccess.PELTALINSummaryDataSet
        ' If loading the summary data fails, the handler stops with the selected list already
        ' emptied and the master list as it was before.
        Try
            Call Report_Creator(ds_SD, "LoadOnly")
        Catch ex As Exception
            ' The fill that failed has logged it.
            Return
        End Try

        Me.lb_SpeciesMaster.Items.Clear()
        Dim dt_SP As DataTable
        dt_SP = ds_SD.TDTree_Data
        Dim dr As DataRow
        For Each dr In dt_SP.Rows       'build list of species to select
            If Not dr.IsNull("Species") Then
                ' Contains compares the items themselves, so a species found in more than one
                ' table is added only once.
                If Not lb_SpeciesMaster.Items.Contains(dr("Species")) And Not lb_SpeciesSelected.Items.Contains(dr("Species")) And CStr(dr("Species")) <> "Trees Not Sampled" And CStr(dr("Species")) <> "Saplings Not Sampled" And CStr(dr("Species")) <> "Seedlings Not Sampled" Then
                    lb_SpeciesMaster.Items.Add(dr("Species"))
                End If
            End If
        Next
        dt_SP = ds_SD.TDSapling_Data
        For Each dr In dt_SP.Rows       'build list of species to select
            If Not dr.IsNull("Species") Then
                If Not lb_SpeciesMaster.Items.Contains(dr("Species")) And Not lb_SpeciesSelected.Items.Contains(dr("Species")) And CStr(dr("Species")) <> "Trees Not Sampled" And CStr(dr("Species")) <> "Saplings Not Sampled" And CStr(dr("Species")) <> "Seedlings Not Sampled" Then
                    lb_SpeciesMaster.Items.Add(dr("Species"))
                End If
            End If
        Next
        dt_SP = ds_SD.TDSeedling_Data
        For Each dr In dt_SP.Rows       'build list of species to select
            If Not dr.IsNull("Species") Then
                If Not lb_SpeciesMaster.Items.Contains(dr("Species")) And Not lb_SpeciesSelected.Items.Contains(dr("Species")) And CStr(dr("Species")) <> "Trees Not Sampled" And CStr(dr("Species")) <> "Saplings Not Sampled" And CStr(dr("Species")) <> "Seedlings Not Sampled" Then
                    lb_SpeciesMaster.Items.Add(dr("Species"))
                End If
            End If
        Next
        ' Setting Sorted re-sorts the items now and keeps later additions in order, so index 0
        ' below is the alphabetically first species.
        lb_SpeciesMaster.Sorted = True

        If lb_SpeciesMaster.Items.Count > 0 Then
            lb_SpeciesMaster.SelectedIndex = 0
        End If

        Dim speciesPickList As PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow
        ' Pick list rows are matched by name against the combo's selected item. They are linked to
        ' local species through the MM_LocalSpecies_SpeciesPickList table by GUID, and each
        ' LocalSpecies row is found by its own GUID.
        For Each speciesPickList In My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.Rows
            If speciesPickList.SpeciesPickList_Name.ToString = cb_SpeciesPickLists.SelectedItem.ToString Then
                Dim MM_LocalSpecies_SpeciesPickList As PELTALINDataAccess.PELTALINDataSet.MM_LocalSpecies_SpeciesPickListRow
                For Each MM_LocalSpecies_SpeciesPickList In My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.Rows
                    If speciesPickList.SpeciesPickList_GUID = MM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUID Then
                        Dim localSpecies As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow
                        localSpecies = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(MM_LocalSpecies_SpeciesPickList.MM_LocalSpecies_GUID)
                        lb_SpeciesSelected.Items.Add(localSpecies.LocalSpecies_Symbol)
                    End If
                Next
            End If
        Next
        ' An item is removed only where the master list's Species value equals the pick list's
        ' LocalSpecies_Symbol. The radio-button state depends only on the selected count, which
        ' does not change inside the loop. With no selected items the loop never runs and the
        ' buttons keep their earlier state. With exactly one, individual output is forced on and
        ' grouping is disabled.
        For Each itm In Me.lb_SpeciesSelected.Items
            Me.lb_SpeciesMaster.Items.Remove(itm)
            If Me.lb_SpeciesMaster.Items.Count = 0 Then
                Me.chkBox_AllSpecies.Enabled = True
            End If
            If Me.lb_SpeciesSelected.Items.Count > 1 Then
                Me.rb_IndSpecies.Enabled = True
                Me.rb_GroupSpecies.Enabled = True
            Else
                Me.rb_IndSpecies.Enabled = False
                Me.rb_IndSpecies.Checked = True
                Me.rb_GroupSpecies.Enabled = False
                Me.rb_GroupSpecies.Checked = False
            End If
        Next
        Me.lb_SpeciesSelected.Sorted = True
    End Sub
    ''' <summary>
    ''' Checked forces individual species output and lets the user switch between the options;
    ''' unchecked forces group output and locks both buttons.
    ''' </summary>
    Private Sub chkBox_AllSpecies_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBox_AllSpecies.CheckedChanged
        If Me.chkBox_AllSpecies.Checked = True Then
            Me.rb_IndSpecies.Checked = True
            Me.rb_GroupSpecies.Checked = False
            Me.rb_IndSpecies.Enabled = True
            Me.rb_GroupSpecies.Enabled = True
        Else
            Me.rb_IndSpecies.Checked = False
            Me.rb_GroupSpecies.Checked = True
            Me.rb_IndSpecies.Enabled = False
            Me.rb_GroupSpecies.Enabled = False
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Returns 1 after calling the save or open routine, whatever that routine returned. Returns 0
    ''' when another tab is selected or when the mode is neither "Save" nor "Open".
    ''' </summary>
    Public Function SCW_File_Mngr(ByVal s_Mode As String) As Integer
        Dim current_tab_name As String = Me.tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedTab.Name
        Select Case current_tab_name
            Case "SizeClassReport"
                If s_Mode = "Save" Then
                    Call SCW_FileSave()
                    Return 1
                ElseIf s_Mode = "Open" Then
                    Call SCW_FileInput()
                    Return 1
                Else
                    MsgBox("Logic Error - SCW_File_Mngr()")
                    Return 0
                End If
            Case Else
                Return 0
        End Select

    End Function

    ''' <summary>
    ''' Writes the three size-class grids to a .scf text file. Returns 0 when the mature grid fails
    ''' SCW_CheckMatureGrid (any non-empty string is its error text) or when the dialog is
    ''' cancelled, and 1 after writing.
    ''' </summary>
    Public Function SCW_FileSave() As Integer

        'check existing settings
        Dim str_MsgText As String
        str_MsgText = SCW_CheckMatureGrid()
        If str_MsgText <> "" Then
            MsgBox("Error " & str_MsgText & " File Not Saved")
            Return 0
        End If

        ' Committing pending edits first makes the FormattedValue reads below include any cell the
        ' user is still typing in.
        dgv_SizeClass.CommitEdit(CType(0, DataGridViewDataErrorContexts))
        dgv_Sapling.CommitEdit(CType(0, DataGridViewDataErrorContexts))
        dgv_Seedling.CommitEdit(CType(0, DataGridViewDataErrorContexts))

        Dim sfd_SaveFileDialog As New SaveFileDialog
        sfd_SaveFileDialog.InitialDirectory = s_SaveDirectory
        sfd_SaveFileDialog.Title = "Export Custom Report Settings File"
        ' The dialog proposes SizeClass.scf and filters to .scf files, the same filter
        ' SCW_FileInput uses.
        sfd_SaveFileDialog.FileName = "SizeClass.scf"
        sfd_SaveFileDialog.Filter = "Size Class File (*.scf)|*.scf"

        Dim filePath As String
        If sfd_SaveFileDialog.ShowDialog() = DialogResult.OK Then
            filePath = sfd_SaveFileDialog.FileName
            ' The chosen folder is kept in s_SaveDirectory, which SCW_FileInput also uses as its
            ' starting folder.
            s_SaveDirectory = Path.GetDirectoryName(filePath)
        Else
            Return 0
        End If

        ' Opening the writer this way overwrites any existing file of that name.
        Dim SizeClassInput As New System.IO.StreamWriter(filePath)

        ' Header and unit lines come first. The reader rejects a file whose first field is not
        ' exactly "#Size_Class_File", and it sets each grid's units box from the matching
        ' "-Metric" or "-English" line.
        SizeClassInput.WriteLine("#Size_Class_File")
        If GUI_MatureMetric() Then
            SizeClassInput.WriteLine("#Mature-Metric")
        Else
            SizeClassInput.WriteLine("#Mature-English")
        End If
        If GUI_SaplingMetric Then
            SizeClassInput.WriteLine("#Sapling-Metric")
        Else
            SizeClassInput.WriteLine("#Sapling-English")
        End If
        If GUI_SeedlingMetric() Then
            SizeClassInput.WriteLine("#Seedling-Metric")
        Else
            SizeClassInput.WriteLine("#Seedling-English")
        End If

        Dim ColControl, RecCount As Integer
        Dim str_Max As String
        Dim str_Min As String
        Dim str_DDH As String
        Dim str_ClassName, str_StatusLD, str_CrownClass As String
        Dim str_Include As String

        '************************************************************************************************
        '* 4.5.4 on have variable order of rows in input file, so reading does not automatically
        '* put all rows in order. Write as read from Grid.
        '*
        '***********************************************************************************************
        RecCount = dgv_SizeClass.RowCount - 1
        ' RowCount - 1 leaves out the grid's last row. The loop stops at RecCount or after index
        ' 50, so at most 51 rows are written per grid. Example: RowCount 4 gives RecCount 3, and
        ' rows 0, 1 and 2 are written; RowCount 1 gives 0, and nothing is written.
        If RecCount > 0 Then
            For ColControl = 0 To 50
                If ColControl = RecCount Then Exit For

                Dim dgvControl As DataGridViewRow = dgv_SizeClass.Rows(ColControl)
                str_DDH = dgvControl.Cells(em_DDH).FormattedValue.ToString
                str_Min = dgvControl.Cells(em_Min).FormattedValue.ToString
                str_Max = dgvControl.Cells(em_Max).FormattedValue.ToString
                str_ClassName = dgvControl.Cells(em_CN).FormattedValue.ToString
                str_StatusLD = dgvControl.Cells(em_LD).FormattedValue.ToString
                str_CrownClass = dgvControl.Cells(em_CC).FormattedValue.ToString
                str_Include = dgvControl.Cells(em_Inc).FormattedValue.ToString
                ' A checked cell formats as "True" and is stored as "Y"; any other formatted value
                ' is stored as "N".
                If str_Include = "True" Then
                    str_Include = "Y"
                Else
                    str_Include = "N"
                End If
                ' Mature lines carry no tag; the first field is the DDH value from column 0. The
                ' reader treats every line that is not a unit marker and not "Sapling" or
                ' "Seedling" as a mature row, so column 0 must never hold those words. Fields are
                ' joined by ", ", and the reader drops the space through TextFieldParser's default
                ' trimming. A comma inside a value would shift every later field.
                SizeClassInput.WriteLine(str_DDH & ", " & str_Min & ", " & str_Max & ", " & str_ClassName & ", " & str_StatusLD & ", " & str_CrownClass & ", " & str_Include)
            Next
        End If

        '****************************************************************************************
        '* write out sapling records
        '*
        RecCount = dgv_Sapling.RowCount - 1
        If RecCount > 0 Then
            For ColControl = 0 To 50
                If ColControl = RecCount Then Exit For

                Dim dgvControl As DataGridViewRow = dgv_Sapling.Rows(ColControl)
                ' Sapling rows have no DDH or crown-class column, so they carry two fewer values
                ' than mature rows.
                str_Min = dgvControl.Cells(esp_Min).FormattedValue.ToString
                str_Max = dgvControl.Cells(esp_Max).FormattedValue.ToString
                str_ClassName = dgvControl.Cells(esp_CN).FormattedValue.ToString
                str_StatusLD = dgvControl.Cells(esp_LD).FormattedValue.ToString
                str_Include = dgvControl.Cells(esp_Inc).FormattedValue.ToString
                If str_Include = "True" Then
                    str_Include = "Y"
                Else
                    str_Include = "N"
                End If
                ' Sapling lines start with the literal tag "Sapling" so the reader sends them to
                ' the sapling grid. The fields then follow as min, max, class name, status and
                ' include flag.
                SizeClassInput.WriteLine("Sapling, " & str_Min & ", " & str_Max & ", " & str_ClassName & ", " & str_StatusLD & ", " & str_Include)
            Next
        End If

        '****************************************************************************************
        '* write out Seedling records
        '*
        RecCount = dgv_Seedling.RowCount - 1
        If RecCount > 0 Then
            For ColControl = 0 To 50
                If ColControl = RecCount Then Exit For

                Dim dgvControl As DataGridViewRow = dgv_Seedling.Rows(ColControl)
                str_Min = dgvControl.Cells(esd_Min).FormattedValue.ToString
                str_Max = dgvControl.Cells(esd_Max).FormattedValue.ToString
                str_ClassName = dgvControl.Cells(esd_CN).FormattedValue.ToString
                str_StatusLD = dgvControl.Cells(esd_LD).FormattedValue.ToString
                Dim str_AgeClass = dgvControl.Cells(esd_AC).FormattedValue.ToString
                str_Include = dgvControl.Cells(esd_Inc).FormattedValue.ToString
                If str_Include = "True" Then
                    str_Include = "Y"
                Else
                    str_Include = "N"
                End If
                ' Seedling lines have seven fields, with the age class before the include flag; sapling
                ' lines have six. The reader reads fields by these positions.
                SizeClassInput.WriteLine("Seedling, " & str_Min & ", " & str_Max & ", " & str_ClassName & ", " & str_StatusLD & ", " & str_AgeClass & ", " & str_Include)

            Next
        End If

        ' Close flushes the buffered text and releases the file.
        SizeClassInput.Close()

        Return 1

    End Function


    ''' <summary>
    ''' Loads a .scf file written by SCW_FileSave back into the three grids. Returns 0 if the dialog
    ''' is cancelled or the first field is not the header, leaving the grids untouched. Otherwise it
    ''' clears all three grids and returns 1, even if some lines were skipped.
    ''' </summary>
    Public Function SCW_FileInput() As Integer

        Dim ofd_OpenFileDialog As New System.Windows.Forms.OpenFileDialog
        Dim filePath As String
        ofd_OpenFileDialog.InitialDirectory = s_SaveDirectory
        ofd_OpenFileDialog.Title = "Import Custom Report Settings File"
        ofd_OpenFileDialog.Filter = "Size Class File (*.scf)|*.scf"

        If ofd_OpenFileDialog.ShowDialog() = DialogResult.OK Then
            filePath = ofd_OpenFileDialog.FileName
            s_SaveDirectory = Path.GetDirectoryName(filePath)
        Else
            Return 0
        End If

        ' TextFieldParser trims white space around fields by default, which removes the space the
        ' writer puts after each comma.
        Using SizeClassOutput As New FileIO.TextFieldParser(filePath)
            SizeClassOutput.TextFieldType = FieldType.Delimited
            SizeClassOutput.Delimiters = New String() {","}
            ' Each counter starts at -1 and is raised before use. After the k-th row of a kind is
            ' added, the counter is k - 1, which is the index of that new row once the grid has
            ' been cleared.
            Dim ColControl As Integer = -1
            Dim ColControl_Saplings As Integer = -1
            Dim ColControl_Seedlings As Integer = -1
            Dim currentLine As String() = SizeClassOutput.ReadFields
            If currentLine(0) <> "#Size_Class_File" Then
                MsgBox("Selected file is not a Size Class File: " & filePath)
                SizeClassOutput.Close()
                Return 0
            End If
            ' The grids are cleared only after the header check passes, so a file of the wrong
            ' kind never wipes the current settings.
            dgv_SizeClass.Rows.Clear()
            dgv_Sapling.Rows.Clear()
            dgv_Seedling.Rows.Clear()

            ' Each line is routed by its first field. Unit markers set the matching units box's
            ' text, "Sapling" and "Seedling" lines fill those grids, and every other line becomes
            ' a mature row. Line order in the file sets row order within each grid, and unit lines
            ' may appear anywhere after the header.
            While Not SizeClassOutput.EndOfData
                Try
                    currentLine = SizeClassOutput.ReadFields
                    If currentLine(0) = "#Mature-Metric" Then
                        Me.cb_UnitsMature.Text = "Metric"
                        Continue While
                    ElseIf currentLine(0) = "#Sapling-Metric" Then
                        Me.cb_UnitsSapling.Text = "Metric"
                        Continue While
                    ElseIf currentLine(0) = "#Seedling-Metric" Then
                        Me.cb_UnitsSeedling.Text = "Metric"
                        Continue While
                    ElseIf currentLine(0) = "#Mature-English" Then
                        Me.cb_UnitsMature.Text = "English"
                        Continue While
                    ElseIf currentLine(0) = "#Sapling-English" Then
                        Me.cb_UnitsSapling.Text = "English"
                        Continue While
                    ElseIf currentLine(0) = "#Seedling-English" Then
                        Me.cb_UnitsSeedling.Text = "English"
                        Continue While
                        'age_class, crown_class, min, max

                    ElseIf currentLine(0) = "Sapling" Then
                        dgv_Sapling.Rows.Add()
                        dgv_Sapling.CurrentCell = Nothing ' Mono: the open editor of the new row's first cell writes its empty text back over the value set below
                        ColControl_Saplings += 1
                        Dim SaplingItem As DataGridViewRow = dgv_Sapling.Rows(ColControl_Saplings)
                        ' Field positions mirror the sapling line written by SCW_FileSave. Only
                        ' "Y" in field 5 checks the include box; any other text leaves it
                        ' unchecked.
                        SaplingItem.Cells(esp_Min).Value = currentLine(1)
                        SaplingItem.Cells(esp_Max).Value = currentLine(2)
                        SaplingItem.Cells(esp_CN).Value = currentLine(3)
                        SaplingItem.Cells(esp_LD).Value = currentLine(4)
                        If currentLine(5) = "Y" Then
                            SaplingItem.Cells(esp_Inc).Value = True
                        Else
                            SaplingItem.Cells(esp_Inc).Value = False
                        End If
                    ElseIf currentLine(0) = "Seedling" Then
                        dgv_Seedling.Rows.Add()
                        dgv_Seedling.CurrentCell = Nothing ' Mono: the open editor of the new row's first cell writes its empty text back over the value set below
                        ColControl_Seedlings += 1
                        Dim SeedlingItem As DataGridViewRow = dgv_Seedling.Rows(ColControl_Seedlings)
                        SeedlingItem.Cells(esd_Min).Value = currentLine(1)
                        SeedlingItem.Cells(esd_Max).Value = currentLine(2)
                        SeedlingItem.Cells(esd_CN).Value = currentLine(3)
                        SeedlingItem.Cells(esd_LD).Value = currentLine(4)
                        ' Seedling field 5 is the age class and field 6 is the include flag, in
                        ' the order the writer uses.
                        SeedlingItem.Cells(esd_AC).Value = currentLine(5)
                        If currentLine(6) = "Y" Then
                            SeedlingItem.Cells(esd_Inc).Value = True
                        Else
                            SeedlingItem.Cells(esd_Inc).Value = False
                        End If
                    Else
                        dgv_SizeClass.Rows.Add()
                        dgv_SizeClass.CurrentCell = Nothing ' Mono: the open editor of the new row's first cell writes its empty text back over the value set below
                        ColControl += 1
                        Dim SCItem As DataGridViewRow = dgv_SizeClass.Rows(ColControl)
                        ' Mature rows take the DDH value from field 0 itself; field 5 is the crown
                        ' class and field 6 the include flag.
                        SCItem.Cells(em_DDH).Value = currentLine(0)
                        SCItem.Cells(em_Min).Value = currentLine(1)
                        SCItem.Cells(em_Max).Value = currentLine(2)
                        SCItem.Cells(em_CN).Value = currentLine(3)
                        SCItem.Cells(em_LD).Value = currentLine(4)
                        SCItem.Cells(em_CC).Value = currentLine(5)
                        If currentLine(6) = "Y" Then
                            SCItem.Cells(em_Inc).Value = True
                        Else
                            SCItem.Cells(em_Inc).Value = False
                        End If

                    End If
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' The parser raises MalformedLineException when it cannot split a line. The
                    ' message is shown and reading moves on to the next line.
                    MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                Catch ex As IndexOutOfRangeException
                    ' A line with too few fields is reported and the rest of the file keeps loading.
                    MsgBox("Line " & String.Join(",", currentLine) & " has too few fields.  Skipping")
                End Try
            End While
            SizeClassOutput.Close()
        End Using

        Return 1
    End Function
    ''' <summary>
    ''' Decides whether the ranges [AMin, AMax] and [BMin, BMax] overlap. Example: A 5-15 and B 0-10
    ''' pass the second test. A 0-10 and B 10-20 fail every test, as do A 10-20 and B 0-10, so
    ''' ranges that only touch do not count. A 0-30 against B 10-20 is caught by the last test,
    ''' which covers one range holding the other.
    ''' </summary>
    Public Function GUI_MinMax_Overlap(ByVal AMin As Double, ByVal AMax As Double, ByVal BMin As Double, ByVal BMax As Double) As Boolean

        If AMin = BMin Then Return True 'MinMin are equal - overlap
        If AMin > BMin And AMin < BMax Then Return True 'AMin inBetween B
        If AMax = BMax Then Return True
        If AMax > BMin And AMax <= BMax Then Return True
        If AMin <= BMin And AMax >= BMax Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Age classes overlap when they are equal or when either side is "A - All"; the crown-class
    ''' version below uses the same rule.
    ''' </summary>
    Public Function GUI_AgeClass_Overlap(ByVal A As String, ByVal B As String) As Boolean
        If A = B Then Return True
        If A = "A - All" Then Return True
        If B = "A - All" Then Return True
        Return False
    End Function
    Public Function GUI_CrownClass_Overlap(ByVal A As String, ByVal B As String) As Boolean
        If A = B Then Return True
        If A = "A - All" Then Return True
        If B = "A - All" Then Return True
        Return False

    End Function
    ''' <summary>
    ''' Status labels overlap when they are equal, or when either one covers the other in
    ''' _StatusOverlap; both orders are tried.
    ''' </summary>
    Public Function GUI_StatusOverlap(ByVal A As String, ByVal B As String) As Boolean
        If A = B Then Return True
        Dim bln_rtn As Boolean
        bln_rtn = _StatusOverlap(A, B)
        If bln_rtn = True Then Return True
        bln_rtn = _StatusOverlap(B, A)
        Return bln_rtn
    End Function
    ''' <summary>
    ''' Works in one direction only: it is true only when A covers B. "A - All" covers everything.
    ''' e_All_Live covers e_Live, e_Healthy, e_Unhealthy, e_Sick and e_Injury, and e_LiveDead covers
    ''' those five plus e_Dead. Any other pair returns False. Labels are compared as exact strings.
    ''' </summary>
    Public Function _StatusOverlap(ByVal A As String, ByVal B As String) As Boolean

        If A = "A - All" Then Return True
        If A = e_All_Live And B = e_Live Then Return True
        If A = e_All_Live And B = e_Healthy Then Return True
        If A = e_All_Live And B = e_Unhealthy Then Return True
        If A = e_All_Live And B = e_Sick Then Return True
        If A = e_All_Live And B = e_Injury Then Return True
        If A = e_LiveDead And B = e_Live Then Return True
        If A = e_LiveDead And B = e_Healthy Then Return True
        If A = e_LiveDead And B = e_Unhealthy Then Return True
        If A = e_LiveDead And B = e_Sick Then Return True
        If A = e_LiveDead And B = e_Injury Then Return True
        If A = e_LiveDead And B = e_Dead Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Reads the metric or English output choice from radMetric alone; any state other than checked
    ''' means English.
    ''' </summary>
    Public Function isOutputMetric() As Boolean
        'This function translates the common either/or nature of settings in GUI
        'of a metric/ English switch.
        'Used anytime the other critiera settings in the GUI are impacted.
        If Me.radMetric.Checked Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Each of the three unit getters reads the chosen item's text in one grid's units box, and
    ''' only the exact text "Metric" counts as metric. SCW_FileSave uses them to write the unit
    ''' lines.
    ''' </summary>
    Public Function GUI_SaplingMetric() As Boolean
        Dim str_Tmp As String = Me.cb_UnitsSapling.SelectedItem.ToString
        If str_Tmp = "Metric" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function GUI_MatureMetric() As Boolean
        Dim str_Tmp As String = Me.cb_UnitsMature.SelectedItem.ToString
        If str_Tmp = "Metric" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function GUI_SeedlingMetric() As Boolean
        Dim str_Tmp As String = Me.cb_UnitsSeedling.SelectedItem.ToString
        If str_Tmp = "Metric" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function GUI_AverageAll() As Boolean
        If Me.rb_AvgAll.Checked Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function GUI_RowForEach() As Boolean
        If Me.rb_RowEach.Checked Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function GUI_IndSpp() As Boolean
        If Me.rb_IndSpecies.Checked Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True in every case and checks nothing.
    ''' </summary>
    Public Function GUI_CheckMisc() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Fills the DDH column's drop-down with e_DBH, e_DRC and e_HT only once. The presence of e_DBH
    ''' marks the list as loaded, so repeated calls add no duplicates.
    ''' </summary>
    Public Sub DDH_LoadComboBox()
        'loads validvalues
        Dim ColumnComboBox As DataGridViewComboBoxColumn = dgv_SizeClass.Columns(em_DDH)
        'check if combobox has been OK
        If ColumnComboBox.Items.Contains(e_DBH) Then
            Exit Sub
        Else
            ColumnComboBox.Items.Add(e_DBH)
            ColumnComboBox.Items.Add(e_DRC)
            ColumnComboBox.Items.Add(e_HT)
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 when the crown-class code s_Code matches the item and 0 otherwise. "A - All"
    ''' matches every code; any other item is compared by the text before its first space. Example:
    ''' s_Item "D - Dominant" gives InStr 2, so the length is 1 and s_Test is "D"; s_Code "D" then
    ''' returns 1.
    ''' </summary>
    Public Function CrownClass_Equal(ByVal s_Code As String, ByVal s_Item As String) As Integer
        If s_Item = "A - All" Then Return 1
        Dim CrownCode_Length As Integer
        CrownCode_Length = InStr(s_Item, " ") - 1
        Dim s_Test As String
        s_Test = s_Item.Substring(0, CrownCode_Length)
        If s_Test = s_Code Then Return 1
        Return 0

    End Function

End Class
End Namespace
