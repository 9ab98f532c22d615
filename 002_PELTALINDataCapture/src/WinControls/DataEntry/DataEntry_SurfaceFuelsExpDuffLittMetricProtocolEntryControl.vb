' Provides data entry for one protocol on one sample event. On load it looks up a fixed protocol
' row and method row by GUID and gets a table adapter from the data table factory that holds a
' sample attribute table and a method attribute table for that method and event. Sample attribute
' boxes bound to one BindingSource fill two panels, and a method attribute grid fills the main
' panel after its fuel-constant column is replaced. The Visited check box, the Begin Collection
' button and the BindingSource are kept in step by list, current-item and validation handlers.
' Save, clear, CSV import and export, and fuel-constant editing all go through Save_Changes, which
' depends on ShowErrors having refreshed the error marks.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.DataEntry

    Public Class DataEntry_SurfaceFuelsExpDuffLittMetricProtocolEntryControl
        Inherits ClassLibrary.WinControls.AbstractBuilderControl

        ''' <summary>
        ''' Sample event given to the constructor; in Load it limits the adapter's tables to this
        ''' event.
        ''' </summary>
        Private _SampleEventRow As PELTALINDataAccess.PELTALINDataSet.SampleEventRow
        ''' <summary>
        ''' Protocol row found in Load; its Protocol_Name titles the save error messages and
        ''' CurrentEditRow returns it.
        ''' </summary>
        Private _ProtocolRow As PMDataSet.ProtocolRow
        ''' <summary>
        ''' Owns both the SampleAttributeDataTable and the MethodAttributeDataTable; every save,
        ''' clear, refill, import and export goes through this adapter.
        ''' </summary>
        Private _SurfaceFuelsExpDuffLittTableAdapter As PELTALINDataAccess.DataTableTableAdapter
        ''' <summary>
        ''' Method row found in Load; its Method_GUID selects the method for the factory, the grid
        ''' launcher and the CSV import and export.
        ''' </summary>
        Private _SurfaceFuelsExpDuffLittMethodRow As PMDataSet.MethodRow
        Private _Connection As IDbConnection


        ''' <summary>
        ''' Only stores the arguments and sets up the toolbar. The protocol, method, adapter and
        ''' binding source stay Nothing until the Load handler runs, so no data member may be used
        ''' before the control is loaded.
        ''' </summary>
        Public Sub New(ByVal SampleElementRow As PELTALINDataAccess.PELTALINDataSet.SampleEventRow, ByVal connection As System.Data.IDbConnection)

            ' The base builder gets a new, empty DataSet; the adapter's two tables are passed to
            ' it later through AddDataTable in Load.
            MyBase.New(New DataSet)

            InitializeComponent()

            Try
                _SampleEventRow = SampleElementRow
                _Connection = connection

                ' After the base raises CancelChanges, OnCancelChanges unchecks Begin Collection
                ' if the cancel left no sample row.
                AddHandler CancelChanges, AddressOf OnCancelChanges
                ' The button is hidden, but its Checked state is still read and set throughout the
                ' class as the flag that collection has begun.
                Me.btnBeginCollection.Visible = False
                'Set the font to the right font
                Me.mnbSave.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Me.mnbCancel.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Me.mnbDelete.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Me.btnClearMethod.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Me.mnbFuelConstants.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Me.mnbFuelConstantsExpDL_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Me.mnbCsvImport.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Me.mnbCsvExport.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                ' The toolbar separator labels use a larger regular font instead of the bold 8.25
                ' point font of the buttons.
                Me.lblMainToolBarSeparator1.Font = New Font(FontFamily.GenericSansSerif, 11)
                Me.lblMainToolBarSeparator2.Font = New Font(FontFamily.GenericSansSerif, 11)
                Me.lblMainToolBarSeparator3.Font = New Font(FontFamily.GenericSansSerif, 11)
                Me.lblMainToolBarSeparator4.Font = New Font(FontFamily.GenericSansSerif, 11)
                Me.lblMainToolBarSeparator5.Font = New Font(FontFamily.GenericSansSerif, 11)
                Me.lblMainToolBarSeparator6.Font = New Font(FontFamily.GenericSansSerif, 11)

            Catch ex As Exception
                ' Errors are logged, not rethrown, so a failure here leaves the control only
                ' partly set up.
                LogExceptionInFormNew(ex, False)
            End Try
        End Sub


        ''' <summary>
        ''' The order of steps matters. The method row and sample event must exist before the
        ''' factory call, and the binding source must exist before the attribute boxes are bound to
        ''' it. Both tables must be registered before ShowErrors runs at the end.
        ''' </summary>
        Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
            Try

                ' Protocol and method rows are found by fixed GUIDs in the protocol dataset.
                _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("AFA5F5BC-1A7A-40BB-A617-4FF7DEDD0559"))

                _SurfaceFuelsExpDuffLittMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2E86EC0A-041D-40B1-9337-734682300983"))

                ' The factory builds the adapter for this method on this sample event from the
                ' protocol instance and the current data instance.
                _SurfaceFuelsExpDuffLittTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _SurfaceFuelsExpDuffLittMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)

                ' When the adapter raises BeginCollection, the Begin Collection button becomes
                ' checked.
                AddHandler _SurfaceFuelsExpDuffLittTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

                _SurfaceFuelsExpDuffLittSampleBindingSource = New BindingSource()

                ' After each binding push, the binding's error text is copied to the
                ' ErrorProvider.
                AddHandler _SurfaceFuelsExpDuffLittSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete

                'Load tables from the dataset
                _SurfaceFuelsExpDuffLittSampleBindingSource.DataSource = _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable
                ' An empty DataMember binds the source to the sample attribute table itself, so
                ' Current is a DataRowView of that table.
                _SurfaceFuelsExpDuffLittSampleBindingSource.DataMember = ""


                ' An existing sample row means collection has already begun, so the button starts
                ' checked. With no rows it stays unchecked until the user or an import starts
                ' collection.
                If _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                    Me.btnBeginCollection.Checked = True
                End If
                ' Each attribute box is found by a fixed sample attribute GUID and bound to the
                ' shared sample binding source. Docking to Top and then calling BringToFront
                ' places each later box below the earlier ones, so the boxes stack down the panel
                ' in code order.
                Dim Method1Sample As Control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("b7f27e7f-bef0-4fe5-afc7-d1c79c81e4a4")), My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _SurfaceFuelsExpDuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
                Method1Sample.Dock = DockStyle.Top
                Me.pnlSampAttr.Controls.Add(Method1Sample)
                Method1Sample.BringToFront()
                Dim Method1Sample1 As Control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("0208cce1-4004-4595-8cb9-40061ee143f0")), My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _SurfaceFuelsExpDuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
                Method1Sample1.Dock = DockStyle.Top
                Me.pnlSampAttr.Controls.Add(Method1Sample1)
                Method1Sample1.BringToFront()
                Dim Method1Sample2 As Control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("079a7ae5-5237-46e0-83ec-01e21b1d583c")), My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _SurfaceFuelsExpDuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
                Method1Sample2.Dock = DockStyle.Top
                Me.pnlSampAttr.Controls.Add(Method1Sample2)
                Method1Sample2.BringToFront()
                Dim Method1Sample3 As Control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("096b3c92-a5bc-4cd6-9f34-61703d392dae")), My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _SurfaceFuelsExpDuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
                Method1Sample3.Dock = DockStyle.Top
                ' The first three boxes go in pnlSampAttr; this one and the next two,
                ' Method1Sample4 and Method1Sample8, go in pnlSampAttr1.
                Me.pnlSampAttr1.Controls.Add(Method1Sample3)
                Method1Sample3.BringToFront()
                Dim Method1Sample4 As Control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("859d1bcf-a1d2-4991-b3b3-8c8f20621bc7")), My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _SurfaceFuelsExpDuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
                Method1Sample4.Dock = DockStyle.Top
                Me.pnlSampAttr1.Controls.Add(Method1Sample4)
                Method1Sample4.BringToFront()
                Dim Method1Sample5 As Control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("568ccfc1-559f-40e1-9a3f-2dc86ccccf73")), My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _SurfaceFuelsExpDuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
                Method1Sample5.Dock = DockStyle.Top
                Me.pnlSampAttr1.Controls.Add(Method1Sample5)
                Method1Sample5.BringToFront()
                Dim Method1Sample8 As Control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("b7fa9c83-ab7d-4bed-93b9-a2333a468394")), My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _SurfaceFuelsExpDuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
                Method1Sample8.Dock = DockStyle.Top
                Me.pnlSampAttr1.Controls.Add(Method1Sample8)
                Method1Sample8.BringToFront()

                ' The launcher builds the method attribute entry control, which holds the grid,
                ' for this method. It receives the adapter, the registration unit, the True flag
                ' and the user's access level.
                Dim Method1ProtocolEntry As Control = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_SurfaceFuelsExpDuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _SurfaceFuelsExpDuffLittTableAdapter, My.Application.gbl_RegistrationUnitGUID(), True, My.Application.gbl_UserAccessLevel)

                Method1ProtocolEntry.Dock = DockStyle.Fill
                ' The fuel-constant column is replaced before the control is added to the panel.
                ModifySurfaceFuelsExpDL(Method1ProtocolEntry)
                Me.pnlSurfaceFuelsExpDuffLittMethAttr.Controls.Add(Method1ProtocolEntry)

                ' Registers both adapter tables with the DataSet that the constructor gave the
                ' base builder.
                AddDataTable(_SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataTable)
                AddDataTable(_SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable)

                ' Marks any errors already in the loaded data as soon as the control opens.
                ShowErrors()

            Catch ex As Exception
                LogExceptionInFormLoad(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' On a successful binding ErrorText is empty, and passing an empty string to SetError
        ''' clears that control's error mark.
        ''' </summary>
        Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
            Try
                'Set the control's error property to the e.ErrorText string.
                ErrorProvider.SetError(e.Binding.Control, e.ErrorText)

            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Copies the current sample row's Visited value into the check box: DBNull shows as
        ''' Indeterminate and any other value as Checked via CBool. If Current is not a DataRowView,
        ''' for example when the table has no rows, the box is left as it is.
        ''' </summary>
        Private Sub _SurfaceFuelsExpDuffLittSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _SurfaceFuelsExpDuffLittSampleBindingSource.ListChanged
            If TypeOf _SurfaceFuelsExpDuffLittSampleBindingSource.Current Is DataRowView Then
                If IsDBNull(DirectCast(_SurfaceFuelsExpDuffLittSampleBindingSource.Current, DataRowView)("Visited")) Then
                    chkVisited.CheckState = CheckState.Indeterminate
                Else
                    chkVisited.Checked = CBool(DirectCast(_SurfaceFuelsExpDuffLittSampleBindingSource.Current, DataRowView)("Visited"))
                End If
            End If
        End Sub

        ''' <summary>
        ''' Uses the same rule as the ListChanged handler but runs when the current item changes or
        ''' is edited, so the box follows both kinds of change.
        ''' </summary>
        Private Sub _SurfaceFuelsExpDuffLittBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SurfaceFuelsExpDuffLittSampleBindingSource.CurrentItemChanged
            If TypeOf _SurfaceFuelsExpDuffLittSampleBindingSource.Current Is DataRowView Then
                If IsDBNull(DirectCast(_SurfaceFuelsExpDuffLittSampleBindingSource.Current, DataRowView)("Visited")) Then
                    chkVisited.CheckState = CheckState.Indeterminate
                Else
                    chkVisited.Checked = CBool(DirectCast(_SurfaceFuelsExpDuffLittSampleBindingSource.Current, DataRowView)("Visited"))
                End If
            End If
        End Sub

#Region "Menu Button Events"
        ''' <summary>
        ''' Only calls Show on the button itself; no data is read or changed.
        ''' </summary>
        Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
            Try
                Me.mnbFuelConstants.Show()
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub
        ''' <summary>
        ''' Focus moves to the toolbar before saving so that a control being edited, such as
        ''' chkVisited, runs its Validating and Validated handlers and commits its value first.
        ''' </summary>
        Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
            Dim tempCursor As Cursor
            Try
                tempCursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor
                Me.tbrDetail.Focus()
                Save_Changes()
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            Finally
                ' Finally puts the cursor back even when the save throws.
                Cursor.Current = tempCursor
            End Try
        End Sub
        ''' <summary>
        ''' Uses the same cursor and focus pattern as save, then calls the base Cancel_Changes.
        ''' </summary>
        Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
            Dim tempCursor As Cursor
            Try
                tempCursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor
                Me.tbrDetail.Focus()
                Cancel_Changes()
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            Finally
                Cursor.Current = tempCursor
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same cursor and focus pattern; Delete_Records removes only the grid's current
        ''' row.
        ''' </summary>
        Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
            Dim tempCursor As Cursor
            Try
                tempCursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor

                Me.tbrDetail.Focus()
                Delete_Records()
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            Finally
                Cursor.Current = tempCursor
            End Try
        End Sub
        ''' <summary>
        ''' The fuel-constant editor opens only after a successful save. If the editor reports
        ''' ChangesSaved, the method attribute table is emptied and refilled from the database so
        ''' the grid picks up the changed constants.
        ''' </summary>
        Private Sub mnbFuelConstantsExpDL_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsExpDL_Edit.Activate

            Try

                If Me.Save_Changes() Then
                    Using FuelConstantsExpDLBuilder As New DataCapture.FuelConstants.FuelConstants_ExpDL_Builder

                    FuelConstantsExpDLBuilder.ShowDialog()

                    If FuelConstantsExpDLBuilder.ChangesSaved Then

                        ' Rows.Clear removes the rows outright instead of marking them Deleted, so
                        ' the refill does not queue deletions for the next save.
                        Me._SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataTable.Rows.Clear()
                        ' The provider-specific adapter is picked by the instance type; any other
                        ' instance type skips the refill and leaves the method table empty.
                        If My.Application.InstanceType = PELTALINDataAccess.DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = PELTALINDataAccess.DatabaseInstanceType.SQLServerManyTables Then
                            Dim sqlDataAdapter As System.Data.SqlClient.SqlDataAdapter = _SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataAdapter
                            Try
                                ' The refill runs only when a sample row exists; with no sample
                                ' row the method table stays empty.
                                If _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                    sqlDataAdapter.Fill(_SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataTable)
                                End If
                            Catch ex As System.Data.SqlClient.SqlException
                                ' On a database error the select text is logged as a warning and
                                ' the handler returns, leaving the method table empty.
                                LogWarning("Select command: " & sqlDataAdapter.SelectCommand.CommandText)
                                LogExceptionInHandler(ex, False)
                                Return
                            End Try
                        ElseIf My.Application.InstanceType = PELTALINDataAccess.DatabaseInstanceType.SQLCE Then
                            ' Same refill for the SQL CE instance type, using its own adapter and
                            ' exception type.
                            Dim sqlCeDataAdapter As System.Data.SqlServerCe.SqlCeDataAdapter = _SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataAdapter
                            Try
                                If _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                    sqlCeDataAdapter.Fill(_SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataTable)
                                End If
                            Catch ex As System.Data.SqlServerCe.SqlCeException
                                LogWarning("Select command: " & sqlCeDataAdapter.SelectCommand.CommandText)
                                LogExceptionInHandler(ex, False)
                                Return
                            End Try
                        End If

                    End If
                    End Using

                End If

            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub
#End Region

#Region "Custom Form Level Save Code."

        ''' <summary>
        ''' Walks the control tree depth first and recurses into each child before ending that
        ''' child's edits. A DataEntryControl nested inside another therefore commits before its
        ''' container does.
        ''' </summary>
        Private Sub EndEdits(ByVal iControl As Control)

            For Each C As Control In iControl.Controls
                EndEdits(C)
                If TypeOf (C) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then

                    EndDataEntryEdits(DirectCast(C, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl))

                End If
            Next

        End Sub

        'Raised when the DataEntry PopUpForm is closing
        'and the changes on the form need to be committed to the in memory data set.
        Protected Overrides Sub EndEdit()

            ' Commits pending edits from every DataEntryControl in the tree first, then from the
            ' sample binding source, so all values are in the data rows before errors or changes
            ' are checked.
            Try

                EndEdits(Me)

                _SurfaceFuelsExpDuffLittSampleBindingSource.EndEdit()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub


        ''' <summary>
        ''' Each control's EndEdit is caught on its own, so one failure is logged and the walk goes
        ''' on to the remaining controls.
        ''' </summary>
        Private Sub EndDataEntryEdits(ByVal DataEntryControl As PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl)
            Try

                DataEntryControl.EndEdit()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' When the button is checked and there is no sample row, one blank row is added, so the
        ''' table holds at most the single row that Save_Changes expects. Unchecking removes
        ''' nothing.
        ''' </summary>
        Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
            Try
                If Me.btnBeginCollection.Checked Then
                    'Now need to add a record.
                    If _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                        _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Add(_SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.NewRow)
                    End If
                End If
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub
        ''' <summary>
        ''' Raised by the adapter; it only ever sets the button to checked and never unchecks it.
        ''' </summary>
        Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
            Try
                If Not Me.btnBeginCollection.Checked Then
                    Me.btnBeginCollection.Checked = True
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Applies the Load rule after a cancel: if the cancel removed the only sample row, the
        ''' button goes back to unchecked.
        ''' </summary>
        Private Sub OnCancelChanges(ByVal sender As Object)
            Try
                If Me.btnBeginCollection.Checked And _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                    Me.btnBeginCollection.Checked = False
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Ends edits first so errors are judged on committed values. It then lets the adapter mark
        ''' its own errors and maps the Visited column's error onto chkVisited. Finally it flags
        ''' every grid row with no fuel constant.
        ''' </summary>
        Private Sub ShowErrors()
            Try
                EndEdit()
                ' Setting the error provider on all the visible controls to the error from the data source
                _SurfaceFuelsExpDuffLittTableAdapter.ShowErrors()

                ' Only the Visited column has a visible control here. GetColumnError returns an
                ' empty string when there is no error, which clears the mark.
                For Each drv As DataRowView In _SurfaceFuelsExpDuffLittSampleBindingSource
                    For Each col As DataColumn In drv.Row.Table.Columns
                        Select Case col.ColumnName
                            Case "Visited"
                                ErrorProvider.SetError(chkVisited, drv.Row.GetColumnError(col))
                        End Select
                    Next
                Next

                ' Looks up the first DataGridView found depth first inside the method panel.
                Dim Expdgv = GetDataGridViewInControl(pnlSurfaceFuelsExpDuffLittMethAttr)
                If Expdgv.Columns.Contains("ExpDLFuConSt") Then

                    For Each Row As DataGridViewRow In Expdgv.Rows
                        If TypeOf Row.DataBoundItem Is DataRowView Then
                            Dim dataRowView As DataRowView = DirectCast(Row.DataBoundItem, DataRowView)
                            Dim EstCellView = Row.Cells("ExpDLFuConSt")
                            ' A blank formatted value, such as a new row with no constant chosen,
                            ' marks the cell, the grid and the row's column. SetColumnError makes
                            ' the method table's HasErrors true, so HasErrors and Save_Changes
                            ' then refuse to save.
                            If EstCellView.FormattedValue.ToString.Length = 0 Then
                                EstCellView.ErrorText = "You must select a valid fuels constant."
                                ErrorProvider.SetError(Expdgv, "You must select a valid fuels constant.")
                                dataRowView.Row.SetColumnError("ExpDLFuConSt", "You must select a valid fuels constant.")
                            End If
                        End If
                    Next
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub
        ''' <summary>
        ''' Sets the label text to Yes, Null or No from the check state and then commits the binding
        ''' source's pending edit.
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

                _SurfaceFuelsExpDuffLittSampleBindingSource.EndEdit()

            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub
        ''' <summary>
        ''' If the sample table is empty when the user enters the box, AddNew creates a row so the
        ''' Visited value has somewhere to go.
        ''' </summary>
        Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
            Try
                If _SurfaceFuelsExpDuffLittSampleBindingSource IsNot Nothing Then
                    If _SurfaceFuelsExpDuffLittSampleBindingSource.Current Is Nothing AndAlso _
                        _SurfaceFuelsExpDuffLittSampleBindingSource.Count = 0 Then
                        _SurfaceFuelsExpDuffLittSampleBindingSource.AddNew()
                    End If
                End If
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub
        ''' <summary>
        ''' Writes Indeterminate as DBNull and otherwise writes the Boolean Checked value. For
        ''' example, a checked box stores True in Visited, and then ShowErrors refreshes the error
        ''' marks.
        ''' </summary>
        Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
            If _SurfaceFuelsExpDuffLittSampleBindingSource.Current IsNot Nothing Then
                DirectCast(_SurfaceFuelsExpDuffLittSampleBindingSource.Current, DataRowView)("Visited") = If(Me.chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(Me.chkVisited.Checked))
            End If
            ShowErrors()
        End Sub
        ''' <summary>
        ''' Commits the value that Validating wrote into the current row.
        ''' </summary>
        Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
            _SurfaceFuelsExpDuffLittSampleBindingSource.EndEdit()
        End Sub
        ''' <summary>
        ''' Returns the control itself if it is a grid; otherwise it searches each child depth first
        ''' and returns the first grid found, or Nothing if there is none.
        ''' </summary>
        Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
            Try
                If TypeOf InputControl Is DataGridView Then
                    Return DirectCast(InputControl, DataGridView)
                End If
                For Each C As Control In InputControl.Controls

                    Dim tempDataGridView As Control = GetDataGridViewInControl(C)
                    If tempDataGridView IsNot Nothing AndAlso TypeOf tempDataGridView Is DataGridView Then
                        Return DirectCast(tempDataGridView, DataGridView)
                    End If

                Next

                Return Nothing

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Replaces the grid's ExpDLFuConSt column with a combo box column. The new column keeps
        ''' the same name, DataPropertyName and display position, and its list comes from the
        ''' FuelConstants_ExpDL table, using the ExpDLFuConSt column for both the value and the
        ''' shown text. Users then pick a constant from the table instead of typing one.
        ''' </summary>
        Private Sub ModifySurfaceFuelsExpDL(ByVal ExpDLControl As Control)
            Dim ExpDLGridView As DataGridView = GetDataGridViewInControl(ExpDLControl)
            Dim ExpDLColumn As DataGridViewColumn
            Try
                ' If more than one column has this name, the last one found is replaced.
                For Each C As DataGridViewColumn In ExpDLGridView.Columns
                    If C.Name = "ExpDLFuConSt" Then
                        ExpDLColumn = C
                    End If
                Next
                If ExpDLColumn IsNot Nothing Then
                    Dim ExpDLComboBoxColumn As New DataGridViewComboBoxColumn
                    ExpDLComboBoxColumn.Name = ExpDLColumn.Name
                    ExpDLComboBoxColumn.DataPropertyName = ExpDLColumn.DataPropertyName
                    ExpDLComboBoxColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL
                    ExpDLComboBoxColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL.ExpDLFuConStColumn.ColumnName
                    ExpDLComboBoxColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL.ExpDLFuConStColumn.ColumnName
                    ExpDLGridView.Columns.Add(ExpDLComboBoxColumn)
                    ' The display index is copied once the new column is in the grid and before
                    ' the old column is removed, so the combo box takes the old column's place.
                    ExpDLComboBoxColumn.DisplayIndex = ExpDLColumn.DisplayIndex
                    ExpDLComboBoxColumn.Tag = True
                    ExpDLGridView.Columns.Remove(ExpDLColumn)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

#Region "Properties and Public Methods Required by Data Prep Data Entry Form."
        ''' <summary>
        ''' Returns the protocol row, not a row of either data table.
        ''' </summary>
        Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow

            Get
                Try
                    Return _ProtocolRow
                Catch ex As Exception
                    LogExceptionInFunction(ex, False)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Acts only when the panel's first control is a DataEntryControl whose grid has a current
        ''' row. It removes that grid row, and the deletion reaches the database on the next save.
        ''' </summary>
        Public Overrides Function Delete_Records() As Boolean
            Try

                If TypeOf Me.pnlSurfaceFuelsExpDuffLittMethAttr.Controls(0) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                    If CType((Me.pnlSurfaceFuelsExpDuffLittMethAttr.Controls(0)), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView IsNot Nothing Then
                        If CType((Me.pnlSurfaceFuelsExpDuffLittMethAttr.Controls(0)), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                            CType((Me.pnlSurfaceFuelsExpDuffLittMethAttr.Controls(0)), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType((Me.pnlSurfaceFuelsExpDuffLittMethAttr.Controls(0)), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                        End If
                    End If

                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Checks run in a fixed order: the access level, then form errors, then the Visited
        ''' default, then the write. Nothing is written unless every earlier step passes.
        ''' </summary>
        Public Overrides Function Save_Changes() As Boolean
            Try

                ' Access levels at or above Reader are refused before anything else is checked.
                If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                    MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
                ' HasErrors calls ShowErrors, which ends all edits, so pending values are
                ' committed and checked before the save.
                If HasErrors() Then
                    MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

                ' One UTC time is taken and passed to the update so all rows written by this save
                ' share it for auditing.
                Dim saveTime As DateTime = DateTime.UtcNow

                'If any data has been entered for this method for this sample event for this sample, set Visited to Yes.
                If _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso (IsDBNull(_SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(_SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"))) Then
                    _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                End If

                ' On success a new save point is set and True is returned; on failure the same
                ' error message as above is shown.
                If _SurfaceFuelsExpDuffLittTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, saveTime) Then
                    SetNewSavePoint()
                    Return True
                Else
                    MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Thin wrapper over the base Start that logs any exception.
        ''' </summary>
        Public Sub StartTape()
            Try
                MyBase.Start()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Thin wrapper over the base Pause that logs any exception.
        ''' </summary>
        Public Sub PauseTape()
            Try
                MyBase.Pause()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        'Calls the EndEdit method to save the temporary values on the form
        'before a menu button from the Main form is clicked.
        Public Sub EndMethodEdit()
            Try
                EndEdit()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub


        ''' <summary>
        ''' Refreshes every error mark first, then reports whether either adapter table holds a row
        ''' or column error.
        ''' </summary>
        Public Function HasErrors() As Boolean
            Try

                ShowErrors()

                If _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.HasErrors OrElse _SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataTable.HasErrors Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)

            End Try
        End Function

        'Determines whether or not there are any edits on the form that
        'have not been committed to the in memory dataset
        'that needed to be committed to the database if the menu buttons
        'on the main form are clicked.
        Public Overrides Function HasChanges() As Boolean
            ' Ends edits first so values still held in controls count as changes before the base
            ' check runs.
            Try
                EndEdit()
                If Not MyBase.HasChanges Then
                    Return False
                End If
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        'Resets the dataset back to the last save point by either calling the 
        'CancelEdit method on the last method that had focus on the form
        'and/or clearing the changes in the dataset.
        Public Sub UndoEdits()
            Try
                ' Cancels through the base class without asking the user for confirmation.
                Cancel_Changes_Without_Dialog()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

#Region "Clear all data for event"

        ''' <summary>
        ''' Deletes from the last index down. Deleting a newly added row removes it from the
        ''' collection, so counting upward would skip rows; counting down keeps every remaining
        ''' index valid. With 3 rows it deletes index 2, then 1, then 0.
        ''' </summary>
        Private Sub ClearTable(ByVal table As DataTable)
            Try
                Dim I As Integer = table.Rows.Count
                While I > 0
                    I -= 1
                    table.Rows(I).Delete()
                End While

            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Readers are turned away before any work is done. After the user confirms, with No as the
        ''' default button, both tables are emptied and saved. The UI returns to the not-started
        ''' state only if the save succeeds.
        ''' </summary>
        Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles btnClearMethod.Activate
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            Try
                Dim tempCursor As Cursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor
                Me.tbrDetail.Focus()

                If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then
                    ' The method rows are deleted before the sample rows. Because the sample row
                    ' is then Deleted, Save_Changes does not set its Visited value back to True.
                    ClearTable(_SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataTable)
                    ClearTable(_SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable)
                    If Me.Save_Changes() Then
                        ' Setting the state to Unchecked raises CheckStateChanged, which sets the
                        ' label text to No.
                        btnBeginCollection.Checked = False
                        chkVisited.CheckState = CheckState.Unchecked
                        SetNewSavePoint()
                    End If
                End If

            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub
#End Region

#Region "Import/Export CSV"

        ''' <summary>
        ''' Import runs only after a successful save. After a successful import the button is
        ''' checked and its handler is called directly, so a blank sample row is added if the sample
        ''' table is still empty.
        ''' </summary>
        Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbCsvImport.Activate
            Try
                If Not Me.Save_Changes Then Return
                If ClassLibrary.Utils.CsvImportExport.ImportCsv(_SurfaceFuelsExpDuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _SurfaceFuelsExpDuffLittTableAdapter, Nothing, 0, 0) Then
                    If Not btnBeginCollection.Checked Then
                        btnBeginCollection.Checked = True
                    End If
                    btnBeginCollection_Activate(Nothing, Nothing)

                End If
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Export is skipped unless the pending changes save first.
        ''' </summary>
        Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbCsvExport.Activate
            Try
                If Not Me.Save_Changes Then Return
                ClassLibrary.Utils.CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID(), _SurfaceFuelsExpDuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _SurfaceFuelsExpDuffLittTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)

            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

#End Region


    End Class
End Namespace
