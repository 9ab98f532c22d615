' Runs data entry for one protocol and its single method on one sample event. On load it looks up
' the protocol, the method and nine sample attributes by fixed GUIDs, and gets a table adapter
' that holds a method attribute table and a sample attribute table for the event. It then builds
' attribute boxes and a method grid bound to those tables. One binding source over the sample
' attribute table feeds the attribute boxes, the Visited check box and the error display. Toolbar
' handlers first flush pending edits through EndEdit, then save, cancel, delete, clear, import or
' export through the adapter. A hidden "begin collection" toggle tracks whether a sample attribute
' row exists.
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ClassLibrary
Imports PELTALIN.DataCapture.DataCapture_SampleEvent.Tables
Imports PELTALIN.DataCapture.FuelConstants
Imports System.ComponentModel
Imports PELTALIN.DataCapture.DataCapture_SampleEvent
Imports PELTALIN.DataCapture.Resources
Imports PELTALIN.DataAccessModule.FuelConstantsDataSet
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.Utils
Imports System.Data.SqlClient

Namespace WinControls.DataEntry
    ''' <summary>
    ''' The base control keeps the save point and the cancel logic. This class supplies the tables,
    ''' the layout and the save rules for the Fine method. Load must run before any toolbar handler,
    ''' because those handlers use the adapter and the binding source that Load creates.
    ''' </summary>
    Public Class DataEntry_SurfaceFuelsMetricFineProtocolEntryControl
        Inherits AbstractBuilderControl

        ''' <summary>
        ''' The sample event passed to the constructor. At load it goes to the table factory, so
        ''' both adapter tables hold rows for this event only.
        ''' </summary>
        Private _SampleEventRow As PELTALINDataSet.SampleEventRow
        ''' <summary>
        ''' Protocol row found at load by a fixed GUID. Its Protocol_Name titles the save error
        ''' messages, and CurrentEditRow returns it.
        ''' </summary>
        Private _ProtocolRow As PMDataSet.ProtocolRow
        ''' <summary>
        ''' Created at load by the table factory. It owns the method attribute table and the sample
        ''' attribute table, raises BeginCollection, and writes both tables back to the database
        ''' through updateDataTables.
        ''' </summary>
        Private _FineTableAdapter As PELTALINDataAccess.DataTableTableAdapter
        ''' <summary>
        ''' Method row found at load by a fixed GUID. Its Method_GUID picks the method grid and
        ''' tells the CSV import and export which method to use.
        ''' </summary>
        Private _FineMethodRow As PMDataSet.MethodRow
        Private _Connection As IDbConnection


        ''' <summary>
        ''' Only stores the inputs and styles the toolbar; all data work waits for Load. The base
        ''' receives an empty DataSet here, and Load later passes both adapter tables to it through
        ''' AddDataTable.
        ''' </summary>
        Public Sub New(ByVal SampleElementRow As PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)
            'Make sure you put this in every windows control that uses this style--------------
            MyBase.New(New DataSet())
            '----------------------------------------------------------------------------------

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            ' A failure here is logged and not rethrown, so the control is still created even if
            ' styling fails.
            Try
                _SampleEventRow = SampleElementRow
                _Connection = connection
                ' The base raises CancelChanges after a cancel. OnCancelChanges then turns the
                ' toggle off when the cancel left no sample row.
                AddHandler Me.CancelChanges, AddressOf OnCancelChanges
                ' The toggle is hidden from the user, but its Checked state still acts as the
                ' "collection begun" flag for the rest of the class.
                btnBeginCollection.Visible = False

                ' Every toolbar button gets the same bold 8.25 point sans serif font.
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

                ' The separator labels use a larger, plain 11 point font.
                lblMainToolBarSeparator1.Font = New Font(FontFamily.GenericSansSerif, 11)
                lblMainToolBarSeparator2.Font = New Font(FontFamily.GenericSansSerif, 11)
                lblMainToolBarSeparator3.Font = New Font(FontFamily.GenericSansSerif, 11)
                lblMainToolBarSeparator4.Font = New Font(FontFamily.GenericSansSerif, 11)
                lblMainToolBarSeparator5.Font = New Font(FontFamily.GenericSansSerif, 11)

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' The order matters. The adapter must exist before the binding source, because the binding
        ''' source lists the adapter's sample table. The attribute boxes need that binding source,
        ''' the grid needs the adapter, and ShowErrors needs all of them. Any exception is logged
        ''' and the rest of the load is skipped.
        ''' </summary>
        Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Try


                ' Both lookups search the protocol data set of the current application instance by
                ' primary key.
                _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("fec6419e-7a9c-434a-b506-e41f5a496e05"))
                _FineMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("6A2DC41B-EE7E-4200-A0F2-EA129A990077"))
                ' The factory builds the adapter from the protocol data instance, the method row
                ' and the sample event row. Its tables are therefore scoped to this method on this
                ' event.
                _FineTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _FineMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
                ' When the adapter raises BeginCollection, _DataTableTableAdapter_BeginCollection
                ' turns the toggle on.
                AddHandler _FineTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

                ' A new binding source is made on each load. Its BindingComplete handler shows
                ' each control's binding errors on the ErrorProvider.
                _FineSampleBindingSource = New BindingSource()
                AddHandler _FineSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete

                _FineSampleBindingSource.DataSource = _FineTableAdapter.SampleAttributeDataTable
                ' An empty DataMember makes the binding source list the rows of the sample table
                ' itself.
                _FineSampleBindingSource.DataMember = ""

                ' Rows already present mean collection has begun, so the toggle starts checked.
                ' For example, an event saved earlier with one sample row gives Count 1, so
                ' Checked becomes True.
                If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                    btnBeginCollection.Checked = True
                End If

                'STEP 4: 
                'FWD
                'GENERAL: attributeRow is expected to be get from the current PMDataInstance thus the data instance needs to be passed to the GetAttributeBox 
                'method in order to allow for cross-appdomain calls or standalone execution without the protocol manager app loaded.
                'GENERAL: passing in the desire binding source that will get used in a form best practice manner versus adding it to the data set

                Dim attributerow As PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("5FC5F599-04C4-4AAD-9B41-DA57F9189FEA"))
                ' Each box shares the same binding source, so all of them edit the current sample
                ' row. Dock Top with BringToFront stacks the boxes in the order they are added:
                ' the first stays at the top and each later one lands beneath it.
                Dim cntl As Control = DataEntryControl.GetAttributeBox(attributerow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
                cntl.Dock = DockStyle.Top
                Me.pnlFWD_SampleAttr.Controls.Add(cntl)
                cntl.BringToFront()

                attributerow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("E57AD8A9-5A70-4D9E-AD85-1A478037334D"))
                cntl = DataEntryControl.GetAttributeBox(attributerow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
                cntl.Dock = DockStyle.Top
                Me.pnlFWD_SampleAttr.Controls.Add(cntl)
                cntl.BringToFront()

                attributerow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("C21FE25D-9F2B-4DEA-94BD-1D9BD6753DA3"))
                cntl = DataEntryControl.GetAttributeBox(attributerow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
                cntl.Dock = DockStyle.Top
                Me.pnlFWD_SampleAttr.Controls.Add(cntl)
                cntl.BringToFront()

                attributerow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("8B1540F8-F5DC-4932-B755-0AC0EE0CD0D6"))
                cntl = DataEntryControl.GetAttributeBox(attributerow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
                cntl.Dock = DockStyle.Top
                Me.pnlFWD_SampleAttr.Controls.Add(cntl)
                cntl.BringToFront()

                attributerow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("637226cd-e634-421c-b88d-30c0e7395809"))
                cntl = DataEntryControl.GetAttributeBox(attributerow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
                cntl.Dock = DockStyle.Top
                Me.pnlFWD_SampleAttr.Controls.Add(cntl)
                cntl.BringToFront()

                attributerow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("e1115dbc-3bc4-4839-af68-3d5a92f1f03a"))
                ' The first five boxes go into pnlFWD_SampleAttr. This one and the next three go
                ' into pnlFWD_SampleAttr1.
                cntl = DataEntryControl.GetAttributeBox(attributerow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
                cntl.Dock = DockStyle.Top
                Me.pnlFWD_SampleAttr1.Controls.Add(cntl)
                cntl.BringToFront()

                attributerow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("539e9659-8f9e-44a6-9dc5-6885ca336503"))
                cntl = DataEntryControl.GetAttributeBox(attributerow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
                cntl.Dock = DockStyle.Top
                Me.pnlFWD_SampleAttr1.Controls.Add(cntl)
                cntl.BringToFront()

                attributerow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("cac9d5c8-fc9e-49d6-9ef8-f4c33c9dde90"))
                cntl = DataEntryControl.GetAttributeBox(attributerow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
                cntl.Dock = DockStyle.Top
                Me.pnlFWD_SampleAttr1.Controls.Add(cntl)
                cntl.BringToFront()

                attributerow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ac2a1194-98df-44ab-ad12-442a3f7293c9"))
                cntl = DataEntryControl.GetAttributeBox(attributerow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
                cntl.Dock = DockStyle.Top
                Me.pnlFWD_SampleAttr1.Controls.Add(cntl)
                cntl.BringToFront()

                ' The launcher builds the method attribute editor for this method, bound to the
                ' adapter's method table and limited by the user's access level.
                cntl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_FineMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _FineTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)

                cntl.Dock = DockStyle.Fill
                ' The FWDFuConSt column is swapped for a drop-down before the control is shown in
                ' the panel.
                Me.ModifySurfaceFuelsFine(cntl)
                Me.pnlFine.Controls.Add(cntl)
                ' Both adapter tables are passed to the base control, together with the DataSet
                ' given in the constructor.
                AddDataTable(_FineTableAdapter.MethodAttributeDataTable)
                AddDataTable(_FineTableAdapter.SampleAttributeDataTable)

                ' Runs once at the end of load, so existing rows with a blank fuel constant are
                ' flagged as soon as the form opens.
                ShowErrors()

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFormLoad(ex)
            End Try

        End Sub


        ''' <summary>
        ''' On a successful binding the ErrorText is empty, and SetError with an empty string clears
        ''' the control's earlier error. A failed push or pull leaves its message on that control.
        ''' </summary>
        Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
            Try
                ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Keeps the Visited box in step with the current sample row whenever the list changes. A
        ''' DBNull maps to Indeterminate. If Current is not a DataRowView, for example when there
        ''' are no rows, the box is left as it is.
        ''' </summary>
        Private Sub _FinesampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _FineSampleBindingSource.ListChanged

            If TypeOf _FineSampleBindingSource.Current Is DataRowView Then
                If IsDBNull(CType(_FineSampleBindingSource.Current, DataRowView)("Visited")) Then
                    chkVisited.CheckState = CheckState.Indeterminate
                Else
                    chkVisited.Checked = CType(_FineSampleBindingSource.Current, DataRowView)("Visited")
                End If
            End If

        End Sub

        ''' <summary>
        ''' Does the same sync as the ListChanged handler, but runs when the current item or its
        ''' values change.
        ''' </summary>
        Private Sub _FinesampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _FineSampleBindingSource.CurrentItemChanged

            If TypeOf _FineSampleBindingSource.Current Is DataRowView Then
                If IsDBNull(CType(_FineSampleBindingSource.Current, DataRowView)("Visited")) Then
                    chkVisited.CheckState = CheckState.Indeterminate
                Else
                    chkVisited.Checked = CType(_FineSampleBindingSource.Current, DataRowView)("Visited")
                End If
            End If

        End Sub

        ''' <summary>
        ''' Activating the fuel constants menu shows its own drop-down.
        ''' </summary>
        Private Sub mnbFuelConstants_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
            Try
                mnbFuelConstants.Show()

            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Focusing the toolbar first takes focus away from the control being edited. That runs its
        ''' Validating and Validated handlers, so Visited and other pending values reach the row
        ''' before Save_Changes reads it.
        ''' </summary>
        Private Sub mnbSave_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
            Try
                Dim holdCursor As Cursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor
                Me.tbrDetail.Focus()
                Save_Changes()
                Cursor.Current = holdCursor
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Unlike Save and Delete, this handler restores the cursor in Finally, so the cursor comes
        ''' back even when the cancel throws.
        ''' </summary>
        Private Sub mnbCancel_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
            Dim holdCursor As Cursor = Nothing
            Try
                holdCursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor
                Me.tbrDetail.Focus()
                Cancel_Changes()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            Finally
                Cursor.Current = holdCursor
            End Try
        End Sub

        ''' <summary>
        ''' Focus moves to the toolbar first so any open edit is finished before the current grid
        ''' row is removed.
        ''' </summary>
        Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbDelete.Activate
            Try
                Dim holdCursor As Cursor = Cursor.Current

                Cursor.Current = Cursors.WaitCursor
                Me.tbrDetail.Focus()
                Delete_Records()
                Cursor.Current = holdCursor
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Saves first, so the dialog only opens once pending edits are in the database. If the
        ''' dialog reports saved changes, the method table is emptied and refilled from the database
        ''' through the adapter's data adapter that matches the instance type. Nothing is refilled
        ''' while the sample table is empty.
        ''' </summary>
        Private Sub mnbFuelConstantsFWD_Edit_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsFWD_Edit.Activate
            Try

                If Save_Changes() Then

                    Using builderForm As New FuelConstants_FWD_Builder
                    builderForm.ShowDialog()
                    If builderForm.ChangesSaved Then

                        _FineTableAdapter.MethodAttributeDataTable.Rows.Clear()  'for some reaseon when one submit the same method attribute changes repeatly, it shows unique key violation,this solution works
                        'It seems like when the same key(column) was modified and submitted many times a violation occur. To avoid this problem, 
                        'I refill the _FineTableAdapter.MethodAttributeDataTable first, so the manual changes to the datatable will be the same as the table in database
                        'then I make changes and finally submit those changes. So I should be able to submit same changes multiple times without encoutering any unique key 
                        'violation. I have done this tests, and this could be a solution, could be worth a try. 
                        If My.Application.InstanceType = DatabaseInstanceType.SQLServer Or My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                            ' The adapter type follows the instance type: SQL Server for the SQL
                            ' Server editions, SQL Server Compact for SQLCE.
                            Dim adapter As SqlDataAdapter = CType(_FineTableAdapter.MethodAttributeDataAdapter, SqlDataAdapter)
                            ' An SQL error logs the select text with the exception and leaves the
                            ' handler, keeping the table as cleared.
                            Try
                                If (_FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0) Then
                                    adapter.Fill(_FineTableAdapter.MethodAttributeDataTable)
                                End If
                            Catch ex As SqlClient.SqlException
                                ErrorModule.ExceptionHandling.LogWarning(String.Format("Select command: {0}", adapter.SelectCommand.CommandText))
                                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex)
                                Exit Sub
                            End Try
                        ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                            Dim adapter As SqlServerCe.SqlCeDataAdapter = CType(_FineTableAdapter.MethodAttributeDataAdapter, SqlServerCe.SqlCeDataAdapter)
                            ' Same refill as the SQL Server branch, using the SQL Server Compact
                            ' adapter and exception types.
                            Try
                                If (_FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0) Then
                                    adapter.Fill(_FineTableAdapter.MethodAttributeDataTable)
                                End If
                            Catch ex As SqlServerCe.SqlCeException
                                ErrorModule.ExceptionHandling.LogWarning(String.Format("Select command: {0}", adapter.SelectCommand.CommandText))
                                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex)
                                Exit Sub
                            End Try

                        End If


                        ' Leaving here still disposes the dialog, because Exit Sub passes through
                        ' the end of Using.
                        Exit Sub

                    End If
                    End Using
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex)
            End Try

        End Sub


        Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFuelContstantsCWD_Edit.Activate
            Dim cwdform As FuelConstants_CWD_Builder
            Try

            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try

        End Sub

        Private Sub mnbFuelConstantsDL_Edit_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsDL_Edit.Activate
            Dim dlForm As FuelConstants_DL_Builder
            Try

            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Walks the control tree depth first. Each child's own children are flushed before the
        ''' child itself, so DataEntryControls nested at any depth end their edits.
        ''' </summary>
        Private Sub EndEdits(ByVal iControl As Control)
            For Each ctl As Control In iControl.Controls
                EndEdits(ctl)
                If TypeOf ctl Is DataEntryControl Then
                    EndDataEntryEdits(DirectCast(ctl, DataEntryControl))
                End If

            Next
        End Sub
        ''' <summary>
        ''' Pushes pending edits into the DataRows: first those of every DataEntryControl, then the
        ''' current sample row. Save, change checks and error checks depend on this having run.
        ''' </summary>
        Protected Overrides Sub EndEdit()
            Try
                EndEdits(Me)
                _FineSampleBindingSource.EndEdit()

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        ''' <summary>
        ''' Wraps each control's EndEdit so one failure is logged and the walk continues with the
        ''' remaining controls.
        ''' </summary>
        Private Sub EndDataEntryEdits(ByVal DataEntryControl As PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl)
            Try
                DataEntryControl.EndEdit()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' The toggle's Activate calls BeginCollection with no table, so a row can be added
        ''' regardless of which table caused the call.
        ''' </summary>
        Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles btnBeginCollection.Activate
            Try
                BeginCollection(Nothing)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Adds one blank sample row, but only while the toggle is checked and the table is empty.
        ''' If the caller passes the sample table itself, no row is added here. For example, Nothing
        ''' with an empty table adds one row, while a table already holding one row adds nothing.
        ''' </summary>
        Private Sub BeginCollection(ByVal table As DataTable)
            If btnBeginCollection.Checked Then
                If _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso (table Is Nothing OrElse Not table.Equals(_FineTableAdapter.SampleAttributeDataTable)) Then
                    _FineTableAdapter.SampleAttributeDataTable.Rows.Add(_FineTableAdapter.SampleAttributeDataTable.NewRow())
                End If
            End If
        End Sub

        ''' <summary>
        ''' Acts only when the toggle is off. It turns the toggle on, then passes the adapter's
        ''' table to BeginCollection, which decides whether a sample row is needed.
        ''' </summary>
        Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As System.Data.DataTable)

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
        ''' Runs after a base cancel. If the cancel removed the only sample row, the toggle is
        ''' turned off so it matches the now-empty table.
        ''' </summary>
        Private Sub OnCancelChanges(ByVal sender As Object)
            Try

                If btnBeginCollection.Checked And _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                    btnBeginCollection.Checked = False
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Ends edits first so the errors reflect the latest values, then lets the adapter show its
        ''' own errors. Errors on the Visited column go to chkVisited; with several rows, the last
        ''' row's error is the one shown. In the method grid, every row whose FWDFuConSt cell shows
        ''' empty text gets a cell error, an error on the grid, and a column error on its DataRow.
        ''' That DataRow error makes HasErrors true, which blocks Save_Changes.
        ''' </summary>
        Private Sub ShowErrors()
            Dim dg As DataGridView

            Try
                EndEdit()
                _FineTableAdapter.ShowErrors()
                For Each drv As DataRowView In _FineSampleBindingSource
                    For Each dc As DataColumn In drv.Row.Table.Columns
                        Select Case dc.ColumnName
                            Case "Visited"
                                Me.ErrorProvider.SetError(Me.chkVisited, drv.Row.GetColumnError(dc))
                            Case Else

                        End Select
                    Next

                Next
                dg = Me.GetDataGridViewInControl(Me.pnlFine)
                If dg.Columns.Contains("FWDFuConSt") Then
                    For Each row As DataGridViewRow In dg.Rows
                        If TypeOf row.DataBoundItem Is DataRowView Then
                            Dim drv As DataRowView = row.DataBoundItem
                            Dim cell As DataGridViewCell = row.Cells("FWDFuConSt")
                            If cell.FormattedValue.ToString.Length = 0 Then
                                cell.ErrorText = "You must select a valid fuels constant."
                                ErrorProvider.SetError(dg, "You must select a valid fuels constant.")
                                drv.Row.SetColumnError("FWDFuConSt", "You must select a valid fuels constant.")
                            End If

                        End If

                    Next
                End If

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex)
            End Try

        End Sub

        ''' <summary>
        ''' The caption follows the three states: Yes, Null and No. EndEdit then commits the current
        ''' sample row.
        ''' </summary>
        Private Sub chkVisited_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
            Try
                Select Case chkVisited.CheckState
                    Case CheckState.Checked
                        Me.chkVisited.Text = "Yes"
                    Case CheckState.Indeterminate
                        Me.chkVisited.Text = "Null"
                    Case CheckState.Unchecked
                        Me.chkVisited.Text = "No"
                End Select
                _FineSampleBindingSource.EndEdit()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' If no sample row exists when the box gains focus, AddNew creates one. This gives
        ''' Validating a row to write Visited into.
        ''' </summary>
        Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles chkVisited.Enter
            Try
                If Me._FineSampleBindingSource IsNot Nothing AndAlso Me._FineSampleBindingSource.Current Is Nothing AndAlso Me._FineSampleBindingSource.Count = 0 Then
                    Me._FineSampleBindingSource.AddNew()
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' After Visited is written, ShowErrors runs again so any error on the new value shows at
        ''' once.
        ''' </summary>
        Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles chkVisited.Validating
            If Me._FineSampleBindingSource.Current IsNot Nothing Then
                ' The check state is written into Visited: Unchecked is False, Checked is True and
                ' Indeterminate is null.
                CType(Me._FineSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
            End If
            ShowErrors()

        End Sub

        ''' <summary>
        ''' Commits the value that Validating wrote into the current row.
        ''' </summary>
        Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles chkVisited.Validated
            Me._FineSampleBindingSource.EndEdit()
        End Sub

        ''' <summary>
        ''' Returns the first DataGridView found in a depth-first search of the control's children,
        ''' in collection order, or Nothing when there is none. An exception is logged and the
        ''' function then returns Nothing.
        ''' </summary>
        Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
            Try

                If TypeOf InputControl Is DataGridView Then
                    Return DirectCast(InputControl, DataGridView)
                Else
                    For Each ctl As Control In InputControl.Controls
                        Dim dg As Control = GetDataGridViewInControl(ctl)
                        If dg IsNot Nothing AndAlso TypeOf dg Is DataGridView Then
                            Return DirectCast(dg, DataGridView)
                        End If
                    Next
                    Return Nothing
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Function

        ''' <summary>
        ''' Replaces the grid's FWDFuConSt text column with a drop-down bound to the
        ''' FuelConstants_FWD table. The value and the display both use that table's FWDFuConSt
        ''' column, so the cell stores exactly the text it shows. The new column is added before the
        ''' old one is removed, and it takes the old one's DisplayIndex. A grid without that column
        ''' is left as it is.
        ''' </summary>
        Private Sub ModifySurfaceFuelsFine(ByVal FineControl As Control)
            Dim FineDg As DataGridView = GetDataGridViewInControl(FineControl)
            Dim FWDFuConStColDg As DataGridViewColumn = Nothing
            Try

                For Each col As DataGridViewColumn In FineDg.Columns
                    If col.Name = "FWDFuConSt" Then FWDFuConStColDg = col
                Next
                If Not FWDFuConStColDg Is Nothing Then
                    'Create a new Datagridview column  
                    Dim FWDFuConStColNew As New DataGridViewComboBoxColumn() 'Column

                    FWDFuConStColNew.Name = FWDFuConStColDg.Name
                    FWDFuConStColNew.DataPropertyName = FWDFuConStColDg.DataPropertyName
                    FWDFuConStColNew.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD
                    FWDFuConStColNew.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName
                    FWDFuConStColNew.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName

                    FineDg.Columns.Add(FWDFuConStColNew)
                    FWDFuConStColNew.DisplayIndex = FWDFuConStColDg.DisplayIndex 'put the new col in same location
                    FWDFuConStColNew.Tag = True
                    'Remove the old column
                    FineDg.Columns.Remove(FWDFuConStColDg)

                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub


        Private Sub ModifySurfaceFuelsCWD(ByVal CWDControl As Control)
            Dim CWDDg As DataGridView = GetDataGridViewInControl(CWDControl)
            Dim CWDFuConStColDg As DataGridViewColumn = Nothing
            Try

                For Each col As DataGridViewColumn In CWDDg.Columns
                    If col.Name = "CWDFuConSt" Then CWDFuConStColDg = col
                Next

                If Not CWDFuConStColDg Is Nothing Then
                    'Create a new Datagridview column  
                    Dim CWDFuConStColNew As New DataGridViewComboBoxColumn() 'Column

                    CWDFuConStColNew.Name = CWDFuConStColDg.Name
                    CWDFuConStColNew.DataPropertyName = CWDFuConStColDg.DataPropertyName
                    CWDFuConStColNew.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD
                    CWDFuConStColNew.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                    CWDFuConStColNew.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName

                    CWDDg.Columns.Add(CWDFuConStColNew)
                    CWDFuConStColNew.DisplayIndex = CWDFuConStColDg.DisplayIndex 'put the new col in same location
                    CWDFuConStColNew.Tag = True
                    'Remove the old column
                    CWDDg.Columns.Remove(CWDFuConStColDg)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ModifySurfaceFuelsDL(ByVal CWDControl As Control)
            Dim CWDDg As DataGridView = GetDataGridViewInControl(CWDControl)
            Dim DLFuConStColDg As DataGridViewColumn = Nothing
            Try

                For Each col As DataGridViewColumn In CWDDg.Columns
                    If col.Name = "DLFuConSt" Then DLFuConStColDg = col
                Next
                If Not DLFuConStColDg Is Nothing Then
                    'Create a new Datagridview column  
                    Dim DLFuConStColNew As New DataGridViewComboBoxColumn() 'Column

                    DLFuConStColNew.Name = DLFuConStColDg.Name
                    DLFuConStColNew.DataPropertyName = DLFuConStColDg.DataPropertyName
                    DLFuConStColNew.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL
                    DLFuConStColNew.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                    DLFuConStColNew.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName

                    CWDDg.Columns.Add(DLFuConStColNew)
                    DLFuConStColNew.DisplayIndex = DLFuConStColDg.DisplayIndex 'put the new col in same location
                    DLFuConStColNew.Tag = True
                    'Remove the old column
                    CWDDg.Columns.Remove(DLFuConStColDg)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Returns the protocol row, not a row from the adapter tables.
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
        ''' Removes the current row of the method grid in the first control of pnlFine. Removing a
        ''' bound row deletes its DataRow in memory only; the deletion reaches the database on the
        ''' next successful save. A grid with no current row is left as it is.
        ''' </summary>
        Public Overrides Function Delete_Records() As Boolean

            Try

                If TypeOf Me.pnlFine.Controls(0) Is DataEntryControl AndAlso DirectCast(Me.pnlFine.Controls(0), DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso DirectCast(Me.pnlFine.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                    DirectCast(Me.pnlFine.Controls(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(DirectCast(Me.pnlFine.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Refuses to save when the access level is Reader or any higher value, and when either
        ''' table holds a row or column error. Otherwise it stamps the Visited value, writes both
        ''' tables through updateDataTables, and on success sets a new save point so the base no
        ''' longer counts these changes. An exception is logged and returns False.
        ''' </summary>
        Public Overrides Function Save_Changes() As Boolean
            Try
                '*** permissions check
                If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then

                    'User Role: Reader
                    MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

                If Me.HasErrors Then
                    MessageBox.Show("The form has errors." + Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Else
                    ' The UTC time is taken once and passed as the audit date for the whole
                    ' update.
                    Dim auditDate As Date = Date.UtcNow
                    ' A single live sample row whose Visited is null or False is saved as visited.
                    ' For example, an Indeterminate box (DBNull) is saved as True.
                    If _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso (IsDBNull(_FineTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(_FineTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"))) Then
                        _FineTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                    End If
                    ' With no sample row, or only a deleted one, the box is unchecked so it does
                    ' not claim a visit that is not saved.
                    If _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (_FineTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted) Then
                        chkVisited.Checked = False
                    End If

                    ' The False argument and the global auditing flag go straight to the adapter.
                    ' A False result shows the same errors message and leaves the save point
                    ' unchanged.
                    If _FineTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, auditDate) Then
                        SetNewSavePoint()
                        Return True
                    Else
                        MessageBox.Show("The form has errors." + Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", Me._ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                End If

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Wraps the base Start so outside callers can reach it with its errors logged.
        ''' </summary>
        Public Sub StartTape()
            Try
                MyBase.Start()

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Wraps the base Pause in the same way.
        ''' </summary>
        Public Sub PauseTape()
            Try
                MyBase.Pause()

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub


        ''' <summary>
        ''' Lets outside callers flush pending edits through the same EndEdit used before saving.
        ''' </summary>
        Public Sub EndMethodEdit()
            Try
                EndEdit()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex)
            End Try
        End Sub

        ''' <summary>
        ''' True when either adapter table has a row carrying a row error or a column error, such as
        ''' the fuel constant error set by ShowErrors.
        ''' </summary>
        Public Function HasErrors() As Boolean
            Try
                If _FineTableAdapter.MethodAttributeDataTable.HasErrors OrElse _FineTableAdapter.SampleAttributeDataTable.HasErrors Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Ends edits first so uncommitted typing counts as a change, then defers to the base
        ''' check.
        ''' </summary>
        Public Overrides Function HasChanges() As Boolean
            Try
                EndEdit()
                If Not MyBase.HasChanges Then
                    Return False
                Else
                    Return True
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex)
            End Try
        End Function

        ''' <summary>
        ''' Runs the base cancel without showing its confirmation dialog.
        ''' </summary>
        Public Sub UndoEdits()
            Try
                MyBase.Cancel_Changes_Without_Dialog()
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub ClearTable(ByVal table As DataTable)
            Try
                Dim I As Integer = table.Rows.Count
                Do While I > 0
                    I -= 1
                    table.Rows(I).Delete()
                Loop
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' The access check runs before any prompt, so a Reader never sees the delete question.
        ''' </summary>
        Private Sub btnClearMethod_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
            '*** permissions check
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then

                'User Role: Reader
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Try
                Dim holdCursor As Cursor = Cursor.Current

                Cursor.Current = Cursors.WaitCursor
                Me.tbrDetail.Focus()
                ' The default button is No. Method rows are cleared before sample rows and the
                ' deletions are saved. When the save succeeds, the toggle and the Visited box are
                ' then reset before a new save point is taken.
                If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then
                    Me.ClearTable(_FineTableAdapter.MethodAttributeDataTable)
                    Me.ClearTable(_FineTableAdapter.SampleAttributeDataTable)
                    If Me.Save_Changes() Then
                        btnBeginCollection.Checked = False
                        Me.chkVisited.CheckState = CheckState.Unchecked
                        SetNewSavePoint()
                    End If
                End If
                ' The cursor is restored whether the user answered Yes or No.
                Cursor.Current = holdCursor
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Saves first so the import starts from committed data, and stops if that save fails.
        ''' After a successful import the toggle is set on and the toggle handler runs. For example,
        ''' an import that leaves the sample table empty gets one blank sample row from
        ''' BeginCollection.
        ''' </summary>
        Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbCsvImport.Activate
            Try
                If Not Me.Save_Changes Then Exit Sub

                If CsvImportExport.ImportCsv(_FineMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._FineTableAdapter) Then
                    If Not Me.btnBeginCollection.Checked Then Me.btnBeginCollection.Checked = True
                    Me.btnBeginCollection_Activate(Nothing, Nothing)
                Else
                    Exit Try 'Returned false; something didn't validate or the user cancelled the import
                End If

            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Saves first so the exported file matches what is stored, and stops without exporting if
        ''' that save fails.
        ''' </summary>
        Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbCsvExport.Activate
            Try
                If Not Me.Save_Changes Then Exit Sub

                CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _FineMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._FineTableAdapter, My.Application.gbl_UserAccessLevel)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex)
            End Try
        End Sub

    End Class
End Namespace
