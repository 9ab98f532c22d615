' Shows one protocol's data entry for a sample event. It has sample-level attribute boxes bound to
' a single sample-attribute row, and a method-attribute grid built by a launcher; one table
' adapter, obtained on Load, feeds both. The constructor only stores the sample event and
' connection and styles the toolbar. Load fills _ProtocolRow, _1000HrMethodRow and
' _1000HrTableAdapter, which most other members read, so it must run before the toolbar and
' checkbox handlers. The Visited checkbox follows the current sample row through the binding
' source events and is written back on validation. Save_Changes checks the user's role and the
' errors, adjusts Visited, writes through the adapter and renews the base save point; the clear,
' CSV and CWD fuel constant actions call it before doing their own work.
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports TD.SandBar
Imports PELTALIN.DataCapture.FuelConstants
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule

Namespace WinControls.DataEntry
''' <summary>
''' The base is built around a DataSet. Load hands it the adapter's method and sample attribute
''' tables through AddDataTable, and save points, change tracking and cancelling go through base
''' members.
''' </summary>
Public Class DataEntry_SurfaceFuelsMetricCWDProtocolEntryControl

#Region "Private constructors"

    ''' <summary>
    ''' The sample event passed to the constructor. Load gives it to the table factory so the
    ''' adapter's tables belong to this event.
    ''' </summary>
    Private _SampleEventRow As PELTALINDataSet.SampleEventRow
    ''' <summary>
    ''' Found by a fixed GUID on Load and Nothing until then. Its Protocol_Name titles the error
    ''' dialogs in Save_Changes, and CurrentEditRow returns it.
    ''' </summary>
    Private _ProtocolRow As PMDataSet.ProtocolRow
    ''' <summary>
    ''' Holds the method attribute table, the sample attribute table and the method data adapter.
    ''' The binding source, the grid, saving, clearing, CSV and the CWD constant refresh all share
    ''' this one instance.
    ''' </summary>
    Private _1000HrTableAdapter As DataTableTableAdapter
    ''' <summary>
    ''' Found by a fixed GUID on Load. Its Method_GUID picks the grid control the launcher builds
    ''' and the method used for CSV import and export.
    ''' </summary>
    Private _1000HrMethodRow As PMDataSet.MethodRow
    Private _Connection As System.Data.IDbConnection

#End Region

#Region "Private constructor members"

#Region "Constructor"

    ''' <summary>
    ''' The base receives a new empty DataSet; Load registers the real tables later. Any setup
    ''' failure is logged instead of thrown, so the control is still created.
    ''' </summary>
    Sub New(ByVal SampleElementRow As PELTALINDataSet.SampleEventRow, ByVal connection As System.Data.IDbConnection)
        MyBase.New(New System.Data.DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try
            _SampleEventRow = SampleElementRow
            _Connection = connection

            ' Add any initialization after the InitializeComponent() call.
            AddHandler CancelChanges, AddressOf OnCancelChanges

            ' The collection toggle is hidden, but its Checked state still works as a flag.
            ' BeginCollection, OnCancelChanges, Load, the clear action and CSV import all read or
            ' set it.
            Me.btnBeginCollection.Visible = False
            ' Each toolbar button gets the same bold 8.25 point generic sans-serif font at
            ' runtime, replacing the designer's font.
            Me.mnbSave.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCancel.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbDelete.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnClearMethod.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbFuelConstants.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbFuelConstantsFWD_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbFuelContstantsCWD_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbFuelConstantsDL_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvImport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvExport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' The toolbar separator labels use a plain 11 point generic sans-serif font.
            Me.lblMainToolBarSeparator1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator2.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator3.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator4.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator5.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Order matters here. The protocol row, method row and adapter must exist before the binding
    ''' source points at the sample table, and the binding source must exist before the attribute
    ''' boxes bound to it are built. A failure part way is logged and leaves later steps undone.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Both rows are looked up in the protocol dataset by fixed GUIDs. If one is missing,
            ' Find returns Nothing, and the next use of it throws into the catch below.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("27f1505f-97c8-4e81-b9dd-f11530f66b1c"))
            _1000HrMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("12B58320-9DFF-4FD3-8308-199140AD4065"))
            ' The factory builds the adapter for this method and this sample event. Its tables
            ' then serve as the data for both the attribute boxes and the grid.
            _1000HrTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance,
                                                                                         _1000HrMethodRow,
                                                                                         _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            ' The adapter raises BeginCollection when data entry starts in one of its tables. The
            ' handler uses that to turn the collection toggle on and create the sample row if
            ' needed.
            AddHandler _1000HrTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection


            ' A new binding source is assigned here. The field is used in Handles clauses, so the
            ' ListChanged and CurrentItemChanged handlers move to this new instance.
            Me._1000HrSampleBindingSource = New BindingSource

            ' Each binding's completion result goes to the error provider, so a value that fails
            ' to convert is shown beside its control.
            AddHandler _1000HrSampleBindingSource.BindingComplete, AddressOf Me.BindingSource_BindingComplete

            _1000HrSampleBindingSource.DataSource = _1000HrTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds the source to the sample attribute table itself, whose
            ' rows become the source's list.
            _1000HrSampleBindingSource.DataMember = ""

            ' A saved sample row means this visit was already started. For example, reopening an
            ' event that has one sample row shows the toggle checked; a new event with no rows
            ' leaves it unchecked until entry begins.
            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                Me.btnBeginCollection.Checked = True
            End If

            ' Seven attribute boxes follow, each found by a fixed GUID and bound to the same
            ' sample binding source. Dock Top followed by BringToFront makes boxes stack top to
            ' bottom in the order they are added.
            Dim sampleAttributeBox As Control

            ' CWD Sample Attributes
            sampleAttributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.
                                       SampleAttribute.FindBySampleAtt_GUID(New Guid("3CB72265-E9FF-448B-8B64-F723B51EA2B3")),
                                       My.Application.CurrentPELTALINDataInstance,
                                       MethodDataEntryLauncher.AttributeType.Sample,
                                       _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            sampleAttributeBox.Dock = DockStyle.Top
            ' The first four boxes go into pnlCWDNumTran; the last three go into pnlCWDTranLen.
            Me.pnlCWDNumTran.Controls.Add(sampleAttributeBox)
            sampleAttributeBox.BringToFront()

            sampleAttributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.
                                       SampleAttribute.FindBySampleAtt_GUID(New Guid("0BD7659C-84F0-4F54-AD07-388446507041")),
                                       My.Application.CurrentPELTALINDataInstance,
                                       MethodDataEntryLauncher.AttributeType.Sample,
                                       _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            sampleAttributeBox.Dock = DockStyle.Top
            Me.pnlCWDNumTran.Controls.Add(sampleAttributeBox)
            sampleAttributeBox.BringToFront()

            sampleAttributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.
                                       SampleAttribute.FindBySampleAtt_GUID(New Guid("6af61d31-f299-4e53-95a8-9f647bf4dca2")),
                                       My.Application.CurrentPELTALINDataInstance,
                                       MethodDataEntryLauncher.AttributeType.Sample,
                                       _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            sampleAttributeBox.Dock = DockStyle.Top
            Me.pnlCWDNumTran.Controls.Add(sampleAttributeBox)
            sampleAttributeBox.BringToFront()

            sampleAttributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.
                                       SampleAttribute.FindBySampleAtt_GUID(New Guid("6558a979-665e-4cdb-88f7-3c80bbc76931")),
                                       My.Application.CurrentPELTALINDataInstance,
                                       MethodDataEntryLauncher.AttributeType.Sample,
                                       _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            sampleAttributeBox.Dock = DockStyle.Top
            Me.pnlCWDNumTran.Controls.Add(sampleAttributeBox)
            sampleAttributeBox.BringToFront()

            sampleAttributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.
                                       SampleAttribute.FindBySampleAtt_GUID(New Guid("0cb64811-8a07-4c69-8472-4e37ee92ea6d")),
                                       My.Application.CurrentPELTALINDataInstance,
                                       MethodDataEntryLauncher.AttributeType.Sample,
                                       _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            sampleAttributeBox.Dock = DockStyle.Top
            ' From here on the boxes are placed in pnlCWDTranLen, still stacking in order of
            ' addition.
            Me.pnlCWDTranLen.Controls.Add(sampleAttributeBox)
            sampleAttributeBox.BringToFront()

            sampleAttributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.
                                       SampleAttribute.FindBySampleAtt_GUID(New Guid("f40ffbb6-b35d-4937-ae8a-6b1193abd033")),
                                       My.Application.CurrentPELTALINDataInstance,
                                       MethodDataEntryLauncher.AttributeType.Sample,
                                       _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            sampleAttributeBox.Dock = DockStyle.Top
            Me.pnlCWDTranLen.Controls.Add(sampleAttributeBox)
            sampleAttributeBox.BringToFront()

            sampleAttributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.
                                       SampleAttribute.FindBySampleAtt_GUID(New Guid("237be503-ccb3-4c42-bb3b-237758fd8442")),
                                       My.Application.CurrentPELTALINDataInstance,
                                       MethodDataEntryLauncher.AttributeType.Sample,
                                       _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            sampleAttributeBox.Dock = DockStyle.Top
            Me.pnlCWDTranLen.Controls.Add(sampleAttributeBox)
            sampleAttributeBox.BringToFront()

            'CWD Data Entry Control
            Dim _1000HrDataEntryControl As Control = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_1000HrMethodRow.Method_GUID,
                                                                                                                       My.Application.CurrentPELTALINDataInstance,
                                                                                                                       _1000HrTableAdapter,
                                                                                                                       My.Application.gbl_RegistrationUnitGUID,
                                                                                                                       True,
                                                                                                                       My.Application.gbl_UserAccessLevel)
            ' The launcher's control fills pnl1000Hr. It is given the same adapter, so grid edits
            ' land in the adapter's method attribute table.
            _1000HrDataEntryControl.Dock = DockStyle.Fill
            ' This must run before the control is shown. It swaps the plain CWDFuConSt column for
            ' a combo column, and ShowErrors later finds that column by name.
            ModifySurfaceFuelsCWD(_1000HrDataEntryControl)

            Me.pnl1000Hr.Controls.Add(_1000HrDataEntryControl)
            ' Registering both adapter tables lets the base's change tracking and cancel logic
            ' include the rows edited here.
            MyBase.AddDataTable(_1000HrTableAdapter.MethodAttributeDataTable)
            MyBase.AddDataTable(_1000HrTableAdapter.SampleAttributeDataTable)

            ' Run once on open, so errors already present in the data show at once, such as a
            ' saved row whose fuel constant has no match in the combo list.
            ShowErrors()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' On success e.ErrorText is empty, which clears the icon on that control; on failure the
    ''' message shows beside the bound control.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            Me.ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the current sample row's Visited value into chkVisited: DBNull becomes
    ''' Indeterminate, otherwise the stored Boolean is used. If there is no current row, Current is
    ''' not a DataRowView and the checkbox is left alone.
    ''' </summary>
    Private Sub _1000HrSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _1000HrSampleBindingSource.ListChanged
        If TypeOf _1000HrSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CBool(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same mapping as the ListChanged handler, for when the current item or its values change.
    ''' Setting the state raises CheckStateChanged, which updates the caption.
    ''' </summary>
    Private Sub _1000HrSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _1000HrSampleBindingSource.CurrentItemChanged
        If TypeOf _1000HrSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CBool(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub

    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        Try
            mnbFuelConstants.Show()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Moving focus to the toolbar first lets the focused entry control run its Validating and
    ''' Validated handlers, such as chkVisited's, before Save_Changes reads the tables. The cursor
    ''' is restored in Finally even if the save throws.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Try
            Dim currentCursor As Cursor = Cursor.Current
            Try
                Cursor.Current = Cursors.WaitCursor
                Me.tbrDetail.Focus()
                Save_Changes()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            Finally
                Cursor.Current = currentCursor
            End Try
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Focus moves off the entry controls before the base cancel runs. OnCancelChanges is attached
    ''' to the base CancelChanges event in the constructor.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim currentCursor As Cursor
        Try
            currentCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            MyBase.Cancel_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = currentCursor
        End Try
    End Sub

    ''' <summary>
    ''' Focus moves away first so a cell being edited is ended before its grid row is removed by
    ''' Delete_Records.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Try
            Dim currentCursor As Cursor = Cursor.Current
            Try
                Cursor.Current = Cursors.WaitCursor
                Me.tbrDetail.Focus()
                Delete_Records()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            Finally
                Cursor.Current = currentCursor
            End Try
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbFuelConstantsFWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnbFuelConstantsFWD_Edit.Activate
        Try
            Dim FuelConstantsFuelsFrm As FuelConstants.FuelConstants_FWD_Builder
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Pending edits are saved first; if the save is refused or fails, the editor does not open. If
    ''' the editor reports saved changes, the method rows are reloaded so the grid shows current
    ''' values.
    ''' </summary>
    Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnbFuelContstantsCWD_Edit.Activate
        Try
            If Save_Changes() Then
                Using CWDFuelConstantsFuelsFrm As New FuelConstants_CWD_Builder
                CWDFuelConstantsFuelsFrm.ShowDialog()
                If CWDFuelConstantsFuelsFrm.ChangesSaved Then
                    ' Rows.Clear drops the rows without marking them Deleted, so no deletes reach
                    ' the database; the Fill below then reloads the saved rows.
                    _1000HrTableAdapter.MethodAttributeDataTable.Rows.Clear()
                    ' The data adapter is cast to the provider that matches the instance type. Any
                    ' other instance type leaves the method table empty after the clear.
                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        Dim dataAdapter = CType(_1000HrTableAdapter.MethodAttributeDataAdapter, System.Data.SqlClient.SqlDataAdapter)
                        Try
                            ' A refill happens only when a sample row exists. With no sample row,
                            ' the method table stays empty.
                            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                dataAdapter.Fill(_1000HrTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As System.Data.SqlClient.SqlException
                            ' On a provider error, the select text is logged with the exception
                            ' and the handler exits.
                            ExceptionHandling.LogWarning("Select command: " & dataAdapter.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Exit Sub
                        End Try
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        Dim dataAdapter = CType(_1000HrTableAdapter.MethodAttributeDataAdapter, System.Data.SqlServerCe.SqlCeDataAdapter)
                        Try
                            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                dataAdapter.Fill(_1000HrTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As System.Data.SqlServerCe.SqlCeException
                            ExceptionHandling.LogWarning("Select command: " & dataAdapter.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Exit Sub
                        End Try
                    End If
                End If
                End Using
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub mnbFuelConstantsDL_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnbFuelConstantsDL_Edit.Activate
        Try
            Dim DLFuelConstantsFuelsFrm As FuelConstants.FuelConstants_DL_Builder
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, children before the control itself. It ends edits in
    ''' every DataEntryControl found at any depth, including the launcher's grid control inside
    ''' pnl1000Hr.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)

        For Each cntrl As Control In iControl.Controls
            EndEdits(cntrl)
            If TypeOf cntrl Is DataEntryControl Then
                EndDataEntryEdits(DirectCast(cntrl, DataEntryControl))
            End If
        Next ' cntrl
    End Sub

    ''' <summary>
    ''' Pushes pending edits from nested entry controls and then from the sample binding source into
    ''' the tables. ShowErrors and HasChanges call it before they read table state.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try

            EndEdits(Me)
            _1000HrSampleBindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each control's EndEdit is wrapped separately, so a failure in one is logged and the tree
    ''' walk in EndEdits goes on.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Passes no table, so whether a row is added depends only on the toggle and the number of
    ''' sample rows.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles btnBeginCollection.Activate
        Try
            BeginCollection(Nothing)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' When the toggle is on and the sample table is empty, one blank row is added for the
    ''' attribute boxes to bind to. Example: toggle on, 0 rows and table Nothing adds a row; table
    ''' being the sample table itself, or 1 existing row, adds nothing.
    ''' </summary>
    Private Sub BeginCollection(ByVal table As DataTable)
        If Me.btnBeginCollection.Checked Then
            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso (table Is Nothing OrElse Not table.Equals(_1000HrTableAdapter.SampleAttributeDataTable)) Then
                _1000HrTableAdapter.SampleAttributeDataTable.Rows.Add(_1000HrTableAdapter.SampleAttributeDataTable.NewRow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The first data entry reported by the adapter turns the toggle on and may create the sample
    ''' row. If the toggle is already checked, the event is ignored.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
        Try
            If Not btnBeginCollection.Checked Then
                btnBeginCollection.Checked = True
                BeginCollection(table)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' After a cancel, a toggle left on with no sample rows is turned off, so the panel reads as
    ''' not started again.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If Me.btnBeginCollection.Checked And _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                Me.btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Commits edits, asks the adapter to refresh its error info, copies the Visited column error
    ''' onto chkVisited, then flags rows whose CWD fuel constant is blank. Errors set here make the
    ''' tables' HasErrors true, and HasErrors reads that to block saving.
    ''' </summary>
    Private Sub ShowErrors()

        Try
            EndEdit()

            '  Updates the errorinfo in the current datatable and all subtables
            _1000HrTableAdapter.ShowErrors()

            '   iterate through the row collection and Update the error provider with any existing error
            For Each drv As DataRowView In Me._1000HrSampleBindingSource
                ' Only the Visited column has a matching control outside the grid; errors on other
                ' sample columns are shown by their own attribute boxes.
                For Each col As DataColumn In drv.Row.Table.Columns
                    Select Case col.ColumnName
                        Case "Visited"
                            Me.ErrorProvider.SetError(Me.chkVisited, drv.Row.GetColumnError(col))

                    End Select
                Next
            Next
            ' If pnl1000Hr holds no grid, the Columns access throws and the exception is logged,
            ' so the fuel constant check is skipped.
            Dim attributeGrid As DataGridView = GetDataGridViewInControl(Me.pnl1000Hr)
            If attributeGrid.Columns.Contains("CWDFuConSt") Then
                For Each row As DataGridViewRow In attributeGrid.Rows
                    If TypeOf row.DataBoundItem Is DataRowView Then
                        Dim rowView As DataRowView = CType(row.DataBoundItem, DataRowView)
                        Dim Cell As DataGridViewCell = row.Cells("CWDFuConSt")
                        ' A blank formatted value means the combo shows no choice, either because
                        ' the cell is empty or because its value is not in the CWD constant list.
                        ' The message goes on the cell, on the grid and on the data row's column.
                        If Cell.FormattedValue.ToString.Length = 0 Then
                            Cell.ErrorText = "You must select a valid fuels constant."
                            Me.ErrorProvider.SetError(attributeGrid, "You must select a valid fuels constant.")
                            rowView.Row.SetColumnError("CWDFuConSt", "You must select a valid fuels constant.")
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The caption follows the state as Yes, Null or No. Ending the edit commits whatever the
    ''' current row already holds; Validating is where the Visited value itself is written.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try
            Select Case chkVisited.CheckState
                Case CheckState.Checked
                    chkVisited.Text = "Yes"
                Case CheckState.Indeterminate
                    chkVisited.Text = "Null"
                Case CheckState.Unchecked
                    chkVisited.Text = "No"
            End Select
            _1000HrSampleBindingSource.EndEdit()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' With no sample row yet, AddNew creates one on entry so Validating has a current row to write
    ''' Visited into.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles chkVisited.Enter
        Try
            If Me._1000HrSampleBindingSource IsNot Nothing AndAlso Me._1000HrSampleBindingSource.Current Is Nothing _
                    AndAlso Me._1000HrSampleBindingSource.Count = 0 Then
                Me._1000HrSampleBindingSource.AddNew()
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the check state into Visited: Unchecked is False, Checked is True and Indeterminate is
    ''' null. ShowErrors then refreshes the error shown on the checkbox.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If _1000HrSampleBindingSource.Current IsNot Nothing Then
            CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        ShowErrors()
    End Sub

    ''' <summary>
    ''' Commits the current row after Validating has written Visited, so a row begun by AddNew on
    ''' Enter becomes a real table row.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles chkVisited.Validated
        _1000HrSampleBindingSource.EndEdit()
    End Sub


    ''' <summary>
    ''' Depth-first search that returns the first DataGridView found, checking the control itself
    ''' first and then its children in collection order. It returns Nothing when none exists.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
        Try
            If TypeOf InputControl Is DataGridView Then
                Return CType(InputControl, DataGridView)
            Else
                For Each SubControl As Control In InputControl.Controls
                    Dim dgv As Control = GetDataGridViewInControl(SubControl)
                    If dgv IsNot Nothing AndAlso TypeOf dgv Is DataGridView Then
                        Return CType(dgv, DataGridView)
                    End If
                Next
                Return Nothing
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Replaces the FWDFuConSt column with a combo column that has the same Name and
    ''' DataPropertyName, so binding and lookups by name still work. Its value and display both use
    ''' the code column of the FWD constants table. The copied DisplayIndex keeps the column in
    ''' place.
    ''' </summary>
    Private Sub ModifySurfaceFuelsFine(ByVal FineControl As Control)
        Dim attributeGrid As DataGridView = GetDataGridViewInControl(FineControl)

        Try
            Dim FWDFuConStColumn As DataGridViewColumn
            For Each column As DataGridViewColumn In attributeGrid.Columns
                ' The loop does not stop at a match, so if several columns share the name the last
                ' one is replaced.
                If column.Name = "FWDFuConSt" Then
                    FWDFuConStColumn = column
                End If
            Next
            If Not FWDFuConStColumn Is Nothing Then
                'Create the new column
                Dim fuelConstantsColumn As New DataGridViewComboBoxColumn
                fuelConstantsColumn.Name = FWDFuConStColumn.Name
                fuelConstantsColumn.DataPropertyName = FWDFuConStColumn.DataPropertyName
                fuelConstantsColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD
                fuelConstantsColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName
                fuelConstantsColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName

                'Add it to the column collection
                attributeGrid.Columns.Add(fuelConstantsColumn)

                'Set the Display Index
                fuelConstantsColumn.DisplayIndex = FWDFuConStColumn.DisplayIndex

                'Set the tag
                fuelConstantsColumn.Tag = True

                ' The old column is removed only after the new one is added and positioned, so the
                ' grid's column order is kept.
                attributeGrid.Columns.Remove(FWDFuConStColumn)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same swap for the CWD column; Load calls it on the launcher's control. The combo lists the
    ''' CWD constants table and stores its code. ShowErrors later tests this column's formatted
    ''' value for a missing choice.
    ''' </summary>
    Private Sub ModifySurfaceFuelsCWD(ByVal CWDControl As Control)
        Dim attributeGrid As DataGridView = GetDataGridViewInControl(CWDControl)

        Try
            Dim CWDFuConStColumn As DataGridViewColumn
            For Each column As DataGridViewColumn In attributeGrid.Columns
                If column.Name = "CWDFuConSt" Then
                    CWDFuConStColumn = column
                End If
            Next
            If Not CWDFuConStColumn Is Nothing Then
                'Create the new column
                Dim fuelConstantsColumn As New DataGridViewComboBoxColumn
                fuelConstantsColumn.Name = CWDFuConStColumn.Name
                fuelConstantsColumn.DataPropertyName = CWDFuConStColumn.DataPropertyName
                fuelConstantsColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD
                fuelConstantsColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                fuelConstantsColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName

                'Add it to the column collection
                attributeGrid.Columns.Add(fuelConstantsColumn)

                'Set the Display Index
                fuelConstantsColumn.DisplayIndex = CWDFuConStColumn.DisplayIndex

                'Set the tag
                fuelConstantsColumn.Tag = True

                ' The original text column is removed once its replacement takes its DisplayIndex.
                attributeGrid.Columns.Remove(CWDFuConStColumn)

            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same swap for the DLFuConSt column, with the combo bound to the DL constants table's code
    ''' column.
    ''' </summary>
    Private Sub ModifySurfaceFuelsDL(ByVal CWDControl As Control)
        Dim attributeGrid As DataGridView = GetDataGridViewInControl(CWDControl)

        Try
            Dim DLFuConStColumn As DataGridViewColumn
            For Each column As DataGridViewColumn In attributeGrid.Columns
                If column.Name = "DLFuConSt" Then
                    DLFuConStColumn = column
                End If
            Next
            If Not DLFuConStColumn Is Nothing Then
                'Create the new column
                Dim fuelConstantsColumn As New DataGridViewComboBoxColumn
                fuelConstantsColumn.Name = DLFuConStColumn.Name
                fuelConstantsColumn.DataPropertyName = DLFuConStColumn.DataPropertyName
                fuelConstantsColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL
                fuelConstantsColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                fuelConstantsColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName

                'Add it to the column collection
                attributeGrid.Columns.Add(fuelConstantsColumn)

                'Set the Display Index
                fuelConstantsColumn.DisplayIndex = DLFuConStColumn.DisplayIndex

                'Set the tag
                fuelConstantsColumn.Tag = True

                attributeGrid.Columns.Remove(DLFuConStColumn)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region "Public constructor members"

    ''' <summary>
    ''' Returns the protocol row set on Load rather than a row of the data being edited; before Load
    ''' it is Nothing.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Try
                Return _ProtocolRow
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Acts only when pnl1000Hr's first control is a DataEntryControl whose grid has a current row.
    ''' Removing a bound grid row takes the row out of its data source; the change reaches the
    ''' database only when Save_Changes runs.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            'The protocol control(duff) may not have a datagridview control in position (0) for the panel.
            If TypeOf Me.pnl1000Hr.Controls(0) Is DataEntryControl Then
                If CType(Me.pnl1000Hr.Controls(0), DataEntryControl).MethodAttributeDataGridView IsNot Nothing Then
                    If CType(Me.pnl1000Hr.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                        CType(Me.pnl1000Hr.Controls(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(
                            CType(Me.pnl1000Hr.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                    End If
                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Saves all data in the control to the underlying data structures.
    ''' </summary>
    ''' <returns>True if the save succeeded</returns>
    Public Overrides Function Save_Changes() As Boolean
        Try
            ' Access levels at or above Reader may not save. btnClearMethod uses the same boundary
            ' with the opposite test.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' HasErrors runs ShowErrors first, so any remaining error, including a blank CWD fuel
            ' constant, stops the save before anything is written.
            If HasErrors() Then
                MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                           "Save cannot be committed until all the errors on the form have been resolved.", _
                           _ProtocolRow.Protocol_Name & " has Errors", _
                           System.Windows.Forms.MessageBoxButtons.OK, _
                           System.Windows.Forms.MessageBoxIcon.Warning)
                Return False
            End If

            'Create a datetime stamp to be used from here on
            Dim DateModified As DateTime = DateTime.UtcNow

            ' If the user has entered attributes and the Visisted flag has not been changed- set it to true
            If Me._1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _
                    Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso _
                    (IsDBNull(Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse _
                    CBool(Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) = False) Then
                ' With exactly one live sample row whose Visited is null or False, Visited is set
                ' True. Example: one row with DBNull becomes True; two rows, or one deleted row,
                ' are left as they are.
                Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
            End If

            ' If the user has deleted all the sample attributes then set the visited flag to false
            If (Me._1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0) Or _
                    (Me._1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _
                     Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted) Then
                ' With no rows, or only a deleted one, there is no row left to hold Visited, so
                ' only the checkbox is cleared; its CheckStateChanged handler then ends the
                ' binding source edit.
                Me.chkVisited.Checked = False
            End If

            ' The timestamp taken above and the global auditing flag go to the adapter's write. On
            ' success the base save point is renewed; on failure the same error dialog shows and
            ' False is returned.
            If Me._1000HrTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, DateModified) Then
                MyBase.SetNewSavePoint()
                Return True
            Else
                MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                           "Save cannot be committed until all the errors on the form have been resolved.", _
                           _ProtocolRow.Protocol_Name & " has Errors", _
                           System.Windows.Forms.MessageBoxButtons.OK, _
                           System.Windows.Forms.MessageBoxIcon.Warning)
                Return False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Function

    ''' <summary>
    ''' Forwards to the base Start; a failure is logged and not passed to the caller.
    ''' </summary>
    Public Sub StartTape()
        Try
            MyBase.Start()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to the base Pause, logging any failure.
    ''' </summary>
    Public Sub PauseTape()
        Try
            MyBase.Pause()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry to this control's EndEdit, which commits nested entry controls and the sample
    ''' binding source.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            Me.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Errors are refreshed before the check, so the result includes the blank fuel constant rule.
    ''' It returns True if either adapter table has any row error.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            '  Updates the errorinfo in the current datatable and all subtables
            Me.ShowErrors()
            If Me._1000HrTableAdapter.MethodAttributeDataTable.HasErrors OrElse Me._1000HrTableAdapter.SampleAttributeDataTable.HasErrors Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Pending edits are ended first so unsaved control values count as changes; the answer then
    ''' comes from the base.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            EndEdit()
            If Not MyBase.HasChanges Then
                Return False
            End If
            Return True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Reverts through the base without the confirmation dialog that Cancel_Changes may show.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            MyBase.Cancel_Changes_Without_Dialog()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes from the last index down. Deleting an Added row removes it from the collection at
    ''' once, so counting up would shift indices and skip rows. Example: 3 rows deletes index 2,
    ''' then 1, then 0. Saved rows stay in the table marked Deleted until the save.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            Dim i As Integer = table.Rows.Count
            Do While i > 0
                i = i - 1
                table.Rows(i).Delete()
            Loop
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only for access levels below Reader; others get the Reader message and nothing is
    ''' changed.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        ' Make sure the user has the correct permissions to delete the data.
        If My.Application.gbl_UserAccessLevel < PELTALIN.Utilities.UserAccessLevel.Reader Then
            Try
                Dim preCursor As Cursor = Cursor.Current
                Try
                    Cursor.Current = Cursors.WaitCursor
                    Me.tbrDetail.Focus()

                    ' DefaultButton2 makes No the default, so pressing Enter leaves the data
                    ' untouched.
                    If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? " & _
                                     "Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then

                        ' Method rows are cleared before sample rows; both deletions are then
                        ' written by the single Save_Changes call below.
                        ClearTable(Me._1000HrTableAdapter.MethodAttributeDataTable)
                        ClearTable(Me._1000HrTableAdapter.SampleAttributeDataTable)

                        ' Save_Changes writes the deletions to the database. When it succeeds, the
                        ' toggle, checkbox and save point are then reset so the panel reads as an
                        ' unchanged, unstarted visit.
                        If Me.Save_Changes() Then
                            Me.btnBeginCollection.Checked = False
                            Me.chkVisited.CheckState = CheckState.Unchecked
                            Me.SetNewSavePoint()
                        End If
                    End If
                Catch ex As Exception
                    ExceptionHandling.LogExceptionInHandler(ex, False)
                Finally
                    Cursor.Current = preCursor
                End Try
            Catch ex As System.Data.OleDb.OleDbException
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        Else
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Pending edits are saved first, and the import is skipped if the save fails. After a
    ''' successful import the toggle is turned on and BeginCollection creates a blank sample row if
    ''' none exists. Example: importing into an empty event adds one sample row.
    ''' </summary>
    Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvImport.Activate
        Try
            If Not Save_Changes() Then Exit Sub
            If ClassLibrary.Utils.CsvImportExport.ImportCsv(_1000HrMethodRow.Method_GUID, _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               _1000HrTableAdapter, Nothing, 0, 0) Then
                If Not Me.btnBeginCollection.Checked Then
                    Me.btnBeginCollection.Checked = True
                End If
                btnBeginCollection_Activate(Nothing, Nothing)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Pending edits are saved first, and the export is skipped if the save is refused or fails.
    ''' </summary>
    Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvExport.Activate
        Try
            If Not Save_Changes() Then Exit Sub
            ClassLibrary.Utils.CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _
                                            _1000HrMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _
                                               _1000HrTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

End Class
End Namespace
