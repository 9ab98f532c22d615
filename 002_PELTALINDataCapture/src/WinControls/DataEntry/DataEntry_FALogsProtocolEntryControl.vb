' Provides the data-entry form for one sample event, with sample attribute boxes and a method
' attribute grid that share tables held by a single table adapter. The constructor stores only the
' event and connection and styles the toolbar, so Load must run before any handler that uses
' _FALogsTableAdapter or _FALogsSampleBindingSource. Load looks up the protocol and method rows by
' fixed GUIDs, binds a BindingSource to the adapter's sample attribute table, adds attribute boxes
' to two panels and adds a method grid whose fuels constant column becomes a combo box. The
' tri-state Visited checkbox is copied from the current sample row by the binding source handlers
' and written back on Validating. Saving, clearing, editing fuel constants and CSV import/export
' all call Save_Changes, which checks for errors through HasErrors and ShowErrors before the
' adapter writes both tables.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.pmDataSet
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.DataEntry
Public Class DataEntry_FALogsProtocolEntryControl

#Region "Declarations"

    ''' <summary>
    ''' Sample event passed to the constructor; Load gives it to the table adapter factory so that
    ''' the adapter's tables belong to this event.
    ''' </summary>
    Private _SampleEventRow As SampleEventRow
    ''' <summary>
    ''' Protocol row found on Load by a fixed GUID; its Protocol_Name is the title of the error
    ''' dialogs in Save_Changes, and CurrentEditRow returns it.
    ''' </summary>
    Private _ProtocolRow As ProtocolRow
    ''' <summary>
    ''' Adapter built on Load that owns both the sample attribute and method attribute tables; it
    ''' stays Nothing until Load runs, which is what chkVisited_Validating tests.
    ''' </summary>
    Private _FALogsTableAdapter As DataTableTableAdapter
    ''' <summary>
    ''' Method row found on Load; its Method_GUID picks the method grid control and is the key for
    ''' CSV import and export.
    ''' </summary>
    Private _FALogsMethodRow As MethodRow
    Private _Connection As IDbConnection

#End Region


#Region "Constructors"


    ''' <summary>
    ''' The base receives an empty DataSet here; the adapter's tables are added later on Load
    ''' through AddDataTable, so no data is loaded at construction.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As SampleEventRow, ByVal connection As IDbConnection)
        MyBase.New(New DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try

            _SampleEventRow = SampleElementRow
            _Connection = connection

            ' Add any initialization after the InitializeComponent() call.
            AddHandler MyBase.CancelChanges, AddressOf OnCancelChanges
            ' The toggle is hidden, but its Checked state is still the flag that the collection
            ' handlers below set, test and clear.
            Me.btnBeginCollection.Visible = False
            ' Each toolbar button gets an 8.25 point bold sans-serif font at run time, and the
            ' separator labels below get an 11 point font.
            Me.mnbSave.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCancel.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbDelete.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.btnClearMethod.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbFuelConstants.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbFuelContstantsCWD_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvImport.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvExport.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.lblMainToolBarSeparator1.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator2.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator3.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator4.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator5.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator6.Font = New Font(FontFamily.GenericSansSerif, 11)

        Catch ex As Exception
            ' Construction errors are logged and not rethrown, so the caller still receives a
            ' control even when setup stopped partway.
            LogExceptionInFormNew(ex)
        End Try

    End Sub

#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Builds the form in a fixed order: the rows and adapter first, then the binding source, then
    ''' the attribute boxes bound to it, then the method grid, then the table registration, and
    ''' finally an initial error check.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' A typed FindBy method returns Nothing when no row has the key, so this protocol and
            ' the method below must exist in the protocol data set for later steps to work.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("70051262-e6b9-475d-b8c8-015d8a2cf55c"))
            _FALogsMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("a074967b-ecc4-4efa-9e2d-9a9a502e947f"))
            ' Everything else in this class reads and writes the SampleAttributeDataTable and
            ' MethodAttributeDataTable that this adapter holds.
            _FALogsTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _FALogsMethodRow, Me._SampleEventRow, My.Application.CurrentPELTALINDataInstance)


            ' When the adapter raises BeginCollection, _DataTableTableAdapter_BeginCollection sets
            ' the hidden toggle to checked.
            AddHandler _FALogsTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            Me._FALogsSampleBindingSource = New BindingSource
            AddHandler _FALogsSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' All attribute boxes bind to this single source, so they show and edit the same
            ' current sample row; an empty DataMember binds the table itself.
            Me._FALogsSampleBindingSource.DataSource = Me._FALogsTableAdapter.SampleAttributeDataTable
            Me._FALogsSampleBindingSource.DataMember = ""
            ' An existing sample row means collection has already begun for this event. An empty
            ' table leaves the toggle unchecked until btnBeginCollection_Activate or
            ' chkVisited_Enter adds a row.
            If _FALogsTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                Me.btnBeginCollection.Checked = True
            End If


            'Create first (top of form) column
            'Sample Attributes Added here
            Dim mainSampleAttributeRow As SampleAttributeRow
            Dim sampleAttributeControl As Control

            'ADD Sampling Protocol
            mainSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("3fca6cc6-4d3d-4052-bf50-e3e08eb560a3"))
            ' GetAttributeBox returns an editor bound to the shared sample binding source, chosen
            ' from the attribute row it is given.
            sampleAttributeControl = DataEntryControl.GetAttributeBox(mainSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            sampleAttributeControl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(sampleAttributeControl)
            ' Each box is added and then brought to the front of the z-order, so every new
            ' top-docked box is laid out below the ones added before it, and the boxes appear top
            ' to bottom in the order written here.
            sampleAttributeControl.BringToFront()

            'ADD Fuels Crew Leader
            mainSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ae68b03a-5336-4877-993c-8d950a9a9b6e"))
            sampleAttributeControl = DataEntryControl.GetAttributeBox(mainSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            sampleAttributeControl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(sampleAttributeControl)
            sampleAttributeControl.BringToFront()

            'ADD Fixed-Area Plot
            mainSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6e87119b-da02-40dc-95f3-54ca0faa112f"))
            sampleAttributeControl = DataEntryControl.GetAttributeBox(mainSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            sampleAttributeControl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(sampleAttributeControl)
            sampleAttributeControl.BringToFront()

            'ADD Transect Number
            mainSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6d72f303-d9d4-4d8e-af22-ab41bb2acb01"))
            sampleAttributeControl = DataEntryControl.GetAttributeBox(mainSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            sampleAttributeControl.Dock = DockStyle.Top
            ' From here on, the boxes go into pnlSampAttr1, the second panel, using the same
            ' docking order.
            Me.pnlSampAttr1.Controls.Add(sampleAttributeControl)
            sampleAttributeControl.BringToFront()

            'ADD Sampled With Low-Clearance Vehicle
            mainSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("25650136-a501-4318-9da5-c84fb9286723"))
            sampleAttributeControl = DataEntryControl.GetAttributeBox(mainSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            sampleAttributeControl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(sampleAttributeControl)
            sampleAttributeControl.BringToFront()

            'ADD Transect Start Point - East
            mainSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("9a59c585-9c00-437c-8d2a-5660d77424ca"))
            sampleAttributeControl = DataEntryControl.GetAttributeBox(mainSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            sampleAttributeControl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(sampleAttributeControl)
            sampleAttributeControl.BringToFront()

            'ADD Transect Start Point - North
            mainSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6d4bbbd6-429f-493b-8c65-7eadfc50576b"))
            sampleAttributeControl = DataEntryControl.GetAttributeBox(mainSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            sampleAttributeControl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(sampleAttributeControl)
            sampleAttributeControl.BringToFront()


            'Create surface fuels Vegetation Main Method and Method Attribute
            Dim ctrl As Control
            ' The grid control is bound to the same adapter, so its rows are the
            ' MethodAttributeDataTable that Save_Changes and the refill code use.
            ctrl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_FALogsMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _FALogsTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            ctrl.Dock = DockStyle.Fill
            ' The fuels constant column is replaced before the control is put into its panel.
            ModifySurfaceFuelsVeg(ctrl)
            Me.pnlSurfaceFuelsVegMethAttr.Controls.Add(ctrl)

            'add datatables to new ffidata datatable collection
            Me.AddDataTable(_FALogsTableAdapter.MethodAttributeDataTable)
            Me.AddDataTable(_FALogsTableAdapter.SampleAttributeDataTable)
            'display errors
            ShowErrors()

        Catch ex As Exception
            LogExceptionInFormLoad(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Copies each binding's error text to an error icon on its bound control; an empty ErrorText
    ''' removes the icon.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)

        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception

            LogExceptionInHandler(ex)

        End Try

    End Sub
    ''' <summary>
    ''' Copies Visited from the current row to the checkbox: DBNull becomes Indeterminate, and True
    ''' or False becomes Checked or Unchecked. Setting Checked raises CheckStateChanged, which
    ''' updates the label text.
    ''' </summary>
    Private Sub _FALogsSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _FALogsSampleBindingSource.ListChanged

        'Populate form when a new row has been added to the sample table
        ' Mono raises ListChanged before the position is set, when Current throws.
        If Me._FALogsSampleBindingSource.Position >= 0 AndAlso TypeOf Me._FALogsSampleBindingSource.Current Is System.Data.DataRowView Then

            If IsDBNull(CType(Me._FALogsSampleBindingSource.Current, System.Data.DataRowView).Item("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(CType(Me._FALogsSampleBindingSource.Current, System.Data.DataRowView).Item("Visited"), Boolean)
            End If

        End If


    End Sub
    ''' <summary>
    ''' Copies the value again when the current row changes or one of its values is edited, for
    ''' example after a row is added through AddNew.
    ''' </summary>
    Private Sub _FALogsSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _FALogsSampleBindingSource.CurrentItemChanged

        'Populate form when a new row has been added to the sample table
        If TypeOf Me._FALogsSampleBindingSource.Current Is System.Data.DataRowView Then

            If IsDBNull(CType(Me._FALogsSampleBindingSource.Current, System.Data.DataRowView).Item("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(CType(Me._FALogsSampleBindingSource.Current, System.Data.DataRowView).Item("Visited"), Boolean)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Calls Show on the same toolbar button that raised Activate.
    ''' </summary>
    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        Try
            mnbFuelConstants.Show()
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Moving focus to the toolbar makes the focused editor lose focus, so its Validating and
    ''' Validated handlers push a pending value into the row before Save_Changes reads it.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim saveCursor As Cursor
        Try
            saveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Me.Save_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex)
        Finally
            ' The cursor is restored in Finally, so it does not stay a wait cursor when the save
            ' throws.
            Cursor.Current = saveCursor
        End Try
    End Sub
    ''' <summary>
    ''' Focus moves to the toolbar first, as in Save, so a pending edit is committed before the
    ''' cancel.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim saveCursor As Cursor
        Try
            saveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Me.Cancel_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex)
        Finally
            Cursor.Current = saveCursor
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the current row of the method grid through Delete_Records, with the same focus and
    ''' cursor handling as Save.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim saveCursor As Cursor
        Try
            saveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Delete_Records()
        Catch ex As Exception
            LogExceptionInHandler(ex)
        Finally
            Cursor.Current = saveCursor
        End Try
    End Sub
    ''' <summary>
    ''' The form is saved before the constant builder opens, so that it works on stored data. If the
    ''' dialog reports saved changes, the method attribute table is emptied and refilled so the grid
    ''' shows the new constants.
    ''' </summary>
    Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelContstantsCWD_Edit.Activate
        Try
            Dim saveOk As Boolean

            saveOk = Save_Changes()

            If saveOk Then

                Using cwdConstant As New FuelConstants.FuelConstants_CWD_Builder
                cwdConstant.ShowDialog()

                If cwdConstant.ChangesSaved Then


                    ' Rows.Clear removes the rows without marking them Deleted, so the refill adds
                    ' no delete commands for the next save.
                    Me._FALogsTableAdapter.MethodAttributeDataTable.Rows.Clear()
                    ' The adapter's MethodAttributeDataAdapter is read as the provider type of the
                    ' current database instance, SqlClient or SqlServerCe. For any other instance
                    ' type the table stays cleared and is not refilled.
                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        Dim da As System.Data.SqlClient.SqlDataAdapter
                        da = Me._FALogsTableAdapter.MethodAttributeDataAdapter
                        Try
                            ' The refill runs only when a sample row exists; with no sample row
                            ' the method table stays empty.
                            If Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                da.Fill(Me._FALogsTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As System.Data.SqlClient.SqlException
                            ' When the select fails, its command text and the exception are logged
                            ' and the handler exits, leaving the method table empty.
                            LogWarning("Select command: " & da.SelectCommand.CommandText)
                            LogExceptionInHandler(ex)
                            Exit Sub
                        End Try
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        Dim da As System.Data.SqlServerCe.SqlCeDataAdapter
                        da = Me._FALogsTableAdapter.MethodAttributeDataAdapter
                        Try
                            If Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                da.Fill(Me._FALogsTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As System.Data.SqlServerCe.SqlCeException
                            LogWarning("Select command: " & da.SelectCommand.CommandText)
                            LogExceptionInHandler(ex)
                            Exit Sub
                        End Try

                    End If

                End If

                End Using

            End If
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the control tree depth first and calls EndEdit on every DataEntryControl at any depth,
    ''' after first visiting that control's own children.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)

        For Each ctrl As Control In iControl.Controls
            EndEdits(ctrl)
            If TypeOf ctrl Is DataEntryControl Then
                EndDataEntryEdits(CType(ctrl, DataEntryControl))
            End If
        Next

    End Sub
    ''' <summary>
    ''' Commits pending edits in the nested data-entry controls first, then the sample binding
    ''' source's current edit, so both tables hold the values shown.
    ''' </summary>
    Protected Overrides Sub EndEdit()

        Try
            EndEdits(Me)
            Me._FALogsSampleBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Each EndEdit has its own Try, so a failure in one control is logged and the walk in EndEdits
    ''' goes on to the other controls.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
        Try

            DataEntryControl.EndEdit()

        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Refuses changes for the Reader access level. When the toggle is checked and no sample row
    ''' exists, it adds one blank row, which then reaches the binding source and the Visited
    ''' checkbox through ListChanged.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        If My.Application.gbl_UserAccessLevel >= UserAccessLevel.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            If Me.btnBeginCollection.Checked Then
                ' Adding only to an empty table means repeated activation, for example from
                ' mnbCsvImport_Activate, leaves exactly one sample row.
                If _FALogsTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                    'begin collection on visited question
                    Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Add(Me._FALogsTableAdapter.SampleAttributeDataTable.NewRow)
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Raised by the adapter; it only turns the toggle on and is not meant to turn it off.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As System.Data.DataTable)
        Try
            If Me.btnBeginCollection.Checked = False Then
                Me.btnBeginCollection.Checked = True
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the base CancelChanges event. If the toggle is on but no sample row is left, for
    ''' example after the row added by Begin Collection is cancelled, the toggle is reset to
    ''' unchecked.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If btnBeginCollection.Checked And Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then

                btnBeginCollection.Checked = False

            End If

        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Commits edits, lets the adapter show its own errors, then copies row errors onto the Visited
    ''' checkbox and flags blank fuels constant cells in the method grid.
    ''' </summary>
    Private Sub ShowErrors()
        Try

            Dim col As DataColumn
            Dim errorText As String
            Dim drv As DataRowView
            Dim dataGridView As DataGridView

            Me.EndEdit()
            Me._FALogsTableAdapter.ShowErrors()
            ' Only the Visited column is handled here. With several sample rows, each row
            ' overwrites the checkbox error, so the last row's error text is the one shown.
            For Each drv In Me._FALogsSampleBindingSource
                For Each col In drv.Row.Table.Columns

                    errorText = col.ColumnName
                    Select Case errorText
                        Case "Visited"
                            ErrorProvider.SetError(Me.chkVisited, drv.Row.GetColumnError(col))
                    End Select
                Next
            Next
            'Check for Changes in Fuel Constant
            dataGridView = GetDataGridViewInControl(Me.pnlSurfaceFuelsVegMethAttr)
            ' The grid is found again in the panel; if no grid is found, the lookup returns
            ' Nothing, and the exception from this access is caught and logged below.
            If dataGridView.Columns.Contains("CWDFuConSt") Then
                For Each row As DataGridViewRow In dataGridView.Rows
                    If TypeOf row.DataBoundItem Is DataRowView Then
                        Dim rowView As DataRowView = CType(row.DataBoundItem, DataRowView)
                        Dim cell As DataGridViewCell = row.Cells("CWDFuConSt")
                        ' An empty formatted value means no constant was chosen. The error is set
                        ' on the cell, on the grid's icon and as a row column error, which makes
                        ' MethodAttributeDataTable.HasErrors true, and HasErrors then stops
                        ' Save_Changes.
                        If cell.FormattedValue.ToString.Length = 0 Then
                            Dim ErrorString As String = "You must select a valid fuels constant."
                            cell.ErrorText = ErrorString
                            ErrorProvider.SetError(dataGridView, ErrorString)
                            rowView.Row.SetColumnError("CWDFuConSt", ErrorString)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Updates the label to Yes, Null or No. The value is written to the row in
    ''' chkVisited_Validating, and EndEdit here commits what the row already holds.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try
            Select Case Me.chkVisited.CheckState
                Case CheckState.Checked
                    chkVisited.Text = "Yes"
                Case CheckState.Indeterminate
                    chkVisited.Text = "Null"
                Case CheckState.Unchecked
                    chkVisited.Text = "No"
            End Select
            Me._FALogsSampleBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub

#End Region

#Region "Validation Handlers"
    ''' <summary>
    ''' Clicking into Visited on an event with no sample row adds one through AddNew, so the
    ''' checkbox has a row to write to.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        'make sure there is something in the sample table
        Try
            If Not Me._FALogsSampleBindingSource Is Nothing Then
                If Me._FALogsSampleBindingSource.Current Is Nothing AndAlso Me._FALogsSampleBindingSource.Count = 0 Then
                    Me._FALogsSampleBindingSource.AddNew()
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the tri-state value back: Indeterminate is stored as DBNull, and otherwise the
    ''' Boolean is stored. e.Cancel is not set, so focus can always leave the box.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If Me._FALogsTableAdapter Is Nothing Then Return ' Mono validates the box of a tab never shown (never loaded) when its window closes
        If Not Me._FALogsSampleBindingSource.Current Is Nothing Then
            If Me.chkVisited.CheckState = CheckState.Indeterminate Then
                CType(Me._FALogsSampleBindingSource.Current, DataRowView).Item("Visited") = DBNull.Value
            Else
                CType(Me._FALogsSampleBindingSource.Current, DataRowView).Item("Visited") = Me.chkVisited.Checked
            End If
        End If
        ' Refreshes the error icons after every change to Visited.
        ShowErrors()
    End Sub
    ''' <summary>
    ''' Commits the value stored by Validating into the sample row.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        Me._FALogsSampleBindingSource.EndEdit()
    End Sub

#End Region


#Region "Methods"
    ''' <summary>
    ''' Depth-first search that returns the input itself when it is a DataGridView, otherwise the
    ''' first grid found among its descendants, or Nothing. For a panel that holds a data-entry
    ''' control containing a grid, the panel's first child returns the grid, and Exit Try jumps
    ''' straight to Return.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
        Dim output As DataGridView
        Try
            If TypeOf (InputControl) Is DataGridView Then
                output = CType(InputControl, DataGridView)
                Exit Try
            Else
                For Each ctrl As Control In InputControl.Controls
                    Dim dv As Control
                    dv = GetDataGridViewInControl(ctrl)
                    If Not dv Is Nothing Then
                        If TypeOf (dv) Is DataGridView Then
                            output = CType(dv, DataGridView)
                            Exit Try
                        End If
                    End If
                Next
                ' Reached only after no child subtree held a grid.
                output = Nothing
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
        Return output
    End Function
    ''' <summary>
    ''' Replaces the grid's CWDFuConSt column with a combo box column that lists FuelConstants_CWD.
    ''' The new column keeps the old column's Name and DataPropertyName, so it binds to the same
    ''' data field.
    ''' </summary>
    Private Sub ModifySurfaceFuelsVeg(ByVal VegControl As Control)
        Dim dv As DataGridView = GetDataGridViewInControl(VegControl)
        Dim fuelConstantColumn As DataGridViewColumn
        Dim comboFuelConstantColumn As DataGridViewComboBoxColumn

        Try

            For Each col As DataGridViewColumn In dv.Columns
                If col.Name = "CWDFuConSt" Then
                    fuelConstantColumn = col
                End If
            Next

            If Not fuelConstantColumn Is Nothing Then
                comboFuelConstantColumn = New DataGridViewComboBoxColumn
                comboFuelConstantColumn.Name = fuelConstantColumn.Name
                comboFuelConstantColumn.DataPropertyName = fuelConstantColumn.DataPropertyName
                comboFuelConstantColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD
                ' Value and display both use the CWDFuConSt column, so the stored value is the
                ' same text the user picks.
                comboFuelConstantColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                comboFuelConstantColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName

                ' The combo column is added before the old one is removed, so the old column's
                ' DisplayIndex can still be read and copied; removing the old column then leaves
                ' the combo column in that position.
                dv.Columns.Add(comboFuelConstantColumn)

                comboFuelConstantColumn.DisplayIndex = fuelConstantColumn.DisplayIndex
                comboFuelConstantColumn.Tag = True
                dv.Columns.Remove(fuelConstantColumn)
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub

#End Region

#Region "Public Properties and Methods"
    ''' <summary>
    ''' Returns the protocol row, not the current sample row.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Try
                Return Me._ProtocolRow
            Catch ex As Exception
                LogExceptionInFunction(ex)
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Removes only the current row of the method grid in the panel's first control, which deletes
    ''' its bound row in the method table until the next save; the sample row is not changed.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            If TypeOf Me.pnlSurfaceFuelsVegMethAttr.Controls(0) Is DataEntryControl Then
                If Not CType(Me.pnlSurfaceFuelsVegMethAttr.Controls(0), DataEntryControl).MethodAttributeDataGridView Is Nothing AndAlso _
                 Not CType(Me.pnlSurfaceFuelsVegMethAttr.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow Is Nothing Then
                    CType(Me.pnlSurfaceFuelsVegMethAttr.Controls(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(Me.pnlSurfaceFuelsVegMethAttr.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function
    ''' <summary>
    ''' Checks in this order: the Reader access level, then HasErrors, which commits edits and runs
    ''' ShowErrors, then sets a default for Visited, and only then asks the adapter to write both
    ''' tables with the auditing flag and a UTC time.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean

        Try
            If My.Application.gbl_UserAccessLevel >= UserAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            'See if there are error on the form.
            If Me.HasErrors() Then
                System.Windows.Forms.MessageBox.Show("The form has errors." & _
                    Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _
                    Me._ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            Dim Now As DateTime = DateTime.UtcNow

            ' When there is exactly one sample row and it is not deleted, a Visited value of
            ' DBNull or False becomes True before saving. With zero or two or more rows, nothing
            ' is changed. The RowState test comes first because reading a field of a Deleted row
            ' throws.
            If Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Count = 1 Then
                If Me._FALogsTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                    If IsDBNull(Me._FALogsTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse CType(Me._FALogsTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"), Boolean) = False Then
                        Me._FALogsTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                    End If
                End If
            End If

            If Me._FALogsTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, Now) Then
                'Set a new savepoint in the form so it won't recreate any records.
                Me.SetNewSavePoint()
                Return True
            Else
                'Not all the changes got saved. Since the user cannot control the saving
                'this should not occur, however there are cases where the data is changed
                'after trying to be saved, but before a save is complete.

                'If the save was initiated from a save of the main form, then it may 
                'be impossible to determine what changes need to be saved.  So it is 
                'possible to get a failure to save, which we want to tell the user about.
                System.Windows.Forms.MessageBox.Show("The form has errors." & _
                   Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _
                   _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try

    End Function
    ''' <summary>
    ''' Calls the base Start and logs any exception instead of passing it on.
    ''' </summary>
    Public Sub StartTape()
        Try
            Start()
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Calls the base Pause and logs any exception instead of passing it on.
    ''' </summary>
    Public Sub PauseTape()
        Try
            Pause()
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Public entry point to the EndEdit override, for callers outside the control.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            Me.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub
    ''' <summary>
    ''' ShowErrors runs first so that the fuels constant column errors are current. The result is
    ''' True when any row in either table has an error; if an exception is caught, the function
    ''' returns the default False.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try

            Me.ShowErrors()

            If Me._FALogsTableAdapter.SampleAttributeDataTable.HasErrors OrElse Me._FALogsTableAdapter.MethodAttributeDataTable.HasErrors Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function
    ''' <summary>
    ''' EndEdit runs first so that values still being edited in the boxes or the grid count as
    ''' changes before the base check.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean

        Try
            Me.EndEdit()
            If Not MyBase.HasChanges() Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception

            LogExceptionInFunction(ex)

        End Try

    End Function
    ''' <summary>
    ''' Cancels changes through the base method that shows no confirmation dialog.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            Me.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Deletes rows from the last index to the first. Deleting a row in the Added state removes it
    ''' from the collection, so counting upward would skip rows. With three rows, the loop deletes
    ''' indexes 2, 1 and 0. Rows that were loaded from the database are marked Deleted instead.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            Dim row As Integer = table.Rows.Count
            Do While row > 0
                row -= 1
                table.Rows(row).Delete()
            Loop
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub
    ''' <summary>
    ''' After the Yes/No prompt, where DefaultButton2 makes No the default, both tables are cleared
    ''' and saved. Because the sample row is then Deleted or gone, Save_Changes does not reset
    ''' Visited. Only after a successful save are the toggle, the checkbox and the savepoint reset.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate

        Try
            Dim initialCursor As Cursor
            Dim result As MsgBoxResult

            initialCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()

            result = MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?")
            If result = MsgBoxResult.Yes Then
                Me.ClearTable(Me._FALogsTableAdapter.MethodAttributeDataTable)
                Me.ClearTable(Me._FALogsTableAdapter.SampleAttributeDataTable)
                If Me.Save_Changes() Then
                Me.btnBeginCollection.Checked = False
                Me.chkVisited.CheckState = CheckState.Unchecked
                Me.SetNewSavePoint()
                End If
            End If

        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Saves first, then imports into the adapter's tables. After a successful import, the toggle
    ''' is set and the Begin Collection handler is called directly, which adds a sample row if the
    ''' table is still empty; that handler does not use the Nothing arguments.
    ''' </summary>
    Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvImport.Activate
        Try
            If Me.Save_Changes Then
                If ClassLibrary.Utils.CsvImportExport.ImportCsv(Me._FALogsMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._FALogsTableAdapter) Then
                    If Not Me.btnBeginCollection.Checked Then
                        Me.btnBeginCollection.Checked = True
                    End If
                    Me.btnBeginCollection_Activate(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Saves first, so the export starts from the state just written through the adapter; when the
    ''' save fails, nothing is exported.
    ''' </summary>
    Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvExport.Activate
        Try
            If Me.Save_Changes Then
                ClassLibrary.Utils.CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, Me._FALogsMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._FALogsTableAdapter, My.Application.gbl_UserAccessLevel)
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub

End Class
End Namespace
