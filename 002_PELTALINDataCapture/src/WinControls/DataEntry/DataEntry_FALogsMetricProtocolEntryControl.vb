' Edits one protocol's data for a single sample event: a fixed set of sample attributes bound
' through one BindingSource, and a grid of method attributes, both held by one table adapter. The
' constructor only stores the sample event and styles the toolbar. The Load handler finds the
' protocol and method rows by fixed GUIDs, gets the adapter, builds the attribute boxes and the
' method grid, and registers both adapter tables with the base builder so its change tracking,
' cancel and save points cover them. ShowErrors commits pending edits and gathers adapter and
' form-level errors; HasErrors and Save_Changes depend on it, and import, export and fuel-constant
' editing all run Save_Changes first. The begin-collection button's checked state follows whether
' a sample attribute row exists.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports TD.SandBar

Namespace WinControls.DataEntry
''' <summary>
''' The base builder receives an empty DataSet at construction, and the adapter's tables are added
''' to it only when the control loads, through AddDataTable.
''' </summary>
Public Class DataEntry_FALogsMetricProtocolEntryControl
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region "Fields and Properties"

    ''' <summary>
    ''' The sample event passed in by the caller; the data table factory uses it to scope the
    ''' adapter's tables to this event.
    ''' </summary>
    Private _SampleEventRow As SampleEventRow
    ''' <summary>
    ''' Looked up in Load by a fixed GUID; CurrentEditRow returns it, and its Protocol_Name titles
    ''' the error message boxes in Save_Changes.
    ''' </summary>
    Private _ProtocolRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolRow
    ''' <summary>
    ''' Holds SampleAttributeDataTable, MethodAttributeDataTable and their data adapters. It stays
    ''' Nothing until Load runs, which is why chkVisited_Validating checks it first.
    ''' </summary>
    Private _FALogsTableAdapter As DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    ''' <summary>
    ''' Its Method_GUID selects the method grid control and the data that CSV import and export work
    ''' on.
    ''' </summary>
    Private _FALogsMethodRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
    Private _Connection As System.Data.IDbConnection

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Only stores references and sets fonts here; all data access waits for Load, so the adapter
    ''' and binding source are unset between construction and loading.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As SampleEventRow, ByVal connection As System.Data.IDbConnection)
        ' An empty DataSet satisfies the base constructor; the real tables join it later through
        ' AddDataTable.
        MyBase.New(New System.Data.DataSet())

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' If you don't call InitializeComponent first, the components object will be nothing, and Visual Studio will no longer open
        ' this designer file!


        ' Add any initialization after the InitializeComponent() call.
        Try


            Me._SampleEventRow = SampleElementRow
            Me._Connection = connection



            ' The base raises CancelChanges; OnCancelChanges unchecks the begin-collection button
            ' when the cancel leaves no sample attribute row.
            AddHandler Me.CancelChanges, AddressOf OnCancelChanges
            ' Hidden from the user, but its Checked state is still set and read in code as a flag
            ' that collection has begun.
            btnBeginCollection.Visible = False

            'Set the fonts to MS San Serif 8.25pt, bold.
            mnbSave.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstants.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelContstantsCWD_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCsvImport.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCsvExport.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            ' The separator labels get a larger, regular font instead of the bold 8.25 pt used for
            ' the buttons.
            lblMainToolBarSeparator1.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator2.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator3.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator4.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator5.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator6.Font = New Font(FontFamily.GenericSansSerif, 11)

        Catch ex As Exception
            ' Exceptions are logged and not rethrown, so the control is still created even if some
            ' styling failed.
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Order matters here: protocol and method rows, then the adapter (which needs the method row
    ''' and sample event), then the binding source (which needs the adapter table), then the
    ''' attribute boxes (which bind to it), then the method grid, table registration and the first
    ''' error pass.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As EventArgs) _
        Handles MyBase.Load

        Try

            Dim oControl As Windows.Forms.Control

            ' A fixed protocol GUID; FindBy returns the matching primary-key row from the protocol
            ' data set.
            Me._ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol _
                .FindByProtocol_GUID(New Guid("c9981e4c-1c3c-4ae6-ad39-da3eb614bfd5"))


            Me._FALogsMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method _
                .FindByMethod_GUID(New Guid("5e551ec2-42ff-4ac8-a206-3eae7362f81e"))


            ' The factory builds the adapter for this method on this sample event, using the
            ' shared protocol data and data instance.
            Me._FALogsTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory _
                .GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                      Me._FALogsMethodRow, Me._SampleEventRow, My.Application.CurrentPELTALINDataInstance)

            ' When the adapter raises BeginCollection, the button is checked so the form shows
            ' that collection has begun.
            AddHandler Me._FALogsTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            'Add a bindingsoure to the form.
            Me._FALogsSampleBindingSource = New BindingSource
            ' Routes each binding's error text to the ErrorProvider after a value is pushed or
            ' pulled.
            AddHandler _FALogsSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete

            Me._FALogsSampleBindingSource.DataSource = Me._FALogsTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds directly to the table itself.
            Me._FALogsSampleBindingSource.DataMember = ""

            ' A sample attribute row already in the database means collection has begun for this
            ' event.
            If Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                btnBeginCollection.Checked = True
            End If

            'Visited
            Dim VisitedRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet _
.SampleAttribute.FindBySampleAtt_GUID(New Guid("ffa130dc-cc8d-4470-bfc3-56ca6e014c6b"))   'Visited

            ' Each attribute box is built from its SampleAttribute row and bound to the shared
            ' binding source, so every box edits the same current row.
            oControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(VisitedRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.Automatic, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)

            oControl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(oControl)
            ' With DockStyle.Top, the control at the front of the z-order docks last, so bringing
            ' each new box to the front stacks the boxes top to bottom in the order they were
            ' added.
            oControl.BringToFront()

            'ProtocolNumber
            Dim FieldCrewIDRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet _
.SampleAttribute.FindBySampleAtt_GUID(New Guid("c5b4777a-eb13-48f9-8fe8-521effc03ca0"))      'ProtocolNumber

            oControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(FieldCrewIDRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.Automatic, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)

            oControl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(oControl)
            oControl.BringToFront()

            'Begin
            Dim BeginRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet _
.SampleAttribute.FindBySampleAtt_GUID(New Guid("076a13fd-db4e-4dd6-9bd9-96ccb2c1b19e"))   'Begin

            oControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(BeginRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.Automatic, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)

            oControl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(oControl)
            oControl.BringToFront()

            'QC Check
            Dim QaQcRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet _
.SampleAttribute.FindBySampleAtt_GUID(New Guid("c6273d8b-5957-4d51-8f7f-8e6e8303bef9"))      'QC Check

            oControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(QaQcRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.Automatic, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)

            oControl.Dock = DockStyle.Top
            ' This box and the three that follow go into the second panel, pnlSampAttr1, and stack
            ' in the same way as the first group.
            Me.pnlSampAttr1.Controls.Add(oControl)
            oControl.BringToFront()

            'Subplot
            Dim SubplotRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet _
.SampleAttribute.FindBySampleAtt_GUID(New Guid("b4d24c56-e953-4262-b02e-bcd0033baff5"))   'Subplot

            oControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(SubplotRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.Automatic, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)

            oControl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(oControl)
            oControl.BringToFront()

            'Transect
            Dim TransectRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet _
.SampleAttribute.FindBySampleAtt_GUID(New Guid("359b8f39-c2e2-4afa-a794-fee0ca25968b"))   'Transect

            oControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(TransectRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.Automatic, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)

            oControl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(oControl)
            oControl.BringToFront()

            'End point of transect
            Dim TransectEndRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet _
.SampleAttribute.FindBySampleAtt_GUID(New Guid("0860d3b6-fa5d-407d-89ae-5cfe9c955423"))   'End point of transect

            oControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(TransectEndRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.Automatic, Me._FALogsSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)

            oControl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(oControl)
            oControl.BringToFront()


            ' Builds the method attribute grid control from the method GUID and the adapter,
            ' passing True and the user's access level through.
            oControl = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher _
                .GetMethodAttributeDataEntryControl(Me._FALogsMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _
                                      Me._FALogsTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            oControl.Dock = DockStyle.Fill
            ' Replaces the grid's CWDFuConSt column with a combo box before the control is shown.
            ModifySurfaceFuelsVeg(oControl)
            pnlSurfaceFuelsVegMethAttr.Controls.Add(oControl)

            ' Registering both tables lets the base class's HasChanges, Cancel_Changes and save
            ' points cover method and sample attributes alike.
            MyBase.AddDataTable(Me._FALogsTableAdapter.MethodAttributeDataTable)
            MyBase.AddDataTable(Me._FALogsTableAdapter.SampleAttributeDataTable)

            ShowErrors() 'An optimization to populate the error banner upon load

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' On success ErrorText is empty, so the same call also clears an earlier error on that
    ''' control.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            Me.ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row's Visited value onto the checkbox, with DBNull shown as
    ''' Indeterminate. When the binding source has no current row, the checkbox is left as it is.
    ''' </summary>
    Private Sub _FALogsSampleBindingSource_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles _FALogsSampleBindingSource.ListChanged
        If Me._FALogsSampleBindingSource.Current IsNot Nothing AndAlso TypeOf Me._FALogsSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(Me._FALogsSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CBool(CType(Me._FALogsSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same sync as ListChanged, run when the current item changes or its values are edited.
    ''' </summary>
    Private Sub _FALogsSampleBindingSource_CurrentChanged(sender As Object, e As System.EventArgs) Handles _FALogsSampleBindingSource.CurrentItemChanged
        If Me._FALogsSampleBindingSource.Current IsNot Nothing AndAlso TypeOf Me._FALogsSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(Me._FALogsSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CBool(CType(Me._FALogsSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub


#End Region

#Region "Tool Bar Items"

    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbFuelConstants.Activate
        Try
            mnbFuelConstants.Show()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Moving focus to the toolbar makes the control being edited lose focus, so its Validating and
    ''' Validated handlers commit the typed value before Save_Changes reads the tables. The cursor
    ''' is restored in Finally even if saving throws.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate

        Dim currentCursor As Windows.Forms.Cursor

        Try

            currentCursor = Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Me.tbrDetail.Focus()
            ' The result is ignored here because Save_Changes shows its own messages on failure.
            Me.Save_Changes()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = currentCursor
        End Try
    End Sub

    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim currentCursor As Windows.Forms.Cursor

        Try

            currentCursor = Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Me.tbrDetail.Focus()
            ' Focus moves first for the same reason as in Save, so the value being edited is
            ' committed before the base class reverts it.
            MyBase.Cancel_Changes()


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = currentCursor
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected method attribute row. Delete_Records only changes data in memory, and
    ''' Save_Changes still has to write it.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate

        Dim currentCursor As Windows.Forms.Cursor

        Try

            currentCursor = Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor


            Me.tbrDetail.Focus()
            Delete_Records()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Windows.Forms.Cursor.Current = currentCursor
        End Try
    End Sub

    ''' <summary>
    ''' Saves first so the dialog works on stored data. If the dialog saved changes, the method
    ''' attribute rows are dropped and reloaded through the provider-specific data adapter for the
    ''' current instance type. For any other instance type the table is only cleared.
    ''' </summary>
    Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbFuelContstantsCWD_Edit.Activate
        Try
            If Me.Save_Changes Then
                Using oCWD_FuelConstantsBuilder As New PELTALIN.DataCapture.FuelConstants.FuelConstants_CWD_Builder
                Call oCWD_FuelConstantsBuilder.ShowDialog()
                If oCWD_FuelConstantsBuilder.ChangesSaved Then
                    ' Rows.Clear removes the rows outright without marking them Deleted, so the
                    ' next update sends no deletes for them.
                    Me._FALogsTableAdapter.MethodAttributeDataTable.Rows.Clear()
                    If My.Application.InstanceType = DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SQLServerManyTables Then

                        Dim adapter As System.Data.SqlClient.SqlDataAdapter = _
                            CType(Me._FALogsTableAdapter.MethodAttributeDataAdapter, System.Data.SqlClient.SqlDataAdapter)

                        Try
                            ' Reloads only when a sample attribute row exists. With zero sample
                            ' rows the method table stays empty after clearing.
                            If Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                adapter.Fill(Me._FALogsTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As System.Data.SqlClient.SqlException
                            ErrorModule.ExceptionHandling.LogWarning("Select command: " & adapter.SelectCommand.CommandText)
                            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
                            ' Leaves after logging the failed select text; the Using block still
                            ' disposes the builder dialog on this exit.
                            Exit Sub
                        End Try
                    ElseIf My.Application.InstanceType = DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SQLCE Then

                        Dim adapter As System.Data.SqlServerCe.SqlCeDataAdapter = _
                            CType(Me._FALogsTableAdapter.MethodAttributeDataAdapter, System.Data.SqlServerCe.SqlCeDataAdapter)

                        Try
                            If Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                adapter.Fill(Me._FALogsTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As System.Data.SqlServerCe.SqlCeException
                            ErrorModule.ExceptionHandling.LogWarning("Select command: " & adapter.SelectCommand.CommandText)
                            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
                            Exit Sub
                        End Try
                    End If
                End If
                End Using
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the whole control tree depth first, children before the parent check, and ends the
    ''' edit of every DataEntryControl found at any depth.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Windows.Forms.Control)
        For Each oControl As Windows.Forms.Control In iControl.Controls
            EndEdits(oControl)
            If TypeOf oControl Is ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                EndDataEntryEdits(CType(oControl, ClassLibrary.WinControls.MethodEntryControls.DataEntryControl))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Commits nested entry controls first and then the sample binding source, so pending values
    ''' reach the DataTables before errors or changes are checked.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            Call EndEdits(Me)

            Me._FALogsSampleBindingSource.EndEdit()


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Catching here keeps one failing control from stopping the traversal in EndEdits, so the
    ''' remaining controls still commit.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As ClassLibrary.WinControls.MethodEntryControls.DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' When checked with no sample attribute row, adds one blank row so the bound attribute boxes
    ''' have a row to edit. An existing row is left alone, and unchecking changes no data.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            If Me.btnBeginCollection.Checked Then
                If Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                    Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Add(Me._FALogsTableAdapter.SampleAttributeDataTable.NewRow)
                End If

            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Only sets the button; the adapter raising the event is responsible for its own rows.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As System.Data.DataTable)
        Try
            If Me.btnBeginCollection.Checked = False Then
                Me.btnBeginCollection.Checked = True
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' After a cancel removes the only sample row, the button is unchecked to match the now-empty
    ''' table.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If Me.btnBeginCollection.Checked = True And Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                Me.btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region


#Region "Error Handling"

    ''' <summary>
    ''' Runs EndEdit first so errors are judged on committed values. The adapter then sets its row
    ''' and column errors. The Visited column error is copied onto the checkbox, and an empty error
    ''' clears it. Last, every grid row with an empty fuel-constant cell is flagged on the cell, on
    ''' the grid and on its DataRow.
    ''' </summary>
    Private Sub ShowErrors()
        Try

            EndEdit()
            Me._FALogsTableAdapter.ShowErrors()

            'Set Form Level Errors
            For Each x As DataRowView In Me._FALogsSampleBindingSource
                For Each column As DataColumn In x.Row.Table.Columns
                    Select Case column.ColumnName
                        Case "Visited"
                            Me.ErrorProvider.SetError(Me.chkVisited, x.Row.GetColumnError(column))
                        Case Else
                            'Do nothing
                    End Select
                Next
            Next

            ' Finds the first DataGridView, depth first, inside the method panel; this is the grid
            ' that ModifySurfaceFuelsVeg changed.
            Dim dgv As Windows.Forms.DataGridView = GetDataGridViewInControl(Me.pnlSurfaceFuelsVegMethAttr)

            ' The check is by column name; the combo column keeps the name CWDFuConSt, so this
            ' lookup finds it.
            If dgv.Columns.Contains("CWDFuConSt") Then
                For Each row As Windows.Forms.DataGridViewRow In dgv.Rows
                    If TypeOf row.DataBoundItem Is DataRowView Then
                        Dim drv As DataRowView = DirectCast(row.DataBoundItem, DataRowView)
                        Dim cell As Windows.Forms.DataGridViewCell = row.Cells("CWDFuConSt")
                        ' Example: a row whose combo value is blank formats as an empty string and
                        ' is flagged. Because the error is also set on the DataRow,
                        ' MethodAttributeDataTable.HasErrors turns True and HasErrors blocks the
                        ' save.
                        If cell.FormattedValue.ToString.Length = 0 Then
                            cell.ErrorText = "You must select a valid fuels constant."
                            Me.ErrorProvider.SetError(dgv, "You must select a valid fuels constant.")
                            drv.Row.SetColumnError("CWDFuConSt", "You must select a valid fuels constant.")

                        End If
                    End If

                Next
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Shows "Yes", "Null" or "No" to match the three check states, then commits the binding
    ''' source's pending edit.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try

            Select Case Me.chkVisited.CheckState
                Case CheckState.Checked
                    Me.chkVisited.Text = "Yes"
                Case CheckState.Indeterminate
                    Me.chkVisited.Text = "Null"
                Case CheckState.Unchecked
                    Me.chkVisited.Text = "No"
            End Select

            Me._FALogsSampleBindingSource.EndEdit()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' When the sample table is still empty, entering the checkbox adds a new row through the
    ''' binding source, so the value chosen has a row to be written to.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            If Me._FALogsSampleBindingSource IsNot Nothing AndAlso Me._FALogsSampleBindingSource.Current Is Nothing AndAlso Me._FALogsSampleBindingSource.Count = 0 Then
                Me._FALogsSampleBindingSource.AddNew()
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If Me._FALogsTableAdapter Is Nothing Then Return ' Mono validates the box of a tab never shown (never loaded) when its window closes
        ' With no current row nothing is written, but ShowErrors still runs.
        If Me._FALogsSampleBindingSource.Current IsNot Nothing Then
            ' Unchecked is stored as False, Checked as True and Indeterminate as DBNull.
            CType(Me._FALogsSampleBindingSource.Current, DataRowView)("Visited") = If(Me.chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(Me.chkVisited.Checked))
        End If
        ' Refreshes all error markers right after the Visited value changes.
        ShowErrors()
    End Sub
    ''' <summary>
    ''' Commits the row edit, including a row that AddNew started in chkVisited_Enter.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        Me._FALogsSampleBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Returns the input control itself when it is a grid. Otherwise it searches the children
    ''' recursively and returns the first grid found, or Nothing when no grid exists.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Windows.Forms.Control) As Windows.Forms.DataGridView
        Try
            If TypeOf InputControl Is Windows.Forms.DataGridView Then
                Return DirectCast(InputControl, Windows.Forms.DataGridView)

            Else
                For Each cntl As Windows.Forms.Control In InputControl.Controls
                    Dim dgv As Windows.Forms.Control = GetDataGridViewInControl(cntl)
                    If (Not dgv Is Nothing) AndAlso TypeOf dgv Is Windows.Forms.DataGridView Then
                        Return DirectCast(dgv, Windows.Forms.DataGridView)
                    End If
                Next
                Return Nothing

            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Swaps the grid's CWDFuConSt column for a combo box column listing the FuelConstants_CWD
    ''' table. The new column keeps the old name and DataPropertyName, so data binding and the name
    ''' lookups in ShowErrors still work. When no such column exists the grid is unchanged.
    ''' </summary>
    Private Sub ModifySurfaceFuelsVeg(ByVal VegControl As Windows.Forms.Control)
        Dim dgv As Windows.Forms.DataGridView = GetDataGridViewInControl(VegControl)
        Dim FuelTypeColumn As Windows.Forms.DataGridViewColumn
        Try
            ' Keeps the last column whose name matches.
            For Each oColumn As Windows.Forms.DataGridViewColumn In dgv.Columns
                If oColumn.Name = "CWDFuConSt" Then
                    FuelTypeColumn = oColumn
                End If

            Next

            If FuelTypeColumn IsNot Nothing Then
                Dim oColumn As New Windows.Forms.DataGridViewComboBoxColumn
                oColumn.Name = FuelTypeColumn.Name
                oColumn.DataPropertyName = FuelTypeColumn.DataPropertyName
                oColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD
                ' Both the stored value and the displayed text are the CWDFuConSt column of the
                ' constants table.
                oColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                oColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName

                dgv.Columns.Add(oColumn)
                ' The new column is added before the old one is removed, so the original
                ' DisplayIndex can still be read and the combo column appears in the same
                ' position.
                oColumn.DisplayIndex = FuelTypeColumn.DisplayIndex
                oColumn.Tag = True
                dgv.Columns.Remove(FuelTypeColumn)

            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Reports the protocol row, not a data row of the adapter's tables.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Try
                Return Me._ProtocolRow
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Acts only when the method panel's first control is a DataEntryControl whose grid has a
    ''' current row, and then removes that row from the grid. Nothing is written to the database
    ''' until Save_Changes.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            If Me.pnlSurfaceFuelsVegMethAttr.Controls.Item(0) IsNot Nothing AndAlso TypeOf Me.pnlSurfaceFuelsVegMethAttr.Controls.Item(0) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl AndAlso _
                CType(Me.pnlSurfaceFuelsVegMethAttr.Controls.Item(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso _
                CType(Me.pnlSurfaceFuelsVegMethAttr.Controls.Item(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then _
                    CType(Me.pnlSurfaceFuelsVegMethAttr.Controls.Item(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl) _
                        .MethodAttributeDataGridView.Rows.Remove(CType(Me.pnlSurfaceFuelsVegMethAttr.Controls.Item(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow())

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Steps in order: role check, error check (HasErrors runs ShowErrors and so commits pending
    ''' edits), UTC timestamp, forcing Visited, adapter update, then a new save point. A False
    ''' result always comes after a message has been shown.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean

        Dim blnOK As Boolean
        Dim TimeOfEdit As System.DateTime

        Try

            'First let's check to see if this user has rights to save the form.
            If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then

                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False

            End If

            If Me.HasErrors Then
                MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.",
                           Me._ProtocolRow.Protocol_Name & " has Errors",
                           MessageBoxButtons.OK,
                           MessageBoxIcon.Exclamation)


                Return False
            End If

            TimeOfEdit = Date.UtcNow


            ' Example: one live sample row saved with Visited as Null or No is stored as True.
            ' With no rows, or with the single row marked Deleted after btnClearMethod, the check
            ' fails and nothing is forced; the RowState test avoids reading a deleted row.
            If Me._FALogsTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._FALogsTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso (IsDBNull(Me._FALogsTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(Me._FALogsTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"))) Then
                Me._FALogsTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True

            End If

            ' Writes both adapter tables in one call, passing False, the global auditing flag and
            ' the shared edit time.
            blnOK = Me._FALogsTableAdapter.updateDataTables(False,
                                                           My.Application.gbl_AuditingEnabled,
                                                           TimeOfEdit)


            If blnOK Then
                ' Makes the saved state the new baseline for the base class's HasChanges and
                ' cancel logic.
                MyBase.SetNewSavePoint()
                Return True
            Else
                MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.",
                           Me._ProtocolRow.Protocol_Name & " has Errors",
                           MessageBoxButtons.OK,
                           MessageBoxIcon.Exclamation)

            End If

            Return False
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try


    End Function

    ''' <summary>
    ''' Public wrappers around the base Start and Pause, with exceptions logged rather than passed
    ''' to the caller.
    ''' </summary>
    Public Sub StartTape()
        Try
            MyBase.Start()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Public Sub PauseTape()
        Try
            MyBase.Pause()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Gives outside callers a way to run the protected EndEdit.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            Me.EndEdit()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the errors first, so errors set by ShowErrors itself (such as a missing fuel
    ''' constant) are counted. Then it checks HasErrors on both adapter tables.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            Call ShowErrors()

            If _FALogsTableAdapter.SampleAttributeDataTable.HasErrors OrElse _FALogsTableAdapter.MethodAttributeDataTable.HasErrors Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Ends edits first so values still sitting in controls count as changes in the base
    ''' comparison.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            EndEdit()
            If MyBase.HasChanges = False Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Reverts through the base class without the confirmation dialog that Cancel_Changes would
    ''' show.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            MyBase.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Deletes rows from last to first. Delete removes Added rows from the collection at once and
    ''' only marks the others Deleted, so counting down keeps the remaining indices valid. Example:
    ''' three rows are deleted at indices 2, 1 and 0.
    ''' </summary>
    Private Sub ClearTable(table As DataTable)
        Try

            Dim baseIndex2 As Integer = table.Rows.Count


            Do While baseIndex2 > 0
                baseIndex2 = baseIndex2 - 1
                table.Rows(baseIndex2).Delete()
            Loop
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The role check runs before the wait cursor is set. The confirmation defaults to No through
    ''' DefaultButton2. On Yes, both tables are marked deleted and saved. Only on a successful save
    ''' is the form reset: begin-collection unchecked, Visited unchecked and a fresh save point.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        Dim currentCursor As Windows.Forms.Cursor

        'First let's check to see if this user has rights to delete the form.
        If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then

            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If

        Try
            currentCursor = Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Me.tbrDetail.Focus()
            If MsgBox("Are you sure you want to delete all method and " &
                       "sample attributes associated with this protocol " &
                       "on this sample event? Click Yes to permanently " &
                       "delete the method and sample attributes or No to make no change.",
                      MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Delete All Data?") = _
                                      MsgBoxResult.Yes Then

                ClearTable(Me._FALogsTableAdapter.MethodAttributeDataTable)

                ClearTable(Me._FALogsTableAdapter.SampleAttributeDataTable)

                ' If the save fails, the rows stay marked Deleted in memory until the user saves
                ' or cancels.
                If Save_Changes() Then
                    Me.btnBeginCollection.Checked = False
                    ' Setting the state raises CheckStateChanged, which updates the label text and
                    ' ends the binding source edit.
                    Me.chkVisited.CheckState = CheckState.Unchecked
                    MyBase.SetNewSavePoint()
                End If
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try


    End Sub


    Private Sub mnbCsvImport_Activate(sender As Object, e As EventArgs) Handles mnbCsvImport.Activate
        Try

            ' Saves first so the import starts from stored data; a refused or failed save stops
            ' the import.
            If Not Save_Changes() Then
                Exit Sub
            End If

            ' Imports rows for this method into the adapter's tables, passing Nothing and two zero
            ' values through unchanged.
            If ClassLibrary.Utils.CsvImportExport.ImportCsv(_FALogsMethodRow.Method_GUID, _
                                                            My.Application.CurrentPELTALINDataInstance, _
                                                            Me._FALogsTableAdapter, Nothing,
                                                            0,
                                                            0) Then
                If Not Me.btnBeginCollection.Checked Then
                    Me.btnBeginCollection.Checked = True
                End If

                ' Called directly so that a sample attribute row exists after a successful import,
                ' with the button already checked.
                Me.btnBeginCollection_Activate(Nothing, Nothing)

            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbCsvExport_Activate(sender As Object, e As EventArgs) Handles mnbCsvExport.Activate
        Try

            ' Saving first makes the exported data match the database; the export is skipped if
            ' the save fails.
            If Not Save_Changes() Then

                Exit Sub
            End If

            ' Exports this method's data for the current registration unit through the adapter,
            ' passing the user's access level along.
            ClassLibrary.Utils.CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _FALogsMethodRow.Method_GUID _
                                                        , My.Application.CurrentPELTALINDataInstance, _
                                                         Me._FALogsTableAdapter _
                                                         , My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


End Class
End Namespace
