' Provides the data-entry screen for one surface-fuels vegetation method on a single sample event.
' The constructor keeps the sample event and styles the toolbar. Load then finds the protocol and
' method rows by fixed GUIDs and obtains a table adapter that owns a sample-attribute table and a
' method-attribute table. It binds seven sample-attribute boxes and the Visited check box to a
' binding source over the sample table, and hosts a generated method grid whose VegFuCon column
' becomes a combo box of vegetation fuel constants. Toolbar handlers commit edits, run ShowErrors
' through HasErrors, and save through Save_Changes. The hidden Begin Collection button's Checked
' state records whether a sample row exists.
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ErrorModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports System.ComponentModel
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet

Namespace WinControls.DataEntry
Partial Public Class DataEntry_SurfaceFuelsVegetationProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Sample event the table adapter is built for; handed to GetDataTableTableAdapter in Load.
    ''' </summary>
    Private _SampleEventRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow
    ''' <summary>
    ''' Protocol row found in Load; CurrentEditRow returns it, and its Protocol_Name titles the
    ''' error dialogs in Save_Changes.
    ''' </summary>
    Private _ProtocolRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolRow
    ''' <summary>
    ''' Owns the sample-attribute and method-attribute tables. It is created in Load, so every
    ''' handler that uses it assumes Load has already run.
    ''' </summary>
    Private _SurfaceFuelsVegetationTableAdapter As DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    ''' <summary>
    ''' Method row whose Method_GUID selects the method grid in Load and the method for CSV import
    ''' and export.
    ''' </summary>
    Private _SurfaceFuelsVegetationMethodRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
    Private _Connection As IDbConnection


    ''' <summary>
    ''' Exceptions here are logged, not rethrown, so a failure midway leaves the control built but
    ''' only partly configured.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)

        ' The base control receives an empty DataSet; the adapter's two tables are registered with
        ' it later through AddDataTable in Load.
        MyBase.New(New System.Data.DataSet)
        ' This call is required by the designer.
        InitializeComponent()

        Try
            _SampleEventRow = SampleElementRow
            _Connection = connection
            ' The base class raises CancelChanges; OnCancelChanges uses it to uncheck Begin
            ' Collection when cancelling leaves no sample row.
            AddHandler MyBase.CancelChanges, AddressOf OnCancelChanges

            ' The button stays hidden, but its Checked property is still read and set throughout
            ' as the "collection started" flag.
            btnBeginCollection.Visible = False

            ' All eight toolbar buttons get the same bold 8.25 point generic sans-serif font; the
            ' separator labels below get an 11 point font.
            mnbSave.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstants.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsFLVeg_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCsvImport.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCsvExport.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            lblMainToolBarSeparator1.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator2.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator3.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator4.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator5.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator6.Font = New Font(FontFamily.GenericSansSerif, 11)


        Catch ex As Exception
            LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' The steps run in a required order: adapter, then binding source, then attribute boxes bound
    ''' to it, then the method grid, then table registration and ShowErrors. Any exception logs and
    ''' skips the remaining steps.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            ' Typed FindBy lookups return Nothing for an unknown key, so a missing protocol or
            ' method row makes a later member access throw into the Catch below.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("01fa0540-7e5a-4369-a943-7435f4d77af9"))
            _SurfaceFuelsVegetationMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("c305e493-2f24-44e1-bf44-07e95d435cd7"))

            ' add a table adapter for fuels on the ground
            _SurfaceFuelsVegetationTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _SurfaceFuelsVegetationMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)

            ' When the adapter raises BeginCollection, _DataTableTableAdapter_BeginCollection
            ' checks the Begin Collection button.
            AddHandler _SurfaceFuelsVegetationTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            ' The Handles clauses for ListChanged and CurrentItemChanged apply to whatever
            ' instance this WithEvents field holds, so they start firing only from this
            ' assignment.
            _SurfaceFuelsVegetationSampleBindingSource = New BindingSource
            AddHandler _SurfaceFuelsVegetationSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete

            ' An empty DataMember binds the source to the sample-attribute table itself, so
            ' Current is a DataRowView over one of its rows.
            _SurfaceFuelsVegetationSampleBindingSource.DataSource = _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable
            _SurfaceFuelsVegetationSampleBindingSource.DataMember = ""

            ' Existing sample rows mean data was already collected for this event, so the flag
            ' starts checked.
            If _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                btnBeginCollection.Checked = True
            End If

            ' Each box is built from a SampleAttribute row looked up by fixed GUID and bound to
            ' the shared sample binding source. The first three go into pnlSampAttr and the last
            ' four into pnlSampAttr1.
            Dim mySampleAttributeRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6fda6de5-c366-4442-95e7-7969f1c4ec85"))

            'sample attributes left column
            Dim ctl As Control = DataEntryControl.GetAttributeBox(mySampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttributeType, _SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(ctl)
            ' Top-docked controls are laid out from the back of the z-order. BringToFront moves
            ' each new box to the front, so it docks below the earlier ones, and the boxes read
            ' top to bottom in the order added.
            ctl.BringToFront()

            mySampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("61bd8e17-3269-4173-8154-8cb23c32f73a"))

            ctl = DataEntryControl.GetAttributeBox(mySampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttributeType, _SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(ctl)
            ctl.BringToFront()

            mySampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ef3ecf4a-6625-418f-94de-7738e38446fe"))

            ctl = DataEntryControl.GetAttributeBox(mySampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttributeType, _SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(ctl)
            ctl.BringToFront()

            mySampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("9da86ff3-5dea-47e8-821e-e2d2b1a11547"))

            ' The second group of attribute boxes fills pnlSampAttr1 using the same docking and
            ' z-order pattern.
            ctl = DataEntryControl.GetAttributeBox(mySampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttributeType, _SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            mySampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6be7a84b-a3e9-460a-a85b-6649d26dd89d"))

            ctl = DataEntryControl.GetAttributeBox(mySampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttributeType, _SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            mySampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("eafd6fbc-e836-4ae1-a17e-d669a89a05d2"))

            ctl = DataEntryControl.GetAttributeBox(mySampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttributeType, _SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            mySampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("064f1716-d357-4f9c-b485-b99661ea03e3"))

            ctl = DataEntryControl.GetAttributeBox(mySampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttributeType, _SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            ' Builds the method-attribute control, which contains the grid, over the same adapter,
            ' so grid edits land in MethodAttributeDataTable.
            ctl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_SurfaceFuelsVegetationMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _SurfaceFuelsVegetationTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)

            ctl.Dock = DockStyle.Fill
            ' The VegFuCon column is swapped for a combo box before the control is added to the
            ' panel.
            ModifySurfaceFuelsVeg(ctl)
            pnlSurfaceFuelsVegMethAttr.Controls.Add(ctl)

            ' Registering both adapter tables with the base control lets the base HasChanges,
            ' called from HasChanges below, take them into account.
            MyBase.AddDataTable(_SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable)
            MyBase.AddDataTable(_SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable)


            ' Running ShowErrors on load flags rows that were saved earlier without a fuel
            ' constant, and the Visited column error, before the user edits anything.
            ShowErrors()

        Catch ex As Exception
            LogExceptionInFormLoad(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' BindingComplete carries the binding's ErrorText; an empty text clears that control's
    ''' ErrorProvider mark, and a non-empty one sets it.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            Me.ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row's Visited value into the check box whenever the list changes: DBNull
    ''' becomes Indeterminate, and any other value is converted to Boolean. With no current row, the
    ''' box is left as it is.
    ''' </summary>
    Private Sub _SurfaceFuelsVegetationSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _SurfaceFuelsVegetationSampleBindingSource.ListChanged
        If Me._SurfaceFuelsVegetationSampleBindingSource.Current IsNot Nothing AndAlso TypeOf Me._SurfaceFuelsVegetationSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(DirectCast(Me._SurfaceFuelsVegetationSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CType(DirectCast(Me._SurfaceFuelsVegetationSampleBindingSource.Current, DataRowView).Item("Visited"), Boolean)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Does the same sync when the current item changes, for example after AddNew in
    ''' chkVisited_Enter creates the first row.
    ''' </summary>
    Private Sub _SurfaceFuelsVegetationSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SurfaceFuelsVegetationSampleBindingSource.CurrentItemChanged
        If Me._SurfaceFuelsVegetationSampleBindingSource.Current IsNot Nothing AndAlso TypeOf Me._SurfaceFuelsVegetationSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(DirectCast(Me._SurfaceFuelsVegetationSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(DirectCast(Me._SurfaceFuelsVegetationSampleBindingSource.Current, DataRowView).Item("Visited"), Boolean)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Activating the fuel-constants button only calls Show on the button itself.
    ''' </summary>
    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        Try
            Me.mnbFuelConstants.Show()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves with a wait cursor, restoring the previous cursor in Finally even when Save_Changes
    ''' throws.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim saveCursor As Cursor
        Try
            saveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            ' Moving focus to the toolbar makes the focused editor lose focus, so its Validating
            ' and Validated events commit the pending value before the save reads the tables.
            tbrDetail.Focus()
            Save_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = saveCursor
        End Try
    End Sub

    ''' <summary>
    ''' Same focus-then-act pattern as save, but runs the base class Cancel_Changes, which can in
    ''' turn raise CancelChanges and reach OnCancelChanges.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim saveCursor As Cursor
        Try
            saveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Cancel_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = saveCursor
        End Try
    End Sub

    ''' <summary>
    ''' Same focus-then-act pattern, calling Delete_Records to remove the current grid row.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim saveCursor As Cursor
        Try
            saveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            Delete_Records()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = saveCursor
        End Try
    End Sub

    ''' <summary>
    ''' The fuel-constants dialog opens only after a successful save, so no unsaved grid edits are
    ''' lost when the method table is reloaded below. Using disposes the dialog afterwards.
    ''' </summary>
    Private Sub mnbFuelConstantsFLVeg_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsFLVeg_Edit.Activate
        Try

            If Save_Changes() Then

                ' pop up window 
                Using _FormFuelConstants As New FuelConstants.FuelConstants_Veg_Builder()

                _FormFuelConstants.ShowDialog()

                If (_FormFuelConstants.ChangesSaved) Then

                    ' After the constants change, the method rows are cleared and read again from
                    ' the database so the grid shows current data. When there is no sample row
                    ' nothing is refilled.
                    Me._SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable.Rows.Clear()
                    ' The adapter's MethodAttributeDataAdapter is cast to the provider type of the
                    ' current instance. For any other instance type, neither branch runs and the
                    ' cleared table stays empty.
                    If My.Application.InstanceType = DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SQLServerManyTables Then
                        Dim sqlAdapter As SqlClient.SqlDataAdapter = CType(Me._SurfaceFuelsVegetationTableAdapter.MethodAttributeDataAdapter, SqlClient.SqlDataAdapter)
                        Try
                            ' Without a sample row, no refill happens and the grid remains empty.
                            If Me._SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                sqlAdapter.Fill(Me._SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch sqlExcept As SqlClient.SqlException
                            ' On a provider error, the select text is logged as a warning, the
                            ' exception is logged, and the handler exits with the method table
                            ' left cleared.
                            ExceptionHandling.LogWarning("Select command: " & sqlAdapter.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(sqlExcept, False)
                            Exit Sub
                        End Try
                    ElseIf My.Application.InstanceType = DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.SQLCE Then
                        Dim ceAdapter As SqlServerCe.SqlCeDataAdapter = CType(Me._SurfaceFuelsVegetationTableAdapter.MethodAttributeDataAdapter, SqlServerCe.SqlCeDataAdapter)
                        Try
                            If Me._SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                ceAdapter.Fill(Me._SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ceExcept As SqlServerCe.SqlCeException
                            ExceptionHandling.LogWarning("Select command: " & ceAdapter.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ceExcept, False)
                            Exit Sub
                        End Try
                    End If

                End If
                End Using
            End If

        Catch ex As Exception
            LogExceptionInHandler(ex, False)

        End Try

    End Sub

#Region " EndEdits, ShowErrors, UndoEdits "

    ''' <summary>
    ''' Walks the control tree depth first and calls EndEdit on every nested DataEntryControl,
    ''' committing the deepest ones before their parents.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)
        For Each c As Control In iControl.Controls
            EndEdits(c)
            If TypeOf c Is DataEntryControl Then EndDataEntryEdits(DirectCast(c, DataEntryControl))
        Next
    End Sub

    ''' <summary>
    ''' Commits all DataEntryControl edits first and then the sample binding source, so pending
    ''' values reach the DataTables before errors or changes are checked.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            EndEdits(Me)

            _SurfaceFuelsVegetationSampleBindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Wraps a single DataEntryControl.EndEdit so that one failing control is logged and does not
    ''' stop the tree walk.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
        Try

            DataEntryControl.EndEdit()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' When the button is checked and the sample table is empty, a blank row is added so the
    ''' Visited box and the attribute boxes have a row to edit. An existing row is never duplicated.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            If btnBeginCollection.Checked Then
                If Me._SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                    _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Add(_SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.NewRow)
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Raised by the adapter when it starts collection on a table; only ensures the flag is checked
    ''' and does not add a row.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
        Try

            If Not btnBeginCollection.Checked Then
                btnBeginCollection.Checked = True
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' After a cancel, a checked flag with no sample rows left, such as a blank row added and then
    ''' rolled back, is reset so the next Begin Collection adds a fresh row.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If btnBeginCollection.Checked = True And _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Calls EndEdit first so pending values are in the rows, then lets the adapter show its own
    ''' errors. It then mirrors each sample row's Visited column error onto chkVisited; with several
    ''' rows, the last row's error is the one shown.
    ''' </summary>
    Private Sub ShowErrors()
        Try
            EndEdit()
            _SurfaceFuelsVegetationTableAdapter.ShowErrors()
            For Each sampAttRowView As DataRowView In _SurfaceFuelsVegetationSampleBindingSource
                For Each sampAttCol As DataColumn In sampAttRowView.Row.Table.Columns
                    Select Case sampAttCol.ColumnName

                        Case "Visited"
                            ErrorProvider.SetError(chkVisited, sampAttRowView.Row.GetColumnError(sampAttCol))
                    End Select
                Next
            Next
            ' Finds the first grid inside the method panel; the VegFuCon check below runs only if
            ' that grid has such a column.
            Dim dgv As System.Windows.Forms.DataGridView = GetDataGridViewInControl(Me.pnlSurfaceFuelsVegMethAttr)
            If dgv.Columns.Contains("VegFuCon") Then
                For Each row As DataGridViewRow In dgv.Rows
                    If TypeOf row.DataBoundItem Is DataRowView Then
                        Dim dataRowView As DataRowView = DirectCast(row.DataBoundItem, DataRowView)
                        Dim specificCell As DataGridViewCell = row.Cells("VegFuCon")
                        ' An empty formatted value means no constant is selected. The error is set
                        ' on the cell, on the grid's ErrorProvider, and as a row column error, so
                        ' the table's HasErrors becomes True and HasErrors blocks saving.
                        If specificCell.FormattedValue.ToString.Length = 0 Then
                            specificCell.ErrorText = "You must select a valid fuels constant."
                            Me.ErrorProvider.SetError(dgv, "You must select a valid fuels constant.")
                            dataRowView.Row.SetColumnError("VegFuCon", "You must select a valid fuels constant.")
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Labels the three states Yes, Null and No, then ends the binding source edit. This handler
    ''' also runs when the ListChanged and CurrentItemChanged handlers set the state, not only on
    ''' user clicks.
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
            Me._SurfaceFuelsVegetationSampleBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try


    End Sub

    ''' <summary>
    ''' Entering the box with no rows at all adds a new row through the binding source, so the value
    ''' chosen next has a row to be written to.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            If Me._SurfaceFuelsVegetationSampleBindingSource IsNot Nothing AndAlso Me._SurfaceFuelsVegetationSampleBindingSource.Current Is Nothing AndAlso Me._SurfaceFuelsVegetationSampleBindingSource.Count = 0 Then
                Me._SurfaceFuelsVegetationSampleBindingSource.AddNew()
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the box into the current row by hand: Indeterminate stores DBNull, and otherwise the
    ''' Checked Boolean is stored. ShowErrors then refreshes the error marks against the new value.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If Me._SurfaceFuelsVegetationSampleBindingSource.Current IsNot Nothing Then
            If Me.chkVisited.CheckState = CheckState.Indeterminate Then
                DirectCast(Me._SurfaceFuelsVegetationSampleBindingSource.Current, DataRowView).Item("Visited") = DBNull.Value
            Else
                DirectCast(Me._SurfaceFuelsVegetationSampleBindingSource.Current, DataRowView).Item("Visited") = Me.chkVisited.Checked
            End If
        End If

        ShowErrors()

    End Sub

    ''' <summary>
    ''' Commits the value written in Validating, completing the focus-change path used by the
    ''' toolbar handlers.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        Me._SurfaceFuelsVegetationSampleBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Pre-order depth-first search that returns the first DataGridView, including InputControl
    ''' itself. It returns Nothing when the tree holds no grid or when an exception is logged.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As System.Windows.Forms.DataGridView
        Try
            If TypeOf InputControl Is System.Windows.Forms.DataGridView Then
                Return DirectCast(InputControl, System.Windows.Forms.DataGridView)
            Else
                For Each c As Control In InputControl.Controls
                    Dim foundControl As Control = GetDataGridViewInControl(c)
                    If foundControl IsNot Nothing AndAlso TypeOf foundControl Is System.Windows.Forms.DataGridView Then
                        Return DirectCast(foundControl, System.Windows.Forms.DataGridView)
                    End If
                Next
            End If
            Return Nothing
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Replaces the grid's VegFuCon column with a combo box column bound to the FuelConstants_Veg
    ''' table. The combo box uses VegFuCon as both value and display member, so the grid shows and
    ''' stores the same constant.
    ''' </summary>
    Private Sub ModifySurfaceFuelsVeg(ByVal VegControl As Control)
        Dim dgv As System.Windows.Forms.DataGridView = GetDataGridViewInControl(VegControl)
        Dim columnToRemoveWhenWeFindIt As DataGridViewColumn = Nothing
        Try
            ' Every column is scanned, so if several columns share the name, the last one is the
            ' one replaced.
            For Each column As DataGridViewColumn In dgv.Columns
                If (column.Name = "VegFuCon") Then
                    columnToRemoveWhenWeFindIt = column
                End If
            Next

            If columnToRemoveWhenWeFindIt IsNot Nothing Then
                Dim dgvComboBoxColumn As New System.Windows.Forms.DataGridViewComboBoxColumn()
                dgvComboBoxColumn.Name = columnToRemoveWhenWeFindIt.Name
                ' Keeping the same name and DataPropertyName lets ShowErrors still find the column
                ' by "VegFuCon" and keeps it bound to the same data field.
                dgvComboBoxColumn.DataPropertyName = columnToRemoveWhenWeFindIt.DataPropertyName
                dgvComboBoxColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg
                dgvComboBoxColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg.VegFuConColumn.ColumnName
                dgvComboBoxColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg.VegFuConColumn.ColumnName
                dgv.Columns.Add(dgvComboBoxColumn)
                ' The display position is copied while the old column is still in the grid. For
                ' example, an old DisplayIndex of 2 puts the combo box at position 2, and the old
                ' column is removed only afterwards.
                dgvComboBoxColumn.DisplayIndex = columnToRemoveWhenWeFindIt.DisplayIndex
                dgvComboBoxColumn.Tag = True
                dgv.Columns.Remove(columnToRemoveWhenWeFindIt)
            End If
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#Region " Override methods of the AbstractBuilderControl "

    ''' <summary>
    ''' Returns the protocol row, not a sample or method row, as the base control's current edit
    ''' row.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Try
                Return Me._ProtocolRow
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Acts only when the panel's first child is a DataEntryControl whose grid has a current row.
    ''' Removing that grid row removes the bound data row; the deletion is stored only by a later
    ''' save.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            ' delete current veg record
            If TypeOf Me.pnlSurfaceFuelsVegMethAttr.Controls.Item(0) Is DataEntryControl AndAlso DirectCast(Me.pnlSurfaceFuelsVegMethAttr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso DirectCast(Me.pnlSurfaceFuelsVegMethAttr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                DirectCast(Me.pnlSurfaceFuelsVegMethAttr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(DirectCast(Me.pnlSurfaceFuelsVegMethAttr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Saving is gated in turn by the access-level comparison, then by HasErrors, and finally by
    ''' the adapter's updateDataTables result. Any False outcome shows a warning and leaves the save
    ''' point unchanged.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try

            ' Saving continues only when gbl_UserAccessLevel compares below
            ' UserAccessLevel.Reader; otherwise the warning is shown and nothing is written.
            If Not (My.Application.gbl_UserAccessLevel < PELTALIN.Utilities.UserAccessLevel.Reader) Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            If HasErrors() Then
                MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                                "Save cannot be committed until all the errors on the form have been resolved.", _
                                _ProtocolRow.Protocol_Name + " has Errors", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' One UTC timestamp is taken and passed to updateDataTables, along with the auditing
            ' flag, for this whole save.
            Dim dt As DateTime = DateTime.UtcNow
            'before we update, first check to see if the visited check box has been set
            If _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Count = 1 Then
                If _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                    If IsDBNull(_SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(_SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) Then
                        _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                    End If
                End If
            End If

            ' On success, the base save point is reset, so HasChanges starts comparing from this
            ' saved state.
            If _SurfaceFuelsVegetationTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, dt) Then
                SetNewSavePoint()
                Return True
            Else
                MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                                "Save cannot be committed until all the errors on the form have been resolved.", _
                                _ProtocolRow.Protocol_Name + " has Errors", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Thin public wrapper over the base Start, logging any exception instead of throwing it.
    ''' </summary>
    Public Sub StartTape()
        Try
            MyBase.Start()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Thin public wrapper over the base Pause, logging any exception instead of throwing it.
    ''' </summary>
    Public Sub PauseTape()
        Try
            MyBase.Pause()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point for other code to commit pending edits through the EndEdit override.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            EndEdit()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs ShowErrors so that fresh column errors are set, then reports True if either adapter
    ''' table has row errors. If an exception is logged, the function falls through and returns
    ''' False.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            ShowErrors()
            If _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.HasErrors OrElse _SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable.HasErrors Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Pending edits are committed first so they count as changes; the answer then comes from the
    ''' base HasChanges.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try

            EndEdit()
            If Not (MyBase.HasChanges()) Then Return False

            Return True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Rolls back edits through the base cancel without asking the user.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            Me.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Marks every row for deletion, working from the last index down. Rows in the Added state are
    ''' removed outright, so counting down keeps the remaining indices valid; for three rows, i
    ''' takes 2, 1 and 0.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            Dim i As Integer = table.Rows.Count
            Do While i > 0
                i -= 1
                table.Rows(i).Delete()
            Loop
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' The access-level check runs before confirmation, so users who fail it never see the delete
    ''' prompt.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        If Not (My.Application.gbl_UserAccessLevel < PELTALIN.Utilities.UserAccessLevel.Reader) Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Try
            Dim saveCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            ' DefaultButton2 makes No the default, so pressing Enter keeps the data.
            If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", _
                      MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then

                ' Both tables are cleared and saved in one step; the begin button and the Visited
                ' box are reset afterwards, once the save succeeds, to match the empty tables.
                ClearTable(Me._SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable)
                ClearTable(Me._SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable)

                If Save_Changes() Then
                    btnBeginCollection.Checked = False
                    ' Setting Unchecked raises CheckStateChanged, which relabels the box "No" and
                    ' ends the binding source edit on the now empty table.
                    chkVisited.CheckState = CheckState.Unchecked
                    SetNewSavePoint()
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Imports only after a successful save. When the import succeeds, the flag is checked and the
    ''' activate handler is called directly, adding a blank sample row if the import left the sample
    ''' table empty.
    ''' </summary>
    Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvImport.Activate
        Try
            If Me.Save_Changes Then
                If ClassLibrary.Utils.CsvImportExport.ImportCsv(_SurfaceFuelsVegetationMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._SurfaceFuelsVegetationTableAdapter, Nothing, 0, 0) Then
                    If Not btnBeginCollection.Checked Then
                        btnBeginCollection.Checked = True
                    End If
                    btnBeginCollection_Activate(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Exports only after a successful save, so the CSV reflects the stored data rather than
    ''' unsaved edits.
    ''' </summary>
    Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvExport.Activate
        Try
            If Me.Save_Changes Then
                ClassLibrary.Utils.CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _SurfaceFuelsVegetationMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._SurfaceFuelsVegetationTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
End Class
End Namespace
