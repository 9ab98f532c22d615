Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities

Namespace WinControls.RegistrationUnit
Public Class RegistrationUnit_Selector
    Private _RegistrationUnitTable As PELTALINDataSet.RegistrationUnitDataTable
    Private _RegistrationUnitDataSet As DataSet
    Private _RegistrationUnitConnectionString As String
    Private _SchemaVersion As String
    Private _SchemaName As String
    Private _ProgressText As String
    Private _LoadingList As Boolean
    Private _ImportPath As String = Nothing
    Private _ExportWritten As Boolean

    Public Sub New(ByVal RegistrationUnitDataSet As DataSet, ByVal RegistrationUnitConnectionString As String)
        'initialize components within form
        InitializeComponent()
        Try
            _LoadingList = False
            _ProgressText = ""

            'Store the input datasets locally
            _RegistrationUnitDataSet = RegistrationUnitDataSet
            ' The dataset must contain a table named RegistrationUnit; exceptions are logged and
            ' not rethrown, so a missing table leaves the form open with no rows to list.
            _RegistrationUnitTable = RegistrationUnitDataSet.Tables("RegistrationUnit")
            _RegistrationUnitConnectionString = RegistrationUnitConnectionString
        Catch ex As Exception
            'Log the exception
            LogExceptionInFormNew(ex, False)
        End Try
    End Sub
    Public Sub New(ByVal RegistrationUnitDataSet As DataSet, ByVal RegistrationUnitConnectionString As String, ByVal SchemaVersion As String, ByVal SchemaName As String)
        'initialize components within form
        InitializeComponent()
        Try
            _LoadingList = False
            _ProgressText = ""

            'Store the input datasets locally
            _RegistrationUnitDataSet = RegistrationUnitDataSet
            _SchemaVersion = SchemaVersion
            _SchemaName = SchemaName
            ' Same as the two-argument constructor, but also keeps the schema version and name.
            _RegistrationUnitTable = RegistrationUnitDataSet.Tables("RegistrationUnit")
            _RegistrationUnitConnectionString = RegistrationUnitConnectionString
        Catch ex As Exception
            'Log the exception
            LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    Private Sub RegistrationUnit_Selector_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Add Solution Name to the form text
            Text = My.Application.gbl_CurrentSolutionName & Text

            'Hide buttons based on access level
            If CInt(My.Application.gbl_UserAccessLevel) > 1 Then
                btnNewRegUnit.Visible = False
                btnEditRegUnit.Visible = False
                btnImportRegUnit.Visible = False
                btnDelete.Visible = False
            End If
            'Populate panel with registration units
            Dim TempGUIDs() As Guid = {Guid.Empty}
            ' Fills the list with no unit preselected.
            FillRegUnitRadioButtons(TempGUIDs)
        Catch ex As Exception
            'Log the exception
            LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    Private Sub checkChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TempCount As Integer = 0
        ' Every control in the panel is cast to CheckBox here and in the other handlers, so
        ' FillRegUnitRadioButtons must stay the only thing that adds to it.
        For Each MyRadioButton As CheckBox In pnlRegistrationUnitSelection.Controls
            If MyRadioButton.Checked = True Then
                TempCount += 1
            End If
        Next

        ' Continue and Edit act on a single unit, so they are disabled while two or more boxes are
        ' checked; export and the zero-checked case are left to their own handlers.
        If TempCount > 1 Then
            btnContinue.Enabled = False
            btnEditRegUnit.Enabled = False
        Else
            btnContinue.Enabled = True
            btnEditRegUnit.Enabled = True
        End If

    End Sub
    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        Try
            'Verify a selection was made from the check boxes
            For Each MyRadioButton As CheckBox In pnlRegistrationUnitSelection.Controls
                If MyRadioButton.Checked Then
                    ' Setting DialogResult on the modal form closes it once this handler returns,
                    ' so the label below only stays on screen when no box was checked.
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            Next MyRadioButton

            'User must have made selection before OK was clicked
            lblNoRegUnitNotification.Visible = True
        Catch ex As Exception
            'Log the exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub btnNewRegUnit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewRegUnit.Click
        Dim TempForm As New RegistrationUnit_Builder(_RegistrationUnitDataSet, _RegistrationUnitConnectionString)
        Try
            'Display Registration Unit Builder form to add new registration Unit to the data set
            Me.TopMost = False


            ' Both OK and Cancel rebuild the list; only OK preselects the newly built unit.
            Select Case TempForm.ShowDialog()
                Case Windows.Forms.DialogResult.OK
                    'Get rows from dataset
                    Dim TempGUIDs() As Guid = {TempForm.RegistrationUnitRow.RegistrationUnit_GUID}
                    FillRegUnitRadioButtons(TempGUIDs)
                Case Windows.Forms.DialogResult.Cancel
                    'User clicked cancel in the Setup screen
                    Dim TempGUIDs() As Guid = {Guid.Empty}
                    FillRegUnitRadioButtons(TempGUIDs)
            End Select
        Catch ex As Exception
            'Log the exception
            LogExceptionInHandler(ex, False)
        Finally
            Me.TopMost = True
            TempForm.Dispose()
        End Try
    End Sub
    Private Sub btnEditRegUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditRegUnit.Click
        Dim TempRow As PELTALINDataSet.RegistrationUnitRow = Nothing
        Try
            ' This form is TopMost; turning that off lets the child dialog appear above it, and
            ' Finally restores it even if the dialog throws.
            Me.TopMost = False
            'Get the selected check box
            For Each MyRadioButton As CheckBox In pnlRegistrationUnitSelection.Controls
                If MyRadioButton.Checked Then
                    'Retrieve the selected row from the editing dataset
                    For Each MyDataRow As PELTALINDataSet.RegistrationUnitRow In _RegistrationUnitTable.Rows
                        ' Rows are matched by display name, not GUID; the loop does not stop, so
                        ' if two rows share a name the last one wins.
                        If MyDataRow.RegistrationUnit_Name = MyRadioButton.Text Then
                            TempRow = MyDataRow
                        End If
                    Next
                    ' Only the first checked box is used for editing.
                    Exit For
                End If
            Next MyRadioButton

            'Reset notification label
            If Not TempRow Is Nothing Then

                lblNoRegUnitNotification.Visible = False
                Dim TempForm As New RegistrationUnit_Builder(_RegistrationUnitDataSet, TempRow, _RegistrationUnitConnectionString)

                Select Case TempForm.ShowDialog()
                    Case Windows.Forms.DialogResult.OK
                        Dim TempGUIDs() As Guid = {TempForm.RegistrationUnitRow.RegistrationUnit_GUID}
                        FillRegUnitRadioButtons(TempGUIDs)

                    Case Windows.Forms.DialogResult.Cancel
                End Select
                TempForm.Dispose()
            Else
                lblNoRegUnitNotification.Visible = True
            End If
        Catch ex As Exception
            'Log the exception
            LogExceptionInHandler(ex, False)
        Finally
            Me.TopMost = True
        End Try

    End Sub
    Private Sub btnImportRegUnit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportRegUnit.Click
        'Try catch block
        Dim OpenFileDBox As New OpenFileDialog()
        Try
            'Allow user to locate the export file. Only .xml file types allowed.
            OpenFileDBox.Filter = "PELTALIN XML Data Export(*.xml)|*.xml|All Files(*.*)|*.*"
            OpenFileDBox.InitialDirectory = ""

            Dim MyResult As DialogResult = OpenFileDBox.ShowDialog()
            Dim ImportPath As String
            If MyResult = Windows.Forms.DialogResult.OK Then
                ImportPath = OpenFileDBox.FileName
            Else
                Exit Sub
            End If
            Dim existingNames As New List(Of String)
            Dim existingGuids As New List(Of Guid)
            For Each c As Control In pnlRegistrationUnitSelection.Controls
                If TypeOf (c) Is CheckBox Then
                    existingNames.Add(DirectCast(c, CheckBox).Text)
                    ' Existing names and GUIDs are handed to the import form so it can compare the
                    ' file contents against units already listed.
                    existingGuids.Add((DirectCast(DirectCast(c, CheckBox).Tag, PELTALINDataSet.RegistrationUnitRow)).RegistrationUnit_GUID)
                End If
            Next

            Dim TempForm As New RegistrationUnit_Import(ImportPath, _RegistrationUnitConnectionString, existingNames, existingGuids)
            ' The import form is only shown if it was not already disposed during construction.
            If Not TempForm.IsDisposed Then
                TempForm.ShowDialog()

                TempForm.BringToFront()
                ' The table is refilled from the data instance so the rebuilt boxes include what
                ' the import stored.
                My.Application.CurrentPELTALINDataInstance.FillRegistrationUnitTable(_RegistrationUnitTable)
                'Refresh the radio buttons
                Dim TempGUIDs() As Guid = {Guid.Empty}
                FillRegUnitRadioButtons(TempGUIDs)

                'bring selector to front so user isn't confused. It works ok on my machine, but different tests gave different results. 
                Me.BringToFront()
            End If
            TempForm.Dispose()

        Catch ex As Exception
            'Log the exception
            LogExceptionInHandler(ex, False)
        Finally
            OpenFileDBox.Dispose()
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes the modal dialog and reports Cancel to the caller.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnExportAdminUnits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportAdminUnits.Click
        Dim SaveFileXml As New SaveFileDialog
        Dim FilePath As String
        Dim CheckedCounter As Int32 = 0
        Dim CheckedGuids As String = ""
        Dim PickerRow As PELTALINDataSet.RegistrationUnitRow = Nothing
        Try
            'Allow user to save on their desired location, make name of file unique.
            SaveFileXml.Filter = "PELTALIN XML Data Export(*.xml)|*.xml|All Files(*.*)|*.*"
            SaveFileXml.InitialDirectory = ""

            'Get the checked items and store Guids in string
            For Each MyRadioButton As CheckBox In pnlRegistrationUnitSelection.Controls
                If MyRadioButton.Checked Then
                    CheckedCounter += 1
                    'If not first selected add comma
                    If Not CheckedCounter = 1 Then
                        ' Builds a comma-separated GUID list, e.g. two checked units give
                        ' "guidA,guidB" with no trailing comma.
                        CheckedGuids &= ","
                    End If
                    'Get the row that is checked and store the Guid
                    PickerRow = CType(MyRadioButton.Tag, PELTALINDataSet.RegistrationUnitRow)
                    CheckedGuids &= PickerRow.RegistrationUnit_GUID.ToString
                End If
            Next

            'Check that at least one item was checked
            If CheckedCounter < 1 Then
                MsgBox("You must select at least 1 Administrative Unit to export")
                Exit Sub
            End If

            Dim MyResult As DialogResult = SaveFileXml.ShowDialog()

            If MyResult = Windows.Forms.DialogResult.OK Then
                FilePath = SaveFileXml.FileName
            Else
                Exit Sub
            End If
            'Set the loading flag to true
            _LoadingList = True

            'Create progress bar
            _ProgressText = "Please wait. Exporting Administration units..."
            Dim t As New Threading.Thread(AddressOf ThreadTask)
            ' A background thread does not keep the process alive if the application exits while
            ' it runs.
            t.IsBackground = True
            t.Start()

            'Export data
            Dim PELTALINRegData As PELTALINExportImport = My.Application.CurrentPELTALINDataInstance.GetExport(_RegistrationUnitConnectionString, CheckedGuids, Nothing, Nothing, Nothing)

            'Write Data to the file
            PELTALINRegData.WriteXml(FilePath)
            _ExportWritten = True

            'close progress bar
            _LoadingList = False

            'Show message to user
            MsgBox("Export Complete")

        Catch ex As Exception
            _LoadingList = False
            'Log the exception
            LogExceptionInHandler(ex, False)
        Finally
            SaveFileXml.Dispose()
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim CheckedGuid As Guid
        Dim Result As Int32
        Try
            'Get the checked Guid
            Dim CheckedFound As Boolean = False
            For Each MyRadioButton As CheckBox In pnlRegistrationUnitSelection.Controls
                If MyRadioButton.Checked Then
                    If CheckedFound Then
                        MsgBox("Select only one admin unit to delete")
                        Return
                    End If

                    CheckedFound = True
                    ' At most one box may be checked to delete; a second checked box stops the
                    ' loop before anything is removed.
                    CheckedGuid = DirectCast(MyRadioButton.Tag, PELTALINDataSet.RegistrationUnitRow).RegistrationUnit_GUID
                End If
            Next
            'Quit if no check boxes were selected
            If Not CheckedFound Then
                MsgBox("Please select an admin unit to delete")
                Return
            End If

            'prompt user for the final delete confirmation
            Dim UserWantsToDelete As MsgBoxResult = MsgBox("Are you sure you want to delete this administration unit?", MsgBoxStyle.YesNo)
            'Return is 'No'. User doesn't want to delete, just quit processing
            If UserWantsToDelete = MsgBoxResult.No Then
                Return
            End If
            'Result is 'Yes', continue on, Ask if the user wants to save a backup
            Result = MsgBox("Would you like to create a backup of this administration unit before deleting?", MsgBoxStyle.YesNoCancel)
            'Return is 'Yes', export data
            If Result = MsgBoxResult.Yes Then
                ' The export handler shows its own save dialog and returns nothing; it sets the
                ' flag once the file is written, so the unit is kept when the user cancels that
                ' dialog or the export fails.
                _ExportWritten = False
                btnExportAdminUnits_Click(Nothing, Nothing)
                If Not _ExportWritten Then Return
                'Return is 'Cancel', stop processing immediately
            ElseIf Result = MsgBoxResult.Cancel Then
                ' Cancel stops everything, while No skips the backup and still deletes.
                Return
            End If
            'If user chooses to delete...
            If My.Application.CurrentPELTALINDataInstance.DeleteRegistrationUnit(CheckedGuid) Then
                'Refresh data and check boxes
                My.Application.CurrentPELTALINDataInstance.FillRegistrationUnitTable(_RegistrationUnitTable)
                Dim TempGUIDs() As Guid = {Guid.Empty}
                FillRegUnitRadioButtons(TempGUIDs)

                Me.BringToFront()
            End If

        Catch ex As Exception
            'Log the exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Function alreadyThere(ByVal rowGuid As Guid) As Boolean
        For Each r As PELTALINDataSet.RegistrationUnitRow In _RegistrationUnitTable
            If r.RegistrationUnit_GUID = rowGuid Then
                Return True
            End If
        Next

        Return False

    End Function

    Private Sub FillRegUnitRadioButtons(ByVal SelectedRegGuids() As Guid)
        Dim MyCheckBox As CheckBox
        Try
            'Clear all the controls from the panel control
            pnlRegistrationUnitSelection.Controls.Clear()

            'Loop through and create a check box for each row in the datatable
            For Each MyDataRow As PELTALINDataSet.RegistrationUnitRow In _RegistrationUnitTable.Rows
                MyCheckBox = New CheckBox
                MyCheckBox.Text = MyDataRow.RegistrationUnit_Name
                ' The row is kept in Tag; Delete, Export, Import and the RegistrationUnitRow
                ' property all read the unit GUID back from it.
                MyCheckBox.Tag = MyDataRow
                MyCheckBox.Padding = New System.Windows.Forms.Padding(5, 3, 5, 3)

                'If this row is the currently selected registration unit then select it
                For Each g As Guid In SelectedRegGuids
                    ' A row is checked when its GUID is in the array, so several units can start
                    ' checked.
                    If g.Equals(MyDataRow.RegistrationUnit_GUID) Then
                        MyCheckBox.Checked = True
                    End If
                Next

                AddHandler MyCheckBox.CheckedChanged, AddressOf checkChanged

                'add the check box into the panel
                pnlRegistrationUnitSelection.Controls.Add(MyCheckBox)
                ' With Dock Top, WinForms docks controls from the back of the z-order first, so
                ' bringing each new box to the front stacks it under the previous one and keeps
                ' table row order from top to bottom.
                MyCheckBox.BringToFront()

                MyCheckBox.Dock = DockStyle.Top
            Next

        Catch ex As Exception
            'write the exception to the log
            LogExceptionInFunction(ex, False)

        End Try
    End Sub

    Private Sub ThreadTask()
        Dim TempProgressBar As New PELTALIN.Utilities.ProgressBar
        TempProgressBar.Text = _ProgressText
        TempProgressBar.TopMost = True
        TempProgressBar.TopLevel = True
        TempProgressBar.BringToFront()
        TempProgressBar.Show()
        TempProgressBar.BringToFront()

        Do While _LoadingList
            TempProgressBar.Update()
            TempProgressBar.Refresh()
            Threading.Thread.Sleep(250)
        Loop

        _LoadingList = False
        TempProgressBar.Close()

    End Sub
    Public ReadOnly Property RegistrationUnitRow() As PELTALINDataSet.RegistrationUnitRow
        Get
            For Each MyRadioButton As CheckBox In pnlRegistrationUnitSelection.Controls
                If MyRadioButton.Checked Then
                    ' Returns the first checked unit, or Nothing when no box is checked.
                    Return DirectCast(MyRadioButton.Tag, PELTALINDataSet.RegistrationUnitRow)
                End If
            Next
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property ImportPath As String
        Get
            Return _ImportPath
        End Get
    End Property
End Class
End Namespace
