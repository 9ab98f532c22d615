Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher
Imports AttributeType = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType
Imports PELTALIN.ErrorModule

Namespace WinControls.DataEntry
Public Class DataEntry_SurfaceFuelsCWDProtocolEntryControl
    Inherits ClassLibrary.WinControls.AbstractBuilderControl


    'Sample plot data table
    Private _SampleEventRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow
    'Active Protocol row
    Private _ProtocolRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolRow
    Private _1000HrTableAdapter As DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    Private _1000HrMethodRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
    Private _Connection As IDbConnection

#Region "Event Handlers"
    ''' <summary>
    ''' The base control gets a new empty DataSet. The sample event row and connection are only
    ''' stored here; data is loaded in Load.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)
        MyBase.New(New DataSet)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' btnBeginCollection is hidden below but still holds state. Its Checked value marks that
        ' collection has begun for this sample event, and code in this class sets it directly.
        Try
            'Add any initialization after the InitializeComponent() call.
            _SampleEventRow = SampleElementRow
            _Connection = connection

            'Add handler on Cancel changes
            AddHandler CancelChanges, AddressOf OnCancelChanges

            'Hide the begin collection button.
            btnBeginCollection.Visible = False

            ' Set the font for ToolStrip items
            Me.mnbSave.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
            Me.mnbCancel.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
            Me.mnbDelete.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
            Me.btnClearMethod.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
            Me.mnbFuelConstants.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
            Me.mnbFuelConstantsFWD_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
            Me.mnbFuelContstantsCWD_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
            Me.mnbFuelConstantsDL_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
            Me.mnbCsvImport.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
            Me.mnbCsvExport.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))

            ' Separators use a larger font than the bold 8.25 pt toolbar buttons above.
            Me.lblMainToolBarSeparator1.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator2.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator3.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator4.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator5.Font = New Font(FontFamily.GenericSansSerif, 11)

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Lookups use fixed GUIDs for the protocol, the method and each sample attribute. The table
    ''' adapter built here, for this sample event, is what the rest of the class relies on.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            'Defines the current protocol which determines the 
            '   name of the table that will be created
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("770e735b-c64c-40aa-9990-557b4cb2ff33"))

            _1000HrMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("e7eccae0-bdad-403f-bd8b-f6af2cf6e123"))
            ' The adapter holds both the sample attribute table and the method attribute table for
            ' this sample event.
            _1000HrTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _1000HrMethodRow, Me._SampleEventRow, My.Application.CurrentPELTALINDataInstance)

            ' tell the method attribute control to notify us when a collection has been intentionally begun.
            AddHandler _1000HrTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            ' Set the data source for the SampleAttributes to the table adapter
            _1000HrSampleBindingSource = New BindingSource
            ' The assignment above replaces the designer's BindingSource. Because the field is
            ' WithEvents, the Handles clauses for ListChanged and CurrentItemChanged follow the
            ' new instance. BindingComplete has no Handles clause, so it is attached here, before
            ' any attribute box binds to this source.
            AddHandler _1000HrSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete

            _1000HrSampleBindingSource.DataSource = _1000HrTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds to the table itself.
            _1000HrSampleBindingSource.DataMember = ""

            ' An existing sample row means collection already began, so the button is checked
            ' without adding a row.
            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                btnBeginCollection.Checked = True
            End If

            Dim CWDSampAtt As Control
            CWDSampAtt = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute _
                                    .FindBySampleAtt_GUID(New Guid("8ae74c54-51b3-424d-a49a-f6838de10467")), _
                                    My.Application.CurrentPELTALINDataInstance, AttributeType.Sample, _1000HrSampleBindingSource, _
                                            My.Application.gbl_RegistrationUnitGUID(), Nothing)
            ' Docking lays out the back of the z-order first. Calling BringToFront after each Add
            ' therefore stacks the boxes top to bottom in the order they are created. Four boxes
            ' go into pnlCWDNumTran and three into pnlCWDTranLen, all bound to the same binding
            ' source.
            CWDSampAtt.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(CWDSampAtt)
            CWDSampAtt.BringToFront()

            CWDSampAtt = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute _
                                    .FindBySampleAtt_GUID(New Guid("ec39fd9c-b5f7-4f5e-903a-429cf78a3f16")), _
                                    My.Application.CurrentPELTALINDataInstance, AttributeType.Sample, _1000HrSampleBindingSource, _
                                            My.Application.gbl_RegistrationUnitGUID(), Nothing)
            CWDSampAtt.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(CWDSampAtt)
            CWDSampAtt.BringToFront()

            CWDSampAtt = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute _
                                   .FindBySampleAtt_GUID(New Guid("ad3fdfef-b499-4a0e-8659-c7ef7beb9519")), _
                                   My.Application.CurrentPELTALINDataInstance, AttributeType.Sample, _1000HrSampleBindingSource, _
                                           My.Application.gbl_RegistrationUnitGUID(), Nothing)
            CWDSampAtt.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(CWDSampAtt)
            CWDSampAtt.BringToFront()

            CWDSampAtt = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute _
                                  .FindBySampleAtt_GUID(New Guid("5ac3f7f5-6ec5-40ab-bd6f-6fe5aba51cb8")), _
                                  My.Application.CurrentPELTALINDataInstance, AttributeType.Sample, _1000HrSampleBindingSource, _
                                          My.Application.gbl_RegistrationUnitGUID(), Nothing)
            CWDSampAtt.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(CWDSampAtt)
            CWDSampAtt.BringToFront()

            CWDSampAtt = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute _
                                    .FindBySampleAtt_GUID(New Guid("567d1c39-4d4b-407b-97bd-ad974c61b514")), _
                                    My.Application.CurrentPELTALINDataInstance, AttributeType.Sample, _1000HrSampleBindingSource, _
                                            My.Application.gbl_RegistrationUnitGUID(), Nothing)
            CWDSampAtt.Dock = DockStyle.Top
            pnlCWDTranLen.Controls.Add(CWDSampAtt)
            CWDSampAtt.BringToFront()

            CWDSampAtt = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute _
                                    .FindBySampleAtt_GUID(New Guid("b548c6d2-2098-4390-9acd-26b9cee03e24")), _
                                    My.Application.CurrentPELTALINDataInstance, AttributeType.Sample, _1000HrSampleBindingSource, _
                                            My.Application.gbl_RegistrationUnitGUID(), Nothing)
            CWDSampAtt.Dock = DockStyle.Top
            pnlCWDTranLen.Controls.Add(CWDSampAtt)
            CWDSampAtt.BringToFront()

            CWDSampAtt = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute _
                                    .FindBySampleAtt_GUID(New Guid("9bda3192-e4da-4f0d-882b-e161de8234e0")), _
                                    My.Application.CurrentPELTALINDataInstance, AttributeType.Sample, _1000HrSampleBindingSource, _
                                            My.Application.gbl_RegistrationUnitGUID(), Nothing)
            CWDSampAtt.Dock = DockStyle.Top
            pnlCWDTranLen.Controls.Add(CWDSampAtt)
            CWDSampAtt.BringToFront()

            'Get the data entry control
            CWDSampAtt = GetMethodAttributeDataEntryControl(_1000HrMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _
                                                            _1000HrTableAdapter, My.Application.gbl_RegistrationUnitGUID(), True, _
                                                            My.Application.gbl_UserAccessLevel)
            CWDSampAtt.Dock = DockStyle.Fill
            ' The fuel constant column is replaced before the control is added to the panel.
            ModifySurfaceFuelsCWD(CWDSampAtt)
            pnl1000Hr.Controls.Add(CWDSampAtt)

            ' Both tables are handed to the base control; HasChanges below defers to
            ' MyBase.HasChanges.
            AddDataTable(_1000HrTableAdapter.MethodAttributeDataTable)
            AddDataTable(_1000HrTableAdapter.SampleAttributeDataTable)

            'Validate the data
            ShowErrors()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try

    End Sub

    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)

        Try

            ' An empty ErrorText clears the error for that control.
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Same sync as the CurrentItemChanged handler below. ListChanged also fires on resets and on
    ''' rows added or removed while the current item stays the same.
    ''' </summary>
    Private Sub _1000HrSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _1000HrSampleBindingSource.ListChanged

        ' set the checked state of the chkVisited checkbox to the value of the "Visited" field
        ' of the _1000HrSampleBindingSource's current item.
        ' Mono raises ListChanged before the position is set, when Current throws.
        If Me._1000HrSampleBindingSource.Position >= 0 AndAlso Me._1000HrSampleBindingSource.Current Is Nothing = False AndAlso TypeOf Me._1000HrSampleBindingSource.Current Is System.Data.DataRowView Then
            ' A DBNull Visited shows as the indeterminate state, which CheckStateChanged labels
            ' "Null". Setting the state here raises CheckStateChanged, which calls EndEdit on the
            ' binding source.
            If IsDBNull(DirectCast(Me._1000HrSampleBindingSource.Current, DataRowView)("Visited")) = True Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CBool(DirectCast(Me._1000HrSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If

    End Sub

    Private Sub _1000HrSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _1000HrSampleBindingSource.CurrentItemChanged

        ' set the checked state of the chkVisited checkbox to the value of the "Visited" field
        ' of the _1000HrSampleBindingSource's current item.
        If Me._1000HrSampleBindingSource.Current Is Nothing = False AndAlso TypeOf Me._1000HrSampleBindingSource.Current Is System.Data.DataRowView Then
            If IsDBNull(DirectCast(Me._1000HrSampleBindingSource.Current, DataRowView)("Visited")) = True Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CBool(DirectCast(Me._1000HrSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If

    End Sub

#Region "Toolbar Event Handlers"

    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        Try
            ' Show the top level menu
            mnbFuelConstants.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Handles the clicking of the Save button.
    ''' </summary>
    ''' <param name="sender">The Save button.</param>
    ''' <param name="e">An empty event arg.</param>
    ''' <remarks><list type="bullets">
    ''' <item>Changes the cursor to a wait cursor.</item>
    ''' <item>Focuses on the tooltoolBar so that any changes to open controls are written to the data set.</item>
    ''' <item>Calls Save_Changes.</item>
    ''' <item>Resets the cursor.</item>
    ''' </list></remarks>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim CurCur As Cursor
        Try
            CurCur = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Save_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            ' Restored in Finally, so the wait cursor is cleared even when the save throws.
            Cursor.Current = CurCur
        End Try
    End Sub

    ''' <summary>
    ''' Handles the clicking of the Cancel button.
    ''' </summary>
    ''' <param name="sender">The Cancel button.</param>
    ''' <param name="e">An empty event arg.</param>
    ''' <remarks><list type="bullets">
    ''' <item>Changes the cursor to a wait cursor.</item>
    ''' <item>Focuses on the tooltoolBar so that any changes to open controls are written to the data set.</item>
    ''' <item>Calls cancel_changes.</item>
    ''' <item>Resets the cursor.</item>
    ''' </list></remarks>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim CurCur As Cursor
        Try
            CurCur = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Cancel_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = CurCur
        End Try
    End Sub

    ''' <summary>
    ''' Handles the clicking of the Delete button.
    ''' </summary>
    ''' <param name="sender">The Delete button.</param>
    ''' <param name="e">An empty event arg.</param>
    ''' <remarks><list type="bullets">
    ''' <item>Changes the cursor to a wait cursor.</item>
    ''' <item>Focuses on the tooltoolBar so that any changes to open controls are 
    ''' written to the data set.</item>
    ''' <item>Calls Delete Records.</item>
    ''' <item>Resets the cursor.</item>
    ''' </list></remarks>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim CurCur As Cursor
        Try
            CurCur = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Delete_Records()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = CurCur
        End Try
    End Sub

    Private Sub mnbFuelConstantsFWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsFWD_Edit.Activate

        Try

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelContstantsCWD_Edit.Activate
        Try

            ' launch the fuel constants builder
            If Save_Changes() Then
                ' Reached only after Save_Changes succeeded. Rows.Clear below removes rows instead
                ' of marking them Deleted, so no pending edits are lost.
                Using FuelConstantsBuilder As New FuelConstants.FuelConstants_CWD_Builder
                FuelConstantsBuilder.ShowDialog()
                If FuelConstantsBuilder.ChangesSaved Then
                    'We need to clear the table and reload it with any new constants
                    'that were created by the user.
                    Me._1000HrTableAdapter.MethodAttributeDataTable.Rows.Clear()
                    ' get and fill the _DataTableTableAdapter.MethodAttributeDataAdapter
                    If My.Application.InstanceType = DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SQLServerManyTables Then
                        ' The method table is refilled only when a sample row exists; with no
                        ' sample row it stays empty. If the fill fails, the handler exits with the
                        ' method table left cleared.
                        Dim da As SqlClient.SqlDataAdapter = CType(Me._1000HrTableAdapter.MethodAttributeDataAdapter, SqlClient.SqlDataAdapter)
                        Try
                            If Me._1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                da.Fill(Me._1000HrTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlClient.SqlException
                            ExceptionHandling.LogWarning("Select command: " + da.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Exit Sub
                        End Try
                    ElseIf My.Application.InstanceType = DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SqlCe Then
                        Dim da As SqlServerCe.SqlCeDataAdapter = CType(Me._1000HrTableAdapter.MethodAttributeDataAdapter, SqlServerCe.SqlCeDataAdapter)
                        Try
                            If Me._1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                da.Fill(Me._1000HrTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlServerCe.SqlCeException
                            ExceptionHandling.LogWarning("Select command: " + da.SelectCommand.CommandText)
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

    Private Sub mnbFuelConstantsDL_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsDL_Edit.Activate
        Try

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Ends edits on all the controls.
    ''' </summary>
    ''' <param name="iControl">The parent control.  This should always be a Protocol control.</param>  
    ''' <remarks>Recursive routine which will ensure any controls that invoke their EndEdit 
    ''' method are called. This method will call EndEdit on its children.</remarks>
    Private Sub EndEdits(ByVal iControl As Control)

        ' Check out each controls in the iControl Control Collection
        For Each tControl As Control In iControl.Controls
            ' Call the EndEdits routine recursively to ensure all sub-controls are called
            EndEdits(tControl)

            ' If the control being output is a DataEntry then do some additional processing
            If TypeOf tControl Is ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                ' Children are visited before their parent's EndEdit, so nested entry controls
                ' commit first.
                EndDataEntryEdits(CType(tControl, ClassLibrary.WinControls.MethodEntryControls.DataEntryControl))
            End If
        Next
    End Sub


    ''' <summary>
    ''' Ends edits on all the controls.
    ''' </summary>
    ''' <remarks><list type="bullets">
    ''' Calls EndEdits to end edits on all of the controls and end edits on 
    ''' _1000HrSampleBindingSource.
    ''' </list></remarks>
    Protected Overrides Sub EndEdit()
        Try
            'End Edits
            EndEdits(Me)
            ' Runs after the controls have ended their edits, so values they pushed to the current
            ' row are committed.
            _1000HrSampleBindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the EndEdit call for DataEntry Controls
    ''' </summary>
    ''' <param name="DataEntryControl">The DataEntryControl.</param>
    ''' <remarks><list type="bullets">
    ''' DataEntryControls are contained in a repeater control (nested controls)
    ''' EndEdit the Data Entry Control
    ''' </list></remarks>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As ClassLibrary.WinControls.MethodEntryControls.DataEntryControl)

        Try

            'end edits
            DataEntryControl.EndEdit()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate

        Try

            ' call begin collection routine
            BeginCollection(Nothing)

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub BeginCollection(ByVal table As DataTable)
        ' if the method has just been activated and there is no data in the control, then
        '   set the check state to true, add a row to the table adapter's data table,
        ' calling add new is not an option because the add new takes place on the form that the control is
        ' currently loaded on and it should take place on the control only.

        If btnBeginCollection.Checked = True Then
            ' Adds exactly one blank sample row, and only while the button is checked and the
            ' table is empty. When the event passes the sample attribute table itself, no row is
            ' added here.
            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso (table Is Nothing OrElse Not table.Equals(_1000HrTableAdapter.SampleAttributeDataTable)) Then
                _1000HrTableAdapter.SampleAttributeDataTable.Rows.Add(_1000HrTableAdapter.SampleAttributeDataTable.NewRow())
            End If
        End If
    End Sub

    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As System.Data.DataTable)
        ' called when the begin collection method is called directly upon the table adapter.
        ' for example, this is called when the import csv toolbar menu is activated.
        Try
            ' if begin collection isn't active
            If btnBeginCollection.Checked = False Then
                ' make begin collection active, and attempt to begin collection.
                btnBeginCollection.Checked = True
                ' Checked is set first because BeginCollection does nothing unless the button is
                ' checked.
                BeginCollection(table)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' When a cancel leaves no sample rows, the button is unchecked so it again matches the data.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            ' if there's no data, set begin collection to false.
            If btnBeginCollection.Checked And _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Private Sub ShowErrors()
        Try
            'Validate the data
            EndEdit()
            _1000HrTableAdapter.ShowErrors()
            'To show errors, chance must set values so the error routines
            'are called.  Because the tables are intermeditated by
            'other controls, we need to show errors explicitly.
            Dim ct As DataGridView
            ' Enumerating the BindingSource yields DataRowView items over the sample attribute
            ' table. Only the Visited column has its own control on this panel.
            For Each rowView As DataRowView In _1000HrSampleBindingSource
                For Each column As DataColumn In rowView.Row.Table.Columns
                    Select Case column.ColumnName
                        Case "Visited"
                            ' GetColumnError returns an empty string when the column has no error,
                            ' which clears the icon on chkVisited.
                            ErrorProvider.SetError(chkVisited, rowView.Row.GetColumnError(column))
                    End Select
                Next
            Next
            ' get all datagridviews in pnl1000Hr
            ct = GetDataGridViewInControl(pnl1000Hr)

            ' cycle through each row of the ct datagridview
            If ct.Columns.Contains("CWDFuConSt") Then

                For Each row As DataGridViewRow In ct.Rows
                    If TypeOf row.DataBoundItem Is DataRowView Then
                        Dim dataRowView As DataRowView = CType(row.DataBoundItem, DataRowView)
                        Dim fuelClass As DataGridViewCell = row.Cells("CWDFuConSt")
                        ' An empty formatted value means no fuel constant was picked. The error is
                        ' set on the cell, on the grid through ErrorProvider, and on the bound
                        ' row. The row error is what makes DataTable.HasErrors true for the table
                        ' that row belongs to.
                        If Not fuelClass.FormattedValue.ToString.Length > 0 Then
                            fuelClass.ErrorText = "You must select a valid fuels constant."
                            ErrorProvider.SetError(ct, "You must select a valid fuels constant.")
                            dataRowView.Row.SetColumnError("CWDFuConSt", "You must select a valid fuels constant.")
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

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
            ' Commits the current row edit on every state change, including changes made from
            ' code.
            _1000HrSampleBindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            ' Entering the checkbox with no sample row adds one through the binding source, so
            ' Validating has a current row to write Visited into.
            If Not _1000HrSampleBindingSource Is Nothing Then
                If _1000HrSampleBindingSource.Current Is Nothing Then
                    If _1000HrSampleBindingSource.Count = 0 Then
                        _1000HrSampleBindingSource.AddNew()
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If Not _1000HrSampleBindingSource.Current Is Nothing Then
            With DirectCast(_1000HrSampleBindingSource.Current, DataRowView)
                ' Writes the check state into the current row on leaving. ShowErrors then re-runs
                ' validation so any Visited error appears at once.
                .Item("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
            End With
        End If
        ShowErrors()
    End Sub

    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        _1000HrSampleBindingSource.EndEdit()
    End Sub

#End Region

#End Region

#Region "Procedures and Functions"

    ''' <summary>
    ''' Depth-first search in Controls order. Returns the control itself if it is a DataGridView,
    ''' otherwise the first one found below it, or Nothing.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
        ' This function takes an input control which may be the DataGridView and may be a control 
        ' that contains the DataGridView. If the InputControl is the DataGridView or container of 
        ' the DataGridView, a reference to the DataGridView is returned
        ' Otherwise Nothing is returned
        Dim retDataGridView As DataGridView
        Dim tempControl As Control
        Try
            ' First check if the InputControl is a DataGridView
            If TypeOf (InputControl) Is DataGridView Then
                ' Told you so, return the DataGridView
                retDataGridView = CType(InputControl, DataGridView)
            Else
                ' Go through all the children control in this input control to see if it's
                ' a DataGridView or contains a DataGridView
                For Each firstLevelControl As Control In InputControl.Controls
                    tempControl = GetDataGridViewInControl(firstLevelControl)
                    If Not tempControl Is Nothing AndAlso TypeOf tempControl Is DataGridView Then
                        ' Found it, get out immediately
                        retDataGridView = CType(tempControl, DataGridView)
                        Return retDataGridView
                    End If
                Next
                ' If there's no DataGridView within the InputControl then return Nothing
                retDataGridView = Nothing
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
        Return retDataGridView
    End Function

    ''' <summary>
    ''' Swaps the grid's generated CWDFuConSt column for a combo box column that lists the CWD fuel
    ''' constants. Name and DataPropertyName are copied, so the binding and the lookups by
    ''' "CWDFuConSt" in ShowErrors still find it. If the grid has no such column, nothing changes.
    ''' </summary>
    Private Sub ModifySurfaceFuelsCWD(ByVal CWDControl As Control)

        Dim CWDDataGrid As DataGridView = GetDataGridViewInControl(CWDControl)
        Dim CWDFuConStColumn As DataGridViewColumn
        Dim FuelConstantsColumn As DataGridViewComboBoxColumn
        Try

            'find CWDFuConSt column
            For Each col As DataGridViewColumn In CWDDataGrid.Columns
                If col.Name = "CWDFuConSt" Then
                    CWDFuConStColumn = col
                End If
            Next

            If Not CWDFuConStColumn Is Nothing Then

                'Fuel Constant
                FuelConstantsColumn = New DataGridViewComboBoxColumn
                FuelConstantsColumn.Name = CWDFuConStColumn.Name
                FuelConstantsColumn.DataPropertyName = CWDFuConStColumn.DataPropertyName
                FuelConstantsColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD
                FuelConstantsColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                ' ValueMember and DisplayMember are the same column, so the value stored in the
                ' row is the same text the user sees.
                FuelConstantsColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName

                'Add the new column
                CWDDataGrid.Columns.Add(FuelConstantsColumn)
                ' The position is copied while the old column is still in the grid, so the new
                ' column takes its place.
                FuelConstantsColumn.DisplayIndex = CWDFuConStColumn.DisplayIndex
                FuelConstantsColumn.Tag = True

                'remove the old column
                CWDDataGrid.Columns.Remove(CWDFuConStColumn)

            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Try
                ' Returns the protocol row, not a row of the entered data.
                Return _ProtocolRow
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    Public Overrides Function Delete_Records() As Boolean
        Try
            ' Expects the data entry control added in Load to be the first control of pnl1000Hr.
            ' Removes the grid's current row, and does nothing when there is none.
            If TypeOf Me.pnl1000Hr.Controls(0) Is ClassLibrary.WinControls.MethodEntryControls.DataEntryControl AndAlso _
                    DirectCast(Me.pnl1000Hr.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso _
                    DirectCast(Me.pnl1000Hr.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                DirectCast(Me.pnl1000Hr.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView _
                    .Rows.Remove(DirectCast(Me.pnl1000Hr.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    Public Overrides Function Save_Changes() As Boolean
        Dim Success As Boolean
        Try
            ' Access levels are compared numerically: Reader and any level above it are refused,
            ' and nothing is saved.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                'Users with reader role can not save changes
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Save_Changes = False
                Exit Function
            End If
            ' HasErrors runs ShowErrors, which ends all pending edits first. Values still held in
            ' editors are therefore validated and committed before the save.
            If Me.HasErrors Then
                MessageBox.Show("The form has errors." + Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", Me._ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' The UTC time is passed to updateDataTables for this save. This local hides the Now
            ' function inside this method.
            Dim Now As DateTime = DateTime.UtcNow

#Region "Set Visited = True if there are samples and visited is not set to true"

            'If there is a sample of this type without visited = true, then we want to change 
            'the visited attribute to true.  If there are no samples of this type then visited 
            'must remain null.
            If Me._1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                ' A single live sample row with Visited false is switched to True, so saving
                ' collected data also records the visit. Assigning the value marks the row
                ' modified, so the change is part of the saved delta.
                If IsDBNull(Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse CBool(Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) = False Then
                    'If the audit changes disable it on data entry, then enabling it
                    'in data capture will changing all the data.
                    'Change the entry so the delta changes
                    Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
                End If
            End If
            ' The right operand of Or is always evaluated. The AndAlso inside it keeps Rows(0)
            ' from being read when the table is empty.
            If Me._1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                        Or (Me._1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted) _
                        Then
                ' With no live sample row the checkbox is reset. This raises CheckStateChanged,
                ' which ends the pending edit on the binding source.
                Me.chkVisited.Checked = False
            End If

#End Region

            If Me._1000HrTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, Now) Then
                ' call SetNewSavePoint to clear the stack
                SetNewSavePoint()
                Return True
            Else
                MessageBox.Show("The form has errors." + Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", Me._ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

#Region "Run and Pause the Tape"


    Public Sub StartTape()
        Try
            Start()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Public Sub PauseTape()
        Try
            Pause()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Public Sub EndMethodEdit()
        Try
            'End edits
            EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Checks both tables after ShowErrors has flagged missing fuel constants and Visited errors.
    ''' Save_Changes consults this before writing.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            'Call ShowErrors to check for errors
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

#End Region

    ''' <summary>
    ''' EndEdit runs first so edits still held by controls count as changes.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            'Validate the data
            EndEdit()

            If Not MyBase.HasChanges Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Rolls back without asking the user.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            'Cancel Changes
            Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub ClearTable(ByVal table As DataTable)
        ' Clears a table simply by marking all its rows as deleted
        Try
            ' Rows are deleted from the last index down. Deleting a row still in the Added state
            ' removes it from the collection at once, so walking forward would skip rows. Going
            ' backward, three rows are deleted at indices 2, 1, 0 and every index stays valid.
            ' Rows loaded from the database stay in place, marked Deleted.
            Dim i As Integer = table.Rows.Count
            While i > 0
                i -= 1
                table.Rows(i).Delete()
            End While
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        ' Same access rule as Save_Changes, checked before the confirmation so readers never see
        ' it.
        If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
            'Users with reader role can not save changes
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Try
            Dim CurCur As Cursor
            CurCur = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            ' DefaultButton2 makes No the default answer.
            If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then
                ' Rows are marked Deleted before saving, so the following Save_Changes writes the
                ' removal. When it succeeds, the checkbox and button are reset afterwards, and then a
                ' new save point is taken.
                ClearTable(_1000HrTableAdapter.MethodAttributeDataTable)
                ClearTable(_1000HrTableAdapter.SampleAttributeDataTable)
                If Save_Changes() Then
                    btnBeginCollection.Checked = False
                    chkVisited.CheckState = CheckState.Unchecked
                    SetNewSavePoint()
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvImport.Activate
        Try
            ' save first. if user selects to cancel this gets caught here.
            If Not Save_Changes() Then
                Exit Sub
            End If
            ' attempt the import
            If ClassLibrary.Utils.CsvImportExport.ImportCsv(_1000HrMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _1000HrTableAdapter, Nothing, 0, 0) Then
                ' data was successfully imported
                ' ensure begin collection is checked. it begin collection is false and you
                ' import, it may result in a lost import if you don't save, so we automatically
                ' check begin collection.
                If btnBeginCollection.Checked = False Then
                    btnBeginCollection.Checked = True
                End If
                ' Runs BeginCollection, which adds a blank sample row only if the import left the
                ' sample table empty.
                btnBeginCollection_Activate(Nothing, Nothing)
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves first, as the import does; any failed save skips the export.
    ''' </summary>
    Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvExport.Activate
        Try
            ' save first. if user selects to cancel this gets caught here.
            If Not Save_Changes() Then
                Exit Sub
            End If
            ' attempt the export
            ClassLibrary.Utils.CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID(), _1000HrMethodRow.Method_GUID, _
                 My.Application.CurrentPELTALINDataInstance, _1000HrTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

End Class
End Namespace
