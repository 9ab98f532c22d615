' Builds a dialog that lists the contents of an exported XML file and imports the entries the user
' picks into the current data instance. When the form is shown, it checks the file's schema
' version, reads the file into a dataset, and builds a nested list of rows: registration units,
' then project units, then macro plots, then sample events. Each row holds a checkbox and, for
' items already in the database, three radio buttons for no change, append/update or replace.
' Click and CheckedChanged handlers keep the checkboxes and radio groups consistent, including
' copies of one row shown in several places. On import, the checked state is collected into
' comma-separated GUID lists and handed to a BackgroundWorker, while a second thread animates a
' progress dialog until the shared loading flag is cleared.
Imports PELTALIN.Utilities
Imports System.ComponentModel
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule
Imports System.Threading
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Partial Public Class MacroPlot_Import

    'Handles the list display
    Private _LoadingList As Boolean
    ''' <summary>
    ''' Caption for the progress dialog. ThreadTask reads it once when the dialog opens, so it must
    ''' be set before that thread starts.
    ''' </summary>
    Private _ProgressText As String

    'Handles the data being imported
#Region "Structs"
    ''' <summary>
    ''' Snapshot of the user's choices, passed to ImportWorker as its argument so the worker thread
    ''' never reads controls. The String fields hold comma-separated GUIDs without quotes, or
    ''' Nothing when a list is empty.
    ''' </summary>
    Public Structure workerData
        Public projectUnitsString As String
        Public macroPlotString As String
        Public entireDataSet As Boolean
        Public regUnitGuid As Guid
        Public prjUnitGuid As Guid
        Public excludeSampleEventGuids As String
        Public noChangeOriginalGuids As String
        Public replaceOriginalGuids As String
        Public appendOriginalGuids As String
        Public dataInstance As PELTALINDataAccess.IDataInstance
        Public replaceMacroPlotGuids As String
        Public appendMacroPlotGuids As String
        Public importSettings As Boolean
        Public auditingEnabled As Boolean
    End Structure
#End Region
    ''' <summary>
    ''' The whole parsed import file, set in the Shown handler and passed to the importer by the
    ''' worker.
    ''' </summary>
    Private _dset As PELTALINExportImport
    ''' <summary>
    ''' Text returned by the importer for items it did not import. An empty value means no follow-up
    ''' dialog is shown.
    ''' </summary>
    Private _notImported As String
    ''' <summary>
    ''' Counter appended to radio button names so each trio gets unique names such as mpAppend3 or
    ''' chkReplace4. It rises once per trio across macro plots and samples.
    ''' </summary>
    Private _chkCtr As Integer
    ''' <summary>
    ''' Set while a Select All button runs. Both radio CheckedChanged handlers return at once while
    ''' it is set, so bulk changes do not cascade.
    ''' </summary>
    Private checkingAll As Boolean = False
    Private _FilePath As String
    ''' <summary>
    ''' Project unit to preselect in the combo box. Guid.Empty means none.
    ''' </summary>
    Private _ProjectUnitGUID As Guid

    ''' <summary>
    ''' Stores the file path and preselected project unit, which the Shown handler uses later.
    ''' </summary>
    Sub New(ByVal filePath As String, ByVal prjGuid As System.Guid)
        _FilePath = filePath
        _ProjectUnitGUID = prjGuid
        _chkCtr = 0
        ' This call is required by the designer.
        Me.InitializeComponent()
        ' Users above Manager in the access-level enum get a list-only combo. They can only pick
        ' an existing project unit and cannot type a name that btnImport_Click would turn into a
        ' new project unit.
        If My.Application.gbl_UserAccessLevel > PELTALIN.Utilities.UserAccessLevel.Manager Then
            Me.cbProjectUnit.DropDownStyle = ComboBoxStyle.DropDownList
        End If
        ' Add any initialization after the InitializeComponent() call.

    End Sub
#Region "Wait on dataset to load"

    ''' <summary>
    ''' Runs on its own thread and animates a progress dialog while _LoadingList is True, polling
    ''' every 250 ms. The UI thread or the worker clears the flag to end the loop and close the
    ''' dialog.
    ''' </summary>
    Private Sub ThreadTask()
        Dim progDialog As New ProgressBar
        progDialog.Text = _ProgressText
        progDialog.Show()
        Do While _LoadingList = True
            ' Steps by 5 and wraps to the minimum when the next step would pass the maximum. With
            ' a 0 to 100 range, 95 goes to 100, and 100 goes back to 0 because 105 exceeds 100.
            If progDialog.ProgressBar1.Value + 5 > progDialog.ProgressBar1.Maximum Then
                progDialog.ProgressBar1.Value = progDialog.ProgressBar1.Minimum
            Else
                progDialog.ProgressBar1.Value = progDialog.ProgressBar1.Value + 5
            End If
            progDialog.Update()
            progDialog.Refresh()
            progDialog.ProgressBar1.Update()
            progDialog.ProgressBar1.Refresh()
            progDialog.Update()
            progDialog.Refresh()
            System.Threading.Thread.Sleep(250)
        Loop
        _LoadingList = True
        progDialog.Close()

    End Sub

#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turns the current state of the list into a workerData and starts the import in the
    ''' background. Checkboxes tagged with rows decide what is imported, and the checked radio
    ''' buttons, identified by name prefix, decide how existing records are treated.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Try
            Dim MacroPlotCount As Integer = 0
            Dim MacroPlotString As String = ""
            Dim EntireDataset As Boolean = True
            Dim macroPlotFullDataset As New List(Of String)
            Dim macroPlotNotFullDataset As New List(Of String)
            Dim macroPlotList As New List(Of String)
            Dim samplesNoChange As String = ""
            Dim samplesAppend As String = ""
            Dim samplesReplace As String = ""
            Dim MPAppend As String = ""
            Dim MPReplace As String = ""
            Dim ImportSettings As Boolean = False
            Dim excludeSamples As String
            Dim auditingEnabled As Boolean = My.Application.gbl_AuditingEnabled

            ' The outer loop looks at direct children, and the Panel branch looks one level down.
            ' Macro plot and sample checkboxes, and all radio buttons, live inside row panels, and
            ' the ImportSettings checkbox lives inside the settings panel.
            For Each ctl In Me.pnlImportMacroPlots.Controls
                If TypeOf ctl Is CheckBox Then
                    Dim chkImport As CheckBox = ctl
                    ' The row object in Tag tells a sample checkbox from a macro plot checkbox.
                    ' The same sample can appear under several project units, so its GUID can land
                    ' in both lists.
                    If TypeOf chkImport.Tag Is PELTALINExportImport.SampleEventRow Then
                        'Get all the samples
                        If chkImport.Checked Then
                            macroPlotFullDataset.Add(DirectCast(chkImport.Tag, PELTALINExportImport.SampleEventRow).SampleEvent_GUID.ToString)
                        Else
                            macroPlotNotFullDataset.Add(DirectCast(chkImport.Tag, PELTALINExportImport.SampleEventRow).SampleEvent_GUID.ToString)
                        End If
                    ElseIf TypeOf chkImport.Tag Is PELTALINExportImport.MacroPlotRow Then
                        ' MacroPlotString is built with a comma before every entry except the
                        ' first. Two checked plots A and B give "A,B". A plot shown twice adds its
                        ' GUID twice.
                        If chkImport.Checked Then
                            MacroPlotCount = MacroPlotCount + 1
                            If MacroPlotCount <> 1 Then
                                MacroPlotString += ","
                            End If
                            MacroPlotString += DirectCast(chkImport.Tag, PELTALINExportImport.MacroPlotRow).MacroPlot_GUID.ToString
                        Else
                            ' Any unchecked macro plot checkbox means the import is not the entire
                            ' dataset.
                            EntireDataset = False
                            macroPlotList.Add(DirectCast(chkImport.Tag, PELTALINExportImport.MacroPlotRow).MacroPlot_GUID.ToString)
                        End If
                    ElseIf chkImport.Name = "ImportSettings" Then
                        'get the import view state variable
                        ImportSettings = chkImport.Checked
                    End If
                ElseIf TypeOf ctl Is Panel Then
                    ' The radio buttons of a row share one panel, so WinForms treats them as one
                    ' exclusive group. Only the checked one in each row contributes, and it is
                    ' sorted by the prefix given when it was created.
                    For Each radioBtn In DirectCast(ctl, Panel).Controls
                        If TypeOf radioBtn Is RadioButton Then
                            ' Only radio buttons whose Tag is a Guid are considered. Every radio
                            ' button created in the Shown handler carries the GUID of its sample
                            ' or macro plot.
                            If TypeOf DirectCast(radioBtn, RadioButton).Tag Is Guid And DirectCast(radioBtn, RadioButton).Checked Then
                                Dim chkImport As RadioButton = radioBtn
                                ' These Contains checks match the chkNoChange, chkAppend,
                                ' chkReplace, mpAppend and mpReplace prefixes. mpNoChange buttons
                                ' match none of them, so a macro plot left on no change appears in
                                ' neither MP list. Each GUID is followed by a comma, which the
                                ' Replace calls below rely on.
                                If chkImport.Name.Contains("chkNoChange") Then
                                    samplesNoChange += DirectCast(chkImport.Tag, Guid).ToString + ","
                                ElseIf chkImport.Name.Contains("chkAppend") Then
                                    samplesAppend += DirectCast(chkImport.Tag, Guid).ToString + ","
                                ElseIf chkImport.Name.Contains("chkReplace") Then
                                    samplesReplace += DirectCast(chkImport.Tag, Guid).ToString + ","
                                ElseIf chkImport.Name.Contains("mpAppend") Then
                                    MPAppend += DirectCast(chkImport.Tag, Guid).ToString + ","
                                ElseIf chkImport.Name.Contains("mpReplace") Then
                                    MPReplace += DirectCast(chkImport.Tag, Guid).ToString + ","
                                End If
                            End If
                        ElseIf TypeOf radioBtn Is CheckBox Then
                            ' Same sample and macro plot handling as the direct-child branch
                            ' above, for checkboxes nested in row panels.
                            Dim chkImport As CheckBox = radioBtn
                            'Get all the samples
                            If TypeOf chkImport.Tag Is PELTALINExportImport.SampleEventRow Then
                                If chkImport.Checked Then
                                    macroPlotFullDataset.Add(DirectCast(chkImport.Tag, PELTALINExportImport.SampleEventRow).SampleEvent_GUID.ToString)
                                Else
                                    macroPlotNotFullDataset.Add(DirectCast(chkImport.Tag, PELTALINExportImport.SampleEventRow).SampleEvent_GUID.ToString)
                                End If
                            ElseIf TypeOf chkImport.Tag Is PELTALINExportImport.MacroPlotRow Then
                                If chkImport.Checked Then
                                    MacroPlotCount = MacroPlotCount + 1
                                    If MacroPlotCount <> 1 Then
                                        MacroPlotString += ","
                                    End If
                                    MacroPlotString += DirectCast(chkImport.Tag, PELTALINExportImport.MacroPlotRow).MacroPlot_GUID.ToString
                                Else
                                    EntireDataset = False
                                    macroPlotList.Add(DirectCast(chkImport.Tag, PELTALINExportImport.MacroPlotRow).MacroPlot_GUID.ToString)
                                End If
                            ElseIf chkImport.Name = "ImportSettings" Then
                                'get the import view state variable
                                ImportSettings = chkImport.Checked
                            End If
                        End If
                    Next
                End If
            Next

            ' The leading comma and the trailing commas added per GUID are trimmed off below.
            ' Unchecked samples A and B give ",A,B," and then "A,B".
            excludeSamples = ","
            ' A sample shown checked anywhere is taken off the exclusion list. Each Remove drops
            ' one matching entry, so a checked copy cancels one unchecked copy of the same sample.
            For Each guid In macroPlotFullDataset
                macroPlotNotFullDataset.Remove(guid)
            Next

            For Each guid In macroPlotNotFullDataset
                excludeSamples += guid + ","
            Next

            ' Trim strips the leading and trailing commas. An empty result becomes Nothing, so the
            ' importer receives Nothing rather than an empty string. The same rule applies to each
            ' list below.
            excludeSamples = excludeSamples.Trim(",")
            If excludeSamples = "" Then excludeSamples = Nothing

            samplesNoChange = samplesNoChange.Trim(",")
            If samplesNoChange = "" Then samplesNoChange = Nothing

            samplesAppend = samplesAppend.Trim(",")
            If samplesAppend = "" Then samplesAppend = Nothing

            samplesReplace = samplesReplace.Trim(",")
            If samplesReplace = "" Then samplesReplace = Nothing

            ' Macro plots left unchecked are removed from the append and replace lists, because
            ' each entry ends in a comma. MPAppend "A,B," with B unchecked becomes "A," and then
            ' "A".
            For Each guid In macroPlotList
                MPAppend = MPAppend.Replace(guid + ",", "")
                MPReplace = MPReplace.Replace(guid + ",", "")
            Next

            MPAppend = MPAppend.Trim(",")
            If MPAppend = "" Then MPAppend = Nothing

            MPReplace = MPReplace.Trim(",")
            If MPReplace = "" Then MPReplace = Nothing
            ' Nothing is imported unless at least one macro plot checkbox is checked. Checking a
            ' sample alone also ticks its macro plot through SampleEventChecked.
            If MacroPlotCount = 0 Then
                Me.BringToFront()
                MsgBox("You must select at least 1 macro plot to import")
            Else

                ' projectUnitsString stays Nothing, and the DoWork handler passes Nothing in that
                ' position to the importer.
                Dim workData As New workerData
                workData.entireDataSet = EntireDataset
                workData.macroPlotString = MacroPlotString

                workData.projectUnitsString = Nothing

                workData.dataInstance = My.Application.CurrentPELTALINDataInstance
                workData.regUnitGuid = My.Application.gbl_RegistrationUnitGUID()
                workData.excludeSampleEventGuids = excludeSamples
                workData.noChangeOriginalGuids = samplesNoChange
                workData.appendOriginalGuids = samplesAppend
                workData.replaceOriginalGuids = samplesReplace
                workData.appendMacroPlotGuids = MPAppend
                workData.replaceMacroPlotGuids = MPReplace
                workData.importSettings = ImportSettings
                workData.auditingEnabled = auditingEnabled

                Dim prjGuid As Guid
                ' Text typed into the combo that matches no item leaves SelectedItem empty.
                ' cbProjectUnit_Leave tries to select a case-insensitive name match before this
                ' point.
                If Me.cbProjectUnit.SelectedItem Is Nothing Then
                    'Get the project unit guid or create a project unit
                    If Not String.IsNullOrEmpty(Me.cbProjectUnit.Text.Trim) Then
                        ' A new project unit row is added under the current registration unit with
                        ' a fresh GUID and the trimmed text as its name. UpdateProjectUnit then
                        ' saves it, so the import can refer to it.
                        Dim drNew As DataRow = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.NewRow()
                        prjGuid = Guid.NewGuid
                        drNew("ProjectUnit_GUID") = prjGuid
                        drNew("ProjectUnit_Name") = Me.cbProjectUnit.Text.Trim
                        drNew("ProjectUnit_RegistrationUnitGUID") = My.Application.gbl_RegistrationUnitGUID()
                        My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Rows.Add(drNew)
                        My.Application.CurrentPELTALINDataInstance.UpdateProjectUnit(False, auditingEnabled)
                    Else
                        ' A blank combo falls back to this fixed GUID instead of creating a
                        ' project unit.
                        prjGuid = New Guid("11111111-1111-1111-1111-111111111111")
                    End If
                Else
                    ' Items were added as ProjectUnitRow objects in the Shown handler, so the cast
                    ' yields the row and its GUID.
                    prjGuid = DirectCast(Me.cbProjectUnit.SelectedItem, PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow).ProjectUnit_GUID
                End If
                workData.prjUnitGuid = prjGuid
                ' The form stays disabled until RunWorkerCompleted re-enables it, which prevents a
                ' second import while one is running.
                Me.Enabled = False
                Me.ImportWorker.RunWorkerAsync(workData)
                ' _LoadingList is still False here because the Shown handler cleared it. DoWork
                ' sets it back to True, which keeps the animation loop running. The thread is a
                ' background thread, so it will not keep the process alive on exit.
                Dim workerUpdate As New Thread(AddressOf ThreadTask)
                workerUpdate.IsBackground = True
                workerUpdate.Start()
            End If
        Catch ex As Exception
            ' Any failure while collecting choices or creating the project unit is logged, and the
            ' form is left as it was.
            ExceptionHandling.LogExceptionInHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. The import is done by constructing ImportData with the parsed file
    ''' and the collected GUID lists. It sets the progress caption and raises the loading flag
    ''' before the long work begins.
    ''' </summary>
    Private Sub ImportWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ImportWorker.DoWork
        ' e.Argument is the workerData boxed by RunWorkerAsync, and this unboxes it into a local
        ' copy.
        Dim workData As workerData = e.Argument
        _ProgressText = "Please wait. Importing data....."
        _LoadingList = True


        Dim ImportData As New DataAccessModule.ImportData(_dset, workData.dataInstance, _
                                                  Nothing, _
                                                  Nothing, _
                                                  workData.macroPlotString, _
                                                  workData.regUnitGuid, _
                                                  workData.prjUnitGuid, _
                                                  workData.entireDataSet, _
                                                  workData.excludeSampleEventGuids, _
                                                  workData.noChangeOriginalGuids, _
                                                  workData.appendOriginalGuids, _
                                                  workData.replaceOriginalGuids, False, _
                                                  workData.appendMacroPlotGuids, workData.replaceMacroPlotGuids, workData.importSettings, workData.auditingEnabled)
        ' Kept in a field because the completion handler, not this method, shows the result.
        _notImported = ImportData.NotImportedStr
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises this on the thread that started the worker, so touching the form
    ''' here is on the UI thread.
    ''' </summary>
    Private Sub ImportWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ImportWorker.RunWorkerCompleted
        ' Clearing the flag ends the loop in ThreadTask, which then closes the progress dialog.
        _LoadingList = False
        Me.Enabled = True ' Mono's Close() does nothing on a disabled form
        Me.Close()
        ' Lists any entries the importer skipped in a separate dialog that stays open after this
        ' form closes.
        If Not String.IsNullOrEmpty(_notImported) Then
            Dim notImportedDialog As New MacroPlotsNotImported(_notImported)
            notImportedDialog.Show()
        End If

    End Sub

    ''' <summary>
    ''' Builds the whole selection list once the form is visible. Order matters: the combo is filled
    ''' first, then the file is version-checked and read into a fresh dataset, which is stored in
    ''' _dset and then walked to create the controls.
    ''' </summary>
    Private Sub MacroPlot_Import_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        _notImported = ""

        ' DisplayMember makes the combo show project unit names while the items themselves stay
        ' ProjectUnitRow objects.
        Me.cbProjectUnit.ValueMember = "ProjectUnit_GUID"
        Me.cbProjectUnit.DisplayMember = "ProjectUnit_Name"
        For Each drProjectUnit As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit
            Me.cbProjectUnit.Items.Add(drProjectUnit)
            ' Comparing against Nothing compares against Guid.Empty, so no item is preselected
            ' when the constructor got an empty GUID.
            If (_ProjectUnitGUID <> Nothing) And _
            (drProjectUnit.ProjectUnit_GUID = _ProjectUnitGUID) Then
                Me.cbProjectUnit.SelectedItem = drProjectUnit
            End If
        Next

        'Start the dialog and threading
        _LoadingList = True
        ' Accumulates the quoted GUIDs of every macro plot linked to a project unit, so the ones
        ' linked to none can be found after the loops.
        Dim prjGuidsString As String = ""
        _ProgressText = "Please wait. Loading the import list..."
        Dim progressThread As New Thread(AddressOf ThreadTask)
        Dim dset As New PELTALINExportImport

        Try
            'Check if correct version importing
            Dim schemaVersion As String = XMLTools.FindSchemaVersion(_FilePath)
            ' The running program's version is read from the first Schema_Version row of the
            ' current dataset and must equal the version found in the file.
            Dim programVersion As String = My.Application.CurrentPELTALINDataInstance.DataSet.Schema_Version(0).Schema_Version
            ' Any difference, even a newer file, stops the import and shows both versions.
            If Not schemaVersion = programVersion Then
                MsgBox("You are Running PELTALIN Version " + programVersion + ". The import file is from PELTALIN Version " + schemaVersion)
                Me.Close()
            Else
                ' The progress thread starts only on a version match, just before ReadXml, which
                ' can take a while on large files.
                progressThread.IsBackground = True
                progressThread.Start()
                ' Reads the file into the typed export/import dataset, and its tables drive the
                ' list below.
                dset.ReadXml(_FilePath)
            End If
        Catch ex As Exception
            ' Read or parse errors from either the version check or ReadXml end up here.
            MsgBox("There was an error reading the import file, please check the file and try again")
            Me.Close()
        End Try
        ' The dataset is stored in a field so ImportWorker_DoWork can pass it to the importer.
        _dset = dset


        '******display the list 
        'The columns
        Dim lblColumn As New Label
        ' The spaces inside the header texts position the column captions over the radio button
        ' columns.
        lblColumn.Text = "                                                            Modify Existing data in SampleEvent?"
        lblColumn.Padding = New Padding(50, 3, 5, 3)
        Me.pnlImportMacroPlots.Controls.Add(lblColumn)
        lblColumn.BringToFront()
        lblColumn.Dock = DockStyle.Top

        lblColumn = New Label
        lblColumn.Text = "                                                                No Change    Append/Update   Replace"
        lblColumn.Padding = New Padding(50, 3, 5, 3)
        Me.pnlImportMacroPlots.Controls.Add(lblColumn)
        lblColumn.BringToFront()

        ' The settings row holds the ImportSettings checkbox, whose Name is how btnImport_Click
        ' finds it, and the three Select All buttons.
        Dim pnlImportSettings As New Panel
        pnlImportSettings.Height = 25
        pnlImportSettings.Padding = New Padding(95, 3, 5, 3)
        Me.pnlImportMacroPlots.Controls.Add(pnlImportSettings)
        pnlImportSettings.BringToFront()
        pnlImportSettings.Dock = DockStyle.Top

        Dim chkImportSettings As New CheckBox
        chkImportSettings.Name = "ImportSettings"
        chkImportSettings.Width = 140
        chkImportSettings.Text = "Import view settings?"
        pnlImportSettings.Controls.Add(chkImportSettings)
        chkImportSettings.BringToFront()
        chkImportSettings.Dock = DockStyle.Left

        lblColumn = New Label
        lblColumn.Width = 10
        pnlImportSettings.Controls.Add(lblColumn)
        lblColumn.BringToFront()
        lblColumn.Dock = DockStyle.Left

        'Check all
        Dim allNoChangeBtn As New Button
        Dim allAppendBtn As New Button
        Dim allReplaceBtn As New Button
        ' The names matter: SampleEventBtn_Click picks the radio group from whether the name
        ' contains NoChange, Append or Replace.
        allNoChangeBtn.Name = "allNoChange"
        allAppendBtn.Name = "allAppend"
        allReplaceBtn.Name = "allReplace"
        allNoChangeBtn.Text = "Select All"
        allAppendBtn.Text = "Select All"
        allReplaceBtn.Text = "Select All"
        allNoChangeBtn.TextAlign = ContentAlignment.MiddleCenter
        allAppendBtn.TextAlign = ContentAlignment.MiddleCenter
        allReplaceBtn.TextAlign = ContentAlignment.MiddleCenter
        allNoChangeBtn.BackColor = Color.LightGray
        allAppendBtn.BackColor = Color.LightGray
        allReplaceBtn.BackColor = Color.LightGray
        allNoChangeBtn.Width = 60
        allAppendBtn.Width = 60
        allReplaceBtn.Width = 60
        pnlImportSettings.Controls.Add(allNoChangeBtn)
        allNoChangeBtn.Dock = System.Windows.Forms.DockStyle.Left
        allNoChangeBtn.BringToFront()

        lblColumn = New Label
        lblColumn.Width = 5
        pnlImportSettings.Controls.Add(lblColumn)
        lblColumn.BringToFront()
        lblColumn.Dock = DockStyle.Left


        pnlImportSettings.Controls.Add(allAppendBtn)
        allAppendBtn.Dock = System.Windows.Forms.DockStyle.Left
        allAppendBtn.BringToFront()

        lblColumn = New Label
        lblColumn.Width = 5
        pnlImportSettings.Controls.Add(lblColumn)
        lblColumn.BringToFront()
        lblColumn.Dock = DockStyle.Left

        pnlImportSettings.Controls.Add(allReplaceBtn)
        allReplaceBtn.Dock = System.Windows.Forms.DockStyle.Left
        allReplaceBtn.BringToFront()

        lblColumn = New Label
        lblColumn.Width = 5
        pnlImportSettings.Controls.Add(lblColumn)
        lblColumn.BringToFront()
        lblColumn.Dock = DockStyle.Left

        ' All three buttons share one handler, which tells them apart by Name.
        AddHandler allNoChangeBtn.Click, AddressOf SampleEventBtn_Click
        AddHandler allAppendBtn.Click, AddressOf SampleEventBtn_Click
        AddHandler allReplaceBtn.Click, AddressOf SampleEventBtn_Click


        'Fill all the MacroPlots in the panel
        Dim border As Boolean = True
        ' border flips every time a group is started, so row colours alternate between light blue
        ' and light cyan.
        Dim rowColor As Color = Color.LightBlue
        lblColumn.Dock = DockStyle.Top

        ' Select with "1=1" returns every row, sorted by name, so registration units and their
        ' project units appear alphabetically.
        For Each drRegUnit As PELTALINExportImport.RegistrationUnitRow In dset.RegistrationUnit.Select("1=1", "RegistrationUnit_Name")
            'Registration unit
            lblColumn = New Label
            lblColumn.Text = drRegUnit.RegistrationUnit_Name
            lblColumn.BackColor = Color.LightGray
            lblColumn.Font = New Font(lblColumn.Font, FontStyle.Bold)
            lblColumn.Padding = New Padding(5, 3, 5, 3)
            Me.pnlImportMacroPlots.Controls.Add(lblColumn)
            lblColumn.BringToFront()
            lblColumn.Dock = DockStyle.Top

            ' Every project unit in the file is visited under every registration unit, and only
            ' those whose registration GUID matches get a heading.
            For Each drPrjUnit As PELTALINExportImport.ProjectUnitRow In dset.ProjectUnit.Select("1=1", "ProjectUnit_Name")
                'Project Unit
                If border = True Then
                    ' The colour flips for every project unit visited, including those skipped
                    ' below, so a group's colour depends on its position in the full sorted list.
                    rowColor = Color.LightBlue
                    border = False
                Else
                    border = True
                    rowColor = Color.LightCyan
                End If
                ' Controls are added, moved to the front and docked Top. WinForms docks the
                ' front-most control last, so each new row appears below the earlier ones and the
                ' list reads in insertion order.
                If drPrjUnit.ProjectUnit_RegistrationUnitGUID = drRegUnit.RegistrationUnit_GUID Then
                    Dim lblProjectUnit As New Label
                    lblProjectUnit.Text = drPrjUnit.ProjectUnit_Name
                    lblProjectUnit.BackColor = rowColor
                    lblProjectUnit.Font = New Font(lblProjectUnit.Font, FontStyle.Bold)
                    lblProjectUnit.Padding = New Padding(35, 3, 5, 3)
                    Me.pnlImportMacroPlots.Controls.Add(lblProjectUnit)
                    lblProjectUnit.BringToFront()
                    lblProjectUnit.Dock = DockStyle.Top


                    Dim MM_PrjGuidsString As String = ""
                    ' The link table gives the macro plots of this project unit. Their GUIDs are
                    ' collected as a quoted list such as 'a','b' for an IN filter.
                    Dim mmPlotRows() As DataRow = dset.MM_ProjectUnit_MacroPlot.Select("MM_ProjectUnit_GUID='" + drPrjUnit.ProjectUnit_GUID.ToString + "'")
                    ' Despite its name, notFirstRow starts True, so no comma comes before the
                    ' first GUID. It is then set False so every later GUID gets one: a, then
                    ' 'a','b'.
                    Dim notFirstRow As Boolean = True
                    For Each drMM_PrjUnit As PELTALINExportImport.MM_ProjectUnit_MacroPlotRow In mmPlotRows
                        'Get the mm plot record for the macroPlots
                        If Not notFirstRow Then MM_PrjGuidsString += ","
                        MM_PrjGuidsString += "'" + drMM_PrjUnit.MM_MacroPlot_GUID.ToString + "'"
                        notFirstRow = False
                    Next

                    ' The linked GUIDs are added to the overall list used to find unlinked plots.
                    If Not String.IsNullOrEmpty(MM_PrjGuidsString) Then
                        If Not String.IsNullOrEmpty(prjGuidsString) Then
                            prjGuidsString += ","
                        End If
                        prjGuidsString += MM_PrjGuidsString
                    Else
                        ' A project unit with no linked plots gets a random GUID, which keeps the
                        ' IN list non-empty while matching no macro plot.
                        MM_PrjGuidsString = "'" + Guid.NewGuid.ToString + "'"
                    End If

                    ' CONVERT turns the GUID column to text so it can be compared with the quoted
                    ' strings. Matching plots are listed by name.
                    Dim macroPlotRows() As DataRow = dset.MacroPlot.Select("CONVERT(MacroPlot_GUID, 'System.String') IN (" + MM_PrjGuidsString + ")", "MacroPlot_Name")
                    For Each drMacroPlot As PELTALINExportImport.MacroPlotRow In macroPlotRows
                        'macroPlots
                        Dim pnlMacroPlot As New Panel()
                        pnlMacroPlot.Height = 25
                        pnlMacroPlot.Padding = New Padding(65, 3, 5, 3)
                        pnlMacroPlot.BackColor = rowColor

                        ' The row object in Tag is how the other handlers recognise a macro plot
                        ' checkbox and find its samples. Every display of the same plot shares the
                        ' same row object.
                        Dim chkMacroPlot As New CheckBox
                        chkMacroPlot.Text = drMacroPlot.MacroPlot_Name
                        chkMacroPlot.Tag = drMacroPlot
                        chkMacroPlot.Width = 180

                        ' Click rather than CheckedChanged is used, so checking the box from code
                        ' elsewhere does not run this handler again.
                        AddHandler chkMacroPlot.Click, AddressOf MacroPlotChecked
                        pnlMacroPlot.Controls.Add(chkMacroPlot)
                        chkMacroPlot.BringToFront()
                        chkMacroPlot.Dock = DockStyle.Left

                        'Add the replace append radiobuttons but make sure the macroPlot exists
                        If MacroPlotExists(drMacroPlot.MacroPlot_GUID) Then
                            'new buttons
                            Dim chkNoChangeMP As New RadioButton
                            ' Radio buttons appear only for macro plots already in the database,
                            ' since no change, append and replace need an existing record. New
                            ' plots show only the checkbox.
                            Dim chkAppendMP As New RadioButton
                            Dim chkReplaceMP As New RadioButton
                            ' Prefixes mp and chk tell macro plot and sample radio buttons apart
                            ' in btnImport_Click and SampleEventBtn_Click. The counter keeps the
                            ' names unique.
                            chkNoChangeMP.Name = "mpNoChange" + _chkCtr.ToString
                            chkAppendMP.Name = "mpAppend" + _chkCtr.ToString
                            chkReplaceMP.Name = "mpReplace" + _chkCtr.ToString
                            _chkCtr += 1
                            ' No change is the default choice for every existing record.
                            chkNoChangeMP.Checked = True
                            chkNoChangeMP.Tag = drMacroPlot.MacroPlot_GUID
                            chkAppendMP.Tag = drMacroPlot.MacroPlot_GUID
                            chkReplaceMP.Tag = drMacroPlot.MacroPlot_GUID
                            chkNoChangeMP.Width = 65
                            chkAppendMP.Width = 65
                            chkReplaceMP.Width = 65
                            chkNoChangeMP.Padding = New Padding(25, 3, 5, 3)
                            chkAppendMP.Padding = New Padding(25, 3, 5, 3)
                            chkReplaceMP.Padding = New Padding(25, 3, 5, 3)
                            ' Each button is added and docked Left, then moved to the front in the
                            ' same order, so the three appear left to right after the checkbox as
                            ' no change, append, replace.
                            pnlMacroPlot.Controls.Add(chkNoChangeMP)
                            chkNoChangeMP.Dock = DockStyle.Left
                            pnlMacroPlot.Controls.Add(chkAppendMP)
                            chkAppendMP.Dock = DockStyle.Left
                            pnlMacroPlot.Controls.Add(chkReplaceMP)
                            chkReplaceMP.Dock = DockStyle.Left
                            chkNoChangeMP.BringToFront()
                            chkAppendMP.BringToFront()
                            chkReplaceMP.BringToFront()
                            ' CheckedChanged fires on both the button that is selected and the one
                            ' that is cleared. The handler ignores the cleared one.
                            AddHandler chkAppendMP.CheckedChanged, AddressOf MacroPlotRdo_CheckChanged
                            AddHandler chkNoChangeMP.CheckedChanged, AddressOf MacroPlotRdo_CheckChanged
                            AddHandler chkReplaceMP.CheckedChanged, AddressOf MacroPlotRdo_CheckChanged
                        End If

                        ' The macro plot row is added after its own controls are set up, and its
                        ' sample rows are added next, so samples appear under their plot.
                        Me.pnlImportMacroPlots.Controls.Add(pnlMacroPlot)
                        pnlMacroPlot.BringToFront()
                        pnlMacroPlot.Dock = DockStyle.Top

                        'samples
                        Dim sampleRows() As DataRow = dset.SampleEvent.Select("CONVERT(SampleEvent_Plot_GUID, 'System.String') ='" + drMacroPlot.MacroPlot_GUID.ToString + "'", "SampleEvent_Date")
                        ' Samples whose plot GUID equals this macro plot are listed in date order.
                        ' The filter compares the GUID column as text.
                        For Each drSample As PELTALINExportImport.SampleEventRow In sampleRows
                            Dim pnlSample As New Panel
                            pnlSample.Height = 25
                            pnlSample.BackColor = rowColor
                            pnlSample.Padding = New Padding(95, 3, 5, 3)
                            Dim chkSample As New CheckBox
                            ' The slashes in the format are the culture's date separator, so the
                            ' text can differ by locale.
                            chkSample.Text = drSample.SampleEvent_Date.ToString("yyyy/MM/dd")
                            chkSample.Tag = drSample
                            chkSample.Width = 150
                            ' SampleEventChecked ticks the parent macro plot when a sample is
                            ' checked, and keeps other copies of the same sample in step.
                            AddHandler chkSample.Click, AddressOf SampleEventChecked

                            pnlSample.Controls.Add(chkSample)
                            chkSample.BringToFront()
                            chkSample.Dock = DockStyle.Left

                            'Add the replace append radiobuttons but make sure the sample exists
                            If SampleEventExists(drSample.SampleEvent_GUID) Then
                                'new buttons
                                Dim chkNoChange As New RadioButton
                                ' As with macro plots, only samples already stored get the three
                                ' radio buttons.
                                Dim chkAppend As New RadioButton
                                Dim chkReplace As New RadioButton
                                ' Sample radio names use the chk prefix, which also marks them for
                                ' SampleEventRdo_CheckChanged and the Select All handler.
                                chkNoChange.Name = "chkNoChange" + _chkCtr.ToString
                                chkAppend.Name = "chkAppend" + _chkCtr.ToString
                                chkReplace.Name = "chkReplace" + _chkCtr.ToString
                                _chkCtr += 1
                                chkNoChange.Checked = True
                                chkNoChange.Tag = drSample.SampleEvent_GUID
                                chkAppend.Tag = drSample.SampleEvent_GUID
                                chkReplace.Tag = drSample.SampleEvent_GUID
                                chkNoChange.Width = 50
                                chkAppend.Width = 50
                                chkReplace.Width = 50
                                chkNoChange.Padding = New Padding(25, 3, 5, 3)
                                chkAppend.Padding = New Padding(25, 3, 5, 3)
                                chkReplace.Padding = New Padding(25, 3, 5, 3)
                                pnlSample.Controls.Add(chkNoChange)
                                chkNoChange.Dock = DockStyle.Left
                                pnlSample.Controls.Add(chkAppend)
                                chkAppend.Dock = DockStyle.Left
                                pnlSample.Controls.Add(chkReplace)
                                chkReplace.Dock = DockStyle.Left
                                chkNoChange.BringToFront()
                                chkAppend.BringToFront()
                                chkReplace.BringToFront()
                                AddHandler chkAppend.CheckedChanged, AddressOf SampleEventRdo_CheckChanged
                                AddHandler chkNoChange.CheckedChanged, AddressOf SampleEventRdo_CheckChanged
                                AddHandler chkReplace.CheckedChanged, AddressOf SampleEventRdo_CheckChanged
                            End If
                            ' Added after the macro plot panel, so the sample row appears beneath
                            ' it.
                            Me.pnlImportMacroPlots.Controls.Add(pnlSample)
                            pnlSample.BringToFront()
                            pnlSample.Dock = DockStyle.Top
                        Next
                    Next
                End If
            Next
        Next

#Region "Fill everything"
        ' With no linked plots anywhere, a random GUID keeps the NOT IN list non-empty, so every
        ' macro plot counts as unlinked.
        If String.IsNullOrEmpty(prjGuidsString) Then
            prjGuidsString = "'" + Guid.NewGuid.ToString + "'"
        End If
        'Set the macroplots that have not been displayed yet
        Dim macroPlotRows2() As DataRow = dset.MacroPlot.Select("CONVERT(MacroPlot_GUID,'System.String') NOT IN (" + prjGuidsString + ")", "MacroPlot_Name")
        ' Unlinked macro plots are shown as one group, coloured with a single flip of the
        ' alternating colour.
        If Not macroPlotRows2 Is Nothing Then
            'Color of the row
            If border = True Then
                rowColor = Color.LightBlue
                border = False
            Else
                border = True
                rowColor = Color.LightCyan
            End If
            ' The heading is added only when at least one unlinked plot exists, but the colour
            ' still flips either way.
            If macroPlotRows2.Length > 0 Then
                'Project Unit
                lblColumn = New Label
                lblColumn.Padding = New Padding(35, 3, 5, 3)
                lblColumn.Text = "Macro plots not associated with a project unit"
                lblColumn.BackColor = rowColor
                Me.pnlImportMacroPlots.Controls.Add(lblColumn)
                lblColumn.BringToFront()
                lblColumn.Dock = DockStyle.Top
            End If
            ' Same macro plot row, radio trio and sample rows as in the project unit loop above,
            ' built for the unlinked plots.
            For Each drMacroPlot2 As PELTALINExportImport.MacroPlotRow In macroPlotRows2
                'macroPlots
                Dim pnlMacroPlot As New Panel
                pnlMacroPlot.Height = 25
                pnlMacroPlot.Padding = New Padding(65, 3, 5, 3)
                pnlMacroPlot.BackColor = rowColor

                Dim chkMacroPlot As New CheckBox
                chkMacroPlot.Text = drMacroPlot2.MacroPlot_Name
                chkMacroPlot.Tag = drMacroPlot2
                chkMacroPlot.Width = 180

                AddHandler chkMacroPlot.Click, AddressOf MacroPlotChecked
                pnlMacroPlot.Controls.Add(chkMacroPlot)
                chkMacroPlot.BringToFront()
                chkMacroPlot.Dock = DockStyle.Left

                'Add the replace append radiobuttons but make sure the macroPlot exists
                If MacroPlotExists(drMacroPlot2.MacroPlot_GUID) Then
                    'new buttons
                    Dim chkNoChangeMP As New RadioButton
                    ' Existing unlinked plots get the same mp-prefixed radio trio as linked ones.
                    Dim chkAppendMP As New RadioButton
                    Dim chkReplaceMP As New RadioButton
                    chkNoChangeMP.Name = "mpNoChange" + _chkCtr.ToString
                    chkAppendMP.Name = "mpAppend" + _chkCtr.ToString
                    chkReplaceMP.Name = "mpReplace" + _chkCtr.ToString
                    _chkCtr += 1
                    chkNoChangeMP.Checked = True
                    chkNoChangeMP.Tag = drMacroPlot2.MacroPlot_GUID
                    chkAppendMP.Tag = drMacroPlot2.MacroPlot_GUID
                    chkReplaceMP.Tag = drMacroPlot2.MacroPlot_GUID
                    chkNoChangeMP.Width = 65
                    chkAppendMP.Width = 65
                    chkReplaceMP.Width = 65
                    chkNoChangeMP.Padding = New Padding(25, 3, 5, 3)
                    chkAppendMP.Padding = New Padding(25, 3, 5, 3)
                    chkReplaceMP.Padding = New Padding(25, 3, 5, 3)
                    pnlMacroPlot.Controls.Add(chkNoChangeMP)
                    chkNoChangeMP.Dock = DockStyle.Left
                    pnlMacroPlot.Controls.Add(chkAppendMP)
                    chkAppendMP.Dock = DockStyle.Left
                    pnlMacroPlot.Controls.Add(chkReplaceMP)
                    chkReplaceMP.Dock = DockStyle.Left
                    chkNoChangeMP.BringToFront()
                    chkAppendMP.BringToFront()
                    chkReplaceMP.BringToFront()
                    AddHandler chkAppendMP.CheckedChanged, AddressOf MacroPlotRdo_CheckChanged
                    AddHandler chkNoChangeMP.CheckedChanged, AddressOf MacroPlotRdo_CheckChanged
                    AddHandler chkReplaceMP.CheckedChanged, AddressOf MacroPlotRdo_CheckChanged
                End If
                Me.pnlImportMacroPlots.Controls.Add(pnlMacroPlot)
                pnlMacroPlot.BringToFront()
                pnlMacroPlot.Dock = DockStyle.Top
                'samples
                Dim sampleRows() As DataRow = dset.SampleEvent.Select("CONVERT(SampleEvent_Plot_GUID, 'System.String') ='" + drMacroPlot2.MacroPlot_GUID.ToString + "'", "SampleEvent_Date")
                ' Samples of an unlinked plot, in date order, built the same way as above.
                For Each drSample As PELTALINExportImport.SampleEventRow In sampleRows
                    Dim pnlSample As New Panel
                    pnlSample.Height = 25
                    pnlSample.Padding = New Padding(95, 3, 5, 3)
                    pnlSample.BackColor = rowColor
                    Dim chkSample As New CheckBox
                    chkSample.Text = drSample.SampleEvent_Date.ToString("yyyy/MM/dd")
                    chkSample.Tag = drSample
                    chkSample.Width = 150
                    AddHandler chkSample.Click, AddressOf SampleEventChecked

                    pnlSample.Controls.Add(chkSample)
                    chkSample.BringToFront()
                    chkSample.Dock = DockStyle.Left

                    'Add the replace append radiobuttons but make sure the sample exists
                    If SampleEventExists(drSample.SampleEvent_GUID) Then
                        'new buttons
                        Dim chkNoChange As New RadioButton
                        ' Sample radio trio for an existing sample. These buttons are 65 wide
                        ' here, against 50 in the linked group.
                        Dim chkAppend As New RadioButton
                        Dim chkReplace As New RadioButton
                        chkNoChange.Name = "chkNoChange" + _chkCtr.ToString
                        chkAppend.Name = "chkAppend" + _chkCtr.ToString
                        chkReplace.Name = "chkReplace" + _chkCtr.ToString
                        _chkCtr += 1
                        chkNoChange.Checked = True
                        chkNoChange.Tag = drSample.SampleEvent_GUID
                        chkAppend.Tag = drSample.SampleEvent_GUID
                        chkReplace.Tag = drSample.SampleEvent_GUID
                        chkNoChange.Width = 65
                        chkAppend.Width = 65
                        chkReplace.Width = 65
                        chkNoChange.Padding = New Padding(25, 3, 5, 3)
                        chkAppend.Padding = New Padding(25, 3, 5, 3)
                        chkReplace.Padding = New Padding(25, 3, 5, 3)
                        pnlSample.Controls.Add(chkNoChange)
                        chkNoChange.Dock = DockStyle.Left
                        pnlSample.Controls.Add(chkAppend)
                        chkAppend.Dock = DockStyle.Left
                        pnlSample.Controls.Add(chkReplace)
                        chkReplace.Dock = DockStyle.Left
                        chkNoChange.BringToFront()
                        chkAppend.BringToFront()
                        chkReplace.BringToFront()
                        AddHandler chkAppend.CheckedChanged, AddressOf SampleEventRdo_CheckChanged
                        AddHandler chkNoChange.CheckedChanged, AddressOf SampleEventRdo_CheckChanged
                        AddHandler chkReplace.CheckedChanged, AddressOf SampleEventRdo_CheckChanged
                    End If
                    Me.pnlImportMacroPlots.Controls.Add(pnlSample)
                    pnlSample.BringToFront()
                    pnlSample.Dock = DockStyle.Top
                Next
            Next

        End If

#End Region

        ' Clearing the flag ends the progress animation now that the list is built.
        _LoadingList = False
        Me.Visible = True
        Me.BringToFront()
        Me.Focus()
    End Sub

#Region "Checking box logic"
    ''' <summary>
    ''' Returns True when the current database already has a sample event with this GUID. The GUID
    ''' column is compared as text through a one-item IN filter.
    ''' </summary>
    Private Function SampleEventExists(ByVal SampleEvent_GUID As Guid) As Boolean
        Dim dr As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.Select("CONVERT(SampleEvent_GUID,'System.String') IN ('" + SampleEvent_GUID.ToString + "')")
        If dr.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same test as SampleEventExists, against the MacroPlot table, and it decides whether a plot
    ''' gets radio buttons.
    ''' </summary>
    Private Function MacroPlotExists(ByVal MacroPlot_GUID As Guid) As Boolean
        Dim dr As DataRow() = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Select("CONVERT(MacroPlot_GUID,'System.String') IN ('" + MacroPlot_GUID.ToString + "')")
        If dr.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Click handler for sample checkboxes. Checking one ticks its plot's checkbox, and unchecking
    ''' copies the state to checkboxes holding the same row object. The checkboxes sit inside the row
    ''' panels, so the controls of each row panel are scanned.
    ''' </summary>
    Private Sub SampleEventChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only row panels are scanned, because SelectMany flattens the controls of each Panel
        ' child of the list.
        Dim chkSampleEvent As CheckBox = sender
        Dim drSample As PELTALINExportImport.SampleEventRow = chkSampleEvent.Tag

        ' For each checkbox inside a row panel, the branch below decides whether it is a macro
        ' plot to tick or a copy of this sample to sync.
        For Each ctl In pnlImportMacroPlots.Controls.OfType(Of Panel)().SelectMany(Function(pnl) pnl.Controls.Cast(Of Control)())
            Dim chkMP As CheckBox
            If TypeOf ctl Is CheckBox Then
                chkMP = ctl
            Else
                Continue For
            End If
            ' When the sample is checked, macro plot boxes whose plot GUID matches are ticked. Any
            ' other box, including other sample boxes while checking, goes to the Else branch, so
            ' copies of the same sample follow the new state whether it was checked or unchecked.
            If chkSampleEvent.CheckState = CheckState.Checked And _
            (TypeOf chkMP.Tag Is PELTALINExportImport.MacroPlotRow) Then
                If (DirectCast(chkMP.Tag, PELTALINExportImport.MacroPlotRow).MacroPlot_GUID = drSample.SampleEvent_Plot_GUID) Then
                    chkMP.CheckState = CheckState.Checked
                End If
            Else
                ' Is compares object identity, so only boxes holding this exact row object,
                ' meaning other displays of the same sample, are changed. Setting CheckState from
                ' code does not raise Click, so this does not recurse.
                If chkMP.Tag Is chkSampleEvent.Tag And chkMP.CheckState <> chkSampleEvent.CheckState Then
                    chkMP.CheckState = chkSampleEvent.CheckState
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies one macro plot checkbox's new state to a single control collection. Unchecking
    ''' clears all sample boxes of that plot and other copies of the plot. Checking ticks them all.
    ''' </summary>
    Private Sub MacroPlotChecked_Func(ByVal chkBox As CheckBox, ByVal ctrls As Control.ControlCollection)

        ' Checked is False only in the Unchecked state, and the ElseIf handles only fully checked,
        ' so an indeterminate box changes nothing.
        If chkBox.Checked = False Then
            For Each ctl In ctrls
                Dim chk As CheckBox
                If TypeOf ctl Is CheckBox Then
                    chk = ctl
                Else
                    Continue For
                End If
                ' Samples are matched by the plot GUID they belong to, so every displayed sample
                ' of the plot is cleared, including ones under other project units.
                If TypeOf chk.Tag Is PELTALINExportImport.SampleEventRow Then
                    'macroplot is Unchecked so uncheck all samples with the macroplot
                    If DirectCast(chk.Tag, PELTALINExportImport.SampleEventRow).SampleEvent_Plot_GUID = DirectCast(chkBox.Tag, PELTALINExportImport.MacroPlotRow).MacroPlot_GUID Then
                        'sample
                        chk.CheckState = CheckState.Unchecked
                    End If
                End If
                If TypeOf chk.Tag Is PELTALINExportImport.MacroPlotRow Then
                    If DirectCast(chk.Tag, PELTALINExportImport.MacroPlotRow).MacroPlot_GUID = DirectCast(chkBox.Tag, PELTALINExportImport.MacroPlotRow).MacroPlot_GUID Then
                        ' The GUID match is followed by an identity check, so only displays that
                        ' share this macro plot's row object are changed.
                        If chk.Tag Is chkBox.Tag Then chk.Checked = False
                    End If

                End If
            Next
        ElseIf chkBox.CheckState = CheckState.Checked Then
            'A macroPlot has been checked so check the macroPlot
            For Each ctl In ctrls
                Dim chk As CheckBox
                If TypeOf ctl Is CheckBox Then
                    chk = ctl
                Else
                    Continue For
                End If
                ' Other displays of the same macro plot are ticked to match.
                If TypeOf chk.Tag Is PELTALINExportImport.MacroPlotRow Then
                    If DirectCast(chk.Tag, PELTALINExportImport.MacroPlotRow).MacroPlot_GUID = DirectCast(chkBox.Tag, PELTALINExportImport.MacroPlotRow).MacroPlot_GUID Then
                        If chk.Tag Is chkBox.Tag Then chk.Checked = True
                    End If
                End If

                ' Checking a macro plot ticks every sample of that plot, so the whole plot is
                ' imported unless samples are unticked afterwards.
                If TypeOf chk.Tag Is PELTALINExportImport.SampleEventRow Then
                    If DirectCast(chk.Tag, PELTALINExportImport.SampleEventRow).SampleEvent_Plot_GUID = DirectCast(chkBox.Tag, PELTALINExportImport.MacroPlotRow).MacroPlot_GUID Then
                        chk.CheckState = CheckState.Checked
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Click handler for macro plot checkboxes, also called directly by MacroPlotRdo_CheckChanged.
    ''' </summary>
    Private Sub MacroPlotChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chkBox As CheckBox = sender
        MacroPlotChecked_Func(chkBox, Me.pnlImportMacroPlots.Controls)
        ' Runs the update on the direct children and then inside every panel, because the plot and
        ' sample checkboxes live inside row panels.
        For Each ctrl As Control In pnlImportMacroPlots.Controls
            If TypeOf ctrl Is Panel Then MacroPlotChecked_Func(chkBox, DirectCast(ctrl, Panel).Controls)
        Next
    End Sub

    ''' <summary>
    ''' When a sample's radio choice changes, the same choice is applied to every other display of
    ''' that sample, and the checkboxes in those rows are ticked so the sample and its plot are
    ''' imported.
    ''' </summary>
    Private Sub SampleEventRdo_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Returns during Select All, which sets many buttons itself.
        If checkingAll = True Then Exit Sub
        Dim rbtn As RadioButton = sender
        ' Changing the selection raises this for the button that was cleared as well, and only the
        ' newly selected one is acted on.
        If Not rbtn.Checked Then Exit Sub
        Dim grp As String = ""
        ' The group comes from the name. Order matters only in that each name holds exactly one of
        ' these words.
        If rbtn.Name.Contains("NoChange") Then
            grp = "NoChange"
        ElseIf rbtn.Name.Contains("Append") Then
            grp = "Append"
        ElseIf rbtn.Name.Contains("Replace") Then
            grp = "Replace"
        Else
            Throw New Exception("Cannot find SampleEvent RadioButton '" + rbtn.Name + "'")
        End If
        ' Parent is the sample row panel and its parent is the list panel, so every row panel in
        ' the list is scanned.
        For Each ctrl As Control In rbtn.Parent.Parent.Controls
            'Mark all the others in the group
            If TypeOf ctrl Is Panel Then
                ' Marks rows that show the same sample, including this button's own row, so their
                ' checkboxes can be ticked below.
                Dim foundChkGrp As Boolean = False
                For Each ctrl2 As Control In ctrl.Controls
                    Dim rb As RadioButton
                    If TypeOf ctrl2 Is RadioButton Then
                        rb = ctrl2
                    Else
                        Continue For
                    End If
                    ' Matches an unselected button in the same group for the same sample in
                    ' another row. Comparing names excludes the sender.
                    If Not rb.Checked AndAlso rb.Name <> rbtn.Name AndAlso (DirectCast(rbtn.Tag, Guid) = DirectCast(rb.Tag, Guid)) AndAlso rb.Name.Contains(grp) Then
                        ' The handler is detached while the button is set from code, so this
                        ' method does not run again for each copy. Selecting it also clears its
                        ' siblings in that row.
                        RemoveHandler rb.CheckedChanged, AddressOf SampleEventRdo_CheckChanged
                        rb.Checked = True
                        AddHandler rb.CheckedChanged, AddressOf SampleEventRdo_CheckChanged
                        foundChkGrp = True
                    ElseIf Not foundChkGrp AndAlso (DirectCast(rbtn.Tag, Guid) = DirectCast(rb.Tag, Guid)) Then
                        foundChkGrp = True
                    End If
                Next
                'Check every box
                If foundChkGrp Then
                    ' Ticks the sample checkbox of each marked row and runs the sample click
                    ' logic, which also ticks the parent macro plot.
                    For Each ctrl3 As Control In ctrl.Controls
                        If TypeOf ctrl3 Is CheckBox Then
                            Dim chkT As CheckBox = ctrl3
                            chkT.Checked = True
                            SampleEventChecked(chkT, New EventArgs)
                        End If

                    Next

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Choosing any radio option on a macro plot ticks that plot's checkbox and, through
    ''' MacroPlotChecked, all of its samples.
    ''' </summary>
    Private Sub MacroPlotRdo_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If checkingAll = True Then Exit Sub
        Dim rbtn As RadioButton = sender
        If Not rbtn.Checked Then Exit Sub
        ' Parent is the macro plot's row panel, whose only checkbox is the plot checkbox.
        For Each ctrl As Control In rbtn.Parent.Controls
            If TypeOf ctrl Is CheckBox Then
                Dim chkT As CheckBox = ctrl
                chkT.Checked = True
                MacroPlotChecked(chkT, New EventArgs)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Select All for one column: sets the matching radio button in every row, then ticks every
    ''' sample and macro plot checkbox.
    ''' </summary>
    Private Sub SampleEventBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Raised first so both radio handlers return at once during the bulk changes. Setting
        ' Checked from code does not raise the Click handlers, so the per-item cascades do not run
        ' either.
        checkingAll = True
        Dim btn As Button = sender
        Dim grp As String = ""
        ' allNoChange, allAppend and allReplace map to the group word in their names. NoChange is
        ' tested first.
        If btn.Name.Contains("NoChange") Then
            grp = "NoChange"
        ElseIf btn.Name.Contains("Append") Then
            grp = "Append"
        ElseIf btn.Name.Contains("Replace") Then
            grp = "Replace"
        Else
            Throw New Exception("Cannot find SampleEvent Button '" + btn.Name + "'")
        End If

        'Select the sample radio buttons
        For Each ctrl As Control In pnlImportMacroPlots.Controls
            If TypeOf ctrl Is Panel Then
                For Each ctrl2 As Control In ctrl.Controls
                    If TypeOf ctrl2 Is RadioButton Then
                        Dim rbtn As RadioButton = ctrl2
                        ' The group word matches both sample (chk) and macro plot (mp) buttons, so
                        ' existing plots and samples get the same choice.
                        If Not rbtn.Checked AndAlso rbtn.Name.Contains(grp) Then
                            ' The handler detached depends on the prefix, so the right handler is
                            ' removed and restored for each kind.
                            If rbtn.Name.Contains("chk") Then
                                RemoveHandler rbtn.CheckedChanged, AddressOf SampleEventRdo_CheckChanged
                                rbtn.Checked = True
                                AddHandler rbtn.CheckedChanged, AddressOf SampleEventRdo_CheckChanged
                            ElseIf rbtn.Name.Contains("mp") Then
                                RemoveHandler rbtn.CheckedChanged, AddressOf MacroPlotRdo_CheckChanged
                                rbtn.Checked = True
                                AddHandler rbtn.CheckedChanged, AddressOf MacroPlotRdo_CheckChanged
                            End If

                        End If
                    End If
                Next
            End If
        Next

        'Select the samples
        For Each ctrl As Control In pnlImportMacroPlots.Controls
            ' Ticks every sample checkbox inside the row panels.
            If TypeOf ctrl Is Panel Then
                For Each ctrl2 As Control In ctrl.Controls
                    If TypeOf ctrl2 Is CheckBox Then
                        Dim chkT As CheckBox = ctrl2
                        If TypeOf chkT.Tag Is PELTALINExportImport.SampleEventRow AndAlso Not chkT.Checked Then
                            chkT.Checked = True
                        End If
                    End If
                Next
            End If
        Next

        'Select the macroplots
        For Each ctrl As Control In pnlImportMacroPlots.Controls
            ' Ticks every macro plot checkbox, which also makes the import count as the entire
            ' dataset in btnImport_Click.
            If TypeOf ctrl Is Panel Then
                For Each ctrl2 As Control In ctrl.Controls
                    If TypeOf ctrl2 Is CheckBox Then
                        Dim chkT As CheckBox = ctrl2
                        If TypeOf chkT.Tag Is PELTALINExportImport.MacroPlotRow AndAlso Not chkT.Checked Then
                            chkT.Checked = True
                        End If
                    End If
                Next
            End If
        Next

        'Select the projects
        For Each ctrl As Control In pnlImportMacroPlots.Controls
            ' Looks only at direct children of the list for checkboxes tagged with a project unit
            ' row.
            If TypeOf ctrl Is CheckBox Then
                Dim chkT As CheckBox = ctrl
                If TypeOf chkT.Tag Is PELTALINExportImport.ProjectUnitRow AndAlso Not chkT.Checked Then
                    chkT.Checked = True
                End If
            End If
        Next
        ' Cleared at the end so later user clicks on radio buttons cascade again.
        checkingAll = False
    End Sub
#End Region

    ''' <summary>
    ''' When the combo loses focus with typed text and no selection, the first item whose name
    ''' matches, ignoring case and surrounding spaces, is selected. btnImport_Click then uses that
    ''' unit's GUID instead of creating a new project unit with the same name.
    ''' </summary>
    Private Sub cbProjectUnit_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbProjectUnit.Leave
        'Compare the combobox selected with value boxes to see if they are stuck together
        If Me.cbProjectUnit.SelectedValue Is Nothing Then
            If String.IsNullOrEmpty(cbProjectUnit.SelectedText) And _
            Not String.IsNullOrEmpty(cbProjectUnit.Text.Trim) Then
                ' Items are ProjectUnitRow objects added in the Shown handler, so their names can
                ' be compared directly.
                For Each itm As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow In cbProjectUnit.Items
                    If itm.ProjectUnit_Name.ToUpper = cbProjectUnit.Text.Trim.ToUpper Then
                        cbProjectUnit.SelectedItem = itm
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
End Class
