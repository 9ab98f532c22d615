' Provides the data-entry screen for one protocol's duff and litter method on a single sample
' event. The constructor stores the sample event and sets fonts. The Load handler then looks up a
' fixed protocol and method, gets a table adapter that holds that method's method-level and
' sample-level attribute tables, and binds a BindingSource to the sample table. It also builds six
' sample attribute boxes and the method grid. Every other member relies on the adapter and binding
' source created in Load. A data entry raises the adapter's BeginCollection event, which adds the
' single sample attribute row when none exists. Save_Changes runs ShowErrors and HasErrors, forces
' Visited to true, and then writes both tables through updateDataTables; CSV import, CSV export
' and the constants editor each save first.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.Utils

Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.DataEntry
Public Class DataEntry_SurfaceFuelsDuffLittProtocolEntryControl
    Inherits AbstractBuilderControl

#Region " DESIGNER "
#Region " DESIGNER DECLARATIONS "

    ''' <summary>
    ''' Sample event passed in by the caller; the Load handler hands it to the table factory so the
    ''' adapter only holds rows for this event.
    ''' </summary>
    Private _SampleEventRow As PELTALINDataSet.SampleEventRow
    ''' <summary>
    ''' Protocol row found by a fixed GUID in the Load handler; CurrentEditRow returns it, and its
    ''' Protocol_Name is used as the caption of the save error message boxes.
    ''' </summary>
    Private _ProtocolRow As ProtocolManagerDataAccess.PMDataSet.ProtocolRow

    ''' <summary>
    ''' Set only in the Load handler; every handler, ShowErrors, Save_Changes and the CSV routines
    ''' read its MethodAttributeDataTable and SampleAttributeDataTable, so they assume Load has
    ''' already run.
    ''' </summary>
    Private _DuffLittTableAdapter As PELTALINDataAccess.DataTableTableAdapter
    ''' <summary>
    ''' Method row whose Method_GUID selects the adapter's tables, the grid control built on load,
    ''' and the rows CSV import and export work on.
    ''' </summary>
    Private _DuffLittMethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow
    Private _Connection As IDbConnection

#End Region
#Region " DESIGNER GENERATED CODE "

    ''' <summary>
    ''' Passes an empty DataSet to the base builder control and does only fixed setup here; all data
    ''' lookups wait for the Load handler because they need the running application's current data
    ''' instance.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)
        MyBase.New(New DataSet)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' The constructor only keeps the row; it is first used when Load asks the factory for
            ' a table adapter.
            _SampleEventRow = SampleElementRow
            _Connection = connection
            'Add change handlers
            AddHandler Me.CancelChanges, AddressOf OnCancelChanges

            ' The button is hidden, but its Checked state is still the flag that BeginCollection,
            ' OnCancelChanges, the clear and import handlers read and set.
            btnBeginCollection.Visible = False
            ' Each toolbar button in this block gets the same 8.25 point bold sans-serif font, and
            ' the five separator labels below get an 11 point font.
            mnbSave.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstants.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsFWD_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelContstantsCWD_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsDL_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCsvImport.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCsvExport.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lblMainToolBarSeparator1.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator2.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator3.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator4.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator5.Font = New Font(FontFamily.GenericSansSerif, 11)
        Catch ex As Exception
            ' The exception is logged, not rethrown, so the control is still created even if a
            ' line in this block fails.
            LogExceptionInFormNew(ex, False)
        End Try
    End Sub

#End Region
#End Region

#Region " DESIGNER EVENT HANDLING "

    ''' <summary>
    ''' Builds the screen at load time. It finds the protocol and method rows and gets the adapter
    ''' for this method and sample event, binds the sample attribute table, and adds six attribute
    ''' boxes and the method grid. It then registers both tables with the base control and shows any
    ''' required-field errors at once.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Create a datatable-based control.
            'If you need more than one of these Entry Controls within a given window,  (AKA Stream Temp Collection)  then you will 
            ' have to create separate tableadapters for each control.  
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("89b0a2cc-3f83-4b97-91ea-8d68e29e07b6"))

            'Find Parent Method GUID
            _DuffLittMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("d982e2ee-a4cb-4e12-8149-4cf8a643fbfb"))

            'Get the datatable adaper based on the parent method and sample event 
            _DuffLittTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                                                                 _DuffLittMethodRow, _
                                                                                 _SampleEventRow, _
                                                                                 My.Application.CurrentPELTALINDataInstance)
            'wire up an event handler with the table adapter to receive a begin collection raised by code
            AddHandler _DuffLittTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection


            ' The Handles clauses on ListChanged and CurrentItemChanged attach to this field, so
            ' assigning the new instance here is what connects those two handlers.
            _DuffLittSampleBindingSource = New BindingSource
            ' BindingComplete copies each binding's error text onto the ErrorProvider for the
            ' bound box.
            AddHandler _DuffLittSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' An empty DataMember binds straight to the sample attribute table, which holds at
            ' most the one row this event uses.
            _DuffLittSampleBindingSource.DataSource = _DuffLittTableAdapter.SampleAttributeDataTable
            _DuffLittSampleBindingSource.DataMember = ""
            ' A row that is already there means data was collected before. Checking the toggle now
            ' stops BeginCollection from adding a second row.
            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then btnBeginCollection.Checked = True

            'Moved to DataEntryControl as shared function 6/8/2010
            Dim control As Control

            ' Each box is bound to the same binding source, so all six edit columns of the one
            ' sample attribute row. Docking Top and calling BringToFront puts each new box below
            ' the earlier ones: the first box added ends up at the top of its panel.
            control = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("b5553d45-341c-41de-b08f-939c7bedc89c")), _
                                                       My.Application.CurrentPELTALINDataInstance, _
                                                       MethodDataEntryLauncher.AttributeType.SampleLevel, _
                                                       _DuffLittSampleBindingSource, _
                                                       My.Application.gbl_RegistrationUnitGUID(), _
                                                       Nothing)
            control.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(control)
            control.BringToFront()

            '=========================================
            control = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("54f76164-7e34-4450-ab5b-ddb012248d8b")), _
                                                       My.Application.CurrentPELTALINDataInstance, _
                                                       MethodDataEntryLauncher.AttributeType.SampleLevel, _
                                                       _DuffLittSampleBindingSource, _
                                                       My.Application.gbl_RegistrationUnitGUID(), _
                                                       Nothing)
            control.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(control)
            control.BringToFront()

            control = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ca7a53f2-f936-4a2a-af4e-e6414f126ecd")), _
                                                       My.Application.CurrentPELTALINDataInstance, _
                                                       MethodDataEntryLauncher.AttributeType.SampleLevel, _
                                                       _DuffLittSampleBindingSource, _
                                                       My.Application.gbl_RegistrationUnitGUID(), _
                                                       Nothing)
            control.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(control)
            control.BringToFront()

            ' The last three boxes use the same pattern but go into the second panel,
            ' pnlDuffLittSampAttr1, in the order they are created.
            control = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("5aa8ffd9-4900-4f70-9392-f44e8cb00958")), _
                                                       My.Application.CurrentPELTALINDataInstance, _
                                                       MethodDataEntryLauncher.AttributeType.SampleLevel, _
                                                       _DuffLittSampleBindingSource, _
                                                       My.Application.gbl_RegistrationUnitGUID(), _
                                                       Nothing)
            control.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(control)
            control.BringToFront()

            control = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("629a452b-7d5c-4bbc-bf5f-aca492a04850")), _
                                                       My.Application.CurrentPELTALINDataInstance, _
                                                       MethodDataEntryLauncher.AttributeType.SampleLevel, _
                                                       _DuffLittSampleBindingSource, _
                                                       My.Application.gbl_RegistrationUnitGUID(), _
                                                       Nothing)
            control.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(control)
            control.BringToFront()

            control = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6f186723-b37c-4d4c-ae7a-aff97ccf19ec")), _
                                                       My.Application.CurrentPELTALINDataInstance, _
                                                       MethodDataEntryLauncher.AttributeType.SampleLevel, _
                                                       _DuffLittSampleBindingSource, _
                                                       My.Application.gbl_RegistrationUnitGUID(), _
                                                       Nothing)
            control.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(control)
            control.BringToFront()

            '=====================================================================================

            '======================================
            'DUFF LITTER
            'Get the duff litter control
            control = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_DuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _DuffLittTableAdapter, My.Application.gbl_RegistrationUnitGUID(), True, My.Application.gbl_UserAccessLevel)
            control.Dock = DockStyle.Fill
            pnlDuffLitt.Controls.Add(control)
            ' Runs after the grid exists because it replaces the grid's DLFuConSt column with a
            ' combo box column.
            ModifySurfaceFuelsDL(control)
            '============================
            'Add the table to the control's table collection
            'This is very important. This is what initiates the control to call begin collection methods
            'when a value is entered.
            Me.AddDataTable(_DuffLittTableAdapter.MethodAttributeDataTable)
            Me.AddDataTable(_DuffLittTableAdapter.SampleAttributeDataTable)
            ' Called at load so blank required values, such as an empty DLFuConSt cell, are marked
            ' before the user makes any change.
            ShowErrors()
        Catch ex As Exception
            ' Logged without rethrowing, so a failure partway leaves the panels partly built.
            LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' SetError with the binding's ErrorText sets the error marker; an empty ErrorText clears it,
    ''' so a successful binding removes an earlier error.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            Me.ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps chkVisited in step with the Visited column of the current row: DBNull shows as
    ''' Indeterminate, otherwise the stored Boolean. When there is no row, Current is not a
    ''' DataRowView and the check box is left as it is.
    ''' </summary>
    Private Sub _DuffLittSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _DuffLittSampleBindingSource.ListChanged
        If TypeOf _DuffLittSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CType(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats the ListChanged sync for changes to the current item, so an edit to the existing row
    ''' also refreshes the check box. Setting the check box raises CheckStateChanged, which ends the
    ''' binding edit.
    ''' </summary>
    Private Sub _DuffLittSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DuffLittSampleBindingSource.CurrentItemChanged
        If TypeOf _DuffLittSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CType(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If
    End Sub

    '================================
    ' TOOLBAR 
    '================================
    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        ' Shows the constants button itself when it is activated; failures are only logged.
        Try
            mnbFuelConstants.Show()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Moving focus to the toolbar makes the control being edited run its Validating and Validated
    ''' events first. For chkVisited, those events write the Visited value into the row before
    ''' Save_Changes reads it. The cursor is put back in Finally even if the save throws.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim SaveCursor As Cursor
        Try
            SaveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Save_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = SaveCursor
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same pattern as the save handler: focus moves first so pending edits are validated,
    ''' and then the inherited Cancel_Changes runs.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim SaveCursor As Cursor
        Try
            SaveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Cancel_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = SaveCursor
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same focus-then-act pattern before deleting the grid's current row through
    ''' Delete_Records.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim SaveCursor As Cursor
        Try
            SaveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Delete_Records()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = SaveCursor
        End Try
    End Sub
    Private Sub mnbFuelConstantsFWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsFWD_Edit.Activate
        Dim frm As FuelConstants.FuelConstants_FWD_Builder
        Try
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelContstantsCWD_Edit.Activate
        Dim frm As FuelConstants.FuelConstants_CWD_Builder
        Try
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Saves first and opens the duff and litter constants editor only if the save succeeds. When
    ''' the dialog reports ChangesSaved, the method attribute table is refilled from the database.
    ''' The adapter type is chosen by the database instance type: SQL Server and SQLServerManyTables
    ''' use SqlDataAdapter, and SQLCE uses SqlCeDataAdapter.
    ''' </summary>
    Private Sub mnbFuelConstantsDL_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsDL_Edit.Activate
        Dim frm As FuelConstants.FuelConstants_DL_Builder

        Try
            'Save changes, 
            'Run the constants builder
            If Save_Changes() Then
                frm = New FuelConstants.FuelConstants_DL_Builder()
                frm.ShowDialog()
                If frm.ChangesSaved Then
                    'if changes are saved, refill the dataadapter
                    _DuffLittTableAdapter.MethodAttributeDataTable.Rows.Clear()
                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        With CType(_DuffLittTableAdapter.MethodAttributeDataAdapter, SqlClient.SqlDataAdapter)
                            Try
                                ' The refill runs only when the sample attribute row exists; with
                                ' no sample row, the method table is left empty.
                                If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then .Fill(_DuffLittTableAdapter.MethodAttributeDataTable)
                            Catch ex As SqlClient.SqlException
                                ' The select text is logged with the exception to help trace a
                                ' failed refill. Return leaves the handler, but Finally still
                                ' disposes the dialog.
                                LogWarning("Select command: " & .SelectCommand.CommandText)
                                LogExceptionInHandler(ex, False)
                                Return
                            End Try
                        End With
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        With CType(_DuffLittTableAdapter.MethodAttributeDataAdapter, SqlServerCe.SqlCeDataAdapter)
                            Try
                                If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then .Fill(_DuffLittTableAdapter.MethodAttributeDataTable)
                            Catch ex As SqlServerCe.SqlCeException
                                LogWarning("Select command: " & .SelectCommand.CommandText)
                                LogExceptionInHandler(ex, False)
                                Return
                            End Try
                        End With
                    End If
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            ' Runs on every path, including the early Returns inside the refill blocks.
            If frm IsNot Nothing Then frm.Dispose()
        End Try
    End Sub

    'In some cases, the textbox controls with no default value have not updated the row before Saving_changes was run
    'if the user modifies the textbox and clicks save immediately.
    'This method calls begin edit which in turn causes all textbox controls to call EndDataEntryEdit
    'ensuring that the updates are pushed to the controls.
    Private Sub EndEdits(ByVal iControl As Control)
        ' Walks the tree depth-first: each child's subtree is finished before that child, if it is
        ' a DataEntryControl, ends its own edit.
        Dim cbxCollection As Control
        'recurse, but precede and follow each control recursion with an enddaentryedit call. This allows the
        'selection of the equipment first
        For Each cbxCollection In iControl.Controls
            EndEdits(cbxCollection)
            If TypeOf cbxCollection Is DataEntryControl Then
                EndDataEntryEdits(cbxCollection)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pushes every pending edit into the data tables. Nested entry controls end their edits first,
    ''' and then the sample binding source commits its current row. ShowErrors, HasChanges and
    ''' EndMethodEdit call this so they see current values.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            ' Force table adapters to include all changes.

            EndEdits(Me)
            _DuffLittSampleBindingSource.EndEdit()

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Catches each control's failure on its own, so one bad control is logged and the recursion in
    ''' EndEdits goes on to the rest.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Passing Nothing means no table is excluded, so BeginCollection adds the sample row whenever
    ''' the toggle is checked and the table is empty.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            BeginCollection(Nothing)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the empty sample attribute row only when the toggle is checked, the table has no rows,
    ''' and the event did not come from the sample table itself. For example, a first value typed in
    ''' the grid passes MethodAttributeDataTable and adds the row; a value typed in a sample box
    ''' passes SampleAttributeDataTable and adds nothing. Rows.Count includes rows marked Deleted,
    ''' so an unsaved deleted row also blocks the add.
    ''' </summary>
    Private Sub BeginCollection(ByVal table As DataTable)
        If btnBeginCollection.Checked Then
            'Begin collection turned on
            'Check if data is present
            'Any records present means that data has already been collected
            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso (table Is Nothing OrElse Not table.Equals(_DuffLittTableAdapter.SampleAttributeDataTable)) Then
                'no records present
                'begin edit
                _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Add(_DuffLittTableAdapter.SampleAttributeDataTable.NewRow)
            End If
        End If
    End Sub
    'This method provides begin collection support to table adapters.
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
        Try
            If Not btnBeginCollection.Checked Then
                'If begin collection was NOT checked, set it to checked
                'This will ensure that all other controls respond to the touch of a control for data entry.
                btnBeginCollection.Checked = True
                BeginCollection(table)
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' If a cancel leaves the sample table empty, this resets the toggle so the next entry raises
    ''' collection again and recreates the row.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If btnBeginCollection.Checked And _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Commits pending edits and lets the adapter refresh its errors. The Visited column error is
    ''' then copied to chkVisited, and every grid row whose DLFuConSt cell is blank is flagged. The
    ''' flag goes in three places: the cell's error text, the ErrorProvider on the grid, and a
    ''' column error on the bound DataRow. The DataRow column error makes
    ''' MethodAttributeDataTable.HasErrors true, which is what HasErrors and Save_Changes test.
    ''' </summary>
    Private Sub ShowErrors()
        Try
            'Clears errors
            EndEdit()
            _DuffLittTableAdapter.ShowErrors()
            Dim row As DataRowView
            Dim column As DataColumn
            For Each row In _DuffLittSampleBindingSource
                For Each column In row.Row.Table.Columns
                    Select Case column.ColumnName
                        Case "Visited"
                            ErrorProvider.SetError(chkVisited, row.Row.GetColumnError(column))
                    End Select
                Next
            Next
            'Check if there are any datagridviews on the form, if the form contains the column we're concerned with, set required errors.
            'Checks added to accomodate 2 grids on the ground fuel depth control
            Dim dgvFine As DataGridView = GetDataGridViewInControl(pnlDuffLitt)

            'Check if the form contains the column we're concerned with
            If dgvFine.Columns.Contains("DLFuConSt") Then
                For Each gridRow As DataGridViewRow In dgvFine.Rows
                    'Get data row view
                    If TypeOf gridRow.DataBoundItem Is DataRowView Then
                        With CType(gridRow.DataBoundItem, DataRowView)
                            'get target cell
                            With gridRow.Cells("DLFuConSt")
                                'target cell is blank
                                If .FormattedValue.ToString.Length = 0 Then
                                    .ErrorText = "You must select a valid fuels constant."
                                    Me.ErrorProvider.SetError(dgvFine, "You must select a valid fuels constant.")
                                    'instruct the dataview to set the row error
                                    CType(gridRow.DataBoundItem, DataRowView).Row.SetColumnError("DLFuConSt", "You must select a valid fuels constant.")
                                End If
                            End With
                        End With
                    End If
                Next
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the text to Yes, Null or No to match the three check states. It then ends the binding
    ''' edit so a row started by AddNew in the Enter handler is committed to the table.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try
            Select Case chkVisited.CheckState
                Case CheckState.Checked
                    chkVisited.Text = "Yes"
                Case CheckState.Indeterminate
                    chkVisited.Text = "Null"
                Case CheckState.Unchecked
                    chkVisited.Text = "No"
            End Select
            _DuffLittSampleBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Entering the check box with no sample row creates one through AddNew. The check box then has
    ''' a row to write Visited into; the new row joins the table when the binding edit is ended.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            If _DuffLittSampleBindingSource IsNot Nothing AndAlso _DuffLittSampleBindingSource.Current Is Nothing AndAlso _DuffLittSampleBindingSource.Count = 0 Then
                _DuffLittSampleBindingSource.AddNew()
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the check state in the current row: Indeterminate becomes DBNull, and Checked or
    ''' Unchecked become True or False. ShowErrors then refreshes the error marks against the new
    ''' value.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If _DuffLittSampleBindingSource.Current IsNot Nothing Then
            CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        ShowErrors()
    End Sub

    ''' <summary>
    ''' Commits the row edit after validation succeeds, so the new Visited value is in the table
    ''' before any save.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        _DuffLittSampleBindingSource.EndEdit()
    End Sub

    'gets the fine woody debris data grid 
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView

        Try
            If TypeOf InputControl Is DataGridView Then
                Return CType(InputControl, DataGridView)
            Else
                For Each ctl As Control In InputControl.Controls
                    Dim datagrid As Control
                    datagrid = GetDataGridViewInControl(ctl)
                    If datagrid IsNot Nothing AndAlso TypeOf datagrid Is DataGridView Then Return CType(datagrid, DataGridView)
                Next
            End If
            Return Nothing
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function


    ''' <summary>
    ''' Replaces the grid's DLFuConSt column with a combo box column that lists the rows of the
    ''' FuelConstants_DL table. ValueMember and DisplayMember are the same column, so the code shown
    ''' is the value stored. The new column is added and given the old column's DisplayIndex before
    ''' the old column is removed, so it takes the same position and keeps the same name and data
    ''' binding.
    ''' </summary>
    Private Sub ModifySurfaceFuelsDL(ByVal CWDControl As Control)
        Dim CWDGrid As DataGridView = GetDataGridViewInControl(CWDControl)
        Dim FilterGridColumn As DataGridViewColumn
        Try
            For Each column As DataGridViewColumn In CWDGrid.Columns
                If column.Name = "DLFuConSt" Then
                    FilterGridColumn = column
                End If
            Next
            If FilterGridColumn IsNot Nothing Then
                Dim DL_ComboboxColumn As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
                DL_ComboboxColumn.Name = FilterGridColumn.Name
                DL_ComboboxColumn.DataPropertyName = FilterGridColumn.DataPropertyName

                DL_ComboboxColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL
                DL_ComboboxColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                DL_ComboboxColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                CWDGrid.Columns.Add(DL_ComboboxColumn)
                DL_ComboboxColumn.DisplayIndex = FilterGridColumn.DisplayIndex
                DL_ComboboxColumn.Tag = True
                CWDGrid.Columns.Remove(FilterGridColumn)
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

#Region " PROPERTIES "
    ''' <summary>
    ''' Returns the protocol row found on load, not a row of the attribute tables.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As DataRow
        Get
            Try
                Return _ProtocolRow
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

#End Region

#Region " PUBLIC FUNCTIONS "

    'Deletes the selected row from the filtergrid's datatable
    Public Overrides Function Delete_Records() As Boolean
        Try
            'Calls the delete row method on the first control in the pnlduffLitter's control collection
            If TypeOf pnlDuffLitt.Controls(0) Is DataEntryControl AndAlso _
                CType(pnlDuffLitt.Controls(0), DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso _
                CType(pnlDuffLitt.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then

                ' Removing the bound grid row takes the current row out of the method data, and it
                ' stays unsaved until Save_Changes runs. This happens only when the first control
                ' in the panel is a DataEntryControl with a grid and a current row.
                CType(pnlDuffLitt.Controls(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(pnlDuffLitt.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Saves only for access levels numerically below Reader. It stops with a warning when
    ''' HasErrors finds errors. Before writing, it sets Visited to True on the single live sample
    ''' row, or clears chkVisited when the row is missing or deleted. It then writes both tables in
    ''' one updateDataTables call. For example, a row whose Visited is DBNull is saved as True. On
    ''' success a new save point is set and True is returned.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try
            If My.Application.gbl_UserAccessLevel < PELTALIN.Utilities.UserAccessLevel.Reader Then
                If HasErrors() Then
                    MessageBox.Show("The form has errors." & System.Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Else
                    ' One UTC timestamp is taken before the update, so every row written in this
                    ' save gets the same update time.
                    Dim CMPUpdateTime As Date = Date.UtcNow
                    'ensure that if the visit notation has been made to the method, that the sampleattribute is 'Visited'= true
                    If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _
                        Not _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted AndAlso _
                        (IsDBNull(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse _
                        Not CType(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"), Boolean)) Then

                        _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                    End If

                    If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or _
                        (_DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _
                        _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted) Then
                        ' Setting the check box raises CheckStateChanged, which shows No and ends
                        ' the binding edit.
                        chkVisited.Checked = False
                    End If

                    ' The False argument, the auditing flag and the timestamp go to the adapter. A
                    ' False result is reported with the same message as form errors.
                    If _DuffLittTableAdapter.updateDataTables(False, _
                                                        My.Application.gbl_AuditingEnabled, _
                                                        CMPUpdateTime) Then
                        SetNewSavePoint()
                        Return True
                    Else
                        MessageBox.Show("The form has errors." & System.Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                End If
            Else
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Public wrapper that forwards to the inherited Start and logs any exception instead of
    ''' passing it to the caller.
    ''' </summary>
    Public Sub StartTape()
        Try
            Me.Start()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public wrapper that forwards to the inherited Pause and logs any exception.
    ''' </summary>
    Public Sub PauseTape()
        Try
            Me.Pause()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Lets outside code commit pending edits through the same EndEdit used before saving and
    ''' checking changes.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs ShowErrors first so column errors match the current values, then reports whether either
    ''' table has errors. A blank DLFuConSt cell sets a column error in ShowErrors, so this returns
    ''' True and Save_Changes refuses to save.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            ShowErrors()
            If (_DuffLittTableAdapter.MethodAttributeDataTable.HasErrors OrElse _
                 _DuffLittTableAdapter.SampleAttributeDataTable.HasErrors) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Ends edits first so typed values that are not yet committed count as changes, then defers to
    ''' the base control's HasChanges.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            EndEdit()
            If MyBase.HasChanges = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Undoes changes through the inherited cancel routine without asking the user to confirm.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            Me.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " PRIVATE FUNCTIONS "


    ''' <summary>
    ''' Marks every row Deleted, working from the last index down. Deleting a row in the Added state
    ''' removes it from the collection at once, which would shift the indexes of later rows; going
    ''' backwards keeps each remaining index valid. Rows marked Deleted are removed from the
    ''' database on the next update.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try

            'Clears all rows in a table.
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                table.Rows(i).Delete()
            Next

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Refuses access levels at Reader or above. Otherwise, after a Yes/No prompt whose default is
    ''' No, it marks every row of both tables Deleted and saves. Only a successful save resets the
    ''' toggle and the check box, so a failed save leaves the deleted rows pending in memory.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        'cancel destroy procedure if read only role is encountered
        If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Try
                Dim SaveCursor As Cursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor
                tbrDetail.Focus()
                'Delete all visits to the methods tedt images attributes, traveltimes notes or any other tabs without changing the visit status of the sample
                'Move all data into a method holding table
                'Delete the data from the database
                If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Delete All Data?") = MsgBoxResult.Yes Then
                    ' The method table is cleared before the sample table. Save_Changes then sees
                    ' a single deleted sample row and clears chkVisited instead of setting
                    ' Visited.
                    ClearTable(_DuffLittTableAdapter.MethodAttributeDataTable)
                    ClearTable(_DuffLittTableAdapter.SampleAttributeDataTable)
                    If Save_Changes() Then
                        btnBeginCollection.Checked = False
                        chkVisited.CheckState = CheckState.Unchecked
                        SetNewSavePoint()
                    End If
                End If
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves first so the import starts from stored data. After a successful ImportCsv, the toggle
    ''' is checked and the activate handler runs BeginCollection(Nothing). If the sample attribute
    ''' table is still empty, that adds its row, so the imported method data has a sample row to
    ''' save with.
    ''' </summary>
    Private Sub mnbCsvImport_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCsvImport.Activate
        Try
            If Not Save_Changes() Then Exit Sub
            'subroutine determines data for import
            If CsvImportExport.ImportCsv(_DuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _DuffLittTableAdapter, Nothing, 0, 0) Then
                If Not btnBeginCollection.Checked Then btnBeginCollection.Checked = True
                btnBeginCollection_Activate(Nothing, Nothing)
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Saves first and leaves without exporting if the save fails, so the export uses the data as
    ''' last saved for this method and sample event.
    ''' </summary>
    Private Sub mnbCsvExport_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCsvExport.Activate
        Try
            If Not Save_Changes() Then Exit Sub
            CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID(), _DuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _DuffLittTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

End Class
End Namespace
