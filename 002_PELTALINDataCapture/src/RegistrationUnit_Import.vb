''' <summary>
''' Reads an export XML file, checks its schema version against the running application's, and lists
''' each registration unit in it as a radio button so the user can choose which units to import.
''' Units whose GUID or name already appears in the admin unit lists passed in are shown disabled
''' with a note. On Import, the GUIDs of the checked units are joined into a comma-separated list
''' and passed to ImportData, together with the view-settings choice and the auditing flag. The
''' chosen rows are kept for the caller in AddedRegistrationUnits. A background thread shows a
''' progress window for as long as the shared _LoadingList flag is True, and the constructor and the
''' import handler set and clear that flag around their work.
''' </summary>
Public Class RegistrationUnit_Import

    Private _dset As PELTALIN.DataAccessModule.PELTALINExportImport
    Private _sqlConn As String

    ''' <summary>
    ''' Holds the RegistrationUnitRow tags of the checked buttons after Import. It is cleared when
    ''' nothing was checked, so the caller then reads an empty list.
    ''' </summary>
    Private _addedUnits As ArrayList = New ArrayList

    Public Sub New(ByVal fileName As String, ByVal sqlConn As String, ByRef AdminUnitNames As List(Of String), ByRef AdminUnitGuids As List(Of Guid))

        'the forms constructor
        InitializeComponent()

        Dim s As String = ""
        _sqlConn = sqlConn

        'Thread for the progress bar while data is loading
        _LoadingList = True
        _ProgressText = "Please wait. Loading the import list..."
        ' The thread is created here but is started only when the schema versions match.
        Dim ProgressThread As Threading.Thread = New Threading.Thread(AddressOf ThreadTask)

        Dim newFile As DataAccessModule.PELTALINExportImport = New DataAccessModule.PELTALINExportImport
        Dim newSV As String
        Dim curSV As String

        Try
            'Check to make sure the schema versions match
            newSV = Utilities.XMLTools.FindSchemaVersion(fileName)
            curSV = My.Application.gbl_SchemaVersion

            ' Me.Close does not leave the constructor, so the lines after the Try still run on
            ' this path.
            If Not newSV = curSV Then 'Added for schema version check
                MsgBox("You are Running PELTALIN Version " + curSV + ". The import file is from PELTALIN Version " + newSV)
                Me.Close()
            Else
                ProgressThread.IsBackground = True
                ProgressThread.Start()
                'Read the export file to get the registration units
                newFile.ReadXml(fileName)
            End If

        Catch ex As Exception
            MsgBox("There was an error reading the import file, please check the file and try again")
            Me.Close()
        End Try

        _dset = newFile

        'Create a checkbox for imorting into view settings to group all registration units together
        Dim cbImportViewSettings As CheckBox = New CheckBox
        cbImportViewSettings.Name = "ImportSettings"
        cbImportViewSettings.Text = "Import view settings?"
        cbImportViewSettings.Padding = New Padding(5, 3, 5, 3)
        pnlRegUnits.Controls.Add(cbImportViewSettings)
        ' Calling BringToFront before docking each control to the top places it below the controls
        ' added before it. The checkbox therefore stays first and the units follow in row order.
        cbImportViewSettings.BringToFront()
        cbImportViewSettings.Dock = DockStyle.Top

        'Create a radiobutton for each registration unit
        For Each rvRegUnit As PELTALIN.DataAccessModule.PELTALINExportImport.RegistrationUnitRow In newFile.RegistrationUnit.Rows

            Dim rbAddUnit As RadioButton = New RadioButton
            rbAddUnit.Text = rvRegUnit.RegistrationUnit_Name
            rbAddUnit.Tag = rvRegUnit

            rbAddUnit.Padding = New Padding(5, 3, 5, 3)
            ' With AutoCheck off, the radio buttons in the panel do not clear one another, so
            ' several units can be checked at once. RegUnitChecked does the checking instead.
            rbAddUnit.AutoCheck = False
            AddHandler rbAddUnit.Click, AddressOf RegUnitChecked

            ' The GUID is tested first, so a unit that matches on both GUID and name gets only the
            ' GUID note. Either match disables the button, so it stays unchecked at import.
            If AdminUnitGuids.Contains(rvRegUnit.RegistrationUnit_GUID) Then
                rbAddUnit.Text = rbAddUnit.Text + "( Admin Unit with the same GUID already exists in the database)"
                rbAddUnit.Enabled = False
            Else
                If AdminUnitNames.Contains(rvRegUnit.RegistrationUnit_Name) Then
                    rbAddUnit.Text = rbAddUnit.Text + "( Admin Unit with the same name already exists in the database)"
                    rbAddUnit.Enabled = False
                End If
            End If

            pnlRegUnits.Controls.Add(rbAddUnit)
            rbAddUnit.BringToFront()
            rbAddUnit.Dock = DockStyle.Top

        Next

        ' Clearing the flag ends the progress thread's loop, and the thread then closes its
        ' window.
        _LoadingList = False

        Me.BringToFront()
        Me.Focus()

    End Sub

    ''' <summary>
    ''' Toggles the clicked unit. When the unit becomes checked, it also checks every panel radio
    ''' button tagged with a ProjectUnitRow or MacroPlotRow whose registration unit GUID equals this
    ''' unit's. Unchecking a unit leaves those buttons as they are.
    ''' </summary>
    Private Sub RegUnitChecked(sender As System.Object, e As System.EventArgs)

        'When clicked, check that all project units underneath this registraion unit.
        Dim thisRegUnit As RadioButton = CType(sender, RadioButton)
        ' Mono's click toggles a button that does not check itself; .NET leaves that to this handler.
        If Type.GetType("Mono.Runtime") Is Nothing Then thisRegUnit.Checked = Not thisRegUnit.Checked

        If thisRegUnit.Checked Then
            'Check all child project units
            For Each c As Control In pnlRegUnits.Controls
                Dim rb As RadioButton
                If TypeOf (c) Is RadioButton Then
                    rb = CType(c, RadioButton)
                Else
                    Continue For
                End If
                If TypeOf (rb.Tag) Is DataAccessModule.PELTALINExportImport.ProjectUnitRow Then
                    If CType(rb.Tag, DataAccessModule.PELTALINExportImport.ProjectUnitRow).ProjectUnit_RegistrationUnitGUID = CType(thisRegUnit.Tag, DataAccessModule.PELTALINExportImport.RegistrationUnitRow).RegistrationUnit_GUID Then
                        rb.Checked = True
                    End If
                End If
                If TypeOf (rb.Tag) Is DataAccessModule.PELTALINExportImport.MacroPlotRow Then
                    If CType(rb.Tag, DataAccessModule.PELTALINExportImport.MacroPlotRow).MacroPlot_RegistrationUnit_GUID = CType(thisRegUnit.Tag, DataAccessModule.PELTALINExportImport.RegistrationUnitRow).RegistrationUnit_GUID Then
                        rb.Checked = True
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Makes one pass over the panel. It reads the ImportSettings checkbox and, for each button
    ''' tagged with a RegistrationUnitRow, either records it as chosen or, if it is unchecked
    ''' (disabled ones included), sets IncludeNoMP to False. Example: with three units where the
    ''' first and third are checked, count reaches 2, unitList becomes "guid1,guid3", _addedUnits
    ''' holds two rows, and IncludeNoMP is False because of the second unit.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        'Get the list of "checked" radiobuttons
        Dim count As Integer = 0
        Dim unitList As String = ""
        Dim IncludeNoMP As Boolean = True
        Dim ImportSettings As Boolean = False
        Dim TrackAuditing As Boolean = My.Application.gbl_AuditingEnabled

        Try
            'check for the checkbox import view settings to be checked.

            For Each c As Object In pnlRegUnits.Controls

                Dim rb As RadioButton
                If TypeOf (c) Is RadioButton Then
                    rb = CType(c, RadioButton)
                ElseIf TypeOf (c) Is CheckBox Then
                    If CType(c, CheckBox).Name = "ImportSettings" Then
                        ImportSettings = CType(c, CheckBox).Checked
                        Continue For
                    Else
                        Continue For
                    End If
                Else
                    Continue For
                End If

                If TypeOf (rb.Tag) Is DataAccessModule.PELTALINExportImport.RegistrationUnitRow Then
                    If rb.Checked Then
                        count += 1
                        ' A comma is placed before every GUID except the first, so the list has no
                        ' trailing comma.
                        If Not count = 1 Then unitList += ","
                        _addedUnits.Add(rb.Tag)
                        unitList += CType(rb.Tag, DataAccessModule.PELTALINExportImport.RegistrationUnitRow).RegistrationUnit_GUID.ToString
                    Else
                        IncludeNoMP = False
                    End If
                End If
            Next

            'just close the form if nothing was selected.
            If count = 0 Then
                ' With nothing checked, the form stays open so the user can choose again.
                Me.BringToFront()
                MsgBox("You must select at least 1 administrative unit, project unit or macroplot to import", MsgBoxStyle.SystemModal)
                _addedUnits.Clear()
                Exit Sub
            End If

            'Set up the progress bar
            _LoadingList = True
            _ProgressText = "Please wait. Importing administrative unit/project unit/macro plot data..."
            Dim ProgressThread As Threading.Thread = New Threading.Thread(AddressOf ThreadTask)
            ProgressThread.IsBackground = True
            ProgressThread.Start()

            'Import the units
            Dim importer As PELTALIN.DataAccessModule.ImportData = New DataAccessModule.ImportData(_dset, My.Application.CurrentPELTALINDataInstance, unitList, Nothing, Nothing, Nothing, Nothing, IncludeNoMP, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, ImportSettings, TrackAuditing)

            'Close form
            _LoadingList = False

            ' Bring the form back in front of the progress window, which the background thread has
            ' just been told to close.
            Me.BringToFront()
            Me.Focus()

            ' The list of items not imported is shown only when the importer reports a non-empty
            ' NotImportedStr.
            If Not String.IsNullOrEmpty(importer.NotImportedStr) Then
                Dim MPNI As MacroPlotsNotImported = New MacroPlotsNotImported(importer.NotImportedStr)
                MPNI.Show()
            End If

            Me.Close()

        Catch ex As Exception
            ' The flag is cleared before closing so the progress thread stops and closes its
            ' window even when the import throws.
            _LoadingList = False
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            Me.Close()
        End Try

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Public ReadOnly Property AddedRegistrationUnits As ArrayList
        Get
            Return _addedUnits
        End Get
    End Property

    ''' <summary>
    ''' Runs on the background thread, which creates and shows its own progress window. It then
    ''' polls _LoadingList every 250 ms, refreshing the window, and closes the window once the flag
    ''' is cleared. The text is read once at the start, so _ProgressText must be set before the
    ''' thread is started.
    ''' </summary>
    Private Sub ThreadTask()
        Dim p As Utilities.ProgressBar = New Utilities.ProgressBar()
        p.Text = _ProgressText
        p.TopLevel = True
        p.BringToFront()
        p.TopMost = True
        p.Show()
        Do While _LoadingList
            p.Update()
            p.Refresh()
            System.Threading.Thread.Sleep(250)
        Loop
        _LoadingList = False
        p.Close()
    End Sub

    ''' <summary>
    ''' Shared between the UI thread and the progress thread with no lock. The UI thread sets it
    ''' True before starting the thread and False when its work is done.
    ''' </summary>
    Private _LoadingList As Boolean = False
    Private _ProgressText As String

End Class
