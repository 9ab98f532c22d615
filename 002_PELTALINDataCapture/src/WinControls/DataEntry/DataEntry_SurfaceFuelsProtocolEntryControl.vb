' Sets up one data-entry screen that edits three protocol methods, Fine, 1000Hr and DuffLitt, for
' a single sample event at once. The Load handler looks up the protocol and method rows by fixed
' GUIDs, asks the data table factory for one DataTableTableAdapter per method, wraps each
' adapter's sample-attribute table in a BindingSource, and fills panels with sample-attribute
' boxes and method-attribute grids. All six adapter tables are then registered with the base
' builder through AddDataTable. The shared chkVisited checkbox and the btnBeginCollection toggle
' are kept in step across the three sample tables. Save_Changes checks for errors, forces Visited
' on single live sample rows, and updates all three adapters with one timestamp.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Data.SqlClient
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary.WinControls


Namespace WinControls.DataEntry
''' <summary>
''' The base class is given a new empty DataSet, so all data comes from the three adapters built in
''' the Load handler; any member that touches an adapter or binding source expects Load to have run
''' first.
''' </summary>
Public Class DataEntry_SurfaceFuelsProtocolEntryControl
    Inherits AbstractBuilderControl
#Region "Variables"
    ''' <summary>
    ''' The sample event passed to the constructor; the same row is handed to
    ''' GetDataTableTableAdapter for each of the three methods, so all three adapters read and write
    ''' rows of this one event.
    ''' </summary>
    Private _SampleEventRow As PELTALINDataSet.SampleEventRow
    ''' <summary>
    ''' Found by a fixed GUID in Load; its Protocol_Name is the caption of the save error boxes, and
    ''' CurrentEditRow returns it.
    ''' </summary>
    Private _ProtocolRow As ProtocolManagerDataAccess.PMDataSet.ProtocolRow

    ''' <summary>
    ''' The adapter for the Fine method; it owns the MethodAttributeDataTable shown in the grid in
    ''' pnlFine and the SampleAttributeDataTable behind _FineSampleBindingSource.
    ''' </summary>
    Private _FineTableAdapter As DataTableTableAdapter
    ''' <summary>
    ''' Supplies the Method_GUID used to build the Fine grid control, and is passed to the factory
    ''' when the Fine adapter is made.
    ''' </summary>
    Private _FineMethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow

    ''' <summary>
    ''' The adapter for the 1000Hr method, with the same two tables as the Fine adapter; its grid
    ''' goes into pnl1000Hr.
    ''' </summary>
    Private _1000HrTableAdapter As DataTableTableAdapter
    Private _1000HrMethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow

    ''' <summary>
    ''' The adapter for the DuffLitt method; its grid goes into pnlDuffLitt and its sample table
    ''' backs _DuffLittSampleBindingSource.
    ''' </summary>
    Private _DuffLittTableAdapter As DataTableTableAdapter
    Private _DuffLittMethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow

    Private _Connection As SqlConnection
#End Region


#Region "Initialization Functions"
    ''' <summary>
    ''' Only stores its arguments, wires the cancel handler and styles the toolbar; no data is
    ''' loaded here, since that waits for the Load event. The parameter is named SampleElementRow
    ''' but holds a SampleEventRow.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As PELTALINDataSet.SampleEventRow, ByVal connection As SqlConnection)
        ' An empty DataSet goes to the base constructor; the tables used by this screen are
        ' registered later with AddDataTable.
        MyBase.New(New DataSet)


        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Try
            _SampleEventRow = SampleElementRow
            _Connection = connection
            ' CancelChanges is raised through the base class; OnCancelChanges turns the collection
            ' toggle off again once every sample table is empty.
            AddHandler Me.CancelChanges, AddressOf OnCancelChanges

            ' The toggle stays hidden, but its Checked value is still read and set as a flag by
            ' Load, BeginCollection, the adapter BeginCollection handler, OnCancelChanges and
            ' btnClearMethod.
            btnBeginCollection.Visible = False

            ' Each toolbar button gets its own bold 8.25 point sans-serif font; the last argument
            ' is the GDI character set, passed as byte 0.
            mnbSave.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' The fuel constants button and its three edit entries use the same bold font as the
            ' main buttons.
            mnbFuelConstants.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsFWD_Edit.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelContstantsCWD_Edit.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsDL_Edit.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' The separator labels use a larger 11 point regular font.
            lblMainToolBarSeparator1.Font = New Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator2.Font = New Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator3.Font = New Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator4.Font = New Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)


        Catch ex As Exception
            ' Any failure during setup is logged rather than rethrown, so the control can still be
            ' created with only part of its styling applied.
            LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Handles this control's Load event. The order matters: the method rows must be found before
    ''' the adapters are built, the adapters before the binding sources, and the binding sources
    ''' before any attribute box is bound to them; the tables are registered last, once every
    ''' control that edits them exists.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The protocol and all three method rows are found by fixed GUIDs in the protocol data
            ' set; a typed FindBy lookup returns Nothing when no row has that key.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("23190256-4a21-41a7-a83c-620c4baaf542"))
            _FineMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("73012133-bccc-4fec-81c5-c28cb664b39c"))
            _1000HrMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("e7eccae0-bdad-403f-bd8b-f6af2cf6e123"))
            _DuffLittMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("d982e2ee-a4cb-4e12-8149-4cf8a643fbfb"))

            ' Each adapter is built from the protocol data instance, its method row, the sample
            ' event and the current data instance. All three BeginCollection events go to one
            ' handler, so the first data entered for any method can start collection for all of
            ' them.
            _FineTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _FineMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _FineTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            _1000HrTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _1000HrMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _1000HrTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            _DuffLittTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _DuffLittMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _DuffLittTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            ' Each binding source is created before its DataSource is set, so the ListChanged and
            ' CurrentItemChanged handlers declared with Handles are attached in time to see the
            ' initial binding and update chkVisited. BindingComplete sends each binding error to
            ' the ErrorProvider.
            _FineSampleBindingSource = New BindingSource()
            AddHandler _FineSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            _FineSampleBindingSource.DataSource = _FineTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds the source to the sample table itself rather than to a
            ' child list.
            _FineSampleBindingSource.DataMember = ""
            _1000HrSampleBindingSource = New BindingSource()
            AddHandler _1000HrSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            _1000HrSampleBindingSource.DataSource = _1000HrTableAdapter.SampleAttributeDataTable
            _1000HrSampleBindingSource.DataMember = ""
            _DuffLittSampleBindingSource = New BindingSource()
            AddHandler _DuffLittSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            _DuffLittSampleBindingSource.DataSource = _DuffLittTableAdapter.SampleAttributeDataTable
            _DuffLittSampleBindingSource.DataMember = ""

            ' Existing sample rows in any of the three tables mean collection already began for
            ' this event, so the toggle starts checked. For example, a saved Fine row with empty
            ' 1000Hr and DuffLitt tables still checks it. Or evaluates all three counts.
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Or _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Or _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                btnBeginCollection.Checked = True
            End If

            'PLACE CONTROLS HERE
            Dim ctl As Control
            ' Each sample-attribute box comes from GetAttributeBox, using the attribute row found
            ' by its fixed GUID and the binding source of the method it belongs to. With
            ' DockStyle.Top the front-most control docks last, so calling BringToFront after each
            ' Add places the boxes top to bottom in the order they are added here.
            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("9dd1b58d-4d0e-46ec-8f40-cf2377856653")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls.Add(ctl)
            ctl.BringToFront()

            ' The first five Fine boxes share pnlFWD_SampleAttr; the second one added sits under
            ' the first.
            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("694960c6-fda6-45e5-af75-7e2912dd7d93")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls.Add(ctl)
            ctl.BringToFront()


            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("91ab3f68-5aa8-4e0a-8e8a-4a12bdd32442")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("7608ddcf-c40c-4307-bfea-13b714e1688e")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("c63c7f79-6caf-40fd-ae7d-c6ee1ad5ba6e")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls.Add(ctl)
            ctl.BringToFront()

            ' From here the Fine boxes go into pnlFWD_SampleAttr1; there are five, still bound to
            ' _FineSampleBindingSource.
            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("d284b4c7-972f-4229-bf6b-01fc443e3c73")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("0c985296-5420-4ca8-941c-239ccf197dfa")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6e86ba7a-ac2e-42e1-9e8b-110c677e8ffa")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("b3e8e45f-6e67-46e5-9a7e-d39a46bbac65")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("7d29e3b7-f355-4338-80e9-bd3237511b49")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            ' These four boxes are bound to _1000HrSampleBindingSource, so what is typed into them
            ' is written to the 1000Hr adapter's sample table, not the Fine one.
            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("8ae74c54-51b3-424d-a49a-f6838de10467")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ec39fd9c-b5f7-4f5e-903a-429cf78a3f16")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ad3fdfef-b499-4a0e-8659-c7ef7beb9519")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("5ac3f7f5-6ec5-40ab-bd6f-6fe5aba51cb8")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(ctl)
            ctl.BringToFront()

            ' The next four 1000Hr boxes fill pnlCWDTranLen in the same top-to-bottom order.
            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("567d1c39-4d4b-407b-97bd-ad974c61b514")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlCWDTranLen.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("b548c6d2-2098-4390-9acd-26b9cee03e24")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlCWDTranLen.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("9bda3192-e4da-4f0d-882b-e161de8234e0")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlCWDTranLen.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("c2f99c96-0bb8-4a93-a0cf-5e3773c76a1b")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlCWDTranLen.Controls.Add(ctl)
            ctl.BringToFront()

            ' Three DuffLitt boxes go into pnlDuffLittSampAttr, bound to
            ' _DuffLittSampleBindingSource.
            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("b5553d45-341c-41de-b08f-939c7bedc89c")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("54f76164-7e34-4450-ab5b-ddb012248d8b")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ca7a53f2-f936-4a2a-af4e-e6414f126ecd")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(ctl)
            ctl.BringToFront()

            ' The last four DuffLitt boxes fill pnlDuffLittSampAttr1.
            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("5aa8ffd9-4900-4f70-9392-f44e8cb00958")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("629a452b-7d5c-4bbc-bf5f-aca492a04850")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6f186723-b37c-4d4c-ae7a-aff97ccf19ec")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            ctl = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("74ca0be8-648e-4431-91c8-81375d204a1e")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SampleAttribute, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(ctl)
            ctl.BringToFront()

            ' Each method grid control is built from its method's GUID and its adapter, and fills
            ' its panel. The FuConSt column swap runs on the returned control, so it takes effect
            ' whether it happens before the control is added, as here, or after, as for DuffLitt.
            ctl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_FineMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _FineTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            ctl.Dock = DockStyle.Fill
            ModifySurfaceFuelsFine(ctl)
            pnlFine.Controls.Add(ctl)

            ctl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_1000HrMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _1000HrTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            ctl.Dock = DockStyle.Fill
            ModifySurfaceFuelsCWD(ctl)
            pnl1000Hr.Controls.Add(ctl)

            ' Here the control is added before ModifySurfaceFuelsDL runs; the grid search goes
            ' through the control's own children, so the panel plays no part in it.
            ctl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_DuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _DuffLittTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            ctl.Dock = DockStyle.Fill
            pnlDuffLitt.Controls.Add(ctl)
            ModifySurfaceFuelsDL(ctl)

            ' All six tables, method and sample for each of the three methods, are registered with
            ' the base builder; HasChanges defers to the base class once EndEdit has committed
            ' pending edits.
            AddDataTable(_FineTableAdapter.MethodAttributeDataTable)
            AddDataTable(_FineTableAdapter.SampleAttributeDataTable)
            AddDataTable(_1000HrTableAdapter.MethodAttributeDataTable)
            AddDataTable(_1000HrTableAdapter.SampleAttributeDataTable)
            AddDataTable(_DuffLittTableAdapter.MethodAttributeDataTable)
            AddDataTable(_DuffLittTableAdapter.SampleAttributeDataTable)

            ' Shows any Visited column error that the loaded sample rows already carry on
            ' chkVisited.
            ShowErrors()
        Catch ex As Exception
            LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the binding's error text on the bound control through the shared ErrorProvider; an
    ''' empty ErrorText clears the mark on that control.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As BindingCompleteEventArgs)
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current Fine sample row's Visited value into the shared checkbox: DBNull shows as
    ''' Indeterminate, and any other value sets Checked. When the list is empty, Current is not a
    ''' DataRowView and the checkbox is left as it was.
    ''' </summary>
    Private Sub _FinesampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _FineSampleBindingSource.ListChanged
        If TypeOf _FineSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(DirectCast(_FineSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                ' Setting Checked raises CheckStateChanged, which updates the checkbox text and
                ' calls EndEdit on all three binding sources.
                chkVisited.Checked = DirectCast(_FineSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs the same copy when the current item moves or its values change, so a Visited value
    ''' written to the row shows in the checkbox.
    ''' </summary>
    Private Sub _FinesampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _FineSampleBindingSource.CurrentItemChanged
        If TypeOf _FineSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(DirectCast(_FineSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = DirectCast(_FineSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If

    End Sub

    ''' <summary>
    ''' The 1000Hr handlers write the same checkbox as the Fine ones, so whichever source raises its
    ''' event last decides what chkVisited shows.
    ''' </summary>
    Private Sub _1000HrSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _1000HrSampleBindingSource.ListChanged
        If TypeOf _1000HrSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(DirectCast(_1000HrSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = DirectCast(_1000HrSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If

    End Sub
    Private Sub _1000HrSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _1000HrSampleBindingSource.CurrentItemChanged
        If TypeOf _1000HrSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(DirectCast(_1000HrSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = DirectCast(_1000HrSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If

    End Sub
    ''' <summary>
    ''' The DuffLitt handlers follow the same rule: DBNull gives Indeterminate, and True or False
    ''' sets Checked.
    ''' </summary>
    Private Sub _DuffLittSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _DuffLittSampleBindingSource.ListChanged
        If TypeOf _DuffLittSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(DirectCast(_DuffLittSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = DirectCast(_DuffLittSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If

    End Sub
    Private Sub _DuffLittSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DuffLittSampleBindingSource.CurrentItemChanged
        If TypeOf _DuffLittSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(DirectCast(_DuffLittSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = DirectCast(_DuffLittSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If

    End Sub

#End Region

#Region "Toolbar Functions"
    ''' <summary>
    ''' Calls Show on the fuel constants button when it is activated; its three edit entries each
    ''' open their own constants builder.
    ''' </summary>
    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        Try
            mnbFuelConstants.Show()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Focus moves to the toolbar first so that the control being edited loses focus and runs its
    ''' Validating and Validated handlers; chkVisited, for instance, writes Visited to the sample
    ''' rows only then. Save_Changes therefore reads committed values.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Try
            Dim oldCursor As Windows.Forms.Cursor = Windows.Forms.Cursor.Current
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            tbrDetail.Focus()
            Save_Changes()
            Windows.Forms.Cursor.Current = oldCursor
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same focus step before the base class Cancel_Changes runs, and the cursor is put
    ''' back in Finally whether or not the cancel throws.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim oldCursor As Windows.Forms.Cursor
        Try
            oldCursor = Windows.Forms.Cursor.Current
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            tbrDetail.Focus()
            Cancel_Changes()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Windows.Forms.Cursor.Current = oldCursor
        End Try

    End Sub

    ''' <summary>
    ''' Moves focus away first so pending grid edits end before Delete_Records removes the current
    ''' row of each method grid.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Try
            Dim oldCursor As Windows.Forms.Cursor = Windows.Forms.Cursor.Current
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            tbrDetail.Focus()
            Delete_Records()
            Windows.Forms.Cursor.Current = oldCursor
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the FWD constants builder as a modal dialog. A form shown with ShowDialog is not
    ''' disposed when it closes, so Dispose is called once the dialog returns.
    ''' </summary>
    Private Sub mnbFuelConstantsFWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsFWD_Edit.Activate
        Try

            Dim CustomFormBuilder As New FuelConstants.FuelConstants_FWD_Builder()
            CustomFormBuilder.ShowDialog()
            CustomFormBuilder.Dispose()

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the CWD constants builder modally and disposes it after it closes.
    ''' </summary>
    Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelContstantsCWD_Edit.Activate
        Try
            Dim CustomFormBuilder As New FuelConstants.FuelConstants_CWD_Builder()
            CustomFormBuilder.ShowDialog()
            CustomFormBuilder.Dispose()

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the DL constants builder modally and disposes it after it closes.
    ''' </summary>
    Private Sub mnbFuelConstantsDL_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsDL_Edit.Activate
        Try

            Dim CustomFormBuilder As New FuelConstants.FuelConstants_DL_Builder()
            CustomFormBuilder.ShowDialog()
            CustomFormBuilder.Dispose()

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region "AbstractDataCapture Interface Functions"


    ''' <summary>
    ''' Walks the control tree depth first, reaching children before their parent, and ends the
    ''' edits of every DataEntryControl found below the control passed in; the control passed in is
    ''' not tested itself.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)
        For Each ctl As Control In iControl.Controls
            EndEdits(ctl)
            If TypeOf ctl Is DataEntryControl Then
                Me.EndDataEntryEdits(ctl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Commits pending edits in every nested attribute box and grid control, then in the three
    ''' sample binding sources. HasErrors and HasChanges call this first, so their checks see values
    ''' that are still being typed.
    ''' </summary>
    Protected Overrides Sub EndEdit()


        Try

            EndEdits(Me)

            Me._FineSampleBindingSource.EndEdit()
            Me._1000HrSampleBindingSource.EndEdit()
            Me._DuffLittSampleBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Each control's EndEdit is wrapped in its own Try, so one failing control is logged and the
    ''' tree walk goes on to the rest.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Starts collection from the toolbar toggle through the same routine the adapter events use.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try

            BeginCollection()

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' While the toggle is checked, gives each sample table that is still empty one new blank row,
    ''' skipping the table passed in. For example, if the 1000Hr table is passed and all three are
    ''' empty, one row each is added to the DuffLitt and Fine tables and none to 1000Hr.
    ''' </summary>
    Private Sub BeginCollection(Optional ByVal table As DataTable = Nothing)

        If btnBeginCollection.Checked Then
            If (_1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso Not table.Equals(_1000HrTableAdapter.SampleAttributeDataTable)) Then

                _1000HrTableAdapter.SampleAttributeDataTable.Rows.Add(_1000HrTableAdapter.SampleAttributeDataTable.NewRow)

            End If
            If (_DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso Not table.Equals(_DuffLittTableAdapter.SampleAttributeDataTable)) Then
                _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Add(_DuffLittTableAdapter.SampleAttributeDataTable.NewRow)

            End If

            If (_FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso Not table.Equals(_FineTableAdapter.SampleAttributeDataTable)) Then
                _FineTableAdapter.SampleAttributeDataTable.Rows.Add(_FineTableAdapter.SampleAttributeDataTable.NewRow)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only on the first BeginCollection event while the toggle is off. The toggle is checked
    ''' before BeginCollection is called because BeginCollection does nothing when it is unchecked,
    ''' and once it is checked later events from any adapter are ignored.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
        Try
            If Not btnBeginCollection.Checked Then
                btnBeginCollection.Checked = True
                BeginCollection(table)
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' After a cancel, if collection was on but all three sample tables are now empty, the toggle
    ''' is turned off so the next BeginCollection event from an adapter starts collection again.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If (btnBeginCollection.Checked And _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 And _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 And _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0) Then

                btnBeginCollection.Checked = False

            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try


    End Sub

    ''' <summary>
    ''' Maps column errors on the Visited column of every sample row in the three binding sources
    ''' onto chkVisited; errors in other columns are not looked at here.
    ''' </summary>
    Private Sub ShowErrors()


        Try

            ErrorProvider.SetError(chkVisited, "")
            With _FineTableAdapter.SampleAttributeDataTable

                ' All three loops set the error on the same checkbox. It is cleared once above and
                ' only a non-empty error text is set, so an error on any row across the three
                ' tables stays shown.
                For Each bindrow As DataRowView In Me._FineSampleBindingSource
                    ' Every column is walked but only Visited is acted on; GetColumnError returns
                    ' empty text when a column has no error.
                    For Each col As DataColumn In bindrow.Row.Table.Columns
                        Select Case col.ColumnName
                            Case "Visited"
                                If bindrow.Row.GetColumnError(col) <> "" Then
                                    ErrorProvider.SetError(chkVisited, bindrow.Row.GetColumnError(col))
                                End If
                        End Select

                    Next
                Next
            End With

            ' A Visited error found on a 1000Hr row replaces any text set by the Fine loop, since
            ' both set the error on the same checkbox.
            With _1000HrTableAdapter.SampleAttributeDataTable
                For Each bindrow As DataRowView In Me._1000HrSampleBindingSource
                    For Each col As DataColumn In bindrow.Row.Table.Columns
                        Select Case col.ColumnName
                            Case "Visited"
                                If bindrow.Row.GetColumnError(col) <> "" Then
                                    ErrorProvider.SetError(chkVisited, bindrow.Row.GetColumnError(col))
                                End If
                        End Select

                    Next
                Next
            End With

            ' A DuffLitt error, if any, is the last one set, so its text is what shows when
            ' several tables have Visited errors.
            With _DuffLittTableAdapter.SampleAttributeDataTable
                For Each bindrow As DataRowView In Me._DuffLittSampleBindingSource
                    For Each col As DataColumn In bindrow.Row.Table.Columns
                        Select Case col.ColumnName
                            Case "Visited"
                                If bindrow.Row.GetColumnError(col) <> "" Then
                                    ErrorProvider.SetError(chkVisited, bindrow.Row.GetColumnError(col))
                                End If
                        End Select

                    Next
                Next


            End With


        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Shows Yes, Null or No to match the three check states, then commits all three binding
    ''' sources. The row values themselves are written later, in chkVisited_Validating.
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

            Me._FineSampleBindingSource.EndEdit()
            Me._1000HrSampleBindingSource.EndEdit()
            Me._DuffLittSampleBindingSource.EndEdit()


        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' On entry, gives each binding source with no rows a new row through AddNew, so Validating has
    ''' a current row to write Visited into. On a new event with three empty tables this adds three
    ''' rows, one per method.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            If Me._FineSampleBindingSource IsNot Nothing AndAlso Me._FineSampleBindingSource.Current Is Nothing AndAlso Me._FineSampleBindingSource.Count = 0 Then
                Me._FineSampleBindingSource.AddNew()

            End If

            If Me._1000HrSampleBindingSource IsNot Nothing AndAlso Me._1000HrSampleBindingSource.Current Is Nothing AndAlso Me._1000HrSampleBindingSource.Count = 0 Then
                Me._1000HrSampleBindingSource.AddNew()

            End If

            If Me._DuffLittSampleBindingSource IsNot Nothing AndAlso Me._DuffLittSampleBindingSource.Current Is Nothing AndAlso Me._DuffLittSampleBindingSource.Count = 0 Then
                Me._DuffLittSampleBindingSource.AddNew()

            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the checkbox, for example when a toolbar button takes it; a source
    ''' with no current row is skipped.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If Me._FineSampleBindingSource.Current IsNot Nothing Then
            ' Checked and Unchecked are written as True and False, and Indeterminate is written as
            ' DBNull. Each of the three current sample rows receives the same value.
            DirectCast(Me._FineSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, DBNull.Value, CObj(chkVisited.Checked))
        End If

        If Me._1000HrSampleBindingSource.Current IsNot Nothing Then
            DirectCast(Me._1000HrSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, DBNull.Value, CObj(chkVisited.Checked))
        End If

        If Me._DuffLittSampleBindingSource.Current IsNot Nothing Then
            DirectCast(Me._DuffLittSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, DBNull.Value, CObj(chkVisited.Checked))
        End If

        ' Refreshes the checkbox error after the write, in case the new value gave the Visited
        ' column an error.
        ShowErrors()
    End Sub
    ''' <summary>
    ''' Ends the pending edit on all three sources; a row started with AddNew is only added to its
    ''' DataTable's Rows once EndEdit is called, so Save_Changes counts it only after this runs.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        Me._FineSampleBindingSource.EndEdit()
        Me._1000HrSampleBindingSource.EndEdit()
        Me._DuffLittSampleBindingSource.EndEdit()
    End Sub


    ''' <summary>
    ''' Searches depth first and returns the first DataGridView found, testing the control itself
    ''' before its children in collection order; Nothing is returned when the tree holds no grid.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
        Try

            If TypeOf InputControl Is DataGridView Then
                Return DirectCast(InputControl, DataGridView)

            Else
                For Each ctl As Control In InputControl.Controls
                    Dim rDataGridView As Control = GetDataGridViewInControl(ctl)
                    If rDataGridView IsNot Nothing AndAlso TypeOf rDataGridView Is DataGridView Then
                        Return DirectCast(rDataGridView, DataGridView)
                    End If
                Next
                Return Nothing
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

#Region "Modify Controls"

    ''' <summary>
    ''' Replaces the FWDFuConSt column of the Fine grid with a combo box column listing the
    ''' FuelConstants_FWD table. ValueMember and DisplayMember are the same column, so each cell
    ''' stores and shows the same FWDFuConSt value.
    ''' </summary>
    Private Sub ModifySurfaceFuelsFine(ByVal FineControl As Control)
        Dim dgv As DataGridView = GetDataGridViewInControl(FineControl)
        Dim dgvc As DataGridViewColumn = Nothing

        Try
            ' If more than one column carries this name, the last one found is the one replaced.
            For Each col As DataGridViewColumn In dgv.Columns
                If col.Name = "FWDFuConSt" Then
                    dgvc = col

                End If
            Next

            If dgvc IsNot Nothing Then
                Dim newcol As New DataGridViewComboBoxColumn
                ' Copying Name and DataPropertyName keeps the new column bound to the same field
                ' of the method-attribute rows.
                newcol.Name = dgvc.Name
                newcol.DataPropertyName = dgvc.DataPropertyName
                newcol.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD
                newcol.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName
                newcol.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName
                dgv.Columns.Add(newcol)
                ' DisplayIndex is copied once the new column is in the grid, so the combo column
                ' takes the visual place of the old one; the old column is removed only after
                ' that.
                newcol.DisplayIndex = dgvc.DisplayIndex
                newcol.Tag = True


                dgv.Columns.Remove(dgvc)
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same swap on the 1000Hr grid for the CWDFuConSt column, listing the
    ''' FuelConstants_CWD table.
    ''' </summary>
    Private Sub ModifySurfaceFuelsCWD(ByVal CWDControl As Control)
        Dim dgv As DataGridView = GetDataGridViewInControl(CWDControl)
        Dim dgvc As DataGridViewColumn = Nothing

        Try
            For Each col As DataGridViewColumn In dgv.Columns
                If col.Name = "CWDFuConSt" Then
                    dgvc = col
                End If
            Next

            If dgvc IsNot Nothing Then
                Dim newcol As New DataGridViewComboBoxColumn
                newcol.Name = dgvc.Name
                newcol.DataPropertyName = dgvc.DataPropertyName
                newcol.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD
                newcol.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                newcol.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                dgv.Columns.Add(newcol)
                newcol.DisplayIndex = dgvc.DisplayIndex
                newcol.Tag = True


                dgv.Columns.Remove(dgvc)
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same swap on the DuffLitt grid for the DLFuConSt column, listing the
    ''' FuelConstants_DL table; the parameter keeps the name CWDControl.
    ''' </summary>
    Private Sub ModifySurfaceFuelsDL(ByVal CWDControl As Control)
        Dim dgv As DataGridView = GetDataGridViewInControl(CWDControl)
        Dim dgvc As DataGridViewColumn = Nothing

        Try
            For Each col As DataGridViewColumn In dgv.Columns
                If col.Name = "DLFuConSt" Then
                    dgvc = col
                End If
            Next

            If dgvc IsNot Nothing Then
                Dim newcol As New DataGridViewComboBoxColumn
                newcol.Name = dgvc.Name
                newcol.DataPropertyName = dgvc.DataPropertyName
                newcol.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL
                newcol.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                newcol.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                dgv.Columns.Add(newcol)
                newcol.DisplayIndex = dgvc.DisplayIndex
                newcol.Tag = True


                dgv.Columns.Remove(dgvc)
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Gives the base class the protocol row found in Load, not a row of this sample event's data.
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

#End Region

#Region "Public Interface Functions"

    ''' <summary>
    ''' Deletes Records
    ''' </summary>
    ''' <returns>Return Code</returns>
    Public Overrides Function Delete_Records() As Boolean
        ' Checks each of the three method panels in turn; when the panel's first control is a
        ' DataEntryControl whose grid has a current row, that row is removed from the grid. One
        ' call can therefore remove up to three rows, one per method.
        Try
            If TypeOf pnlFine.Controls.Item(0) Is DataEntryControl Then
                If DirectCast(pnlFine.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso _
                    DirectCast(pnlFine.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                    DirectCast(pnlFine.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(DirectCast(pnlFine.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If

            If TypeOf pnl1000Hr.Controls.Item(0) Is DataEntryControl Then
                If DirectCast(pnl1000Hr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso _
                    DirectCast(pnl1000Hr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                    DirectCast(pnl1000Hr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(DirectCast(pnl1000Hr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If

            If TypeOf pnlDuffLitt.Controls.Item(0) Is DataEntryControl Then
                If DirectCast(pnlDuffLitt.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso _
                    DirectCast(pnlDuffLitt.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                    DirectCast(pnlDuffLitt.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(DirectCast(pnlDuffLitt.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If


        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Refuses to save while any of the six tables has errors, adjusts Visited and the checkbox,
    ''' then updates all three adapters and records a save point only when every update succeeds.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try
            'code to check for errors before save.
            If Me.HasErrors Then
                MessageBox.Show("The form has errors." & Environment.NewLine & _
                              "Save cannot be committed until all the errors on the form have been resolved.", _
                                    Me._ProtocolRow.Protocol_Name & " has Errors", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                Return False
            End If
            ' One UTC time is shared by all three adapter updates, so every row saved in this call
            ' carries the same save time.
            Dim Savetime As DateTime = DateTime.UtcNow

            ' A table holding exactly one live sample row gets Visited set to True when it is
            ' DBNull or False. OrElse keeps CBool from reading DBNull. For example, one added row
            ' with Visited DBNull becomes True, while a table with two rows is left as it is.
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> System.Data.DataRowState.Deleted AndAlso
              (IsDBNull(_FineTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse Not CBool(_FineTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited"))) Then
                _FineTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If
            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> System.Data.DataRowState.Deleted AndAlso
                          (IsDBNull(_1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse Not CBool(_1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited"))) Then
                _1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If
            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> System.Data.DataRowState.Deleted AndAlso
                          (IsDBNull(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse Not CBool(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited"))) Then
                _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If

            ' When every sample table is empty or holds only one deleted row, as it does after
            ' btnClearMethod, the checkbox is unchecked. The inner AndAlso keeps Rows(0) from
            ' being read on an empty table.
            If (_FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (_FineTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState = System.Data.DataRowState.Deleted)) And
                (_1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (_1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState = System.Data.DataRowState.Deleted)) And
                (_DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (_DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState = System.Data.DataRowState.Deleted)) Then
                chkVisited.Checked = False
            End If


            ' And, not AndAlso, makes all three updateDataTables calls run even when an earlier
            ' one returns False; each receives False, the global auditing flag and the shared save
            ' time.
            If _FineTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, Savetime) And _1000HrTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, Savetime) And _DuffLittTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, Savetime) Then
                SetNewSavePoint()
                Return True
            Else
                ' A failed update shows the same message as the error check above and returns
                ' False without taking a new save point.
                MessageBox.Show("The form has errors." & Environment.NewLine & _
                           "Save cannot be committed until all the errors on the form have been resolved.", _
                                 Me._ProtocolRow.Protocol_Name & " has Errors", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Exclamation)
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try


    End Function

    ''' <summary>
    ''' Thin public wrapper around the base Start that logs a failure instead of throwing.
    ''' </summary>
    Public Sub StartTape()
        Try
            MyBase.Start()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Thin public wrapper around the base Pause that logs a failure instead of throwing.
    ''' </summary>
    Public Sub PauseTape()
        Try
            MyBase.Pause()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry to EndEdit, for callers outside this control that need pending edits committed.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            Me.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Commits pending edits first, asks each adapter to show its errors, then returns True if any
    ''' of the six tables has errors. Or evaluates every table.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            Me.EndEdit()
            _FineTableAdapter.ShowErrors()
            _1000HrTableAdapter.ShowErrors()
            _DuffLittTableAdapter.ShowErrors()
            If _FineTableAdapter.MethodAttributeDataTable.HasErrors _
                Or _FineTableAdapter.SampleAttributeDataTable.HasErrors _
                Or _1000HrTableAdapter.MethodAttributeDataTable.HasErrors _
                Or _1000HrTableAdapter.SampleAttributeDataTable.HasErrors _
                Or _DuffLittTableAdapter.MethodAttributeDataTable.HasErrors _
                Or _DuffLittTableAdapter.SampleAttributeDataTable.HasErrors Then

                Return True

            End If
            Return False
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Commits pending edits before asking the base class, so a value still being typed counts as a
    ''' change.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            Me.EndEdit()
            If Not MyBase.HasChanges Then

                Return False

            End If
            Return True
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Rolls back changes through the base class without showing the confirmation dialog.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            MyBase.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region "Private Functions to help with the Data"
    ''' <summary>
    ''' Deletes rows from the last index down to the first. Deleting a row that was only added
    ''' removes it from the collection and shifts the rows after it, so walking backwards keeps each
    ''' index valid. For example, three rows are deleted at index 2, then 1, then 0.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)

        Try
            Dim i As Integer = table.Rows.Count
            While i > 0
                i -= 1
                table.Rows(i).Delete()
            End While
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every method and sample row of all three methods for this sample event after a Yes
    ''' answer, then saves at once.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        Try


            Dim oldCursor As Windows.Forms.Cursor = Windows.Forms.Cursor.Current
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            tbrDetail.Focus()
            ' DefaultButton2 makes No the default answer, so pressing Enter makes no change.
            If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? " & _
                               "Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then
                ' Tables of all three adapters are cleared so that the save below sees no live
                ' rows in any of them.
                ClearTable(_1000HrTableAdapter.MethodAttributeDataTable)
                ClearTable(_1000HrTableAdapter.SampleAttributeDataTable)
                ClearTable(_DuffLittTableAdapter.MethodAttributeDataTable)
                ClearTable(_DuffLittTableAdapter.SampleAttributeDataTable)
                ClearTable(_FineTableAdapter.MethodAttributeDataTable)
                ClearTable(_FineTableAdapter.SampleAttributeDataTable)


                ' The save runs while the tables hold only deleted rows, so it also unchecks
                ' chkVisited. The toggle and checkbox are then reset, and a new save point is
                ' taken after those changes when the save succeeded.
                Dim saved As Boolean = Me.Save_Changes()
                btnBeginCollection.Checked = False
                Me.chkVisited.CheckState = CheckState.Unchecked
                If saved Then
                    SetNewSavePoint()
                End If


            End If
            ' The cursor is restored whether the user answered Yes or No.
            Windows.Forms.Cursor.Current = oldCursor
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

#End Region

End Class
End Namespace
