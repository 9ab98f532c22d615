' Hosts data entry for one protocol on one sample event. On load it finds a protocol row and a
' method row by fixed GUIDs and gets a table adapter that holds the method attribute table and the
' sample attribute table for the sample event. It then builds sample attribute boxes that share
' one binding source, and fills pnlFine with a method entry control whose fuel constant column is
' swapped for a combo box. The Visited check box is not bound; it is kept in step with the sample
' row by hand through binding source and validation events. Saving ends pending edits, blocks on
' row errors, marks a single sample row as visited and writes both tables through the adapter. The
' fuel constant editor and CSV toolbar actions save first. Load must run before any other handler,
' because only Load assigns _FineTableAdapter and the binding source.
Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Data
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ClassLibrary.Utils
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ErrorModule

Namespace WinControls.DataEntry
Partial Public Class DataEntry_SurfaceFuelsFineProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl


#Region " Class Level Variable/Properties "

    '------------------------------------------------------------------------------
    '
    ' Class Level Variables/Properties
    '
    '------------------------------------------------------------------------------

#Region " Class Level Variables "

    ' Class level variables that store references to objects (protipypal values
    ' will be the LiveWire protocol, sample, and sample events and the various
    ' Live Wire Method data tables.
    Private _SampleEventRow As PELTALINDataSet.SampleEventRow
    ''' <summary>
    ''' Found on Load by a fixed GUID; returned as CurrentEditRow, and its Protocol_Name titles the
    ''' error message boxes in Save_Changes.
    ''' </summary>
    Private _ProtocolRow As PMDataSet.ProtocolRow
    ''' <summary>
    ''' Created on Load from the method row and sample event row. It owns both attribute tables and
    ''' performs the save, and nearly every handler dereferences it.
    ''' </summary>
    Private _FineTableAdapter As DataTableTableAdapter

    ''' <summary>
    ''' Found on Load by a fixed GUID. Its Method_GUID picks the method entry control and scopes CSV
    ''' import and export.
    ''' </summary>
    Private _FineMethodRow As PMDataSet.MethodRow
    Private _Connection As IDbConnection

#End Region

    ''' <summary>
    ''' Returns the protocol row, not a sample or method row, so it is Nothing until Load has run.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As DataRow
        Get
            Try
                Return Me._ProtocolRow
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Removes only the current row of the method attribute grid inside pnlFine's first child. It
    ''' does nothing unless that child is a DataEntryControl with a grid and a current row. The
    ''' removal reaches the data only through the grid's binding, and nothing is written until
    ''' Save_Changes runs.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            ' Controls(0) is expected to be the method entry control that Load adds to pnlFine.
            If TypeOf Me.pnlFine.Controls(0) Is DataEntryControl Then
                If DirectCast(Me.pnlFine.Controls(0), DataEntryControl).MethodAttributeDataGridView IsNot Nothing Then
                    If DirectCast(Me.pnlFine.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                        DirectCast(Me.pnlFine.Controls(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(DirectCast(Me.pnlFine.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function


    ''' <summary>
    ''' This should be consistent in all methods
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Save_Changes() As Boolean
        Try
            ' The access level is cast to the SecurityAccessLevel enum and compared. When it is
            ' not below Reader, the save is refused with a message and False is returned before
            ' any data is touched.
            If Not CType(My.Application.gbl_UserAccessLevel, ClassLibrary.Constants.SecurityAccessLevel) < ClassLibrary.Constants.SecurityAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' HasErrors runs ShowErrors, which first ends all pending edits and then turns a blank
            ' fuel constant into a row error. Uncommitted edits and missing constants are
            ' therefore both caught before the tables' HasErrors is read.
            If Me.HasErrors Then
                MessageBox.Show("The form has errors." & System.Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False

            Else
                ' One UTC timestamp is taken before the update and passed to updateDataTables, so
                ' every row written in this save gets the same access time.
                Dim LastAccess As DateTime = Date.UtcNow

                ' When exactly one sample row exists, is not deleted, and has a Visited value of
                ' DBNull or False, Visited is set to True, so saving any data marks the sample as
                ' visited. The RowState test comes before the column reads because reading a field
                ' of a deleted row throws. For example, right after Clear the single row is
                ' Deleted, so it is left alone rather than re-marked.
                If _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso
                     _FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso
                    (IsDBNull(_FineTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse
                     Not CType(_FineTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"), Boolean)) Then

                    _FineTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                End If

                ' On success, SetNewSavePoint records the saved state and True is returned. If the
                ' adapter reports failure, the user sees the same errors message and gets False.
                If _FineTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, LastAccess) Then
                    Me.SetNewSavePoint()
                    Return True
                Else
                    MessageBox.Show("The form has errors." & System.Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Public wrappers such as this one and PauseTape call the base Start and Pause and log any
    ''' exception, so callers never see a failure.
    ''' </summary>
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

    ''' <summary>
    ''' Exposes this class's EndEdit override, which commits nested entry controls and the sample
    ''' binding source.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Public Methods "

    '------------------------------------------------------------------------------
    '
    ' Public Methods
    '
    '------------------------------------------------------------------------------

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="SampleElementRow">Parent sample row object</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal SampleElementRow As PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)

        ' The base gets a new empty DataSet. The adapter's two tables are registered later, in
        ' Load, through AddDataTable.
        MyBase.new(New DataSet)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        Try
            ' Only references are stored here; the sample event row is used on Load to build the
            ' table adapter, so the constructor reads no data.
            Me._SampleEventRow = SampleElementRow
            Me._Connection = connection
            ' The base CancelChanges event is routed to OnCancelChanges, so Begin Collection is
            ' unchecked when a cancel leaves no sample rows.
            AddHandler Me.CancelChanges, AddressOf Me.OnCancelChanges

            ' The Begin Collection button is hidden, but its Checked state is still set and read
            ' throughout as the collection flag.
            Me.btnBeginCollection.Visible = False
            ' Toolbar buttons are given an 8.25 point bold generic sans serif font in code, and
            ' the separator labels an 11 point one, replacing whatever the designer set.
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
            Me.lblMainToolBarSeparator1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator2.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator3.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator4.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            Me.lblMainToolBarSeparator5.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)


        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ctrl As Control

        Try
            ' Strongly typed FindBy lookups return Nothing when the key is absent. A later
            ' dereference would then throw, the catch would log it, and the control would be left
            ' only partly built.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("21a86e4a-447d-468d-ac59-d7e2ce9504f6"))

            _FineMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("73012133-bccc-4fec-81c5-c28cb664b39c"))

            ' The adapter is built from the protocol data instance, the method row and the sample
            ' event row. Its BeginCollection event lets data entry in its tables switch collection
            ' on.
            _FineTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _FineMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _FineTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            ' Because the binding source is a WithEvents field with Handles clauses, assigning the
            ' new instance here attaches the ListChanged and CurrentItemChanged handlers.
            _FineSampleBindingSource = New BindingSource
            ' BindingComplete sends each binding's ErrorText to the ErrorProvider against the
            ' bound control.
            AddHandler _FineSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            _FineSampleBindingSource.DataSource = _FineTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds the source straight to the sample attribute table's rows.
            _FineSampleBindingSource.DataMember = ""

            ' Existing sample rows mean collection has already begun, so the flag starts checked
            ' and BeginCollection will not add another row.
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                Me.btnBeginCollection.Checked = True
            End If


            'Sample Attribure Visited - not visible
            ctrl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("9dd1b58d-4d0e-46ec-8f40-cf2377856653")),
                                                    My.Application.CurrentPELTALINDataInstance,
                                                    PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                    _FineSampleBindingSource,
                                                    My.Application.gbl_RegistrationUnitGUID,
                                                    Nothing)
            ' All boxes share _FineSampleBindingSource, so they edit the same sample row. Each is
            ' docked Top and brought to front, and WinForms docks back-to-front in z-order. Each
            ' new box therefore lands below the previous one, so the boxes read top to bottom in
            ' the order they are added here.
            ctrl.Dock = DockStyle.Top
            ' The first five boxes go into pnlFWD_SampleAttr and the later four into
            ' pnlFWD_SampleAttr1.
            Me.pnlFWD_SampleAttr.Controls.Add(ctrl)
            ctrl.BringToFront()

            ' Sample Attribute Visited Status = numeric
            ctrl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("694960c6-fda6-45e5-af75-7e2912dd7d93")),
                                                    My.Application.CurrentPELTALINDataInstance,
                                                    PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                    _FineSampleBindingSource,
                                                    My.Application.gbl_RegistrationUnitGUID,
                                                    Nothing)
            ctrl.Dock = DockStyle.Top
            Me.pnlFWD_SampleAttr.Controls.Add(ctrl)
            ctrl.BringToFront()

            ' Sample Attribute Gross Cover
            ctrl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("91ab3f68-5aa8-4e0a-8e8a-4a12bdd32442")),
                                                    My.Application.CurrentPELTALINDataInstance,
                                                    PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                    _FineSampleBindingSource,
                                                    My.Application.gbl_RegistrationUnitGUID,
                                                    Nothing)
            ctrl.Dock = DockStyle.Top
            Me.pnlFWD_SampleAttr.Controls.Add(ctrl)
            ctrl.BringToFront()

            ' Sample Attribute Gross Cover Reason
            ctrl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("7608ddcf-c40c-4307-bfea-13b714e1688e")),
                                                    My.Application.CurrentPELTALINDataInstance,
                                                    PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                    _FineSampleBindingSource,
                                                    My.Application.gbl_RegistrationUnitGUID,
                                                    Nothing)
            ctrl.Dock = DockStyle.Top
            Me.pnlFWD_SampleAttr.Controls.Add(ctrl)
            ctrl.BringToFront()

            ' Sample Attribute Gross Cover Reason Other

            ctrl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("c63c7f79-6caf-40fd-ae7d-c6ee1ad5ba6e")),
                                                    My.Application.CurrentPELTALINDataInstance,
                                                    PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                    _FineSampleBindingSource,
                                                    My.Application.gbl_RegistrationUnitGUID,
                                                    Nothing)
            ctrl.Dock = DockStyle.Top
            Me.pnlFWD_SampleAttr.Controls.Add(ctrl)
            ctrl.BringToFront()

            ' Attribute Box for Percent Live 1 Hour
            ctrl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("d284b4c7-972f-4229-bf6b-01fc443e3c73")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                    _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctrl.Dock = DockStyle.Top
            ' Same Top docking and BringToFront order as above, in the second panel.
            Me.pnlFWD_SampleAttr1.Controls.Add(ctrl)
            ctrl.BringToFront()

            ' Attribute Box for Percent Live 10 Hour
            ctrl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("0c985296-5420-4ca8-941c-239ccf197dfa")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                    _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctrl.Dock = DockStyle.Top
            Me.pnlFWD_SampleAttr1.Controls.Add(ctrl)
            ctrl.BringToFront()

            ' Attribute Box for Percent Live 100 Hour
            ctrl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6e86ba7a-ac2e-42e1-9e8b-110c677e8ffa")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                    _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctrl.Dock = DockStyle.Top
            Me.pnlFWD_SampleAttr1.Controls.Add(ctrl)
            ctrl.BringToFront()

            ' Attribute Box for the next sample attribute
            ctrl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("b3e8e45f-6e67-46e5-9a7e-d39a46bbac65")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute,
                                                    _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctrl.Dock = DockStyle.Top
            Me.pnlFWD_SampleAttr1.Controls.Add(ctrl)
            ctrl.BringToFront()


            ' Attribute Box for the first tab; use the Method control type for the Fine Woody debris related Method GUID
            ctrl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_FineMethodRow.Method_GUID,
                                                                                My.Application.CurrentPELTALINDataInstance,
                                                                                Me._FineTableAdapter,
                                                                                My.Application.gbl_RegistrationUnitGUID,
                                                                                True,
                                                                                My.Application.gbl_UserAccessLevel)
            ' The method entry control gets the user's access level and fills pnlFine. Its fuel
            ' constant column is replaced before the control is added to the panel.
            ctrl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ModifySurfaceFuelsFine(ctrl)
            Me.pnlFine.Controls.Add(ctrl)


            ' Both adapter tables are registered with the base class, whose HasChanges is what
            ' this control's HasChanges reports.
            Me.AddDataTable(_FineTableAdapter.MethodAttributeDataTable)
            Me.AddDataTable(_FineTableAdapter.SampleAttributeDataTable)


            ' Runs right after loading, so stored rows that already lack a fuel constant are
            ' flagged as soon as the control opens.
            Me.ShowErrors()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the binding's ErrorText against the control whose binding raised the event.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            Me.ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies Visited from the current sample row into the check box: DBNull gives Indeterminate
    ''' and any other value gives Checked or Unchecked. The position and type tests skip lists with
    ''' no valid current item.
    ''' </summary>
    Private Sub _FinesampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _FineSampleBindingSource.ListChanged

        ' A DBNull Visited value shows as Indeterminate, which sets the checkbox text to Null.
        ' Mono raises ListChanged before the position is set, when Current throws.
        If Me._FineSampleBindingSource.Position >= 0 AndAlso Me._FineSampleBindingSource.Current IsNot Nothing AndAlso TypeOf Me._FineSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(Me._FineSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CBool(CType(Me._FineSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same mapping as the ListChanged handler. CurrentItemChanged also fires when a field
    ''' of the current row changes, so the check box follows edits made elsewhere.
    ''' </summary>
    Private Sub _FinesampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _FineSampleBindingSource.CurrentItemChanged

        If Me._FineSampleBindingSource.Current IsNot Nothing AndAlso TypeOf Me._FineSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(Me._FineSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CBool(CType(Me._FineSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub

#End Region

#Region "Command Button Events"

    '------------------------------------------------------------------------------
    '
    ' Command Button Events
    '
    '------------------------------------------------------------------------------
    '--------------------------
    ' Toolbar Button Item Click Event
    ' This Sub handles pressing the Fuel Constants button
    '--------------------------
    Private Sub mnbFuelConstants_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        Try
            ' Show is called on the same toolbar item that raised the event.
            Me.mnbFuelConstants.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


    '--------------------------
    ' Toolbar Button Item Click Event
    ' This Sub handles pressing the Save button
    '--------------------------
    Private Sub mnbSave_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        ' The cursor is restored in Finally even if the save throws. Focusing the toolbar first
        ' makes the focused editor lose focus, so its Validating and Validated handlers (for
        ' example chkVisited's) write into the row before the save.
        Dim SaveCursor As Cursor

        Try
            SaveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            Me.tbrDetail.Focus()
            Me.Save_Changes()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = SaveCursor
        End Try
    End Sub

    '--------------------------
    ' Toolbar Button Item Click Event
    ' This Sub handles pressing the Cancel button
    '--------------------------
    Private Sub mnbCancel_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim SaveCursor As Cursor

        Try
            SaveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' Taking focus first lets the focused editor validate before Cancel_Changes runs.
            Me.tbrDetail.Focus()
            Me.Cancel_Changes()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = SaveCursor

        End Try
    End Sub

    '--------------------------
    ' Toolbar Button Item Click Event
    ' This Sub handles pressing the Delete button
    '--------------------------
    Private Sub mnbDelete_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim SaveCursor As Cursor

        Try
            SaveCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' Taking focus first lets the focused editor validate before the current grid row is
            ' removed.
            Me.tbrDetail.Focus()
            Me.Delete_Records()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = SaveCursor

        End Try
    End Sub

#End Region

    '------------------------------------------------------------------------------
    '
    ' Private Methods
    '
    '------------------------------------------------------------------------------

#Region " Private Methods "

    '--------------------------
    ' Toolbar Button Item Click Event
    ' This Sub handles pressing the Show Fuel Constants button
    '--------------------------

    Private Sub mnbFuelConstantsFWD_Edit_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsFWD_Edit.Activate
        ' The fuel constant editor opens only after a successful save, so no unsaved entry is lost
        ' if the editor changes constants. If the editor reports saved changes, the method
        ' attribute table is cleared and refilled from the database so the grid shows the new
        ' values. For instance types other than the three tested, the table is cleared and not
        ' refilled.
        Dim fccBuilder As FuelConstants.FuelConstants_FWD_Builder
        Try
            If Save_Changes() Then
                ' Create the FuelConstants_FWD_Builder
                fccBuilder = New FuelConstants.FuelConstants_FWD_Builder
                ' Display the FuelConstants_FWD_Builder and wait for user response
                fccBuilder.ShowDialog()

                ' If the changes were saved, reload the method attribute table
                If fccBuilder.ChangesSaved Then
                    ' NOTE the structure is different because the design doesn't have a MethodAttributeBindingSource
                    ' directly in this control. 
                    ' Also, don't need to reload _FineTableAdapter.SampleAttributeDataTable 
                    _FineTableAdapter.MethodAttributeDataTable.Rows.Clear()

                    ' The adapter is cast to the provider type that matches the instance type. A
                    ' mismatched adapter would raise InvalidCastException, which the outer catch
                    ' logs.
                    If My.Application.InstanceType = DatabaseInstanceType.SqlServer OrElse _
                        My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        Dim da As SqlClient.SqlDataAdapter = CType(Me._FineTableAdapter.MethodAttributeDataAdapter, SqlClient.SqlDataAdapter)
                        Try
                            ' With no sample row there is nothing to fetch, so the cleared table
                            ' stays empty.
                            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                da.Fill(Me._FineTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlClient.SqlException
                            ' Logs the select command text alongside the exception to locate the
                            ' failing query, then returns. The outer Finally still disposes the
                            ' dialog.
                            ExceptionHandling.LogWarning("Select command: " & da.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Return
                        End Try
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        Dim da As SqlServerCe.SqlCeDataAdapter = CType(Me._FineTableAdapter.MethodAttributeDataAdapter, SqlServerCe.SqlCeDataAdapter)
                        Try
                            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                da.Fill(Me._FineTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlServerCe.SqlCeException
                            ExceptionHandling.LogWarning("Select command: " & da.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Return
                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            ' Disposes the dialog on every exit path, including the early Return after a failed
            ' fill.
            If fccBuilder IsNot Nothing Then fccBuilder.Dispose()
        End Try
    End Sub
    Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFuelContstantsCWD_Edit.Activate
        Dim fccBuilder As FuelConstants.FuelConstants_CWD_Builder
        Try
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbFuelConstantsDL_Edit_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsDL_Edit.Activate
        Dim fccBuilder As FuelConstants.FuelConstants_DL_Builder
        Try
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Walks depth first and recurses into each child before testing it, so a DataEntryControl
    ''' nested inside another ends its edits first. For example, for panel → entry control → grid,
    ''' the grid's subtree is visited before the entry control's EndEdit. The control passed in is
    ''' never tested itself, only its descendants.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)

        For Each subcontrol As Control In iControl.Controls
            EndEdits(subcontrol)
            If TypeOf subcontrol Is DataEntryControl Then
                EndDataEntryEdits(DirectCast(subcontrol, DataEntryControl))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Commits every nested DataEntryControl and then the sample binding source, so pending box and
    ''' grid edits reach the tables before HasChanges, HasErrors or a save reads them.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            EndEdits(Me)
            Me._FineSampleBindingSource.EndEdit()
        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each call has its own catch, so one failing control is logged and the recursive walk in
    ''' EndEdits goes on to the rest.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
        ' First end the edit on the current sample row
        ' then call end edit on all of the method builder objects
        ' which, in turn end edits on any of their method buidler objects
        Try
            DataEntryControl.EndEdit()
        Catch ex As System.Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Passing Nothing as the table lets BeginCollection add a sample row if none exists.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            Me.BeginCollection(Nothing)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a first sample row when collection is on and the sample table has none. No row is added
    ''' when the event came from the sample table itself. For example, an event from the method
    ''' table with an empty sample table adds one row, while an event from the sample table adds
    ''' nothing.
    ''' </summary>
    Private Sub BeginCollection(ByVal table As DataTable)
        'If the methods Begin Collection button is checked 
        If btnBeginCollection.Checked Then
            'initialize count to 1 if this is the first row beginning collection
            'Octber 12, 2010 just decided that it is desired for the first row of sample attribte to be initalized
            'at the time of begin collection - as opposed to having the default  behavior 
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso (table Is Nothing OrElse Not table.Equals(_FineTableAdapter.SampleAttributeDataTable)) Then
                _FineTableAdapter.SampleAttributeDataTable.Rows.Add(_FineTableAdapter.SampleAttributeDataTable.NewRow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when collection is off: it sets the flag and then calls BeginCollection. When the
    ''' flag is already checked, no row is added, even if the sample table is empty.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
        Try
            'if the method's begin collection button is unchecked
            If Not btnBeginCollection.Checked Then

                'Check the begin collection button
                btnBeginCollection.Checked = True

                BeginCollection(table)

            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' After a cancel, if no sample rows remain, the collection flag is turned off so it again
    ''' matches the data.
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
    ''' Ends edits first so errors are judged on committed values, then lets the adapter show its
    ''' own errors. The sample rows' Visited errors are shown on the unbound check box, and grid
    ''' rows with a blank fuel constant are flagged.
    ''' </summary>
    Private Sub ShowErrors()

        Try
            Me.EndEdit()
            Me._FineTableAdapter.ShowErrors()

            Dim row As DataRowView
            Dim column As DataColumn

            ' Walks the sample rows through the binding source; only the Visited column has a
            ' control mapped here.
            For Each row In Me._FineSampleBindingSource
                For Each column In row.Row.Table.Columns
                    Select Case column.ColumnName
                        Case "Visited" : Me.ErrorProvider.SetError(Me.chkVisited, row.Row.GetColumnError(column))
                    End Select
                Next
            Next

            ' Check for errors on the Fuel Constants combobox (required field)
            Dim mdg As DataGridView = GetDataGridViewInControl(Me.pnlFine)

            ' Skipped when the grid has no FWDFuConSt column.
            If mdg.Columns.Contains("FWDFuConSt") Then
                For Each dgvRow As DataGridViewRow In mdg.Rows
                    If TypeOf dgvRow.DataBoundItem Is DataRowView Then
                        Dim drvRow As DataRowView = CType(dgvRow.DataBoundItem, DataRowView)
                        Dim combocell As DataGridViewCell = dgvRow.Cells("FWDFuConSt")
                        ' A blank display text means no fuel constant is selected. The error is
                        ' set on the cell, on the grid through the ErrorProvider, and on the data
                        ' row. Because of the row error, the table's HasErrors becomes True and
                        ' Save_Changes refuses to save.
                        If combocell.FormattedValue.ToString.Length = 0 Then
                            combocell.ErrorText = "You must select a valid fuels constant."
                            Me.ErrorProvider.SetError(mdg, "You must select a valid fuels constant.")
                            drvRow.Row.SetColumnError("FWDFuConSt", "You must select a valid fuels constant.")
                        End If
                    End If
                Next dgvRow
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Maps the three check states to the texts Yes, Null and No. The row value itself is written
    ''' in Validating; EndEdit here commits whatever the row already holds.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try
            ' Set the Checkbox text based on the check state, then update
            ' the bound row. The update must be done manually letting
            'the text work automatically hung up the update process.
            Select Case Me.chkVisited.CheckState
                Case CheckState.Checked : Me.chkVisited.Text = "Yes"
                Case CheckState.Indeterminate : Me.chkVisited.Text = "Null"
                Case CheckState.Unchecked : Me.chkVisited.Text = "No"
            End Select
            Me._FineSampleBindingSource.EndEdit()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            'test for presence of any rows, this is a last ditch attempt to try to prevent binding errors

            If Me._FineSampleBindingSource IsNot Nothing AndAlso Me._FineSampleBindingSource.Current Is Nothing AndAlso Me._FineSampleBindingSource.Count = 0 Then
                Me._FineSampleBindingSource.AddNew()
            End If


        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If Me._FineSampleBindingSource.Current IsNot Nothing Then
            ' An Indeterminate state is stored as DBNull and any other state as the Boolean
            ' Checked value. CObj gives both branches of If the same Object type. Nothing is
            ' written when there is no current row, and e.Cancel is never set, so focus always
            ' leaves.
            CType(Me._FineSampleBindingSource.Current, DataRowView)("Visited") = If(Me.chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(Me.chkVisited.Checked))
        End If
        Me.ShowErrors()
    End Sub

    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        ' Commits the row edit that Validating made.
        Me._FineSampleBindingSource.EndEdit()
    End Sub

#End Region

    ''' <summary>
    ''' Searches depth first and returns the first DataGridView found in child order. It returns the
    ''' control itself if it is a grid, and Nothing if the tree holds none.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
        Try

            If TypeOf InputControl Is DataGridView Then
                Return DirectCast(InputControl, DataGridView)
            Else
                For Each subcontrol As Control In InputControl.Controls

                    Dim returnControl As Control = GetDataGridViewInControl(subcontrol)
                    If returnControl IsNot Nothing Then
                        If TypeOf returnControl Is DataGridView Then
                            Return DirectCast(returnControl, DataGridView)
                        End If
                    End If
                Next
                Return Nothing

            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

#Region " Modify the Method Control for the Surface Fuels Fine Protocol "

#Region " Methods to modify the methods used in the Surface Fuels Fine Protocol "

    ''' <summary>
    ''' Replaces the FWDFuConSt text column with a combo box column of the same name and
    ''' DataPropertyName. The combo box lists the FuelConstants_FWD table and uses its FWDFuConSt
    ''' column for both value and display, so the user picks and stores the same code. If several
    ''' columns matched, the loop would keep the last, but grid column names are unique.
    ''' </summary>
    Private Sub ModifySurfaceFuelsFine(ByVal FineControl As Control)

        Dim dgvFine As DataGridView = GetDataGridViewInControl(FineControl)

        Try

            ' Replace the FWD Fuel Constant column with a ComboBoxColumn
            Dim CurrentColumn As DataGridViewColumn = Nothing

            For Each column As DataGridViewColumn In dgvFine.Columns
                Select Case column.Name
                    Case "FWDFuConSt" : CurrentColumn = column
                End Select
            Next

            If CurrentColumn IsNot Nothing Then

                Dim cmbFuelsConstant As New System.Windows.Forms.DataGridViewComboBoxColumn
                cmbFuelsConstant.Name = CurrentColumn.Name
                cmbFuelsConstant.DataPropertyName = CurrentColumn.DataPropertyName
                cmbFuelsConstant.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD
                cmbFuelsConstant.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName

                cmbFuelsConstant.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName

                ' The combo box column is added first and then given the old column's
                ' DisplayIndex, so it takes that visual slot before the old column is removed.
                dgvFine.Columns.Add(cmbFuelsConstant)
                cmbFuelsConstant.DisplayIndex = CurrentColumn.DisplayIndex
                cmbFuelsConstant.Tag = True
                dgvFine.Columns.Remove(CurrentColumn)

            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

#End Region

#Region " Custom Toolstrip Code Enable Changes to the Toolstrips managed at the ProtocolControl level "

    ''' <summary>
    ''' Runs ShowErrors first, which ends edits and turns blank fuel constants into row errors. It
    ''' returns True if either adapter table then has errors.
    ''' </summary>
    Public Function HasErrors() As Boolean
        ' This function tests for row errors, it also calls the method EndEdit
        Try
            Me.ShowErrors()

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
    ''' Ends pending edits first so uncommitted box or grid input counts as a change, then reports
    ''' the base class result unchanged.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        ' This function tests if any changes have been made since last save
        Try
            Me.EndEdit()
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
    ''' Discards changes through the base class without asking the user to confirm.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            Me.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Deletes from the last row down to the first. Deleting an Added row removes it from the
    ''' collection at once, so walking backward keeps every remaining index valid. For example, with
    ''' three rows i takes 2, 1, 0.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            Dim i As Integer
            i = table.Rows.Count
            While i > 0
                i -= 1
                table.Rows(i).Delete()
            End While
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'Handler for deleting the visit, all methods, and setting this check box back to unchecked
    Private Sub btnClearMethod_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        ' Uses the same enum comparison as Save_Changes. Refused users get only the message, and
        ' no data changes.
        If Not CType(My.Application.gbl_UserAccessLevel, ClassLibrary.Constants.SecurityAccessLevel) < ClassLibrary.Constants.SecurityAccessLevel.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Try
                Dim SaveCursor As Cursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor

                Me.tbrDetail.Focus()
                ' DefaultButton2 makes No the default answer. On Yes both tables are cleared and
                ' saved. Only if that save succeeds are the collection flag and Visited reset and
                ' a new save point set. Save_Changes skips Visited for a deleted row, so the
                ' cleared sample row is not re-marked as visited.
                If (MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes) Then
                    'clear the table
                    ClearTable(Me._FineTableAdapter.MethodAttributeDataTable)
                    ClearTable(Me._FineTableAdapter.SampleAttributeDataTable)
                    If Save_Changes() Then
                        Me.btnBeginCollection.Checked = False
                        chkVisited.CheckState = CheckState.Unchecked
                        SetNewSavePoint()
                    End If
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End If
    End Sub

    Private Sub mnbCsvImport_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCsvImport.Activate
        Try
            If Not Me.Save_Changes() Then
                Return
            End If
            ' Import runs only after a successful save. When import succeeds, the flag is checked
            ' and the button handler calls BeginCollection(Nothing), which adds a sample row if
            ' the import left none.
            If CsvImportExport.ImportCsv(_FineMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _FineTableAdapter, Nothing, 0, 0) Then
                If Not btnBeginCollection.Checked Then btnBeginCollection.Checked = True
                btnBeginCollection_Activate(Nothing, Nothing)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub mnbCsvExport_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbCsvExport.Activate
        Try
            If Not Me.Save_Changes() Then
                Return
            End If
            ' Export is skipped unless Save_Changes succeeds first, so the adapter holds no
            ' unsaved edits when it is handed to the exporter.
            CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _FineMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _FineTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

End Class
End Namespace
