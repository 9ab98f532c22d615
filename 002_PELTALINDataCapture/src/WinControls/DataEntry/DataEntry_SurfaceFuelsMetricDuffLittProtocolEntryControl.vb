Imports PELTALIN.DataCapture.Utils

Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.Utils
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary.DAO

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe


Namespace WinControls.DataEntry
''' <summary>
''' Builder control whose data lives in the table adapter's two tables rather than in the empty
''' DataSet handed to the base constructor; those tables reach the base only through AddDataTable in
''' Load.
''' </summary>
Public Class DataEntry_SurfaceFuelsMetricDuffLittProtocolEntryControl
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Sample event being edited; it is passed to the data-table factory so the adapter's tables
    ''' are scoped to this event.
    ''' </summary>
    Private _SampleEventRow As PELTALINDataSet.SampleEventRow
    ''' <summary>
    ''' Protocol row found in Load; CurrentEditRow returns it and its Protocol_Name titles the error
    ''' message boxes in Save_Changes.
    ''' </summary>
    Private _ProtocolRow As PMDataSet.ProtocolRow
    ''' <summary>
    ''' Adapter that owns MethodAttributeDataTable and SampleAttributeDataTable; it is Nothing until
    ''' Load runs, so every member that touches it assumes Load has already completed.
    ''' </summary>
    Private _DuffLittTableAdapter As PELTALINDataAccess.DataTableTableAdapter
    ''' <summary>
    ''' Method row found in Load; its Method_GUID selects the method attribute grid and the CSV
    ''' import and export data.
    ''' </summary>
    Private _DuffLittMethodRow As PMDataSet.MethodRow
    Private _Connection As IDbConnection

    ''' <summary>
    ''' The base receives a fresh empty DataSet; InitializeComponent must run before any designer
    ''' control below is touched, otherwise those fields are still Nothing.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)
        MyBase.New(New DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Any failure is logged rather than rethrown, so a failure partway through leaves the
        ' remaining toolbar items with their designer fonts but still yields a usable control.
        Try
            _SampleEventRow = SampleElementRow
            _Connection = connection

            ' The base raises CancelChanges after a cancel; OnCancelChanges then turns the
            ' begin-collection toggle off when no sample attribute row is left.
            AddHandler Me.CancelChanges, AddressOf OnCancelChanges
            ' The button stays hidden; its Checked state still drives BeginCollection and is set
            ' from Load, the adapter's BeginCollection event, CSV import and the clear handler.
            btnBeginCollection.Visible = False
            ' Toolbar buttons get an 8.25 point bold sans-serif font, while the separator labels
            ' below get an 11 point regular one.
            mnbSave.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstants.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsFWD_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelContstantsCWD_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsDL_Edit.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCsvImport.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCsvExport.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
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
    ''' Runs once when the control loads; the order matters because the factory needs the method
    ''' row, the attribute boxes need the binding source's data source, and AddDataTable and
    ''' ShowErrors need the finished grid.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Both lookups go through the protocol data instance's typed tables by primary key
            ' GUID.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("f17b7230-cc48-4870-9ae0-290afcb1a08f"))
            _DuffLittMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("405C9C09-EE1B-442B-8879-06DFCE908894"))

            ' The factory builds an adapter for this method and sample event; its
            ' SampleAttributeDataTable already holds any stored rows, which the count below relies
            ' on.
            _DuffLittTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _DuffLittMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            ' Lets the adapter signal that collection has started so the toggle can be switched on
            ' and a sample row added.
            AddHandler _DuffLittTableAdapter.BeginCollection, AddressOf Me._DataTableTableAdapter_BeginCollection

            ' Assigning the WithEvents field also attaches the ListChanged and CurrentItemChanged
            ' handlers declared with Handles, so the Visited checkbox starts syncing from here on.
            _DuffLittSampleBindingSource = New BindingSource()
            ' BindingComplete reports binding conversion errors for each bound control into the
            ' ErrorProvider.
            AddHandler _DuffLittSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete

            _DuffLittSampleBindingSource.DataSource = _DuffLittTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds the source to the table itself rather than to a child
            ' relation.
            _DuffLittSampleBindingSource.DataMember = ""

            ' Stored rows mean collection has already started for this event; with the toggle
            ' checked, BeginCollection and the adapter event will not add a second row.
            Dim sampleAttNumberOfRecords As Integer = _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count
            If sampleAttNumberOfRecords > 0 Then
                btnBeginCollection.Checked = True
            End If

            ' Reused for each of the six attribute boxes built below.
            Dim attributeBoxYouJustAdded As Control

            ' The first three boxes go into pnlDuffLittSampAttr and the last three into
            ' pnlDuffLittSampAttr1, each bound to the same sample binding source so edits land in
            ' its current row.
            Dim sampleAttributeRow As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("DAD41DA9-7C53-48DB-99FF-7E87EB4543F0"))
            ' The zero value of AttributeType is passed and the final argument is Nothing; the box
            ' binds to _DuffLittSampleBindingSource rather than to the table directly.
            attributeBoxYouJustAdded = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, _
                                            My.Application.CurrentPELTALINDataInstance, _
                                            CType(0, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType), _
                                            _DuffLittSampleBindingSource, _
                                            My.Application.gbl_RegistrationUnitGUID, _
                                            Nothing)
            ' With Dock Top, calling BringToFront after each Add makes the boxes stack top to
            ' bottom in the order they were added instead of in reverse.
            attributeBoxYouJustAdded.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(attributeBoxYouJustAdded)
            attributeBoxYouJustAdded.BringToFront()

            Dim sampleAttributeRow2 As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("4805e9a9-e334-4634-8359-7ced0d043bba"))
            attributeBoxYouJustAdded = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow2, _
                                            My.Application.CurrentPELTALINDataInstance, _
                                            CType(0, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType), _
                                            _DuffLittSampleBindingSource, _
                                            My.Application.gbl_RegistrationUnitGUID, _
                                            Nothing)
            attributeBoxYouJustAdded.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(attributeBoxYouJustAdded)
            attributeBoxYouJustAdded.BringToFront()

            Dim sampleAttributeRow3 As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("a2b99398-b825-4cc2-a3ae-95768ac490c5"))
            attributeBoxYouJustAdded = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow3, _
                                            My.Application.CurrentPELTALINDataInstance, _
                                            CType(0, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType), _
                                            _DuffLittSampleBindingSource, _
                                            My.Application.gbl_RegistrationUnitGUID, _
                                            Nothing)
            attributeBoxYouJustAdded.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(attributeBoxYouJustAdded)
            attributeBoxYouJustAdded.BringToFront()

            Dim sampleAttributeRow4 As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6e88834f-27e9-4ee7-8ccf-5cd76518afcf"))
            attributeBoxYouJustAdded = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow4, _
                                            My.Application.CurrentPELTALINDataInstance, _
                                            CType(0, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType), _
                                            _DuffLittSampleBindingSource, _
                                            My.Application.gbl_RegistrationUnitGUID, _
                                            Nothing)
            attributeBoxYouJustAdded.Dock = DockStyle.Top
            ' From here the boxes fill the second sample attribute panel.
            pnlDuffLittSampAttr1.Controls.Add(attributeBoxYouJustAdded)
            attributeBoxYouJustAdded.BringToFront()

            Dim sampleAttributeRow5 As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("c8ecc12b-093b-4439-95f1-88cd1dda036a"))
            attributeBoxYouJustAdded = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow5, _
                                            My.Application.CurrentPELTALINDataInstance, _
                                            CType(0, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType), _
                                            _DuffLittSampleBindingSource, _
                                            My.Application.gbl_RegistrationUnitGUID, _
                                            Nothing)
            attributeBoxYouJustAdded.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(attributeBoxYouJustAdded)
            attributeBoxYouJustAdded.BringToFront()

            Dim sampleAttributeRow6 As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("fb77257a-c821-4d90-b2a4-d75fc22d826b"))
            attributeBoxYouJustAdded = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow6, _
                                            My.Application.CurrentPELTALINDataInstance, _
                                            CType(0, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType), _
                                            _DuffLittSampleBindingSource, _
                                            My.Application.gbl_RegistrationUnitGUID, _
                                            Nothing)
            attributeBoxYouJustAdded.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(attributeBoxYouJustAdded)
            attributeBoxYouJustAdded.BringToFront()

            Dim c As ClassLibrary.WinControls.MethodEntryControls.DataEntryControl
            ' Builds the method attribute entry control for the duff and litter method over the
            ' same adapter, passing the registration unit and the user's access level.
            c = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_DuffLittMethodRow.Method_GUID, _
                                My.Application.CurrentPELTALINDataInstance, _
                                _DuffLittTableAdapter, _
                                My.Application.gbl_RegistrationUnitGUID, _
                                True, _
                                My.Application.gbl_UserAccessLevel)
            ' The entry control fills pnlDuffLitt; Delete_Records treats the first child of this
            ' panel as that control and ShowErrors searches the panel for its grid.
            c.Dock = DockStyle.Fill
            pnlDuffLitt.Controls.Add(c)
            'replace the fuels constant column with a drop list
            ModifySurfaceFuelsDL(c)

            'Need to add the DataTable and associated binding sources to the list for our save, cancel, save point, etc... functions to work.  
            'If you have multiple tables in your control, you will need to add all the tables to the collection.
            AddDataTable(_DuffLittTableAdapter.MethodAttributeDataTable)
            ' Both tables are registered so the base's save point and HasChanges logic see edits
            ' to either one.
            AddDataTable(_DuffLittTableAdapter.SampleAttributeDataTable)

            ' Runs the validation once so errors already on stored rows, such as a missing fuels
            ' constant, show as soon as the screen opens.
            ShowErrors()
        Catch ex As Exception
            ' Load failures are logged, so a partially built screen can still appear.
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Copies each binding's error text to its control; an empty ErrorText clears the provider's
    ''' error for that control.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the current row's Visited value into the checkbox: DBNull becomes Indeterminate,
    ''' anything else is converted to Boolean; with no current DataRowView the checkbox is left as
    ''' it is.
    ''' </summary>
    Private Sub _DuffLittSampleBindingSource_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _DuffLittSampleBindingSource.ListChanged
        If TypeOf _DuffLittSampleBindingSource.Current Is System.Data.DataRowView Then
            If IsDBNull(CType(_DuffLittSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CType(CType(_DuffLittSampleBindingSource.Current, DataRowView).Item("Visited"), Boolean)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same sync as the ListChanged handler, run when the current item or one of its values
    ''' changes.
    ''' </summary>
    Private Sub _DuffLittSampleBindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _DuffLittSampleBindingSource.CurrentItemChanged
        If TypeOf _DuffLittSampleBindingSource.Current Is System.Data.DataRowView Then
            If IsDBNull(CType(_DuffLittSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CType(CType(_DuffLittSampleBindingSource.Current, DataRowView).Item("Visited"), Boolean)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the fuel constants menu when its toolbar item is activated.
    ''' </summary>
    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        Try
            Me.mnbFuelConstants.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Focusing the toolbar first pulls focus off the editing control so its Validating and
    ''' Validated events commit pending values, such as Visited, before the save runs.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Try
            Dim TempCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()
            Save_Changes()

            ' The cursor is restored only on success; on an exception the handler goes straight to
            ' the log.
            Cursor.Current = TempCursor
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' TempCursor is declared outside Try so the Finally block can restore it even when
    ''' Cancel_Changes throws.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim TempCursor As Cursor
        Try
            TempCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()
            Cancel_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = TempCursor
        End Try
    End Sub

    ''' <summary>
    ''' Focus moves off the editor first so pending edits are committed before the current grid row
    ''' is removed.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Try
            Dim TempCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()
            Delete_Records()

            Cursor.Current = TempCursor
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbFuelConstantsFWD_Edit_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsFWD_Edit.Activate
        Try
            Dim c As FuelConstants.FuelConstants_FWD_Builder
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFuelContstantsCWD_Edit.Activate
        Try
            Dim c As FuelConstants.FuelConstants_CWD_Builder
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves first so no pending edits are lost when the method attribute rows are reloaded; the
    ''' builder dialog opens only if that save succeeded.
    ''' </summary>
    Private Sub mnbFuelConstantsDL_Edit_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsDL_Edit.Activate
        Try
            ' run the fuel constants builder to create a new method
            If Save_Changes() Then
                ' The Using block disposes the dialog on every exit path, including the Exit Sub
                ' calls inside the Catch blocks below.
                Using c As New FuelConstants.FuelConstants_DL_Builder
                c.ShowDialog()

                ' if the batch of data was actually saved, reload the method attribute data
                If c.ChangesSaved Then
                    ' Rows.Clear removes the rows outright rather than marking them Deleted, so
                    ' the refill below starts from an empty table without queuing deletions for
                    ' the next save.
                    _DuffLittTableAdapter.MethodAttributeDataTable.Rows.Clear()

                    ' The adapter type follows the instance type: the SQL Server editions use
                    ' SqlClient, and SQLCE uses SQL Server Compact.
                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        Dim da As SqlDataAdapter = CType(_DuffLittTableAdapter.MethodAttributeDataAdapter, SqlDataAdapter)
                        Try
                            ' The refill runs only when a sample attribute row exists, so an event
                            ' that never began collection keeps an empty method table; on a SQL
                            ' error the select text is logged and the table stays empty.
                            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then da.Fill(_DuffLittTableAdapter.MethodAttributeDataTable)
                        Catch ex As SqlClient.SqlException
                            ExceptionHandling.LogWarning("Select command: " & da.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Exit Sub
                        End Try
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        Dim da As System.Data.SqlServerCe.SqlCeDataAdapter = CType(_DuffLittTableAdapter.MethodAttributeDataAdapter, SqlCeDataAdapter)
                        Try
                            ' Same refill for the compact edition, with the same sample row
                            ' condition and the same logging of the select text on a SqlCe error.
                            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then da.Fill(_DuffLittTableAdapter.MethodAttributeDataTable)
                        Catch ex As SqlServerCe.SqlCeException
                            ExceptionHandling.LogWarning("Select command: " & da.SelectCommand.CommandText)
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

    ''' <summary>
    ''' Walks the control tree depth first, visiting children before the control itself, so every
    ''' DataEntryControl nested at any depth ends its edit.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)
        For Each c As Control In iControl.Controls
            EndEdits(c)
            If TypeOf c Is ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                EndDataEntryEdits(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Commits pending edits in all nested entry controls and then in the sample binding source, so
    ''' the tables hold current values before HasChanges, ShowErrors or a save read them.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            EndEdits(Me)
            Me._DuffLittSampleBindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each control's EndEdit is wrapped on its own, so one failing control is logged and the walk
    ''' in EndEdits continues with the rest.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As ClassLibrary.WinControls.MethodEntryControls.DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Passing Nothing as the table means BeginCollection will add a blank sample row if the toggle
    ''' is checked and the table is empty.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            BeginCollection(Nothing)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one blank sample row only when the toggle is checked, the sample table is empty, and
    ''' the triggering table is not the sample table itself; for example, 0 rows with table =
    ''' MethodAttributeDataTable adds a row, while table = SampleAttributeDataTable adds none.
    ''' </summary>
    Private Sub BeginCollection(ByVal table As DataTable)
        'If we are collecting a new method that was not just added then we should add a sample attribute.
        If btnBeginCollection.Checked Then
            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                If table Is Nothing OrElse Not table.Equals(_DuffLittTableAdapter.SampleAttributeDataTable) Then
                    Dim row As DataRow = _DuffLittTableAdapter.SampleAttributeDataTable.NewRow
                    _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Add(row)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only on the first signal while the toggle is off; once it is checked, later
    ''' BeginCollection events from the adapter are ignored.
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
    ''' After a cancel leaves no sample rows, the toggle is turned off so that the next adapter
    ''' BeginCollection event can switch it on and add a row again.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If btnBeginCollection.Checked And _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Ends edits first so errors reflect pending values, lets the adapter mark its own errors,
    ''' then copies the Visited column error to the checkbox; every row is visited, so the last
    ''' row's Visited error is the one shown.
    ''' </summary>
    Private Sub ShowErrors()
        Try
            EndEdit()
            _DuffLittTableAdapter.ShowErrors()

            For Each rowView As DataRowView In _DuffLittSampleBindingSource
                For Each column As DataColumn In rowView.Row.Table.Columns
                    Select Case column.ColumnName
                        ' Macro_ID and all other columns are skipped; only Visited has a matching
                        ' control on this screen.
                        Case "Macro_ID"
                        Case "Visited"
                            ErrorProvider.SetError(chkVisited, rowView.Row.GetColumnError(column))
                        Case Else
                    End Select
                Next
            Next

            ' Takes the first DataGridView found depth first inside pnlDuffLitt, which is the
            ' method attribute grid added in Load.
            Dim dataGridView As DataGridView = GetDataGridViewInControl(pnlDuffLitt)
            If dataGridView.Columns.Contains("DLFuConSt") Then
                'validate the fuels constant can not be null
                For Each DataGridViewRow As DataGridViewRow In dataGridView.Rows
                    If TypeOf DataGridViewRow.DataBoundItem Is DataRowView Then
                        Dim rowView As DataRowView = CType(DataGridViewRow.DataBoundItem, DataRowView)
                        Dim cell As DataGridViewCell = DataGridViewRow.Cells("DLFuConSt")
                        ' An empty formatted value means no fuels constant was picked; the error
                        ' is set on the cell, on the grid's provider entry and on the row, and the
                        ' row error is what makes HasErrors return True.
                        If cell.FormattedValue.ToString.Length = 0 Then
                            cell.ErrorText = "You must select a valid fuels constant."
                            ErrorProvider.SetError(dataGridView, "You must select a valid fuels constant.")
                            rowView.Row.SetColumnError("DLFuConSt", "You must select a valid fuels constant.")
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The label tracks the three states (Checked, Indeterminate, Unchecked), and EndEdit pushes
    ''' the change through the binding source.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try
            Select Case chkVisited.CheckState
                Case CheckState.Checked : chkVisited.Text = "Yes"
                Case CheckState.Indeterminate : chkVisited.Text = "Null"
                Case CheckState.Unchecked : chkVisited.Text = "No"
            End Select
            _DuffLittSampleBindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' When the sample source has no rows, a new one is added as the checkbox gains focus so that
    ''' the Visited value has a row to be written into.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            If _DuffLittSampleBindingSource IsNot Nothing Then
                If _DuffLittSampleBindingSource.Current Is Nothing Then
                    If _DuffLittSampleBindingSource.Count = 0 Then
                        _DuffLittSampleBindingSource.AddNew()
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes DBNull for Indeterminate and the Boolean Checked value otherwise into the current
    ''' row, then revalidates; the event is never cancelled, so focus can always leave the checkbox.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If Me._DuffLittSampleBindingSource.Current IsNot Nothing Then
            CType(Me._DuffLittSampleBindingSource.Current, DataRowView).Item("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        ShowErrors()
    End Sub

    ''' <summary>
    ''' Commits the Visited value written during Validating into the table.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        _DuffLittSampleBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Depth-first search that returns the first DataGridView found, the input control itself
    ''' included; it returns Nothing when none exists or when an exception is logged.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
        Try
            If TypeOf InputControl Is DataGridView Then
                Return CType(InputControl, DataGridView)
            Else
                For Each control As Control In InputControl.Controls
                    Dim innerControl As Control = GetDataGridViewInControl(control)
                    If innerControl IsNot Nothing AndAlso TypeOf innerControl Is DataGridView Then
                        Return CType(innerControl, DataGridView)
                    End If
                Next
            End If
            Return Nothing
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Replaces the grid's FWDFuConSt column with a combo column listing FuelConstants_FWD, where
    ''' the value and the display text are the same column.
    ''' </summary>
    Private Sub ModifySurfaceFuelsFine(ByVal FineControl As Control)
        Dim fineDataGridView As DataGridView = GetDataGridViewInControl(FineControl)

        'look for fuels constants column
        Dim fuelsConstantColumn As DataGridViewColumn
        Try
            ' If more than one column carries the name, the last match is the one replaced.
            For Each column As DataGridViewColumn In fineDataGridView.Columns
                If column.Name = "FWDFuConSt" Then
                    fuelsConstantColumn = column
                End If
            Next

            If fuelsConstantColumn IsNot Nothing Then
                ' The combo column copies the old column's name and DataPropertyName so it binds
                ' to the same field, and it takes over the old column's DisplayIndex before the
                ' old column is removed, keeping its place in the layout.
                Dim comboColumn As New DataGridViewComboBoxColumn

                comboColumn.Name = fuelsConstantColumn.Name
                comboColumn.DataPropertyName = fuelsConstantColumn.DataPropertyName
                comboColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD
                comboColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName
                comboColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName
                fineDataGridView.Columns.Add(comboColumn)
                comboColumn.DisplayIndex = fuelsConstantColumn.DisplayIndex
                comboColumn.Tag = True
                fineDataGridView.Columns.Remove(fuelsConstantColumn)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same replacement as the FWD version, using the CWDFuConSt column and the FuelConstants_CWD
    ''' table as the list source.
    ''' </summary>
    Private Sub ModifySurfaceFuelsCWD(ByVal CWDControl As Control)
        Dim cwdDataGridView As DataGridView = GetDataGridViewInControl(CWDControl)

        'look for fuels constants column
        Dim fuelsConstantColumn As DataGridViewColumn
        Try
            For Each column As DataGridViewColumn In cwdDataGridView.Columns
                If column.Name = "CWDFuConSt" Then
                    fuelsConstantColumn = column
                End If
            Next

            If fuelsConstantColumn IsNot Nothing Then
                Dim comboColumn As New DataGridViewComboBoxColumn

                comboColumn.Name = fuelsConstantColumn.Name
                comboColumn.DataPropertyName = fuelsConstantColumn.DataPropertyName
                comboColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD
                comboColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                comboColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                cwdDataGridView.Columns.Add(comboColumn)
                comboColumn.DisplayIndex = fuelsConstantColumn.DisplayIndex
                comboColumn.Tag = True
                cwdDataGridView.Columns.Remove(fuelsConstantColumn)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Called from Load: turns the DLFuConSt column into a combo over FuelConstants_DL; because the
    ''' name is kept, ShowErrors can still find the cell by "DLFuConSt".
    ''' </summary>
    Private Sub ModifySurfaceFuelsDL(ByVal CWDControl As Control)
        Dim cwdDataGridView As DataGridView = GetDataGridViewInControl(CWDControl)

        'look for fuels constants column
        Dim fuelsConstantColumn As DataGridViewColumn
        Try
            For Each column As DataGridViewColumn In cwdDataGridView.Columns
                If column.Name = "DLFuConSt" Then
                    fuelsConstantColumn = column
                End If
            Next

            ' Nothing changes when the grid has no DLFuConSt column.
            If fuelsConstantColumn IsNot Nothing Then
                Dim comboColumn As New DataGridViewComboBoxColumn

                comboColumn.Name = fuelsConstantColumn.Name
                comboColumn.DataPropertyName = fuelsConstantColumn.DataPropertyName
                comboColumn.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL
                comboColumn.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                comboColumn.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                cwdDataGridView.Columns.Add(comboColumn)
                comboColumn.DisplayIndex = fuelsConstantColumn.DisplayIndex
                ' The Tag of True marks the swapped combo column; no other code shown here reads
                ' it.
                comboColumn.Tag = True
                cwdDataGridView.Columns.Remove(fuelsConstantColumn)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' The protocol row is returned as the edit row rather than a sample or method attribute row.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As DataRow
        Get
            Try
                Return _ProtocolRow
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Acts only when the first child of pnlDuffLitt is a DataEntryControl whose method attribute
    ''' grid has a current row, and then removes that one row from the grid; otherwise nothing
    ''' happens.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            If TypeOf Me.pnlDuffLitt.Controls.Item(0) Is ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                If CType(Me.pnlDuffLitt.Controls.Item(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso
                    CType(Me.pnlDuffLitt.Controls.Item(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                    CType(Me.pnlDuffLitt.Controls.Item(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(Me.pnlDuffLitt.Controls.Item(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    'Purpose:   Save any changes on the form.  This includes committing any changes to the tables through
    '           the attached table adapters.
    ''' <summary>
    ''' Save changes (committing them to tables through attached table adapter) and accept changes (so we can find new records)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Save_Changes() As Boolean
        Try
            ' Users at or above the Reader level are stopped here with a message, and nothing is
            ' written.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' HasErrors runs ShowErrors, which ends edits and flags rows, so the check covers
            ' values that have not been committed yet.
            If Me.HasErrors Then
                MessageBox.Show("The form has errors." & Environment.NewLine &
                                "Save cannot be committed until all the errors on the form have been resolved.",
                                _ProtocolRow.Protocol_Name & " has Errors",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' One UTC timestamp is taken and passed to updateDataTables so every row written in
            ' this save shares it.
            Dim createdTime As DateTime = DateTime.UtcNow

            ' With exactly one live sample row whose Visited is DBNull or False, Visited is forced
            ' to True; for example, one row with Visited = DBNull is saved as True, while two rows
            ' are left untouched.
            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso
                     _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso
                     (IsDBNull(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse
                     CBool(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) = False) Then
                _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
            End If

            ' No rows, or a single row marked Deleted, means nothing is left to mark visited, so
            ' the checkbox is cleared.
            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or
                   (_DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted) Then
                chkVisited.Checked = False
            End If

            ' On success a new save point is set so the base no longer reports pending changes; on
            ' failure the user sees the same errors message as above.
            If _DuffLittTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, createdTime) Then
                SetNewSavePoint()
                Return True
            Else
                MessageBox.Show("The form has errors." & Environment.NewLine &
                                "Save cannot be committed until all the errors on the form have been resolved.",
                                _ProtocolRow.Protocol_Name & " has Errors",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Return False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Calls the base Start and logs any exception instead of passing it on.
    ''' </summary>
    Public Sub StartTape()
        Try
            Start()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Calls the base Pause and logs any exception instead of passing it on.
    ''' </summary>
    Public Sub PauseTape()
        Try
            Pause()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point that commits pending edits through the EndEdit override.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            Me.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Displays any errors for the control or returns whether errors are present
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function HasErrors() As Boolean
        ' Runs ShowErrors first so the row errors it sets, such as a missing fuels constant, are
        ' counted by the tables' HasErrors flags.
        Try
            ShowErrors()
            If Me._DuffLittTableAdapter.MethodAttributeDataTable.HasErrors OrElse
                Me._DuffLittTableAdapter.SampleAttributeDataTable.HasErrors Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function


    ''' <summary>
    ''' Returns whether there are changes pending that have not yet been saved
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function HasChanges() As Boolean
        ' Ends edits first so values still held in controls count toward the base's change
        ' tracking.
        Try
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
    ''' Cancels any pending edits
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UndoEdits()
        ' Discards pending changes through the base without asking the user to confirm.
        Try
            Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    'Purpose:   Utility function to clear a table of all rows.  This is useful when dealing with data from a PDA
    '           because the PDA has a complete copy of the TSET database with all methods.  When data is exported 
    '           from the PDA, we only include data for methods that are used in the sample.  To be able to import
    '           sample data from the PDA, we first remove all existing data in that sample.
    ''' <summary>
    '''     Utility function to clear a table of all rows.  This is useful when dealing with data from a PDA because the PDA has a complete copy of the TSET database with all methods.  When data is exported from the PDA, we only include data for methods that are used in the sample.  To be able to import sample data from the PDA, we first remove all existing data in that sample.
    ''' </summary>
    ''' <param name="table"></param>
    ''' <remarks></remarks>
    Private Sub ClearTable(ByVal table As DataTable)
        ' Deletes from the last index down because Delete removes newly added rows outright, which
        ' would shift later indexes; the other rows are marked Deleted and are removed from the
        ' database on the next save.
        Try
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                table.Rows(i).Delete()
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


    'Purpose:   Handler to clear all data for this method.
    Private Sub btnClearMethod_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        ' Same Reader-level block as Save_Changes, checked before any prompt is shown.
        If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Try
                Dim TempCursor As Cursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor

                tbrDetail.Focus()

                ' The prompt defaults to No; on Yes both tables are emptied and saved, and the
                ' toggle and checkbox are reset whether or not that save succeeded.
                If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then
                    ClearTable(_DuffLittTableAdapter.MethodAttributeDataTable)
                    ClearTable(_DuffLittTableAdapter.SampleAttributeDataTable)

                    'Commit the deletion
                    Dim deleteSaved As Boolean = Save_Changes()
                    ' With the toggle off, the next adapter BeginCollection event can start
                    ' collection again and add a fresh sample row.
                    btnBeginCollection.Checked = False
                    chkVisited.CheckState = CheckState.Unchecked

                    'Set the save point to prevent prompting to save the delete
                    If deleteSaved Then SetNewSavePoint()
                End If
                Cursor.Current = TempCursor
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End If
    End Sub

    'Purpose:   Handle the click event of the csv import menu item which displays the import dialog and
    '           then handles importing the select csv file.
    Private Sub mnbCsvImport_Activate(sender As Object, e As EventArgs) Handles mnbCsvImport.Activate
        Try
            ' Pending edits are saved before importing, and the import is skipped when that save
            ' fails.
            If Not Save_Changes() Then Exit Sub
            ' After a successful import the toggle is switched on, and the activate handler runs
            ' BeginCollection(Nothing), which adds a blank sample row only if the import left the
            ' sample table empty.
            If PELTALIN.ClassLibrary.Utils.CsvImportExport.ImportCsv(Me._DuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _DuffLittTableAdapter, Nothing, 0, 0) Then
                If Me.btnBeginCollection.Checked = False Then Me.btnBeginCollection.Checked = True
                Me.btnBeginCollection_Activate(Nothing, Nothing)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'Purpose:   Handle export of current data to csv which opens a save file dialog to get
    '           a file name and then exports data to csv format.
    Private Sub mnbCsvExport_Activate(sender As Object, e As EventArgs) Handles mnbCsvExport.Activate
        Try
            ' Saves first so pending edits are committed before the export runs, and skips the
            ' export when that save fails.
            If Not Save_Changes() Then Exit Sub
            CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, Me._DuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _DuffLittTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

End Class
End Namespace
