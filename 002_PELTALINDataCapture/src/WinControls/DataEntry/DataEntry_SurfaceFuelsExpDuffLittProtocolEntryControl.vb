' Provides a WinForms builder control for entering one sample event's data under a fixed protocol
' and method. On Load it finds the protocol and method rows by fixed GUIDs and obtains a table
' adapter holding a sample-attribute table and a method-attribute table for the sample event. It
' binds the sample table to a BindingSource shared by the attribute boxes and the Visited check
' box, and builds a method grid whose fuel-constant column is swapped for a combo box. The Visited
' check box is kept in step with the current sample row in both directions through the
' binding-source events and its Validating handler. Toolbar handlers save, cancel, delete, clear,
' import, export and edit fuel constants; fuel-constant editing and CSV import/export first call
' Save_Changes and go on only when it returns True.
Option Strict On
Option Explicit On

Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet

Imports System.Windows.Forms.DataGridView
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls

Imports PELTALIN.ClassLibrary.Utils
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ErrorModule

Namespace WinControls.DataEntry
''' <summary>
''' The base constructor receives a new, empty DataSet. The two tables this control edits are
''' registered with AddDataTable only at the end of the Load handler.
''' </summary>
Public Class DataEntry_SurfaceFuelsExpDuffLittProtocolEntryControl
    Inherits AbstractBuilderControl

#Region "Form Fields"

    ''' <summary>
    ''' Sample event whose data this control edits; it is handed to the table-adapter factory in
    ''' Load.
    ''' </summary>
    Private _SampleEventRow As SampleEventRow
    ''' <summary>
    ''' Found by fixed GUID in Load. Its Protocol_Name titles the error message boxes, and
    ''' CurrentEditRow returns it.
    ''' </summary>
    Private _ProtocolRow As PMDataSet.ProtocolRow
    ''' <summary>
    ''' Holds SampleAttributeDataTable and MethodAttributeDataTable for this method and sample
    ''' event, raises BeginCollection, and performs the actual save in updateDataTables.
    ''' </summary>
    Private _SurfaceFuelsExpDuffLittTableAdapter As DataTableTableAdapter
    ''' <summary>
    ''' Found by fixed GUID in Load. Its Method_GUID selects the method-attribute entry control and
    ''' is passed to CSV import and export.
    ''' </summary>
    Private _SurfaceFuelsExpDuffLittMethodRow As PMDataSet.MethodRow
    Private _Connection As System.Data.IDbConnection

#End Region

#Region "New "

    ''' <summary>
    ''' Only stores its arguments, wires the cancel event and styles the toolbar. Every data lookup
    ''' waits for the Load handler, so the protocol, method and adapter fields stay Nothing until
    ''' Load has run.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As SampleEventRow, ByVal connection As IDbConnection)
        MyBase.New(New System.Data.DataSet())

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try

            _SampleEventRow = SampleElementRow
            _Connection = connection

            ' The base raises CancelChanges. OnCancelChanges then turns the begin-collection
            ' toggle off again if no sample row remains.
            AddHandler Me.CancelChanges, AddressOf Me.OnCancelChanges

            ' The toggle is hidden, but code still sets its Checked state (Load, the adapter's
            ' BeginCollection event, CSV import and clear). That state decides whether activation
            ' adds a sample row.
            Me.btnBeginCollection.Visible = False

            ' Each toolbar button gets the same bold 8.25-point generic sans-serif font; the
            ' separator labels below get an 11-point font.
            Me.mnbSave.Font = New Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCancel.Font = New Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbDelete.Font = New Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.btnClearMethod.Font = New Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbFuelConstants.Font = New Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbFuelConstantsExpDL_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvImport.Font = New Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvExport.Font = New Font(FontFamily.GenericSansSerif, 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            Me.lblMainToolBarSeparator1.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator2.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator3.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator4.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator5.Font = New Font(FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator6.Font = New Font(FontFamily.GenericSansSerif, 11)

        Catch ex As Exception
            ' Exceptions during construction are logged and not rethrown, so the control is still
            ' created even if styling stops partway.
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' The order of steps matters. The adapter must exist before the binding source is pointed at
    ''' its sample table, and the binding source must exist before the attribute boxes bind to it.
    ''' The tables are registered and errors shown only after every control is in place.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim attributeControl As Control

            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("5ceefc2d-c60f-45d9-8cc2-5496c81f81d1"))

            _SurfaceFuelsExpDuffLittMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2655ea3b-f727-48c2-994b-f9b97792cb53"))
            ' The factory builds the adapter from the protocol data instance, the method row and
            ' the sample event. Both tables edited by this control come from it.
            _SurfaceFuelsExpDuffLittTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _SurfaceFuelsExpDuffLittMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)

            ' The adapter can announce that collection has begun. The handler then only checks the
            ' hidden toggle.
            AddHandler _SurfaceFuelsExpDuffLittTableAdapter.BeginCollection, AddressOf Me._DataTableTableAdapter_BeginCollection

            ' The ListChanged and CurrentItemChanged handlers are attached with Handles, so this
            ' field is a WithEvents field. Assigning the new instance here moves those handlers to
            ' it.
            _SurfaceFuelsExpDuffLittSampleBindingSource = New BindingSource()
            AddHandler _SurfaceFuelsExpDuffLittSampleBindingSource.BindingComplete, AddressOf Me.BindingSource_BindingComplete
            _SurfaceFuelsExpDuffLittSampleBindingSource.DataSource = _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds the source to the DataTable itself rather than to a child
            ' list.
            _SurfaceFuelsExpDuffLittSampleBindingSource.DataMember = ""

            ' An existing sample row means collection already started for this sample event, so
            ' the toggle starts checked.
            If _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then btnBeginCollection.Checked = True

            ' Each GetAttributeBox call builds an entry box for one sample attribute, found by
            ' GUID and bound to the shared sample binding source. With Dock Top, BringToFront
            ' makes each new box dock after the earlier ones, so the boxes appear top to bottom in
            ' the order they are added.
            attributeControl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("d122c095-b1c0-4e7e-a9fe-dfa2b492cd9a")),
                                                                My.Application.CurrentPELTALINDataInstance,
                                                                MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                                Me._SurfaceFuelsExpDuffLittSampleBindingSource,
                                                                My.Application.gbl_RegistrationUnitGUID,
                                                                Nothing)
            attributeControl.Dock = DockStyle.Top
            pnlSampAttr.Controls.Add(attributeControl)
            attributeControl.BringToFront()

            attributeControl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("cb47a387-cc77-425e-bf84-dc8ce2da945c")),
                                                                My.Application.CurrentPELTALINDataInstance,
                                                                MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                                Me._SurfaceFuelsExpDuffLittSampleBindingSource,
                                                                My.Application.gbl_RegistrationUnitGUID,
                                                                Nothing)
            attributeControl.Dock = DockStyle.Top
            pnlSampAttr.Controls.Add(attributeControl)
            attributeControl.BringToFront()

            attributeControl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("31eac754-c38d-406b-a6a6-7fd591d17001")),
                                                                My.Application.CurrentPELTALINDataInstance,
                                                                MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                                Me._SurfaceFuelsExpDuffLittSampleBindingSource,
                                                                My.Application.gbl_RegistrationUnitGUID,
                                                                Nothing)
            attributeControl.Dock = DockStyle.Top
            pnlSampAttr.Controls.Add(attributeControl)
            attributeControl.BringToFront()

            attributeControl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("deff043f-464c-4085-b2b1-61ad0248c38e")),
                                                                My.Application.CurrentPELTALINDataInstance,
                                                                MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                                Me._SurfaceFuelsExpDuffLittSampleBindingSource,
                                                                My.Application.gbl_RegistrationUnitGUID,
                                                                Nothing)
            ' The remaining four sample-attribute boxes go to the second panel instead of
            ' pnlSampAttr, which got the first three.
            attributeControl.Dock = DockStyle.Top
            pnlSampAttr1.Controls.Add(attributeControl)
            attributeControl.BringToFront()

            attributeControl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("25469e41-ed34-4aba-a6c4-973bd99d67b8")),
                                                                My.Application.CurrentPELTALINDataInstance,
                                                                MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                                Me._SurfaceFuelsExpDuffLittSampleBindingSource,
                                                                My.Application.gbl_RegistrationUnitGUID,
                                                                Nothing)
            attributeControl.Dock = DockStyle.Top
            pnlSampAttr1.Controls.Add(attributeControl)
            attributeControl.BringToFront()

            attributeControl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6fc2d383-a9a3-46d3-8e21-f5b81b6b037b")),
                                                                My.Application.CurrentPELTALINDataInstance,
                                                                MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                                Me._SurfaceFuelsExpDuffLittSampleBindingSource,
                                                                My.Application.gbl_RegistrationUnitGUID,
                                                                Nothing)
            attributeControl.Dock = DockStyle.Top
            pnlSampAttr1.Controls.Add(attributeControl)
            attributeControl.BringToFront()

            attributeControl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("d62e9ec6-c30b-4231-ac72-403026b15c86")),
                                                                My.Application.CurrentPELTALINDataInstance,
                                                                MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                                Me._SurfaceFuelsExpDuffLittSampleBindingSource,
                                                                My.Application.gbl_RegistrationUnitGUID,
                                                                Nothing)
            attributeControl.Dock = DockStyle.Top
            pnlSampAttr1.Controls.Add(attributeControl)
            attributeControl.BringToFront()

            ' Builds the method-attribute entry control for this method, fed by the same adapter
            ' and limited by the user's access level. Fill docking lets it take the whole panel.
            attributeControl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_SurfaceFuelsExpDuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _SurfaceFuelsExpDuffLittTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            attributeControl.Dock = DockStyle.Fill

            ' The fuel-constant column is replaced before the control is added to the panel. Later
            ' lookups of the grid by ShowErrors then find the combo column.
            ModifySurfaceFuelsExpDL(attributeControl)
            pnlSurfaceFuelsExpDuffLittMethAttr.Controls.Add(attributeControl)

            ' Registering both tables lets the base class see their changes; HasChanges defers to
            ' MyBase.HasChanges.
            Me.AddDataTable(_SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataTable)
            Me.AddDataTable(_SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable)
            ' Runs once after loading, so rows already stored without a fuel constant are flagged
            ' immediately.
            ShowErrors()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Copies each binding's error text to the ErrorProvider icon on its control. An empty
    ''' ErrorText clears the icon.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Pushes the current row's Visited value into the check box: DBNull gives Indeterminate,
    ''' otherwise Checked follows the Boolean. When the list is empty, Current is Nothing, so the
    ''' check box is left unchanged.
    ''' </summary>
    Private Sub _SurfaceFuelsExpDuffLittSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _SurfaceFuelsExpDuffLittSampleBindingSource.ListChanged
        If (TypeOf Me._SurfaceFuelsExpDuffLittSampleBindingSource.Current Is System.Data.DataRowView) Then
            If IsDBNull(CType(Me._SurfaceFuelsExpDuffLittSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(CType(Me._SurfaceFuelsExpDuffLittSampleBindingSource.Current, DataRowView).Item("Visited"), Boolean)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same body as the ListChanged handler. It also fires when a value in the current row changes,
    ''' so the check box follows edits made through other bindings.
    ''' </summary>
    Private Sub _SurfaceFuelsExpDuffLittBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SurfaceFuelsExpDuffLittSampleBindingSource.CurrentItemChanged
        If (TypeOf Me._SurfaceFuelsExpDuffLittSampleBindingSource.Current Is System.Data.DataRowView) Then
            If IsDBNull(CType(Me._SurfaceFuelsExpDuffLittSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(CType(Me._SurfaceFuelsExpDuffLittSampleBindingSource.Current, DataRowView).Item("Visited"), Boolean)
            End If
        End If
    End Sub

#Region "Menu and Toolbar Events"

    ''' <summary>
    ''' Only calls Show on the toolbar item itself; no data is read or changed.
    ''' </summary>
    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        Try
            Me.mnbFuelConstants.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Moving focus to the toolbar first makes the focused editor lose focus and run its Validating
    ''' and Validated handlers. This commits a value still being typed before Save_Changes reads the
    ''' tables. The cursor is restored in Finally.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim MouseCursor As Cursor
        Try
            MouseCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            Me.Save_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = MouseCursor
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same focus-then-act pattern as Save, so a pending edit is committed before it is
    ''' cancelled.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim MouseCursor As Cursor
        Try
            MouseCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            Me.Cancel_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = MouseCursor
        End Try
    End Sub

    ''' <summary>
    ''' Focus moves to the toolbar first, so the grid ends its edit before its current row is
    ''' removed.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim MouseCursor As Cursor
        Try
            MouseCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            Me.Delete_Records()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = MouseCursor
        End Try
    End Sub

    ''' <summary>
    ''' Saves first and opens the fuel-constants editor only if the save succeeds. If the editor
    ''' reports saved changes, the method rows are cleared and refilled from the database so the
    ''' grid reflects the edited constants.
    ''' </summary>
    Private Sub mnbFuelConstantsExpDL_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsExpDL_Edit.Activate
        Try

            If Me.Save_Changes = True Then

                Using FuelConstants As New FuelConstants.FuelConstants_ExpDL_Builder

                FuelConstants.ShowDialog()

                If FuelConstants.ChangesSaved Then
                    ' Rows.Clear removes the rows outright instead of marking them Deleted, so the
                    ' refill does not delete stored method data.
                    Me._SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataTable.Rows.Clear()

                    ' The adapter's concrete type depends on the database instance type.
                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        ' SQLServer and SQLServerManyTables share the SqlDataAdapter path and
                        ' SQLCE uses SqlCeDataAdapter. For any other instance type nothing is
                        ' refilled, and the method table stays empty.
                        Dim da As SqlClient.SqlDataAdapter = CType(_SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataAdapter, System.Data.SqlClient.SqlDataAdapter)
                        Try
                            ' The refill happens only when a sample row exists. With zero sample
                            ' rows the method table is left empty.
                            If Me._SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                da.Fill(Me._SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlClient.SqlException
                            ' On a provider error the select text is logged as a warning ahead of
                            ' the exception, and the handler returns without further work.
                            ExceptionHandling.LogWarning("Select command: " & da.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Return
                        End Try

                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        Dim da As SqlServerCe.SqlCeDataAdapter = CType(_SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataAdapter, System.Data.SqlServerCe.SqlCeDataAdapter)

                        Try
                            If Me._SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                da.Fill(Me._SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlServerCe.SqlCeException
                            ExceptionHandling.LogWarning("Select command: " & da.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Return
                        End Try
                    End If

                End If
                End Using

            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the whole control tree depth first and calls EndEdit on every nested DataEntryControl,
    ''' including ones inside other DataEntryControls. Children are visited before their parent is
    ''' tested.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)

        For Each tmpControl As Control In iControl.Controls
            EndEdits(tmpControl)
            If TypeOf (tmpControl) Is DataEntryControl Then
                EndDataEntryEdits(CType(tmpControl, DataEntryControl))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Ends edits in every nested entry control and then on the sample binding source, so values
    ''' still held in controls reach SampleAttributeDataTable. ShowErrors, HasChanges and
    ''' EndMethodEdit all call this first.
    ''' </summary>
    Protected Overrides Sub EndEdit()

        Try

            EndEdits(Me)
            _SurfaceFuelsExpDuffLittSampleBindingSource.EndEdit()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The exception is caught per control, so one failing EndEdit does not stop EndEdits from
    ''' reaching the remaining controls.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)

        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' When the toggle is checked and the sample table is empty, this adds exactly one new row. The
    ''' count test keeps repeated activation from adding a second row.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            If Me.btnBeginCollection.Checked Then
                If _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                    _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Add(_SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.NewRow)
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Only turns the toggle on. No sample row is added here; a row appears when the toggle is
    ''' activated or the Visited check box is entered.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
        Try
            If Me.btnBeginCollection.Checked = False Then
                Me.btnBeginCollection.Checked = True
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' After a cancel, if the toggle is on but no sample row survived, the toggle is turned off.
    ''' The next activation can then add a fresh row.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If Me.btnBeginCollection.Checked And Me._SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                Me.btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region "Misc Methods"

    ''' <summary>
    ''' Commits pending edits and lets the adapter mark its own errors. It then copies the Visited
    ''' column error to the check box and flags every bound grid row whose fuel constant is blank.
    ''' The flag is set at three levels: cell text, grid icon and DataRow column error.
    ''' </summary>
    Private Sub ShowErrors()
        Dim dgv As DataGridView
        Dim drv As DataRowView
        Dim dc As DataColumn

        Try

            EndEdit()
            _SurfaceFuelsExpDuffLittTableAdapter.ShowErrors()

            ' Iterating the binding source yields DataRowView items. Only the Visited column maps
            ' to a control here; with several rows, the last row's error is the one shown.
            For Each drv In _SurfaceFuelsExpDuffLittSampleBindingSource
                For Each dc In drv.Row.Table.Columns
                    Select Case dc.ColumnName
                        Case "Visited"
                            ErrorProvider.SetError(chkVisited, drv.Row.GetColumnError(dc))

                        Case Else
                    End Select
                Next
            Next

            ' Takes the first grid found depth first inside the method panel, which is the grid
            ' built by the method entry control.
            dgv = GetDataGridViewInControl(Me.pnlSurfaceFuelsExpDuffLittMethAttr)
            If dgv.Columns.Contains("ExpDLFuConSt") Then

                For Each dgvr As DataGridViewRow In dgv.Rows

                    If TypeOf (dgvr.DataBoundItem) Is DataRowView Then

                        Dim boundRowView As DataRowView = CType(dgvr.DataBoundItem, DataRowView)
                        Dim dgvc As DataGridViewCell = dgvr.Cells("ExpDLFuConSt")

                        ' An empty formatted value, for example a row whose fuel constant is
                        ' DBNull, counts as missing.
                        If dgvc.FormattedValue.ToString.Length = 0 Then
                            dgvc.ErrorText = "You must select a valid fuels constant."
                            ErrorProvider.SetError(dgv, "You must select a valid fuels constant.")
                            ' The column error makes MethodAttributeDataTable.HasErrors True,
                            ' which is what HasErrors tests and what makes Save_Changes refuse to
                            ' save.
                            boundRowView.Row.SetColumnError("ExpDLFuConSt", "You must select a valid fuels constant.")
                        End If

                    End If


                Next

            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the label to match the three states and ends the current binding-source edit. The
    ''' Visited value itself is written into the row by the Validating handler, not here.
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

            Me._SurfaceFuelsExpDuffLittSampleBindingSource.EndEdit()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' When the list is empty, AddNew creates a pending row as soon as the user reaches the check
    ''' box. Validating then has a Current row to write Visited into.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            'create a new record if none exists
            If (Not (Me._SurfaceFuelsExpDuffLittSampleBindingSource Is Nothing) AndAlso Me._SurfaceFuelsExpDuffLittSampleBindingSource.Current Is Nothing AndAlso Me._SurfaceFuelsExpDuffLittSampleBindingSource.Count = 0) Then
                Me._SurfaceFuelsExpDuffLittSampleBindingSource.AddNew()
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the check box back to the current row: Indeterminate gives DBNull, otherwise the
    ''' Boolean of Checked. Both branches use CObj so the If expression has one type under Option
    ''' Strict. It never cancels validation.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If (Not (Me._SurfaceFuelsExpDuffLittSampleBindingSource.Current Is Nothing)) Then
            CType(Me._SurfaceFuelsExpDuffLittSampleBindingSource.Current, DataRowView).Item("Visited") = If(Me.chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(Me.chkVisited.Checked))
        End If
        ShowErrors()
    End Sub

    ''' <summary>
    ''' Commits the edit, or the row added in Enter, so the Visited value reaches
    ''' SampleAttributeDataTable.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        Me._SurfaceFuelsExpDuffLittSampleBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Returns the control itself if it is a grid; otherwise it searches children in collection
    ''' order and returns the first grid found at any depth. It returns Nothing when there is no
    ''' grid or when an exception is logged.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
        Dim ReturnValue As DataGridView
        Try

            If TypeOf (InputControl) Is DataGridView Then
                ReturnValue = CType(InputControl, DataGridView)
                Return ReturnValue
            Else
                For Each ChildControl As Control In InputControl.Controls
                    Dim y As Control = GetDataGridViewInControl(ChildControl)
                    If Not y Is Nothing AndAlso TypeOf (y) Is DataGridView Then
                        ReturnValue = CType(y, DataGridView)
                        Return ReturnValue
                    End If

                Next
                Return Nothing
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Replaces the grid's ExpDLFuConSt column with a combo column listing the rows of
    ''' FuelConstants_ExpDL. Value and display both use the ExpDLFuConSt column, so the stored value
    ''' is the text shown. If no grid is found, the loop throws and the exception is logged with the
    ''' grid unchanged.
    ''' </summary>
    Private Sub ModifySurfaceFuelsExpDL(ByVal ExpDLControl As Control)
        Dim dg As DataGridView = GetDataGridViewInControl(ExpDLControl)
        Dim expdlFuelConstDgvColumn As DataGridViewColumn

        Try
            For Each _dataGridViewColumn As DataGridViewColumn In dg.Columns
                If _dataGridViewColumn.Name = "ExpDLFuConSt" Then
                    expdlFuelConstDgvColumn = _dataGridViewColumn
                End If
            Next

            If Not expdlFuelConstDgvColumn Is Nothing Then
                Dim tmpDataGridViewComboBoxColumn As New DataGridViewComboBoxColumn

                tmpDataGridViewComboBoxColumn.Name = expdlFuelConstDgvColumn.Name
                tmpDataGridViewComboBoxColumn.DataPropertyName = expdlFuelConstDgvColumn.DataPropertyName
                tmpDataGridViewComboBoxColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL
                tmpDataGridViewComboBoxColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL.ExpDLFuConStColumn.ColumnName
                tmpDataGridViewComboBoxColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL.ExpDLFuConStColumn.ColumnName
                ' The new column is added before the old one is removed so it can take the old
                ' display position. Example: the old column sits at DisplayIndex 3 and the combo
                ' is added at the end. Setting the combo to 3 shifts the old column to 4, and
                ' removing the old column leaves the combo at 3.
                dg.Columns.Add(tmpDataGridViewComboBoxColumn)
                tmpDataGridViewComboBoxColumn.DisplayIndex = expdlFuelConstDgvColumn.DisplayIndex
                tmpDataGridViewComboBoxColumn.Tag = True
                dg.Columns.Remove(expdlFuelConstDgvColumn)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region "IBuildControls Implementation"


    ''' <summary>
    ''' Returns the protocol row, not a sample or method row.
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
    ''' Removes the current row of the method grid in the panel's first control. Removal through a
    ''' bound grid deletes the underlying row from the method table, and nothing is written until
    ''' Save_Changes. The Boolean result is not assigned, so it comes back as False; the Delete
    ''' handler ignores it.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Dim Result As Boolean

        Try

            If TypeOf (pnlSurfaceFuelsExpDuffLittMethAttr.Controls(0)) Is DataEntryControl Then
                If Not (CType(pnlSurfaceFuelsExpDuffLittMethAttr.Controls(0), DataEntryControl).MethodAttributeDataGridView Is Nothing) AndAlso Not (CType(pnlSurfaceFuelsExpDuffLittMethAttr.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow Is Nothing) Then
                    CType(pnlSurfaceFuelsExpDuffLittMethAttr.Controls(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(pnlSurfaceFuelsExpDuffLittMethAttr.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Checks access, checks errors (HasErrors also runs ShowErrors and EndEdit), marks the single
    ''' sample row visited, then calls updateDataTables. It returns True only when that update
    ''' succeeds and a new save point is set. Access levels numerically at or above Reader are
    ''' refused before anything else runs.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Dim Result As Boolean
        Try

            'verify the user has permsiion to access the database. 
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            If Me.HasErrors Then
                MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' One UTC timestamp is taken before the update and passed to it for the whole save.
            Dim LastChangeDate As DateTime = DateTime.UtcNow

            ' The Visited rule applies only when there is exactly one sample row. Deleted rows are
            ' skipped because reading a field of a Deleted row throws. Example: DBNull or False
            ' becomes True, and True is left as is.
            If _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 Then
                ' Parses as (RowState = Deleted) = False, meaning the row is not deleted.
                If _SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted = False Then
                    ' An unvisited sample row is marked visited on save. Saving implies the plot
                    ' was visited. A DBNull Visited is treated as not visited.
                    If IsDBNull(Me._SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse CBool(Me._SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) = False Then
                        Me._SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                    End If
                End If
            End If

            ' The new save point marks the just-saved state. A False result from the adapter shows
            ' the same errors message as a failed HasErrors check.
            If Me._SurfaceFuelsExpDuffLittTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, LastChangeDate) Then
                Me.SetNewSavePoint()
                Return True
            Else
                MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

        Catch ex As Exception
            ' On an exception the error is logged and the function returns False, the default
            ' value of Result.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Thin public wrapper that logs any exception from the inherited Start instead of letting it
    ''' reach the caller.
    ''' </summary>
    Public Sub StartTape()
        Try
            Me.Start()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Thin public wrapper that logs any exception from the inherited Pause.
    ''' </summary>
    Public Sub PauseTape()
        Try
            Me.Pause()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point to the EndEdit override, so outside callers can commit pending control
    ''' edits into the tables.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            Me.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the errors with ShowErrors and then tests DataTable.HasErrors on both tables. If
    ''' an exception is logged, the function returns False, the Boolean default.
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
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Commits pending control edits first, so a value still held in an editor counts as a change,
    ''' then returns the base result. An exception returns False.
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
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Reverts the edits through the base class without the confirmation dialog that Cancel_Changes
    ''' may show.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            Me.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes from the last index down. Delete removes an Added row from the collection at once,
    ''' so a forward loop would skip rows. Example: three rows are deleted in index order 2, 1, 0.
    ''' Rows that were already stored are only marked Deleted, so the next save removes them from
    ''' the database.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            For rowIndex As Integer = table.Rows.Count - 1 To 0 Step -1
                table.Rows(rowIndex).Delete()
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The access check runs before the Try, and the confirmation defaults to No. On Yes, both
    ''' tables are emptied and saved. The Visited rule in Save_Changes skips the sample row because
    ''' it is now Deleted.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate


        'verify the user has permsiion to access the database. 
        If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Try
            Dim MouseCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()

            If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then
                ClearTable(_SurfaceFuelsExpDuffLittTableAdapter.MethodAttributeDataTable)
                ClearTable(_SurfaceFuelsExpDuffLittTableAdapter.SampleAttributeDataTable)

                'Save the changes (delete them).
                If Not Save_Changes() Then Return

                'end the data collection and reset the visited checkbox
                Me.btnBeginCollection.Checked = False
                ' Setting Unchecked raises CheckStateChanged, which sets the label to "No" and
                ' ends the binding-source edit. A new save point then marks the cleared state as
                ' saved.
                chkVisited.CheckState = CheckState.Unchecked
                Me.SetNewSavePoint()

            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves first and imports only if that succeeds. After a successful import it checks the
    ''' toggle and calls the activation handler directly, which adds a sample row if the import left
    ''' the sample table empty.
    ''' </summary>
    Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvImport.Activate
        Try
            If Me.Save_Changes = True Then
                If CsvImportExport.ImportCsv(_SurfaceFuelsExpDuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._SurfaceFuelsExpDuffLittTableAdapter, Nothing, Nothing, Nothing) Then
                    If Not Me.btnBeginCollection.Checked Then
                        Me.btnBeginCollection.Checked = True
                    End If
                    Me.btnBeginCollection_Activate(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves first so the export reads stored data. The export is given the registration unit, this
    ''' method and the user's access level.
    ''' </summary>
    Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvExport.Activate
        Try
            If Me.Save_Changes = True Then
                CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _SurfaceFuelsExpDuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._SurfaceFuelsExpDuffLittTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, Nothing)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


#End Region

End Class
End Namespace
