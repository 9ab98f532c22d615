' Provides a data-entry screen for one protocol and method on one sample event. Load looks up the
' protocol and method rows by fixed GUIDs and asks the data table factory for a table adapter
' holding a sample-attribute table and a method-attribute table. It docks seven sample-attribute
' boxes, all bound to one binding source, into two panels, and places a method-attribute grid in a
' third panel. It then registers both tables with the base builder control. Toolbar, Begin
' Collection and Visited handlers all pass through EndEdit, ShowErrors and Save_Changes.
' Save_Changes is the single write path and refuses to save while any column errors remain. Load
' must have run before any handler, because the adapter and binding source are created there.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Namespace WinControls.DataEntry
''' <summary>
''' The adapter, binding source and lookup rows are built in the Load event, not in the constructor,
''' so those fields are Nothing until Load has run.
''' </summary>
Public Class DataEntry_SurfaceFuelsVegetationMetricProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl


#Region "PrivateStorage"
    ''' <summary>
    ''' Holds the sample event given to the constructor; Load passes it to the table factory so the
    ''' adapter's tables cover only this sample event.
    ''' </summary>
    Private _SampleEventRow As SampleEventRow
    ''' <summary>
    ''' Found in Load by fixed GUID. Its Protocol_Name is used as the title of the error message
    ''' boxes, and CurrentEditRow returns it.
    ''' </summary>
    Private _ProtocolRow As ProtocolRow
    ''' <summary>
    ''' Holds SampleAttributeDataTable, MethodAttributeDataTable and the method-attribute data
    ''' adapter. Loading, refilling, clearing, saving, CSV import and CSV export all go through this
    ''' one instance.
    ''' </summary>
    Private _SurfaceFuelsVegetationTableAdapter As DataTableTableAdapter
    ''' <summary>
    ''' Supplies Method_GUID to the method-attribute control factory, to the table factory, and to
    ''' CSV import and export.
    ''' </summary>
    Private _SurfaceFuelsVegetationMethodRow As MethodRow
    Private _Connection As IDbConnection
#End Region

#Region "Constructors/Load"

    ''' <summary>
    ''' Passes an empty DataSet to the base constructor; the real tables are attached later in Load
    ''' by AddDataTable. Any exception is logged instead of thrown, so the control is still created.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As SampleEventRow, ByVal connection As IDbConnection)
        MyBase.New(New DataSet)

        InitializeComponent()

        Try

            'Load Data
            Me._SampleEventRow = SampleElementRow
            Me._Connection = connection
            ' Subscribed before any data exists, so the handler checks the sample row count itself
            ' rather than relying on Load having run.
            AddHandler Me.CancelChanges, AddressOf OnCancelChanges

            'Turn off begin collection
            Me.btnBeginCollection.Visible = False

            'Set Fonts
            Me.mnbSave.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCancel.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbDelete.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnClearMethod.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbFuelConstants.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbFuelConstantsFLVeg_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvImport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvExport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' The toolbar separator labels use a plain 11 point font, larger than the bold 8.25
            ' point font given to the buttons above.
            Me.lblMainToolBarSeparator1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator2.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator3.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator4.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator5.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator6.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)

        Catch ex As Exception
            ' A failure here is only logged, so Load still runs with whatever fields were set
            ' before the exception.
            LogExceptionInFormNew(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The order of steps matters. The rows and adapter must exist before the binding source; the
    ''' binding source must exist before the attribute boxes bind to it; the grid column must be
    ''' swapped before the grid is shown; and tables must be registered before ShowErrors runs.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Typed DataSet FindBy methods return Nothing when no row has the key, so both rows
            ' depend on the protocol data containing these GUIDs.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("BB000678-6868-4ADA-8F24-CA8AD2B50655"))
            _SurfaceFuelsVegetationMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("2D91518F-8BF5-4959-BEC1-2AB79A770066"))
            'Create Data Table Adapter
            _SurfaceFuelsVegetationTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter( _
                                     My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                     _SurfaceFuelsVegetationMethodRow, _
                                     _SampleEventRow, _
                                     My.Application.CurrentPELTALINDataInstance)

            'Subscribe To BeginCollection Events on Data TAbleAdapters
            AddHandler _SurfaceFuelsVegetationTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            'Create a binding source for each data TAbleAdapter.  Filling it with the
            'appropriate data and setting any necesarry criteria
            '
            Me._SurfaceFuelsVegetationSampleBindingSource = New BindingSource
            ' Attached before DataSource is set, so binding errors raised while the boxes bind are
            ' also routed to the error provider.
            AddHandler _SurfaceFuelsVegetationSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            Me._SurfaceFuelsVegetationSampleBindingSource.DataSource = _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds the source to the sample-attribute table itself, so
            ' Current is one of its DataRowViews.
            Me._SurfaceFuelsVegetationSampleBindingSource.DataMember = ""

            'If we already have some samples turn on the begin colleciton checkbox
            If _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                ' Reflects data that already exists: a sample event with saved sample rows opens
                ' with Begin Collection already on.
                Me.btnBeginCollection.Checked = True
            End If

            '######################################################################################################
            '##################   Sample Attributes
            '######################################################################################################
            '
            Dim vSampAttrRow As SampleAttributeRow
            Dim vControl As Control

            ' Each box is built from its SampleAttribute row and the shared binding source, so all
            ' seven boxes edit columns of the same current sample row.
            vSampAttrRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("179F6A5B-8EC8-48B2-81AE-58884EBF12A6"))
            vControl = DataEntryControl.GetAttributeBox(vSampAttrRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID())
            ' With Dock Top, the control at the front of the z-order docks last. BringToFront
            ' therefore places each new box below the ones added before it, and the boxes appear
            ' in the order they are added.
            vControl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(vControl)
            vControl.BringToFront()

            vSampAttrRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ae3ff496-58aa-4ac2-83cb-df470f970975"))
            vControl = DataEntryControl.GetAttributeBox(vSampAttrRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID())
            vControl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(vControl)
            vControl.BringToFront()

            vSampAttrRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("c65a4488-b1ef-4879-a503-c00b4ef1a80a"))
            vControl = DataEntryControl.GetAttributeBox(vSampAttrRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID())
            vControl.Dock = DockStyle.Top
            Me.pnlSampAttr.Controls.Add(vControl)
            vControl.BringToFront()

            vSampAttrRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("069dfe8a-4d4b-4232-94c4-8049783fd780"))
            vControl = DataEntryControl.GetAttributeBox(vSampAttrRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID())
            vControl.Dock = DockStyle.Top
            ' The remaining four boxes go into the second panel, pnlSampAttr1, using the same
            ' pattern.
            Me.pnlSampAttr1.Controls.Add(vControl)
            vControl.BringToFront()

            vSampAttrRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("19c02b25-812f-4a31-9ace-033aff013444"))
            vControl = DataEntryControl.GetAttributeBox(vSampAttrRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID())
            vControl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(vControl)
            vControl.BringToFront()

            vSampAttrRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("2109326c-7376-428d-8cbd-ad7501a0be04"))
            vControl = DataEntryControl.GetAttributeBox(vSampAttrRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID())
            vControl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(vControl)
            vControl.BringToFront()

            vSampAttrRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("71c6aa4d-40a3-4c96-a8e5-8a7419ad5a32"))
            vControl = DataEntryControl.GetAttributeBox(vSampAttrRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, Me._SurfaceFuelsVegetationSampleBindingSource, My.Application.gbl_RegistrationUnitGUID())
            vControl.Dock = DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(vControl)
            vControl.BringToFront()

            '######################################################################################################
            '##################   Method Attributes
            '######################################################################################################
            '
            vControl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl( _
                    _SurfaceFuelsVegetationMethodRow.Method_GUID, _
                    My.Application.CurrentPELTALINDataInstance, _
                    _SurfaceFuelsVegetationTableAdapter, _
                    My.Application.gbl_RegistrationUnitGUID, _
                    True, _
                    My.Application.gbl_UserAccessLevel)

            ' The method-attribute control is built from the method GUID and the same adapter, so
            ' its grid edits MethodAttributeDataTable.
            vControl.Dock = DockStyle.Fill
            ' Runs before the control is added to the panel, so the VegFuCon text column is
            ' replaced with a combo column before the grid is shown.
            ModifySurfaceFuelsVeg(vControl)
            Me.pnlSurfaceFuelsVegMethAttr.Controls.Add(vControl)

            'add any ref data tables associated with the Control
            Me.AddDataTable(_SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable)
            ' Registers both adapter tables with the base builder control. HasChanges below defers
            ' to the base class for the actual change check.
            Me.AddDataTable(_SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable)

            'Display validation errors
            ShowErrors()

        Catch ex As Exception
            ' Load failures are logged, and the control stays on screen in whatever state it
            ' reached.
            LogExceptionInFormLoad(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Puts the binding's error text on the bound control. An empty text clears the icon once a
    ''' binding succeeds.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies Visited from the current sample row into the checkbox whenever the list changes, for
    ''' example when a row is added or filled. A DBNull value shows as the indeterminate state.
    ''' </summary>
    Private Sub _SurfaceFuelsVegetationSampleBindingSource_ListChanged( _
                            ByVal sender As Object, _
                            ByVal e As System.ComponentModel.ListChangedEventArgs) _
                Handles _SurfaceFuelsVegetationSampleBindingSource.ListChanged

        ' Current can be Nothing when the table has no rows, so the checkbox keeps its state until
        ' a row exists.
        If _SurfaceFuelsVegetationSampleBindingSource.Current IsNot Nothing AndAlso TypeOf (_SurfaceFuelsVegetationSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_SurfaceFuelsVegetationSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(CType(_SurfaceFuelsVegetationSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same mirroring as the ListChanged handler, but for moves and edits of the current item, so
    ''' the checkbox also follows row edits made elsewhere.
    ''' </summary>
    Private Sub _SurfaceFuelsVegetationSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles _SurfaceFuelsVegetationSampleBindingSource.CurrentItemChanged
        If _SurfaceFuelsVegetationSampleBindingSource.Current IsNot Nothing AndAlso TypeOf (_SurfaceFuelsVegetationSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_SurfaceFuelsVegetationSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(CType(_SurfaceFuelsVegetationSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calls Show on the menu button itself whenever it is activated; any failure is only logged.
    ''' </summary>
    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        Try
            Me.mnbFuelConstants.Show()
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub

#End Region

#Region "Toolbar"

    ''' <summary>
    ''' Moving focus to the toolbar first makes the control being edited lose focus. Its Validating
    ''' and Validated handlers then push pending values into the tables before Save_Changes reads
    ''' them. The previous cursor is restored in Finally even if the save throws.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim Cursor As Cursor = Windows.Forms.Cursor.Current
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            Me.Save_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex)
        Finally
            System.Windows.Forms.Cursor.Current = Cursor
        End Try
    End Sub

    ''' <summary>
    ''' Same focus-then-act pattern as Save, using the base class Cancel_Changes.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim Cursor As Cursor = Windows.Forms.Cursor.Current
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            Cancel_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex)
        Finally
            System.Windows.Forms.Cursor.Current = Cursor
        End Try
    End Sub

    ''' <summary>
    ''' Same focus-then-act pattern; Delete_Records only removes the current method-attribute grid
    ''' row.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim Cursor As Cursor = Windows.Forms.Cursor.Current
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            Me.Delete_Records()
        Catch ex As Exception
            LogExceptionInHandler(ex)
        Finally
            System.Windows.Forms.Cursor.Current = Cursor
        End Try
    End Sub

    ''' <summary>
    ''' Saves first, so nothing unsaved is lost when the method-attribute table is emptied and
    ''' refilled after the vegetation fuel constants dialog. If the save fails or the dialog closes
    ''' without saving, the handler exits and nothing changes.
    ''' </summary>
    Private Sub mnbFuelConstantsFLVeg_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsFLVeg_Edit.Activate
        Try
            If Me.Save_Changes() Then
                Using FloraFuelConForm As New PELTALIN.DataCapture.FuelConstants.FuelConstants_Veg_Builder

                FloraFuelConForm.ShowDialog()

                If FloraFuelConForm.ChangesSaved Then
                    ' Rows.Clear removes rows outright instead of marking them Deleted, so the
                    ' refill only reloads from the database and no delete is queued for the next
                    ' save.
                    _SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable.Rows.Clear()
                    ' The stored data adapter is cast to the provider that matches the instance
                    ' type. Other instance types skip the refill and leave the table empty.
                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer Or My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        Dim vSqlDataAdapter As SqlDataAdapter = CType(_SurfaceFuelsVegetationTableAdapter.MethodAttributeDataAdapter, SqlDataAdapter)
                        Try
                            ' The table is refilled only when a sample row exists. With no sample
                            ' rows, the method-attribute table stays empty.
                            If _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                vSqlDataAdapter.Fill(_SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlException
                            ' The select text is logged before the exception to help trace failing
                            ' queries. The table is left cleared and the handler returns.
                            LogWarning("Select command: " & vSqlDataAdapter.SelectCommand.CommandText)
                            LogExceptionInHandler(ex)
                            Exit Sub
                        End Try
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        Dim ceDataAdapter As SqlCeDataAdapter = CType(_SurfaceFuelsVegetationTableAdapter.MethodAttributeDataAdapter, SqlCeDataAdapter)
                        Try
                            If _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                ceDataAdapter.Fill(_SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlCeException
                            LogWarning("Select command: " & ceDataAdapter.SelectCommand.CommandText)
                            LogExceptionInHandler(ex)
                            Exit Sub
                        End Try
                    End If
                Else
                    Exit Sub
                End If
                End Using
            Else
                Exit Sub
            End If

        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub


#End Region

#Region "End Edit"

    ''' <summary>
    ''' Walks the control tree depth first and ends edits in child DataEntryControls before their
    ''' parents. Nested method-attribute controls therefore commit their values too.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)
        For Each vChildControl As Control In iControl.Controls
            EndEdits(vChildControl)
            If TypeOf vChildControl Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                EndDataEntryEdits(CType(vChildControl, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Commits every DataEntryControl and then the sample binding source, so both tables hold the
    ''' on-screen values. ShowErrors, HasChanges and EndMethodEdit all call this before reading the
    ''' tables.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            EndEdits(Me)
            Me._SurfaceFuelsVegetationSampleBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Wraps each control's EndEdit separately, so one failing control is logged without stopping
    ''' the walk over its siblings.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub

#End Region

#Region "Begin Collection Button"

    ''' <summary>
    ''' When the button is checked and there is no sample row yet, one empty row is added so the
    ''' sample boxes and the Visited box have a row to edit. Unchecking removes nothing.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            If Me.btnBeginCollection.Checked Then
                If _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                    _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Add(_SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.NewRow)
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Raised by the adapter when it starts collection; checks the button if it is not already
    ''' checked, so the toolbar shows that collection has begun.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
        Try
            If Not Me.btnBeginCollection.Checked Then
                Me.btnBeginCollection.Checked = True
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After a cancel, a checked Begin Collection button with zero sample rows is unchecked. For
    ''' example, beginning collection on a new sample adds a row; cancelling drops the row, the
    ''' count becomes 0, and the button turns off.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If Me.btnBeginCollection.Checked And _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                Me.btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub

#End Region

#Region "Error Validation / CheckBox Event Handlers"

    ''' <summary>
    ''' Commits pending edits, lets the adapter set its own errors, then copies the Visited column
    ''' error to the checkbox. Finally it flags grid rows that have no fuel constant.
    ''' </summary>
    Private Sub ShowErrors()

        Try
            'Display user data entry errors 
            EndEdit()

            _SurfaceFuelsVegetationTableAdapter.ShowErrors()

            'Update the visited flag error for the visited checkbox
            Dim vDataRowView As DataRowView
            Dim vDataColumn As DataColumn

            ' Each matching row overwrites the checkbox error, so when there are several rows the
            ' error from the last row is the one shown.
            For Each vDataRowView In _SurfaceFuelsVegetationSampleBindingSource
                For Each vDataColumn In vDataRowView.Row.Table.Columns
                    Select Case vDataColumn.ColumnName
                        Case "Visited"
                            Me.ErrorProvider.SetError(chkVisited, vDataRowView.Row.GetColumnError(vDataColumn))
                    End Select
                Next 'column
            Next 'row 

            ' Takes the first DataGridView found in the method-attribute panel, searching depth
            ' first.
            Dim vDGV As DataGridView = GetDataGridViewInControl(Me.pnlSurfaceFuelsVegMethAttr)
            Dim vDataGridViewRow As DataGridViewRow
            Dim vDataRow As DataRowView
            Dim vDataGridviewCell As DataGridViewCell
            ' Every grid row backed by a DataRowView whose VegFuCon cell shows empty text gets a
            ' cell error, a grid error and a column error on its data row. The column error makes
            ' MethodAttributeDataTable.HasErrors true, which blocks Save_Changes.
            If vDGV.Columns.Contains("VegFuCon") Then
                For Each vDataGridViewRow In vDGV.Rows
                    'Get data row from data grid view row
                    If TypeOf vDataGridViewRow.DataBoundItem Is DataRowView Then
                        vDataRow = CType(vDataGridViewRow.DataBoundItem, DataRowView)
                        vDataGridviewCell = vDataGridViewRow.Cells("VegFuCon")
                        If vDataGridviewCell.FormattedValue.ToString.Length = 0 Then
                            vDataGridviewCell.ErrorText = "You must select a valid fuels constant."
                            Me.ErrorProvider.SetError(vDGV, "You must select a valid fuels constant.")
                            vDataRow.Row.SetColumnError("VegFuCon", "You must select a valid fuels constant.")
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the checkbox text in step with its three states: Yes for checked, Null for
    ''' indeterminate, No for unchecked.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try
            'Update the text on the button
            Select Case Me.chkVisited.CheckState
                Case Windows.Forms.CheckState.Checked
                    Me.chkVisited.Text = "Yes"
                Case Windows.Forms.CheckState.Indeterminate
                    Me.chkVisited.Text = "Null"
                Case Windows.Forms.CheckState.Unchecked
                    Me.chkVisited.Text = "No"
            End Select
            'Push the change immediatley into the underlying datatable
            'Not doing so can result in the value being overwritten in the data table
            'after this the code has run depeding on when the next validation happens
            Me._SurfaceFuelsVegetationSampleBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' When no sample row exists, entering the Visited box adds one through the binding source, so
    ''' a click has a row to write into. Nothing is added when a row already exists.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            If Me._SurfaceFuelsVegetationSampleBindingSource IsNot Nothing Then
                If Me._SurfaceFuelsVegetationSampleBindingSource.Current Is Nothing AndAlso Me._SurfaceFuelsVegetationSampleBindingSource.Count = 0 Then
                    Me._SurfaceFuelsVegetationSampleBindingSource.AddNew()
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try

    End Sub

    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        'Push the change into the data source the DB value is black
        'There may be a better way to do this if we can get our hands on the binding
        'as it happens before the error is attached to the control by the binding.
        If _SurfaceFuelsVegetationSampleBindingSource.Current IsNot Nothing Then
            ' The box state is written straight into the current row before ShowErrors, so the
            ' Visited error shown matches the box. Indeterminate is written as DBNull.
            CType(_SurfaceFuelsVegetationSampleBindingSource.Current, DataRowView)("Visited") = If(Me.chkVisited.CheckState = CheckState.Indeterminate, DBNull.Value, CObj(Me.chkVisited.Checked))
        End If
        ' e.Cancel is never set here, so focus can leave even with errors present; errors are only
        ' displayed, and later they block Save_Changes through HasErrors.
        Me.ShowErrors()
    End Sub

    ''' <summary>
    ''' Commits the binding source once validation has passed, so the row edit is no longer pending.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        Me._SurfaceFuelsVegetationSampleBindingSource.EndEdit()
    End Sub


#End Region

    ''' <summary>
    ''' Returns the input itself if it is a grid; otherwise it returns the first grid found among
    ''' its descendants, searching depth first. It returns Nothing when there is no grid.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
        Try
            If TypeOf (InputControl) Is DataGridView Then
                Return CType(InputControl, DataGridView)
            Else
                Dim vControl As Control
                For Each vChildControl As Control In InputControl.Controls
                    vControl = GetDataGridViewInControl(vChildControl)
                    If vControl IsNot Nothing Then
                        If TypeOf (vControl) Is DataGridView Then
                            Return CType(vControl, DataGridView)
                        End If
                    End If
                Next
                Return Nothing
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

    ''' <summary>
    ''' Replaces the bound VegFuCon column with a combo column that has the same name and
    ''' DataPropertyName. The combo lists FuelConstants_Veg rows and uses VegFuCon as both value and
    ''' display text, so cells can only hold existing constant codes. If several columns share that
    ''' name, the last one found is replaced.
    ''' </summary>
    Private Sub ModifySurfaceFuelsVeg(ByVal VegControl As Control)
        Dim vDataGridView As DataGridView = GetDataGridViewInControl(VegControl)
        Dim vVegFuConColumn As DataGridViewColumn
        Try
            For Each vCol As DataGridViewColumn In vDataGridView.Columns
                If vCol.Name = "VegFuCon" Then
                    vVegFuConColumn = vCol
                End If
            Next
            If vVegFuConColumn IsNot Nothing Then
                Dim vComboBox As New DataGridViewComboBoxColumn
                vComboBox.Name = vVegFuConColumn.Name
                vComboBox.DataPropertyName = vVegFuConColumn.DataPropertyName
                vComboBox.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg
                vComboBox.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg.VegFuConColumn.ColumnName
                vComboBox.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg.VegFuConColumn.ColumnName
                vDataGridView.Columns.Add(vComboBox)
                ' Set after the column is added to the grid, so the combo takes the display
                ' position of the column it replaces before that column is removed.
                vComboBox.DisplayIndex = vVegFuConColumn.DisplayIndex
                vComboBox.Tag = True
                vDataGridView.Columns.Remove(vVegFuConColumn)
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the protocol row found in Load, not a sample or method-attribute row.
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


#Region "Overrides (Delete_Records, Save_Changes)"

    ''' <summary>
    ''' Acts only when the first control in the method panel is a DataEntryControl with a grid and a
    ''' current row. The current grid row is removed, and the change stays in memory until
    ''' Save_Changes writes it.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            If TypeOf Me.pnlSurfaceFuelsVegMethAttr.Controls(0) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl AndAlso _
                CType(Me.pnlSurfaceFuelsVegMethAttr.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView IsNot Nothing _
                AndAlso CType(Me.pnlSurfaceFuelsVegMethAttr.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                CType(Me.pnlSurfaceFuelsVegMethAttr.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(Me.pnlSurfaceFuelsVegMethAttr.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow)
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

    Public Overrides Function Save_Changes() As Boolean
        Try
            ' Users at or above the Reader access level are refused before any validation runs,
            ' and the method returns False.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                MessageBox.Show( _
                    "Users assigned the Reader role cannot save changes to the database.", _
                    "User Assigned Reader Role", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Warning)
                Return False
            End If
            ' HasErrors calls ShowErrors, so this check also refreshes every error icon before the
            ' message box appears.
            If Me.HasErrors Then
                MessageBox.Show("The form has errors." + System.Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", _
                    Me._ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' One UTC timestamp is passed to the whole update, so every row written in this save
            ' shares the same time.
            Dim vUpdateUTCDate As Date = System.DateTime.UtcNow
            'If the sample attribute was added automatically through the begin colleciton process then set the
            'visited flag to true automatically.
            Dim vSampAttrDT As DataTable = _SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable
            ' Exactly one sample row that is not deleted and has Visited set to False or null is forced to
            ' True before saving, so a sample begun by adding a row is saved as visited. With two
            ' or more rows, or when the single row is marked deleted (as after DELETE VISIT), the
            ' flag is left alone.
            If vSampAttrDT.Rows.Count = 1 AndAlso vSampAttrDT.Rows(0).RowState <> DataRowState.Deleted AndAlso (IsDBNull(vSampAttrDT.Rows(0)("Visited")) OrElse CType(vSampAttrDT.Rows(0)("Visited"), Boolean) = False) Then
                vSampAttrDT.Rows(0)("Visited") = True
            End If
            ' A True result records a new save point in the base class. A False result shows the
            ' same errors message as the HasErrors branch and returns False.
            If _SurfaceFuelsVegetationTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, vUpdateUTCDate) Then
                Me.SetNewSavePoint()
                Return True
            Else
                MessageBox.Show("The form has errors." + System.Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", _
                    Me._ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

#End Region

#Region "Timer"

    ''' <summary>
    ''' Wraps the base Start with exception logging.
    ''' </summary>
    Public Sub StartTape()
        Try
            Me.Start()
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the base Pause with exception logging.
    ''' </summary>
    Public Sub PauseTape()
        Try
            Me.Pause()
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Public entry point that lets callers commit on-screen edits into the tables without saving.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            Me.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs ShowErrors first, so the Visited and VegFuCon column errors are set before the
    ''' HasErrors flags of both tables are read.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            Me.ShowErrors()
            If Me._SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable.HasErrors OrElse _
                Me._SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable.HasErrors Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

    ''' <summary>
    ''' Ends edits first, so values still held in controls count as changes in the base class check.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            Me.EndEdit()
            If Not MyBase.HasChanges Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Function

    ''' <summary>
    ''' Reverts edits through the base Cancel_Changes_Without_Dialog, so the user is not asked to
    ''' confirm.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            Me.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            LogExceptionInFunction(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Marks every row Deleted so the deletions reach the database on the next save. The loop runs
    ''' backward because deleting an Added row removes it from Rows at once. With three rows it
    ''' visits indexes 2, 1 and 0, so no index shifts under the loop.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            For vCurrentIndex As Int32 = table.Rows.Count - 1 To 0 Step -1
                table.Rows(vCurrentIndex).Delete()
            Next
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Refuses Reader-level users before showing anything. After a Yes answer (No is the default
    ''' button), it deletes every method-attribute and sample-attribute row and saves.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
            MessageBox.Show( _
                        "Users assigned the Reader role cannot save changes to the database.", _
                        "User Assigned Reader Role", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            Dim Cursor As Cursor = Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then
                Me.ClearTable(Me._SurfaceFuelsVegetationTableAdapter.MethodAttributeDataTable)
                Me.ClearTable(Me._SurfaceFuelsVegetationTableAdapter.SampleAttributeDataTable)
                ' Only after a successful save are Begin Collection, the Visited box and the save
                ' point reset. If the save fails, the rows stay marked Deleted in memory.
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
    ''' Saves first, so the import starts from stored data. After a successful import it checks
    ''' Begin Collection and calls its handler directly, so a sample row is added if the import left
    ''' none.
    ''' </summary>
    Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvImport.Activate
        Try
            If Not Me.Save_Changes Then Exit Sub
            If PELTALIN.ClassLibrary.Utils.CsvImportExport.ImportCsv(Me._SurfaceFuelsVegetationMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._SurfaceFuelsVegetationTableAdapter) Then
                If Not Me.btnBeginCollection.Checked Then Me.btnBeginCollection.Checked = True
                Me.btnBeginCollection_Activate(Nothing, Nothing)
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves first, so the exported data matches what is stored for this sample event and method.
    ''' </summary>
    Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvExport.Activate
        Try
            If Not Me.Save_Changes Then Exit Sub
            PELTALIN.ClassLibrary.Utils.CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID(), Me._SurfaceFuelsVegetationMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._SurfaceFuelsVegetationTableAdapter, My.Application.gbl_UserAccessLevel)
        Catch ex As Exception
            LogExceptionInHandler(ex)
        End Try
    End Sub
End Class
End Namespace
