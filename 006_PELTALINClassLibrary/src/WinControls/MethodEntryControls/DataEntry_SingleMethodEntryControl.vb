Imports PELTALIN.DataAccessModule.PELTALIN.DataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities.UserIdentification
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Namespace WinControls.MethodEntryControls
''' <summary>
''' Control that provides core basic functionality, including most of the user interface.
''' </summary>
''' <remarks></remarks>
Partial Public Class DataEntry_SingleMethodEntryControl
    Inherits AbstractBuilderControl

#Region " Properties "
    Private _SampleEventRow As SampleEventRow
    Private _CurrentMethodRow As PMDataSet.MethodRow
    Private _DataTableTableAdapter As DataTableTableAdapter
    Private _Connection As IDbConnection
    Private _CurrentPELTALINDataInstance As IDataInstance
    Private _CurrentPMDataInstance As IPMDataInstance
    Private _RegistrationUnitGuid As Guid
    Private _UserAccessLevel As Utilities.UserAccessLevel
    Private _AuditingEnabled As Boolean = False

    ''' <summary>
    ''' The values are the Win32 constants: 28 is 0x001C, 274 is 0x0112, and 61472 is 0xF020 (both
    ''' minimize constants share it).
    ''' </summary>
    Private Const WM_ACTIVATEAPP As Integer = 28
    Private Const SIZE_MINIMIZED As Integer = 61472
    Private Const WM_SYSCOMMAND As Integer = 274
    Private Const SC_MINIMIZE As Integer = 61472
#End Region

#Region " Constructor "
    ''' <summary>
    ''' Constructs the control
    ''' </summary>
    ''' <param name="DataRow">Row containing all information about the methods that need to be associated with the control.</param>
    ''' <param name="CurrentPELTALINDataInstance">Connection to current instance of the PELTALIN database.</param>
    ''' <param name="CurrentPMDataInstance">Connection to the current instance of the Protocol Manager database.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal DataRow As PMDataSet.MethodRow, ByVal SampleElementRow As SampleEventRow, ByVal CurrentPELTALINDataInstance As IDataInstance, ByVal CurrentPMDataInstance As IPMDataInstance, ByVal RegistrationUnitGuid As System.Guid, ByVal UserAccessLevel As Utilities.UserAccessLevel, ByVal connection As IDbConnection, Optional ByVal auditingEnabled As Boolean = False)
        MyBase.New(New DataSet)

        'Initializes the components on this user control
        InitializeComponent()

        ' The names are compared exactly, so Verify All stays visible only for these two method
        ' names. Renaming either method in the protocol data hides the button.
        If DataRow.Method_Name <> "Trees - Individuals" And DataRow.Method_Name <> "Trees - Individuals (metric)" Then
            Me.btnVerifyAll.Visible = False
        End If

        Try
            ' Initializes attributs within the class
            _RegistrationUnitGuid = RegistrationUnitGuid
            _UserAccessLevel = UserAccessLevel
            _CurrentPELTALINDataInstance = CurrentPELTALINDataInstance
            _CurrentPMDataInstance = CurrentPMDataInstance
            _CurrentMethodRow = DataRow
            _SampleEventRow = SampleElementRow
            _Connection = connection
            _AuditingEnabled = auditingEnabled

            'OnCancelChanges happens after ending data entry. Therefore, similar functions include EndDataEntryEdits and CommitControlsChanges.
            'EndDataEntryEdits() is a virtual function meant to be overriden in the class for each window where edits need to be finalized
            'prior to changes being save or cancelled.

            AddHandler CancelChanges, AddressOf OnCancelChanges
            Me.mnbSave.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCancel.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbDelete.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnClearMethod.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvImport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvExport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblMainToolBarSeparator1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator2.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator3.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator4.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator5.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)


        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

#End Region

#Region " Methods "

    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ''' <summary>
        ''' Handles the load event for the entire form by dimensioning the custom data entry control.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Try

            ' Gets appropriate DataTable adapators
            If (_SampleEventRow Is Nothing) Then
                ' Without a sample event row, the adapter overload that takes no sample event is
                ' used.
                _DataTableTableAdapter = _CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(_CurrentPMDataInstance, _CurrentMethodRow, _CurrentPELTALINDataInstance)
            Else : _DataTableTableAdapter = _CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(_CurrentPMDataInstance, _CurrentMethodRow, _SampleEventRow, _CurrentPELTALINDataInstance)

            End If


            ' Adds event handler for the data table adapater BeginCollection Event
            AddHandler _DataTableTableAdapter.BeginCollection, AddressOf Me._DataTableTableAdapter_BeginCollection

            ' Checks the collection toggle when sample attributes already exist.
            If _DataTableTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                Me.btnBeginCollection.Checked = True
            End If

            ' The entry control is chosen by the method GUID. It shares the adapter created above,
            ' so both work on the same tables.
            Dim DataEntryControl As Control = MethodDataEntryLauncher.GetMethodDataEntryControl(_CurrentMethodRow.Method_GUID, _CurrentPELTALINDataInstance, _CurrentPMDataInstance, _RegistrationUnitGuid, _DataTableTableAdapter, False, _UserAccessLevel)

            DataEntryControl.Dock = DockStyle.Fill
            Me.pnlBase.Controls.Add(DataEntryControl)

            'If Me._SampleElementRow is not null then populate load data
            If Not _SampleEventRow Is Nothing Then
                ' The tables are registered with the base control only when a sample event row was
                ' supplied. Otherwise the grid is shown but its tables are not added.
                AddDataTable(_DataTableTableAdapter.MethodAttributeDataTable)
                AddDataTable(_DataTableTableAdapter.SampleAttributeDataTable)
            End If

            ' Hides the collection toggle button since this control is launched at the root level.
            Me.btnBeginCollection.Visible = False

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

#End Region


#Region " Public Properties and Methods "
    ''' <summary>
    ''' Handles the mnbSave Activate event in DataEntry_SingleMethodEntryControl.vb by calling the existing save function control based on the class specific implementation
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate

        ' The local named Cursor hides the control's Cursor property, so the type is written in
        ' full. It is restored in Finally even when the save throws.
        Dim Cursor As System.Windows.Forms.Cursor
        Try
            ' Stores the current cursor
            Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'Sets Focus on the Toolbar to finalizing the data entry edit
            tbrDetail.Focus()

            ' Saves changes
            Save_Changes()

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            ' Resets cursor
            System.Windows.Forms.Cursor.Current = Cursor
        End Try

    End Sub

    ''' <summary>
    ''' Handles the mnbCancel Activate event in DataEntry_SingleMethodEntryControl.vb by calling the appropriate cancel changes function.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate

        ' stores the current cursor
        Dim Cursor As System.Windows.Forms.Cursor
        Try

            ' Stores the current cursor
            Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Moving focus to the toolbar pulls focus out of the grid, which commits the cell
            ' being edited before the changes are cancelled.
            tbrDetail.Focus()

            ' Cancels changes
            Cancel_Changes()

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            ' Resets cursor
            System.Windows.Forms.Cursor.Current = Cursor
        End Try

    End Sub


    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbDelete.Activate
        ''' <summary>
        ''' Subroutine to handle delete menu item activation.  
        ''' First, finalize the current edit.  
        ''' Second, pick the control.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Dim Cursor As System.Windows.Forms.Cursor
        Try
            ' Stores the current cursor
            Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'Sets Focus on the Toolbar to finalize the data entry edit
            tbrDetail.Focus()

            Delete_Records()

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            ' Resets cursor
            System.Windows.Forms.Cursor.Current = Cursor
        End Try

    End Sub

    Private Sub EndEdits(ByVal iControl As Control)
        '''<summary> 
        ''' Simple subroutine to recursively end edit on each data entry control.  This will finalize any edits committed on this form.
        ''' </summary> 
        ''' <params></params> 
        ''' <returns></returns> 
        ''' <remarks></remarks>

        Dim ctl As Control


        ' Recursively calls EndEdits for each control contained on iControl
        For Each ctl In iControl.Controls
            ' Recursion runs before the type test, so a nested DataEntryControl ends its edits
            ' before any DataEntryControl that contains it. This control itself is never tested.
            EndEdits(ctl)

            'If iControl is a DataEntry window, then End DataEntry Edits
            If TypeOf ctl Is DataEntryControl Then
                EndDataEntryEdits(CType(ctl, DataEntryControl))
            End If
        Next

    End Sub

    Protected Overrides Sub EndEdit()

        Try
            EndEdits(Me)

        Catch ex As System.Exception
            ' Logs Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try


    End Sub

    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
        ''' <summary> 
        ''' Simple code to forward actual EndEdit commands to DataEntry Control when called
        ''' </summary> 
        ''' <params></params> 
        ''' <returns></returns> 
        ''' <remarks>
        ''' Calls the EndEdit() function contained in DataEntryControl which calls the DataEntryControl EndEdit Functions.  These include 
        ''' all ActivateDataRow, Parent.EndDataEntryEditsFunctions.
        ''' EndDataEntry Edits is called just prior to CancelChanges or CommitChanges in DataEntryControls.vb.
        ''' </remarks>
        Try

            'Calls the EndEdit() function contained in DataEntryControl which calls the DataEntryControl EndEdit Functions.  These include all ActivateDataRow, Parent.EndDataEntryEditsFunctions.
            DataEntryControl.EndEdit()

        Catch ex As System.Exception
            ' Logs Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate

        Try
            ' Check to see if this Method selection is checked.
            If btnBeginCollection.Checked Then
                ' Adds a sample attribute row when none exists yet.
                If _DataTableTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                    ' At most one sample attribute row is ever added here. Unchecking the toggle
                    ' never removes it.
                    _DataTableTableAdapter.SampleAttributeDataTable.Rows.Add(_DataTableTableAdapter.SampleAttributeDataTable.NewRow())
                End If
            End If

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As System.Data.DataTable)
        Try
            ' This event only ever turns the toggle on. Turning it off happens only in
            ' OnCancelChanges.
            If Not btnBeginCollection.Checked Then
                btnBeginCollection.Checked = True
            End If


        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Private Sub OnCancelChanges(ByVal sender As Object)
        ''' <summary>
        ''' Event handler to identify when the Changes were cancelled.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <remarks></remarks>
        Try
            ' Checks to see if both a method and sample attribute was ever entered.
            If btnBeginCollection.Checked And _DataTableTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                btnBeginCollection.Checked = False
            End If

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' This returns the method definition row passed to the constructor, not a row of entered data.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Try
                Return _CurrentMethodRow
            Catch ex As System.Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' This never assigns a return value, so it always returns False.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        ''' <summary>
        ''' when the method is deleted, remove all of the records that have been committed to the datagridview.
        '''   Re-written for PELTALIN 5.0 to work with DataEntryControl's Child Tabs.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>

        Dim ctl As Control
        Dim DataEntryTabControl As Control
        Dim DataEntryTabPage As Control

        Try


            ' Only DataEntryControls exactly four levels down are visited: this control, its
            ' children, their tab controls, then the tab pages. From each grid only the current
            ' row is removed. The removal is not saved until Save_Changes runs.
            For Each ctl In Me.Controls
                For Each DataEntryTabControl In ctl.Controls
                    For Each DataEntryTabPage In DataEntryTabControl.Controls
                        '
                        ' Contained on the DataEntryControlTabControl.TabPage is the DataEntyControl as well as the asscociated child tabs.  
                        ' (You need to look through first controls in case someone wants to add a datetime picker, combobox, or analogous control directly on the form.
                        For Each childControl As Control In DataEntryTabPage.Controls
                            If TypeOf childControl Is DataEntryControl Then
                                If DirectCast(childControl, DataEntryControl).MethodAttributeDataGridView IsNot Nothing Then
                                    If DirectCast(childControl, DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                                        ' Removing the uncommitted new row of a DataGridView
                                        ' throws. That exception is logged in the catch below, and
                                        ' the remaining grids are skipped.
                                        DirectCast(childControl, DataEntryControl).MethodAttributeDataGridView.Rows.Remove(DirectCast(childControl, DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                                    End If
                                End If
                            End If
                        Next
                    Next
                Next
            Next

        Catch ex As System.Exception

            ' logs exception
            ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Function

    ''' <summary>
    ''' Any exception is logged and the function falls through, returning False. The CSV import and
    ''' export therefore stop, just as they do for a refused or failed save.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        ''' <summary>
        ''' Saves changes made to the table utilizing the UpdateDataTable() function contained in the DataTable adapter.  
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>Calls the UpdateDataTable() function contained in the TableAdapter created by the Dynamic Form Mediator.  
        ''' This function does not update the datatable associated with the replicate attributes.  Only the child control.
        ''' </remarks>
        Try
            ' This relies on the ordering of UserAccessLevel. Reader and every level valued above
            ' it are refused, so reordering that enum changes who may save. The same test guards
            ' DELETE VISIT.
            If _UserAccessLevel >= Utilities.UserAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'Ensure no errors are present
            If HasErrors() Then
                MessageBox.Show("The form has errors." + System.Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", _CurrentMethodRow.Method_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' The RowState check must come first: reading Item on a Deleted row throws, and after
            ' DELETE VISIT the single sample attribute row is exactly such a row. Visited is set
            ' only when there is exactly one live row and it is not already True. A DBNull Visited
            ' makes CBool throw, and the catch below then makes the save return False.
            If Me._DataTableTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._DataTableTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso Not CBool(Me._DataTableTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) Then
                Me._DataTableTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If

            ' A False result from the adapter shows the same message as a validation failure.
            If _DataTableTableAdapter.updateDataTables(False, _AuditingEnabled, Nothing) Then
                ' The save point moves only after the adapter reports success.
                SetNewSavePoint()
                Return True
            Else
                MessageBox.Show("The form has errors." + System.Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", _CurrentMethodRow.Method_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    Public Sub EndMethodEdit()
        '''<summary> 
        ''' Simple subroutine to recursively end edit on each data entry control.  This will finalize any edits committed on this form.
        ''' </summary> 
        ''' <params></params> 
        ''' <returns></returns> 
        ''' <remarks></remarks>
        Try
            EndEdit()
        Catch ex As System.Exception
            ' Logs Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    Public Function HasErrors() As Boolean
        ''' <summary>
        ''' Returns true if either data table has errors or false if none were found.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Try

            ' Pending cell edits are committed first so their row errors are counted. Without
            ' this, an error in the cell being edited would not stop a save.
            EndEdit()

            ' Refreshes error provider
            Me._DataTableTableAdapter.ShowErrors()

            ' Checks to see if there are errors in either data table
            If _DataTableTableAdapter.SampleAttributeDataTable.HasErrors Or _DataTableTableAdapter.MethodAttributeDataTable.HasErrors Then
                Return True
            Else
                Return False
            End If

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    Public Overrides Function HasChanges() As Boolean
        ''' <summary>
        ''' Returns true if user has made changes or false if no changes were made.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Try
            ' Edits are ended first so a value still held in an editing cell counts as a change.
            EndEdit()

            If Not MyBase.HasChanges Then
                Return False
            Else
                Return True
            End If

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    Public Sub UndoEdits()
        ''' <summary>
        ''' Cancels the current edit without presenting the user a dialog box.  Only to be used from a calling module.
        ''' </summary>
        ''' <remarks></remarks>
        Try

            ' Changes are discarded without asking the user, so callers must confirm beforehand if
            ' needed.
            Cancel_Changes_Without_Dialog()

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Private Methods "
    ''' <summary>
    ''' Rows are deleted from the last index down. Delete on an Added row removes it from the
    ''' collection at once, so walking forward would skip the row that slides into the freed index.
    ''' With 3 rows the order is 2, 1, 0. Rows that already existed stay in the table, marked
    ''' Deleted, until the adapter saves.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            Dim I As Integer = table.Rows.Count
            While (I > 0)
                I = I - 1
                table.Rows(I).Delete()
            End While

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub


    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        ''' <summary>
        ''' Removes all of the rows associated with a method and sample_method guid when the user selects that it would like to delete the data.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>

        ' Stores the current cursor
        Dim Cursor As System.Windows.Forms.Cursor

        'If user doesn't have write access, don't let them save
        If _UserAccessLevel >= Utilities.UserAccessLevel.Reader Then
            'If user has Reader access, the delete should not occur
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", _
                    "User Assigned Reader Role", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        Try

            ' Stores the current cursor
            Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


            'Sets Focus on the Toolbar to finalizing the data entry edit
            tbrDetail.Focus()

            ' DefaultButton2 makes No the default, so pressing Enter does not delete the visit.
            Dim response As MsgBoxResult = MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?")
            If response = MsgBoxResult.Yes Then
                ' Both tables are cleared before the save. The sample attribute row is then
                ' Deleted, so the Visited step in Save_Changes skips it.
                ClearTable(Me._DataTableTableAdapter.MethodAttributeDataTable)
                ClearTable(Me._DataTableTableAdapter.SampleAttributeDataTable)
                If Save_Changes() Then SetNewSavePoint()
            End If

        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub btnVerifyAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerifyAll.Click
        ''' Loops through the datagrid views on the form and sets the is_verified field to true for each datagrid on the form 

        Dim datagridHandle As DataGridView = Nothing


        ' check to see if verified column has been made visible.  If for some reason the method attribute doesn't have a column, then checking
        ' visibility in the datagridcolumn loop will throw an error.
        Dim verifiedColumnWasHidden As Boolean = False

        ' The search reaches exactly four levels below this control, the same depth as
        ' Delete_Records. A DataEntryControl nested shallower or deeper is not updated.
        For Each subcontrol As System.Windows.Forms.Control In Me.Controls
            For Each subsubcontrol As System.Windows.Forms.Control In subcontrol.Controls
                For Each subsubsubcontrol As System.Windows.Forms.Control In subsubcontrol.Controls
                    For Each subsubsubsubcontrol As System.Windows.Forms.Control In subsubsubcontrol.Controls
                        If TypeOf subsubsubsubcontrol Is DataEntryControl Then
                            datagridHandle = CType(subsubsubsubcontrol, DataEntryControl).MethodAttributeDataGridView
                            If datagridHandle IsNot Nothing Then
                                Dim iCounter = 1
                                For Each datagridViewRow As DataGridViewRow In datagridHandle.Rows
                                    ' The last grid row is never marked: iCounter starts at 1 and
                                    ' the loop exits when it reaches Rows.Count, so with 5 rows
                                    ' only the first 4 are set. When the grid allows user-added
                                    ' rows, that last row is the uncommitted new row.
                                    If iCounter = datagridHandle.Rows.Count Then
                                        Exit For
                                    End If
                                    For Each datagridViewCell As DataGridViewCell In datagridViewRow.Cells
                                        If datagridViewCell.OwningColumn.HeaderText = "Is Verified" Then
                                            ' A hidden Is Verified column is shown only while its
                                            ' cell is set and selected, then hidden again.
                                            ' verifiedColumnWasHidden is never reset, so once one
                                            ' row has shown the column, every later row hides it
                                            ' again.
                                            If datagridViewCell.OwningColumn.Visible = False Then
                                                datagridViewCell.OwningColumn.Visible = True
                                                verifiedColumnWasHidden = True
                                            End If
                                            ' The Is Verified column must hold
                                            ' DataGridViewComboBoxCell cells. Any other cell type
                                            ' throws InvalidCastException, and this handler has no
                                            ' Try, so the exception leaves the handler.
                                            DirectCast(datagridViewCell, DataGridViewComboBoxCell).Value = True
                                            DirectCast(datagridViewCell, DataGridViewComboBoxCell).Selected = True

                                            If verifiedColumnWasHidden Then
                                                datagridViewCell.OwningColumn.Visible = False
                                            End If
                                            Exit For
                                        End If
                                    Next datagridViewCell
                                    iCounter = iCounter + 1

                                Next datagridViewRow
                            End If
                        End If
                    Next
                Next
            Next
        Next

        ' Focus goes to the last grid found, if any.
        If datagridHandle IsNot Nothing Then
            datagridHandle.Focus()
        End If

    End Sub

    Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvImport.Activate


        Try
            ' Importing and exporting both work only on saved data. A Reader user, a form with
            ' errors, or a failed save stops here and nothing is imported or exported.
            If Not Save_Changes() Then Exit Sub

            ' After a successful import the toggle is checked and the Activate handler runs
            ' directly, so a sample attribute row exists even when the import added none. Nothing
            ' is passed because the handler ignores its arguments.
            If ClassLibrary.Utils.CsvImportExport.ImportCsv(_CurrentMethodRow.Method_GUID, _CurrentPELTALINDataInstance, _DataTableTableAdapter, Nothing, 0, 0) Then
                If Not btnBeginCollection.Checked Then btnBeginCollection.Checked = True
                btnBeginCollection_Activate(Nothing, Nothing)
            End If
        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvExport.Activate

        Try
            If Not Save_Changes() Then Exit Sub

            ClassLibrary.Utils.CsvImportExport.ExportCsv(_RegistrationUnitGuid, _CurrentMethodRow.Method_GUID, _CurrentPELTALINDataInstance, _DataTableTableAdapter, _UserAccessLevel, Nothing, Nothing, False, 0)
        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

#End Region
End Class
End Namespace
